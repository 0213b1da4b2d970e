<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintChanges
    Inherits Valvolio.Forms.PForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.clearFile = New System.Windows.Forms.CheckBox()
        Me.stat = New System.Windows.Forms.Label()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'clearFile
        '
        Me.clearFile.BackColor = System.Drawing.Color.Transparent
        Me.clearFile.AutoSize = True
        Me.clearFile.Location = New System.Drawing.Point(70, 40)
        Me.clearFile.Name = "clearFile"
        Me.clearFile.Size = New System.Drawing.Size(260, 19)
        Me.clearFile.TabIndex = 0
        Me.clearFile.Text = "Clear the change file after printing"
        Me.clearFile.UseVisualStyleBackColor = True
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.ForeColor = System.Drawing.Color.Maroon
        Me.stat.Location = New System.Drawing.Point(76, 100)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(236, 20)
        Me.stat.TabIndex = 209
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(58, 150)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 206
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(230, 150)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 207
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'PrintChanges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(389, 220)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.clearFile)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintChanges"
        Me.Text = "Print Name/Address Changes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents clearFile As System.Windows.Forms.CheckBox
    Friend WithEvents stat As System.Windows.Forms.Label
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
End Class
