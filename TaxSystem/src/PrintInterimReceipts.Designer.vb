<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintInterimReceipts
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
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.school = New System.Windows.Forms.CheckBox()
        Me.cbt = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.orderBill = New System.Windows.Forms.RadioButton()
        Me.orderParcel = New System.Windows.Forms.RadioButton()
        Me.orderYear = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.all = New System.Windows.Forms.RadioButton()
        Me.penalty = New System.Windows.Forms.RadioButton()
        Me.discount = New System.Windows.Forms.RadioButton()
        Me.face = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.beginDate = New System.Windows.Forms.DateTimePicker()
        Me.endDate = New System.Windows.Forms.DateTimePicker()
        Me.totalsOnly = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cbCredits = New System.Windows.Forms.CheckBox()
        Me.cbDebits = New System.Windows.Forms.CheckBox()
        Me.cbPrev = New System.Windows.Forms.CheckBox()
        Me.cbCurrent = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(429, 299)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 301
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(257, 299)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 300
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.school)
        Me.GroupBox1.Controls.Add(Me.cbt)
        Me.GroupBox1.Location = New System.Drawing.Point(275, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 92)
        Me.GroupBox1.TabIndex = 208
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Type"
        '
        'school
        '
        Me.school.AutoSize = True
        Me.school.Checked = True
        Me.school.CheckState = System.Windows.Forms.CheckState.Checked
        Me.school.Location = New System.Drawing.Point(16, 56)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(70, 19)
        Me.school.TabIndex = 1
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = True
        '
        'cbt
        '
        Me.cbt.AutoSize = True
        Me.cbt.Checked = True
        Me.cbt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbt.Location = New System.Drawing.Point(16, 28)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(133, 19)
        Me.cbt.TabIndex = 0
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.orderBill)
        Me.GroupBox2.Controls.Add(Me.orderParcel)
        Me.GroupBox2.Controls.Add(Me.orderYear)
        Me.GroupBox2.Location = New System.Drawing.Point(27, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 108)
        Me.GroupBox2.TabIndex = 207
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Report Order"
        '
        'orderBill
        '
        Me.orderBill.AutoSize = True
        Me.orderBill.Checked = True
        Me.orderBill.Location = New System.Drawing.Point(16, 76)
        Me.orderBill.Name = "orderBill"
        Me.orderBill.Size = New System.Drawing.Size(72, 19)
        Me.orderBill.TabIndex = 2
        Me.orderBill.TabStop = True
        Me.orderBill.Text = "Bill No."
        Me.orderBill.UseVisualStyleBackColor = True
        '
        'orderParcel
        '
        Me.orderParcel.AutoSize = True
        Me.orderParcel.Location = New System.Drawing.Point(16, 52)
        Me.orderParcel.Name = "orderParcel"
        Me.orderParcel.Size = New System.Drawing.Size(92, 19)
        Me.orderParcel.TabIndex = 1
        Me.orderParcel.TabStop = True
        Me.orderParcel.Text = "Parcel No."
        Me.orderParcel.UseVisualStyleBackColor = True
        '
        'orderYear
        '
        Me.orderYear.AutoSize = True
        Me.orderYear.Location = New System.Drawing.Point(16, 28)
        Me.orderYear.Name = "orderYear"
        Me.orderYear.Size = New System.Drawing.Size(87, 19)
        Me.orderYear.TabIndex = 0
        Me.orderYear.Text = "Year / Bill"
        Me.orderYear.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.all)
        Me.GroupBox3.Controls.Add(Me.penalty)
        Me.GroupBox3.Controls.Add(Me.discount)
        Me.GroupBox3.Controls.Add(Me.face)
        Me.GroupBox3.Location = New System.Drawing.Point(27, 147)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(168, 132)
        Me.GroupBox3.TabIndex = 255
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pay Period"
        '
        'all
        '
        Me.all.AutoSize = True
        Me.all.BackColor = System.Drawing.Color.Transparent
        Me.all.Checked = True
        Me.all.Location = New System.Drawing.Point(16, 100)
        Me.all.Name = "all"
        Me.all.Size = New System.Drawing.Size(41, 19)
        Me.all.TabIndex = 258
        Me.all.TabStop = True
        Me.all.Text = "All"
        Me.all.UseVisualStyleBackColor = False
        '
        'penalty
        '
        Me.penalty.AutoSize = True
        Me.penalty.BackColor = System.Drawing.Color.Transparent
        Me.penalty.Location = New System.Drawing.Point(16, 76)
        Me.penalty.Name = "penalty"
        Me.penalty.Size = New System.Drawing.Size(72, 19)
        Me.penalty.TabIndex = 257
        Me.penalty.Text = "Penalty"
        Me.penalty.UseVisualStyleBackColor = False
        '
        'discount
        '
        Me.discount.AutoSize = True
        Me.discount.BackColor = System.Drawing.Color.Transparent
        Me.discount.Location = New System.Drawing.Point(16, 52)
        Me.discount.Name = "discount"
        Me.discount.Size = New System.Drawing.Size(81, 19)
        Me.discount.TabIndex = 256
        Me.discount.Text = "Discount"
        Me.discount.UseVisualStyleBackColor = False
        '
        'face
        '
        Me.face.AutoSize = True
        Me.face.BackColor = System.Drawing.Color.Transparent
        Me.face.Location = New System.Drawing.Point(16, 28)
        Me.face.Name = "face"
        Me.face.Size = New System.Drawing.Size(56, 19)
        Me.face.TabIndex = 255
        Me.face.Text = "Face"
        Me.face.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(491, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 15)
        Me.Label1.TabIndex = 256
        Me.Label1.Text = "Beginning date to print:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(491, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 15)
        Me.Label2.TabIndex = 257
        Me.Label2.Text = "Ending date to print:"
        '
        'beginDate
        '
        Me.beginDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.beginDate.Location = New System.Drawing.Point(655, 53)
        Me.beginDate.Name = "beginDate"
        Me.beginDate.Size = New System.Drawing.Size(104, 21)
        Me.beginDate.TabIndex = 258
        '
        'endDate
        '
        Me.endDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.endDate.Location = New System.Drawing.Point(655, 80)
        Me.endDate.Name = "endDate"
        Me.endDate.Size = New System.Drawing.Size(104, 21)
        Me.endDate.TabIndex = 259
        '
        'totalsOnly
        '
        Me.totalsOnly.AutoSize = True
        Me.totalsOnly.BackColor = System.Drawing.Color.Transparent
        Me.totalsOnly.Location = New System.Drawing.Point(494, 131)
        Me.totalsOnly.Name = "totalsOnly"
        Me.totalsOnly.Size = New System.Drawing.Size(97, 19)
        Me.totalsOnly.TabIndex = 209
        Me.totalsOnly.Text = "Totals Only"
        Me.totalsOnly.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.cbCredits)
        Me.GroupBox4.Controls.Add(Me.cbDebits)
        Me.GroupBox4.Controls.Add(Me.cbPrev)
        Me.GroupBox4.Controls.Add(Me.cbCurrent)
        Me.GroupBox4.Location = New System.Drawing.Point(275, 147)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(168, 132)
        Me.GroupBox4.TabIndex = 302
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Include"
        '
        'cbCredits
        '
        Me.cbCredits.AutoSize = True
        Me.cbCredits.Checked = True
        Me.cbCredits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCredits.Location = New System.Drawing.Point(16, 101)
        Me.cbCredits.Name = "cbCredits"
        Me.cbCredits.Size = New System.Drawing.Size(120, 19)
        Me.cbCredits.TabIndex = 4
        Me.cbCredits.Text = "Interim Credits"
        Me.cbCredits.UseVisualStyleBackColor = True
        '
        'cbDebits
        '
        Me.cbDebits.AutoSize = True
        Me.cbDebits.Checked = True
        Me.cbDebits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDebits.Location = New System.Drawing.Point(16, 77)
        Me.cbDebits.Name = "cbDebits"
        Me.cbDebits.Size = New System.Drawing.Size(116, 19)
        Me.cbDebits.TabIndex = 3
        Me.cbDebits.Text = "Interim Debits"
        Me.cbDebits.UseVisualStyleBackColor = True
        '
        'cbPrev
        '
        Me.cbPrev.AutoSize = True
        Me.cbPrev.Checked = True
        Me.cbPrev.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbPrev.Location = New System.Drawing.Point(16, 52)
        Me.cbPrev.Name = "cbPrev"
        Me.cbPrev.Size = New System.Drawing.Size(112, 19)
        Me.cbPrev.TabIndex = 2
        Me.cbPrev.Text = "Previous year"
        Me.cbPrev.UseVisualStyleBackColor = True
        '
        'cbCurrent
        '
        Me.cbCurrent.AutoSize = True
        Me.cbCurrent.Checked = True
        Me.cbCurrent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCurrent.Location = New System.Drawing.Point(16, 29)
        Me.cbCurrent.Name = "cbCurrent"
        Me.cbCurrent.Size = New System.Drawing.Size(104, 19)
        Me.cbCurrent.TabIndex = 1
        Me.cbCurrent.Text = "Current year"
        Me.cbCurrent.UseVisualStyleBackColor = True
        '
        'PrintInterimReceipts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(787, 367)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.totalsOnly)
        Me.Controls.Add(Me.endDate)
        Me.Controls.Add(Me.beginDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintInterimReceipts"
        Me.Text = "Print Cash Receipts Register"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents orderBill As System.Windows.Forms.RadioButton
    Friend WithEvents orderParcel As System.Windows.Forms.RadioButton
    Friend WithEvents orderYear As System.Windows.Forms.RadioButton
    Friend WithEvents school As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents penalty As System.Windows.Forms.RadioButton
    Friend WithEvents discount As System.Windows.Forms.RadioButton
    Friend WithEvents face As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents beginDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents endDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents all As System.Windows.Forms.RadioButton
    Friend WithEvents totalsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbCredits As System.Windows.Forms.CheckBox
    Friend WithEvents cbDebits As System.Windows.Forms.CheckBox
    Friend WithEvents cbPrev As System.Windows.Forms.CheckBox
    Friend WithEvents cbCurrent As System.Windows.Forms.CheckBox
End Class
