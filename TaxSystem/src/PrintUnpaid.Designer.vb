<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintUnpaid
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
        Me.cbt = New System.Windows.Forms.CheckBox()
        Me.school = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.orderParcel = New System.Windows.Forms.RadioButton()
        Me.orderName = New System.Windows.Forms.RadioButton()
        Me.stat = New System.Windows.Forms.Label()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cbt)
        Me.GroupBox1.Controls.Add(Me.school)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 84)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Taxes"
        '
        'cbt
        '
        Me.cbt.BackColor = System.Drawing.Color.Transparent
        Me.cbt.AutoSize = True
        Me.cbt.Checked = True
        Me.cbt.Location = New System.Drawing.Point(16, 28)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(132, 19)
        Me.cbt.TabIndex = 0
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = True
        '
        'school
        '
        Me.school.BackColor = System.Drawing.Color.Transparent
        Me.school.AutoSize = True
        Me.school.Checked = True
        Me.school.Location = New System.Drawing.Point(16, 52)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(69, 19)
        Me.school.TabIndex = 1
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.orderParcel)
        Me.GroupBox2.Controls.Add(Me.orderName)
        Me.GroupBox2.Location = New System.Drawing.Point(200, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 84)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Report Order"
        '
        'orderParcel
        '
        Me.orderParcel.BackColor = System.Drawing.Color.Transparent
        Me.orderParcel.AutoSize = True
        Me.orderParcel.Checked = True
        Me.orderParcel.Location = New System.Drawing.Point(16, 28)
        Me.orderParcel.Name = "orderParcel"
        Me.orderParcel.Size = New System.Drawing.Size(92, 19)
        Me.orderParcel.TabIndex = 0
        Me.orderParcel.TabStop = True
        Me.orderParcel.Text = "Parcel No."
        Me.orderParcel.UseVisualStyleBackColor = True
        '
        'orderName
        '
        Me.orderName.BackColor = System.Drawing.Color.Transparent
        Me.orderName.AutoSize = True
        Me.orderName.Location = New System.Drawing.Point(16, 52)
        Me.orderName.Name = "orderName"
        Me.orderName.Size = New System.Drawing.Size(104, 19)
        Me.orderName.TabIndex = 1
        Me.orderName.TabStop = True
        Me.orderName.Text = "Owner Name"
        Me.orderName.UseVisualStyleBackColor = True
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.ForeColor = System.Drawing.Color.Maroon
        Me.stat.Location = New System.Drawing.Point(76, 124)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(236, 20)
        Me.stat.TabIndex = 209
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(58, 160)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 206
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(230, 160)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 207
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'PrintUnpaid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(389, 220)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintUnpaid"
        Me.Text = "Print Unpaid Taxes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbt As System.Windows.Forms.CheckBox
    Friend WithEvents school As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents orderParcel As System.Windows.Forms.RadioButton
    Friend WithEvents orderName As System.Windows.Forms.RadioButton
    Friend WithEvents stat As System.Windows.Forms.Label
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
End Class
