<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintParcelNotes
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.typeParcel = New System.Windows.Forms.RadioButton()
        Me.typeInterim = New System.Windows.Forms.RadioButton()
        Me.typeAll = New System.Windows.Forms.RadioButton()
        Me.stat = New System.Windows.Forms.Label()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.typeParcel)
        Me.GroupBox1.Controls.Add(Me.typeInterim)
        Me.GroupBox1.Controls.Add(Me.typeAll)
        Me.GroupBox1.Location = New System.Drawing.Point(110, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 108)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Notes"
        '
        'typeParcel
        '
        Me.typeParcel.BackColor = System.Drawing.Color.Transparent
        Me.typeParcel.AutoSize = True
        Me.typeParcel.Checked = True
        Me.typeParcel.Location = New System.Drawing.Point(16, 28)
        Me.typeParcel.Name = "typeParcel"
        Me.typeParcel.Size = New System.Drawing.Size(108, 19)
        Me.typeParcel.TabIndex = 0
        Me.typeParcel.TabStop = True
        Me.typeParcel.Text = "Parcel Notes"
        Me.typeParcel.UseVisualStyleBackColor = True
        '
        'typeInterim
        '
        Me.typeInterim.BackColor = System.Drawing.Color.Transparent
        Me.typeInterim.AutoSize = True
        Me.typeInterim.Location = New System.Drawing.Point(16, 52)
        Me.typeInterim.Name = "typeInterim"
        Me.typeInterim.Size = New System.Drawing.Size(112, 19)
        Me.typeInterim.TabIndex = 1
        Me.typeInterim.TabStop = True
        Me.typeInterim.Text = "Interim Notes"
        Me.typeInterim.UseVisualStyleBackColor = True
        '
        'typeAll
        '
        Me.typeAll.BackColor = System.Drawing.Color.Transparent
        Me.typeAll.AutoSize = True
        Me.typeAll.Location = New System.Drawing.Point(16, 76)
        Me.typeAll.Name = "typeAll"
        Me.typeAll.Size = New System.Drawing.Size(84, 19)
        Me.typeAll.TabIndex = 2
        Me.typeAll.TabStop = True
        Me.typeAll.Text = "All Notes"
        Me.typeAll.UseVisualStyleBackColor = True
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.ForeColor = System.Drawing.Color.Maroon
        Me.stat.Location = New System.Drawing.Point(76, 148)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(236, 20)
        Me.stat.TabIndex = 209
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(58, 180)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 206
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(230, 180)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 207
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'PrintParcelNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(389, 240)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintParcelNotes"
        Me.Text = "Print Parcel Notes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents typeParcel As System.Windows.Forms.RadioButton
    Friend WithEvents typeInterim As System.Windows.Forms.RadioButton
    Friend WithEvents typeAll As System.Windows.Forms.RadioButton
    Friend WithEvents stat As System.Windows.Forms.Label
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
End Class
