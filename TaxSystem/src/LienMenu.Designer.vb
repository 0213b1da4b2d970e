<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LienMenu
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
Me.createMillageFile = New System.Windows.Forms.Button()
Me.cancel = New System.Windows.Forms.Button()
Me.makeLienFile = New System.Windows.Forms.Button()
Me.interimLiens = New System.Windows.Forms.Button()
Me.SuspendLayout()
'
'createMillageFile
'
Me.createMillageFile.Location = New System.Drawing.Point(53, 44)
Me.createMillageFile.Name = "createMillageFile"
Me.createMillageFile.Size = New System.Drawing.Size(234, 44)
Me.createMillageFile.TabIndex = 0
Me.createMillageFile.Text = "Create Lien Millage File"
Me.createMillageFile.UseVisualStyleBackColor = True
'
'cancel
'
Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
Me.cancel.Location = New System.Drawing.Point(128, 220)
Me.cancel.Name = "cancel"
Me.cancel.Size = New System.Drawing.Size(84, 40)
Me.cancel.TabIndex = 9
Me.cancel.Text = "Return"
Me.cancel.UseVisualStyleBackColor = True
'
'makeLienFile
'
Me.makeLienFile.Location = New System.Drawing.Point(53, 100)
Me.makeLienFile.Name = "makeLienFile"
Me.makeLienFile.Size = New System.Drawing.Size(234, 44)
Me.makeLienFile.TabIndex = 1
Me.makeLienFile.Text = "Print and Make Lien File"
Me.makeLienFile.UseVisualStyleBackColor = True
'
'interimLiens
'
Me.interimLiens.Location = New System.Drawing.Point(53, 156)
Me.interimLiens.Name = "interimLiens"
Me.interimLiens.Size = New System.Drawing.Size(234, 44)
Me.interimLiens.TabIndex = 2
Me.interimLiens.Text = "Print and Make Interim Lien File"
Me.interimLiens.UseVisualStyleBackColor = True
'
'LienMenu
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
Me.CancelButton = Me.cancel
Me.ClientSize = New System.Drawing.Size(341, 286)
Me.Controls.Add(Me.interimLiens)
Me.Controls.Add(Me.makeLienFile)
Me.Controls.Add(Me.cancel)
Me.Controls.Add(Me.createMillageFile)
Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
Me.Name = "LienMenu"
Me.Text = "Lien Menu"
Me.ResumeLayout(False)

End Sub
    Friend WithEvents createMillageFile As System.Windows.Forms.Button
    Friend WithEvents cancel As Button
    Friend WithEvents makeLienFile As Button
    Friend WithEvents interimLiens As Button
End Class
