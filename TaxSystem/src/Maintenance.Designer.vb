<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Maintenance
    Inherits Valvolio.Forms.PForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cancel = New System.Windows.Forms.Button()
        Me.import = New System.Windows.Forms.Button()
        Me.browse = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fileName = New System.Windows.Forms.TextBox()
        Me.stat = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvLog = New System.Windows.Forms.DataGridView()
        CType(Me.dgvLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(330, 340)
        Me.cancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(123, 39)
        Me.cancel.TabIndex = 801
        Me.cancel.Text = "Return"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'import
        '
        Me.import.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.import.Location = New System.Drawing.Point(110, 340)
        Me.import.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.import.Name = "import"
        Me.import.Size = New System.Drawing.Size(123, 39)
        Me.import.TabIndex = 2
        Me.import.Text = "Import"
        Me.import.UseVisualStyleBackColor = True
        '
        'browse
        '
        Me.browse.Location = New System.Drawing.Point(500, 38)
        Me.browse.Name = "browse"
        Me.browse.Size = New System.Drawing.Size(40, 25)
        Me.browse.TabIndex = 1
        Me.browse.Text = "..."
        Me.browse.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(27, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 15)
        Me.Label1.TabIndex = 603
        Me.Label1.Text = "Import file:"
        '
        'fileName
        '
        Me.fileName.Location = New System.Drawing.Point(140, 40)
        Me.fileName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.fileName.Name = "fileName"
        Me.fileName.Size = New System.Drawing.Size(350, 21)
        Me.fileName.TabIndex = 0
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.Location = New System.Drawing.Point(140, 70)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(350, 20)
        Me.stat.TabIndex = 604
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(27, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.TabIndex = 605
        Me.Label2.Text = "Latest loads:"
        '
        'dgvLog
        '
        Me.dgvLog.AllowUserToAddRows = False
        Me.dgvLog.AllowUserToDeleteRows = False
        Me.dgvLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvLog.Location = New System.Drawing.Point(30, 120)
        Me.dgvLog.Name = "dgvLog"
        Me.dgvLog.ReadOnly = True
        Me.dgvLog.RowHeadersVisible = False
        Me.dgvLog.Size = New System.Drawing.Size(510, 200)
        Me.dgvLog.TabIndex = 606
        '
        'Maintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(563, 400)
        Me.Controls.Add(Me.dgvLog)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.fileName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.browse)
        Me.Controls.Add(Me.import)
        Me.Controls.Add(Me.cancel)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Maintenance"
        Me.Text = "Import"
        CType(Me.dgvLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cancel As Button
    Friend WithEvents import As Button
    Friend WithEvents browse As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents fileName As TextBox
    Friend WithEvents stat As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents dgvLog As DataGridView
End Class
