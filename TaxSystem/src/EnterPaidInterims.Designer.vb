<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterPaidInterims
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
        Me.clear = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.billNo = New Valvolio.Forms.PTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.paymentDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.postDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.billType = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.address = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.owner = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.parcel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.faceDate = New System.Windows.Forms.Label()
        Me.discDate = New System.Windows.Forms.Label()
        Me.penAmt = New System.Windows.Forms.Label()
        Me.faceAmt = New System.Windows.Forms.Label()
        Me.disAmt = New System.Windows.Forms.Label()
        Me.payPenalty = New System.Windows.Forms.RadioButton()
        Me.payFace = New System.Windows.Forms.RadioButton()
        Me.payDiscount = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.checkNo = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(384, 388)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 302
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(72, 388)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 300
        Me.ok.Text = "Pay"
        Me.ok.UseVisualStyleBackColor = True
        '
        'clear
        '
        Me.clear.Location = New System.Drawing.Point(228, 388)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(100, 36)
        Me.clear.TabIndex = 301
        Me.clear.Text = "Clear"
        Me.clear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Bill No.:"
        '
        'billNo
        '
        Me.billNo.Location = New System.Drawing.Point(100, 20)
        Me.billNo.MaxLength = 7
        Me.billNo.Name = "billNo"
        Me.billNo.Size = New System.Drawing.Size(76, 21)
        Me.billNo.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(200, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 20)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Payment Date:"
        '
        'paymentDate
        '
        Me.paymentDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.paymentDate.Location = New System.Drawing.Point(316, 20)
        Me.paymentDate.Name = "paymentDate"
        Me.paymentDate.Size = New System.Drawing.Size(113, 21)
        Me.paymentDate.TabIndex = 103
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(200, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 20)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "Posting Date:"
        '
        'postDate
        '
        Me.postDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.postDate.Location = New System.Drawing.Point(316, 50)
        Me.postDate.Name = "postDate"
        Me.postDate.Size = New System.Drawing.Size(113, 21)
        Me.postDate.TabIndex = 105
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.billType)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.address)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.owner)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.parcel)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(508, 132)
        Me.GroupBox1.TabIndex = 110
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Interim Bill"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 20)
        Me.Label4.Text = "Parcel:"
        '
        'parcel
        '
        Me.parcel.ForeColor = System.Drawing.Color.Maroon
        Me.parcel.Location = New System.Drawing.Point(100, 24)
        Me.parcel.Name = "parcel"
        Me.parcel.Size = New System.Drawing.Size(396, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 20)
        Me.Label5.Text = "Owner:"
        '
        'owner
        '
        Me.owner.ForeColor = System.Drawing.Color.Maroon
        Me.owner.Location = New System.Drawing.Point(100, 50)
        Me.owner.Name = "owner"
        Me.owner.Size = New System.Drawing.Size(396, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 20)
        Me.Label6.Text = "Address:"
        '
        'address
        '
        Me.address.ForeColor = System.Drawing.Color.Maroon
        Me.address.Location = New System.Drawing.Point(100, 76)
        Me.address.Name = "address"
        Me.address.Size = New System.Drawing.Size(396, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 20)
        Me.Label7.Text = "Type:"
        '
        'billType
        '
        Me.billType.ForeColor = System.Drawing.Color.Maroon
        Me.billType.Location = New System.Drawing.Point(100, 102)
        Me.billType.Name = "billType"
        Me.billType.Size = New System.Drawing.Size(396, 20)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.faceDate)
        Me.GroupBox2.Controls.Add(Me.discDate)
        Me.GroupBox2.Controls.Add(Me.penAmt)
        Me.GroupBox2.Controls.Add(Me.faceAmt)
        Me.GroupBox2.Controls.Add(Me.disAmt)
        Me.GroupBox2.Controls.Add(Me.payPenalty)
        Me.GroupBox2.Controls.Add(Me.payFace)
        Me.GroupBox2.Controls.Add(Me.payDiscount)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(508, 112)
        Me.GroupBox2.TabIndex = 200
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pay"
        '
        'payDiscount
        '
        Me.payDiscount.AutoSize = True
        Me.payDiscount.Location = New System.Drawing.Point(16, 24)
        Me.payDiscount.Name = "payDiscount"
        Me.payDiscount.TabIndex = 0
        Me.payDiscount.Text = "Discount"
        Me.payDiscount.UseVisualStyleBackColor = True
        '
        'payFace
        '
        Me.payFace.AutoSize = True
        Me.payFace.Location = New System.Drawing.Point(16, 52)
        Me.payFace.Name = "payFace"
        Me.payFace.TabIndex = 1
        Me.payFace.Text = "Face"
        Me.payFace.UseVisualStyleBackColor = True
        '
        'payPenalty
        '
        Me.payPenalty.AutoSize = True
        Me.payPenalty.Location = New System.Drawing.Point(16, 80)
        Me.payPenalty.Name = "payPenalty"
        Me.payPenalty.TabIndex = 2
        Me.payPenalty.Text = "Penalty"
        Me.payPenalty.UseVisualStyleBackColor = True
        '
        'disAmt
        '
        Me.disAmt.ForeColor = System.Drawing.Color.Maroon
        Me.disAmt.Location = New System.Drawing.Point(140, 26)
        Me.disAmt.Name = "disAmt"
        Me.disAmt.Size = New System.Drawing.Size(100, 20)
        Me.disAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'faceAmt
        '
        Me.faceAmt.ForeColor = System.Drawing.Color.Maroon
        Me.faceAmt.Location = New System.Drawing.Point(140, 54)
        Me.faceAmt.Name = "faceAmt"
        Me.faceAmt.Size = New System.Drawing.Size(100, 20)
        Me.faceAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'penAmt
        '
        Me.penAmt.ForeColor = System.Drawing.Color.Maroon
        Me.penAmt.Location = New System.Drawing.Point(140, 82)
        Me.penAmt.Name = "penAmt"
        Me.penAmt.Size = New System.Drawing.Size(100, 20)
        Me.penAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'discDate
        '
        Me.discDate.Location = New System.Drawing.Point(268, 26)
        Me.discDate.Name = "discDate"
        Me.discDate.Size = New System.Drawing.Size(120, 20)
        '
        'faceDate
        '
        Me.faceDate.Location = New System.Drawing.Point(268, 54)
        Me.faceDate.Name = "faceDate"
        Me.faceDate.Size = New System.Drawing.Size(120, 20)
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(24, 354)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 20)
        Me.Label8.TabIndex = 210
        Me.Label8.Text = "Check #:"
        '
        'checkNo
        '
        Me.checkNo.Location = New System.Drawing.Point(100, 352)
        Me.checkNo.MaxLength = 10
        Me.checkNo.Name = "checkNo"
        Me.checkNo.Size = New System.Drawing.Size(100, 21)
        Me.checkNo.TabIndex = 211
        '
        'EnterPaidInterims
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(556, 444)
        Me.Controls.Add(Me.checkNo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.postDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.paymentDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.billNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "EnterPaidInterims"
        Me.Text = "Enter Paid Interims"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents billNo As Valvolio.Forms.PTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents paymentDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents postDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents billType As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents address As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents owner As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents parcel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents faceDate As System.Windows.Forms.Label
    Friend WithEvents discDate As System.Windows.Forms.Label
    Friend WithEvents penAmt As System.Windows.Forms.Label
    Friend WithEvents faceAmt As System.Windows.Forms.Label
    Friend WithEvents disAmt As System.Windows.Forms.Label
    Friend WithEvents payPenalty As System.Windows.Forms.RadioButton
    Friend WithEvents payFace As System.Windows.Forms.RadioButton
    Friend WithEvents payDiscount As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents checkNo As System.Windows.Forms.TextBox
End Class
