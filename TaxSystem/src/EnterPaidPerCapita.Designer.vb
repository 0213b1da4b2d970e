<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterPaidPerCapita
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.penAmt = New System.Windows.Forms.Label()
        Me.faceAmt = New System.Windows.Forms.Label()
        Me.discAmt = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.headCount = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.propAdd3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.propAdd2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.propAdd1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.propName = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.datePaid = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.acct = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.batchNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.amtDue = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.checkNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.penalty = New System.Windows.Forms.RadioButton()
        Me.discount = New System.Windows.Forms.RadioButton()
        Me.face = New System.Windows.Forms.RadioButton()
        Me.paid = New Valvolio.Forms.PCheckBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.penAmt)
        Me.GroupBox2.Controls.Add(Me.faceAmt)
        Me.GroupBox2.Controls.Add(Me.discAmt)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Location = New System.Drawing.Point(28, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 104)
        Me.GroupBox2.TabIndex = 133
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Per Capita Totals"
        '
        'penAmt
        '
        Me.penAmt.BackColor = System.Drawing.Color.Transparent
        Me.penAmt.ForeColor = System.Drawing.Color.Maroon
        Me.penAmt.Location = New System.Drawing.Point(112, 72)
        Me.penAmt.Name = "penAmt"
        Me.penAmt.Size = New System.Drawing.Size(92, 20)
        Me.penAmt.TabIndex = 115
        '
        'faceAmt
        '
        Me.faceAmt.BackColor = System.Drawing.Color.Transparent
        Me.faceAmt.ForeColor = System.Drawing.Color.Maroon
        Me.faceAmt.Location = New System.Drawing.Point(112, 48)
        Me.faceAmt.Name = "faceAmt"
        Me.faceAmt.Size = New System.Drawing.Size(92, 20)
        Me.faceAmt.TabIndex = 114
        '
        'discAmt
        '
        Me.discAmt.BackColor = System.Drawing.Color.Transparent
        Me.discAmt.ForeColor = System.Drawing.Color.Maroon
        Me.discAmt.Location = New System.Drawing.Point(112, 24)
        Me.discAmt.Name = "discAmt"
        Me.discAmt.Size = New System.Drawing.Size(92, 20)
        Me.discAmt.TabIndex = 113
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(16, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 20)
        Me.Label19.TabIndex = 111
        Me.Label19.Text = "Penalty"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(16, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 20)
        Me.Label21.TabIndex = 109
        Me.Label21.Text = "Face Rate:"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(16, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 20)
        Me.Label23.TabIndex = 107
        Me.Label23.Text = "2% Discount:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.headCount)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.propAdd3)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.propAdd2)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.propAdd1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.propName)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 124)
        Me.GroupBox1.TabIndex = 132
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Property Information"
        '
        'headCount
        '
        Me.headCount.BackColor = System.Drawing.Color.Transparent
        Me.headCount.ForeColor = System.Drawing.Color.Maroon
        Me.headCount.Location = New System.Drawing.Point(444, 24)
        Me.headCount.Name = "headCount"
        Me.headCount.Size = New System.Drawing.Size(40, 20)
        Me.headCount.TabIndex = 116
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(352, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 20)
        Me.Label13.TabIndex = 115
        Me.Label13.Text = "Head Count:"
        '
        'propAdd3
        '
        Me.propAdd3.BackColor = System.Drawing.Color.Transparent
        Me.propAdd3.ForeColor = System.Drawing.Color.Maroon
        Me.propAdd3.Location = New System.Drawing.Point(104, 96)
        Me.propAdd3.Name = "propAdd3"
        Me.propAdd3.Size = New System.Drawing.Size(216, 20)
        Me.propAdd3.TabIndex = 114
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(16, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.TabIndex = 113
        '
        'propAdd2
        '
        Me.propAdd2.BackColor = System.Drawing.Color.Transparent
        Me.propAdd2.ForeColor = System.Drawing.Color.Maroon
        Me.propAdd2.Location = New System.Drawing.Point(104, 72)
        Me.propAdd2.Name = "propAdd2"
        Me.propAdd2.Size = New System.Drawing.Size(216, 20)
        Me.propAdd2.TabIndex = 112
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(16, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.TabIndex = 111
        '
        'propAdd1
        '
        Me.propAdd1.BackColor = System.Drawing.Color.Transparent
        Me.propAdd1.ForeColor = System.Drawing.Color.Maroon
        Me.propAdd1.Location = New System.Drawing.Point(104, 48)
        Me.propAdd1.Name = "propAdd1"
        Me.propAdd1.Size = New System.Drawing.Size(216, 20)
        Me.propAdd1.TabIndex = 110
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 20)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Address:"
        '
        'propName
        '
        Me.propName.BackColor = System.Drawing.Color.Transparent
        Me.propName.ForeColor = System.Drawing.Color.Maroon
        Me.propName.Location = New System.Drawing.Point(104, 24)
        Me.propName.Name = "propName"
        Me.propName.Size = New System.Drawing.Size(216, 20)
        Me.propName.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Name:"
        '
        'datePaid
        '
        Me.datePaid.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datePaid.Location = New System.Drawing.Point(376, 364)
        Me.datePaid.Name = "datePaid"
        Me.datePaid.Size = New System.Drawing.Size(100, 21)
        Me.datePaid.TabIndex = 263
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(272, 368)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 20)
        Me.Label7.TabIndex = 130
        Me.Label7.Text = "Payment Date:"
        '
        'acct
        '
        Me.acct.Location = New System.Drawing.Point(108, 60)
        Me.acct.MaxLength = 8
        Me.acct.Name = "acct"
        Me.acct.Size = New System.Drawing.Size(88, 21)
        Me.acct.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(28, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 20)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Pay Acct:"
        '
        'batchNo
        '
        Me.batchNo.Location = New System.Drawing.Point(108, 28)
        Me.batchNo.MaxLength = 8
        Me.batchNo.Name = "batchNo"
        Me.batchNo.Size = New System.Drawing.Size(88, 21)
        Me.batchNo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(28, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "Batch No.:"
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(318, 408)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 301
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Enabled = False
        Me.ok.Location = New System.Drawing.Point(146, 408)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 300
        Me.ok.Text = "Pay Now"
        Me.ok.UseVisualStyleBackColor = True
        '
        'amtDue
        '
        Me.amtDue.BackColor = System.Drawing.Color.Transparent
        Me.amtDue.ForeColor = System.Drawing.Color.Maroon
        Me.amtDue.Location = New System.Drawing.Point(460, 288)
        Me.amtDue.Name = "amtDue"
        Me.amtDue.Size = New System.Drawing.Size(68, 20)
        Me.amtDue.TabIndex = 266
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(380, 288)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 15)
        Me.Label4.TabIndex = 265
        Me.Label4.Text = "Total Due:"
        '
        'checkNo
        '
        Me.checkNo.Location = New System.Drawing.Point(168, 366)
        Me.checkNo.MaxLength = 8
        Me.checkNo.Name = "checkNo"
        Me.checkNo.Size = New System.Drawing.Size(48, 21)
        Me.checkNo.TabIndex = 262
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(88, 368)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 15)
        Me.Label5.TabIndex = 262
        Me.Label5.Text = "Check No.:"
        '
        'penalty
        '
        Me.penalty.AutoSize = True
        Me.penalty.BackColor = System.Drawing.Color.Transparent
        Me.penalty.Location = New System.Drawing.Point(272, 312)
        Me.penalty.Name = "penalty"
        Me.penalty.Size = New System.Drawing.Size(72, 19)
        Me.penalty.TabIndex = 260
        Me.penalty.Text = "Penalty"
        Me.penalty.UseVisualStyleBackColor = False
        '
        'discount
        '
        Me.discount.AutoSize = True
        Me.discount.BackColor = System.Drawing.Color.Transparent
        Me.discount.Location = New System.Drawing.Point(272, 264)
        Me.discount.Name = "discount"
        Me.discount.Size = New System.Drawing.Size(81, 19)
        Me.discount.TabIndex = 257
        Me.discount.Text = "Discount"
        Me.discount.UseVisualStyleBackColor = False
        '
        'face
        '
        Me.face.AutoSize = True
        Me.face.BackColor = System.Drawing.Color.Transparent
        Me.face.Checked = True
        Me.face.Location = New System.Drawing.Point(272, 288)
        Me.face.Name = "face"
        Me.face.Size = New System.Drawing.Size(56, 19)
        Me.face.TabIndex = 258
        Me.face.TabStop = True
        Me.face.Text = "Face"
        Me.face.UseVisualStyleBackColor = False
        '
        'paid
        '
        Me.paid.AutoCheck = False
        Me.paid.BackColor = System.Drawing.Color.Transparent
        Me.paid.Location = New System.Drawing.Point(460, 312)
        Me.paid.Name = "paid"
        Me.paid.ReadOnly = True
        Me.paid.Size = New System.Drawing.Size(68, 17)
        Me.paid.TabIndex = 261
        Me.paid.Text = "Paid"
        Me.paid.UseVisualStyleBackColor = False
        '
        'EnterPaidPerCapita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(564, 465)
        Me.Controls.Add(Me.paid)
        Me.Controls.Add(Me.amtDue)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.checkNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.penalty)
        Me.Controls.Add(Me.discount)
        Me.Controls.Add(Me.face)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.datePaid)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.acct)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.batchNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "EnterPaidPerCapita"
        Me.Text = "Enter Paid Per Capita"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents penAmt As Windows.Forms.Label
    Friend WithEvents faceAmt As Windows.Forms.Label
    Friend WithEvents discAmt As Windows.Forms.Label
    Friend WithEvents Label19 As Windows.Forms.Label
    Friend WithEvents Label21 As Windows.Forms.Label
    Friend WithEvents Label23 As Windows.Forms.Label
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents headCount As Windows.Forms.Label
    Friend WithEvents Label13 As Windows.Forms.Label
    Friend WithEvents propAdd3 As Windows.Forms.Label
    Friend WithEvents Label12 As Windows.Forms.Label
    Friend WithEvents propAdd2 As Windows.Forms.Label
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents propAdd1 As Windows.Forms.Label
    Friend WithEvents Label11 As Windows.Forms.Label
    Friend WithEvents propName As Windows.Forms.Label
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents datePaid As Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents acct As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents batchNo As Windows.Forms.TextBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents cancel As Windows.Forms.Button
    Friend WithEvents ok As Windows.Forms.Button
    Friend WithEvents amtDue As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents checkNo As Windows.Forms.TextBox
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents penalty As Windows.Forms.RadioButton
    Friend WithEvents discount As Windows.Forms.RadioButton
    Friend WithEvents face As Windows.Forms.RadioButton
    Friend WithEvents paid As Valvolio.Forms.PCheckBox
End Class
