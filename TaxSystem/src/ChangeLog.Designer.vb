<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ChangeLog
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
        Me.info = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(277, 124)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 301
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ok.Location = New System.Drawing.Point(93, 124)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 300
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(17, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(436, 20)
        Me.Label1.TabIndex = 302
        Me.Label1.Text = "Additional information for this change:"
        '
        'info
        '
        Me.info.Location = New System.Drawing.Point(17, 40)
        Me.info.MaxLength = 125
        Me.info.Multiline = True
        Me.info.Name = "info"
        Me.info.Size = New System.Drawing.Size(436, 64)
        Me.info.TabIndex = 0
        '
        'ChangeLog
        '
        Me.AcceptButton = Me.ok
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(470, 178)
        Me.Controls.Add(Me.info)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.EnterSameAsTab = False
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ChangeLog"
        Me.Text = "Name/Address Change"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents info As TextBox
End Class
