<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LienMillageFile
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
        Me.ok = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvMillage = New System.Windows.Forms.DataGridView()
        Me.countyNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.taxDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.millage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(250, 330)
        Me.cancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(123, 39)
        Me.cancel.TabIndex = 801
        Me.cancel.Text = "Return"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.Location = New System.Drawing.Point(60, 330)
        Me.ok.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(123, 39)
        Me.ok.TabIndex = 800
        Me.ok.Text = "Create"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(385, 36)
        Me.Label1.TabIndex = 603
        Me.Label1.Text = "These millages are saved as the lien millage file for Print and Make Lien File."
        '
        'dgvMillage
        '
        Me.dgvMillage.AllowUserToAddRows = False
        Me.dgvMillage.AllowUserToDeleteRows = False
        Me.dgvMillage.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMillage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMillage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.countyNo, Me.taxDesc, Me.millage})
        Me.dgvMillage.Location = New System.Drawing.Point(24, 60)
        Me.dgvMillage.MultiSelect = False
        Me.dgvMillage.Name = "dgvMillage"
        Me.dgvMillage.ReadOnly = True
        Me.dgvMillage.RowHeadersVisible = False
        Me.dgvMillage.Size = New System.Drawing.Size(385, 250)
        Me.dgvMillage.TabIndex = 12
        '
        'countyNo
        '
        Me.countyNo.HeaderText = "County"
        Me.countyNo.Name = "countyNo"
        '
        'taxDesc
        '
        Me.taxDesc.HeaderText = "Description"
        Me.taxDesc.Name = "taxDesc"
        '
        'millage
        '
        Me.millage.HeaderText = "Millage"
        Me.millage.Name = "millage"
        '
        'LienMillageFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(433, 390)
        Me.Controls.Add(Me.dgvMillage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "LienMillageFile"
        Me.Text = "Create Lien Millage File"
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvMillage As DataGridView
    Friend WithEvents countyNo As DataGridViewTextBoxColumn
    Friend WithEvents taxDesc As DataGridViewTextBoxColumn
    Friend WithEvents millage As DataGridViewTextBoxColumn
End Class
