<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Backup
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
        Me.backupNow = New System.Windows.Forms.Button()
        Me.restore = New System.Windows.Forms.Button()
        Me.browse = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.folder = New System.Windows.Forms.TextBox()
        Me.stat = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(400, 150)
        Me.cancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(123, 39)
        Me.cancel.TabIndex = 801
        Me.cancel.Text = "Return"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'backupNow
        '
        Me.backupNow.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.backupNow.Location = New System.Drawing.Point(40, 150)
        Me.backupNow.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.backupNow.Name = "backupNow"
        Me.backupNow.Size = New System.Drawing.Size(123, 39)
        Me.backupNow.TabIndex = 2
        Me.backupNow.Text = "Backup"
        Me.backupNow.UseVisualStyleBackColor = True
        '
        'restore
        '
        Me.restore.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.restore.Location = New System.Drawing.Point(220, 150)
        Me.restore.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.restore.Name = "restore"
        Me.restore.Size = New System.Drawing.Size(123, 39)
        Me.restore.TabIndex = 3
        Me.restore.Text = "Restore..."
        Me.restore.UseVisualStyleBackColor = True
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
        Me.Label1.Text = "Backup folder:"
        '
        'folder
        '
        Me.folder.Location = New System.Drawing.Point(140, 40)
        Me.folder.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.folder.Name = "folder"
        Me.folder.Size = New System.Drawing.Size(350, 21)
        Me.folder.TabIndex = 0
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.Location = New System.Drawing.Point(27, 85)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(513, 40)
        Me.stat.TabIndex = 604
        '
        'Backup
        '
        Me.AcceptButton = Me.backupNow
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(563, 210)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.folder)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.browse)
        Me.Controls.Add(Me.restore)
        Me.Controls.Add(Me.backupNow)
        Me.Controls.Add(Me.cancel)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Backup"
        Me.Text = "Backup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cancel As Button
    Friend WithEvents backupNow As Button
    Friend WithEvents restore As Button
    Friend WithEvents browse As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents folder As TextBox
    Friend WithEvents stat As Label
End Class
