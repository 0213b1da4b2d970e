<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterPaidTaxes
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
        Me.batchNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.p1 = New Valvolio.Forms.PTextBox()
        Me.p2 = New Valvolio.Forms.PTextBox()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.paymentDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.billNo = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.paidPartial = New Valvolio.Forms.PCheckBox()
        Me.paidSch = New Valvolio.Forms.PCheckBox()
        Me.paidCBT = New Valvolio.Forms.PCheckBox()
        Me.curAssess = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.location = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.address = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.owner = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.parcel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ctyPenalty = New System.Windows.Forms.CheckBox()
        Me.ctyFace = New System.Windows.Forms.CheckBox()
        Me.ctyDiscount = New System.Windows.Forms.CheckBox()
        Me.penAmt = New System.Windows.Forms.Label()
        Me.faceAmt = New System.Windows.Forms.Label()
        Me.disAmt = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.instLabel = New System.Windows.Forms.Label()
        Me.installmentNo = New Valvolio.Forms.PTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.schPenalty = New System.Windows.Forms.CheckBox()
        Me.schFace = New System.Windows.Forms.CheckBox()
        Me.schDiscount = New System.Windows.Forms.CheckBox()
        Me.sPenAmt = New System.Windows.Forms.Label()
        Me.sFaceAmt = New System.Windows.Forms.Label()
        Me.sDisAmt = New System.Windows.Forms.Label()
        Me.checkNo = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.accTot = New System.Windows.Forms.Label()
        Me.accSch = New System.Windows.Forms.Label()
        Me.accCBT = New System.Windows.Forms.Label()
        Me.totTot = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.totSch = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.totCBT = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ap5 = New Valvolio.Forms.PTextBox()
        Me.ap4 = New Valvolio.Forms.PTextBox()
        Me.ap3 = New Valvolio.Forms.PTextBox()
        Me.ap2 = New Valvolio.Forms.PTextBox()
        Me.ap1 = New Valvolio.Forms.PTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.clear = New System.Windows.Forms.Button()
        Me.partialAmt = New System.Windows.Forms.TextBox()
        Me.partialLabel = New System.Windows.Forms.Label()
        Me.barcode = New Valvolio.Forms.PTextBox()
        Me.abarcode = New Valvolio.Forms.PTextBox()
        Me.postDate = New System.Windows.Forms.DateTimePicker()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(484, 472)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 299
        Me.cancel.TabStop = False
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Enabled = False
        Me.ok.Location = New System.Drawing.Point(302, 472)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 298
        Me.ok.TabStop = False
        Me.ok.Text = "Pay Now"
        Me.ok.UseVisualStyleBackColor = True
        '
        'batchNo
        '
        Me.batchNo.Location = New System.Drawing.Point(104, 12)
        Me.batchNo.MaxLength = 8
        Me.batchNo.Name = "batchNo"
        Me.batchNo.Size = New System.Drawing.Size(76, 21)
        Me.batchNo.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(24, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Batch No.:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(208, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 20)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "Pay:"
        '
        'p1
        '
        Me.p1.FillCharacter = "0"
        Me.p1.Location = New System.Drawing.Point(244, 12)
        Me.p1.MaxLength = 2
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(24, 21)
        Me.p1.TabIndex = 86
        Me.p1.TabStop = False
        Me.p1.TabWhenFull = True
        Me.p1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p2
        '
        Me.p2.FillCharacter = "0"
        Me.p2.Location = New System.Drawing.Point(276, 12)
        Me.p2.MaxLength = 2
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(24, 21)
        Me.p2.TabIndex = 87
        Me.p2.TabStop = False
        Me.p2.TabWhenFull = True
        Me.p2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(308, 12)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 88
        Me.p3.TabWhenFull = True
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(364, 12)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 89
        Me.p4.TabWhenFull = True
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(396, 12)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 90
        Me.p5.TabWhenFull = True
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(268, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(8, 20)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "-"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(300, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 20)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "-"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(356, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 20)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "-"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(388, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 20)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "-"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(436, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 20)
        Me.Label7.TabIndex = 95
        Me.Label7.Text = "Payment Date:"
        '
        'paymentDate
        '
        Me.paymentDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.paymentDate.Location = New System.Drawing.Point(540, 7)
        Me.paymentDate.Name = "paymentDate"
        Me.paymentDate.Size = New System.Drawing.Size(100, 21)
        Me.paymentDate.TabIndex = 96
        Me.paymentDate.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.billNo)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.paidPartial)
        Me.GroupBox1.Controls.Add(Me.paidSch)
        Me.GroupBox1.Controls.Add(Me.paidCBT)
        Me.GroupBox1.Controls.Add(Me.curAssess)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.location)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.address)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.owner)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.parcel)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(656, 124)
        Me.GroupBox1.TabIndex = 107
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Property Information"
        '
        'billNo
        '
        Me.billNo.Location = New System.Drawing.Point(504, 72)
        Me.billNo.MaxLength = 10
        Me.billNo.Name = "billNo"
        Me.billNo.Size = New System.Drawing.Size(100, 21)
        Me.billNo.TabIndex = 600
        Me.billNo.TabStop = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(356, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(140, 20)
        Me.Label23.TabIndex = 120
        Me.Label23.Text = "Bill No.:"
        '
        'paidPartial
        '
        Me.paidPartial.AutoCheck = False
        Me.paidPartial.AutoSize = True
        Me.paidPartial.BackColor = System.Drawing.Color.Transparent
        Me.paidPartial.Location = New System.Drawing.Point(504, 52)
        Me.paidPartial.Name = "paidPartial"
        Me.paidPartial.ReadOnly = True
        Me.paidPartial.Size = New System.Drawing.Size(68, 19)
        Me.paidPartial.TabIndex = 119
        Me.paidPartial.TabStop = False
        Me.paidPartial.Text = "Partial"
        Me.paidPartial.UseVisualStyleBackColor = False
        '
        'paidSch
        '
        Me.paidSch.AutoCheck = False
        Me.paidSch.AutoSize = True
        Me.paidSch.BackColor = System.Drawing.Color.Transparent
        Me.paidSch.Location = New System.Drawing.Point(364, 53)
        Me.paidSch.Name = "paidSch"
        Me.paidSch.ReadOnly = True
        Me.paidSch.Size = New System.Drawing.Size(103, 19)
        Me.paidSch.TabIndex = 118
        Me.paidSch.TabStop = False
        Me.paidSch.Text = "Paid School"
        Me.paidSch.UseVisualStyleBackColor = False
        '
        'paidCBT
        '
        Me.paidCBT.AutoCheck = False
        Me.paidCBT.AutoSize = True
        Me.paidCBT.BackColor = System.Drawing.Color.Transparent
        Me.paidCBT.Location = New System.Drawing.Point(364, 28)
        Me.paidCBT.Name = "paidCBT"
        Me.paidCBT.ReadOnly = True
        Me.paidCBT.Size = New System.Drawing.Size(142, 19)
        Me.paidCBT.TabIndex = 117
        Me.paidCBT.TabStop = False
        Me.paidCBT.Text = "Paid Cty/Boro/Twp"
        Me.paidCBT.UseVisualStyleBackColor = False
        '
        'curAssess
        '
        Me.curAssess.BackColor = System.Drawing.Color.Transparent
        Me.curAssess.ForeColor = System.Drawing.Color.Maroon
        Me.curAssess.Location = New System.Drawing.Point(504, 96)
        Me.curAssess.Name = "curAssess"
        Me.curAssess.Size = New System.Drawing.Size(124, 20)
        Me.curAssess.TabIndex = 116
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(356, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(140, 20)
        Me.Label13.TabIndex = 115
        Me.Label13.Text = "Current Assessment:"
        '
        'location
        '
        Me.location.BackColor = System.Drawing.Color.Transparent
        Me.location.ForeColor = System.Drawing.Color.Maroon
        Me.location.Location = New System.Drawing.Point(104, 96)
        Me.location.Name = "location"
        Me.location.Size = New System.Drawing.Size(216, 20)
        Me.location.TabIndex = 114
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(16, 96)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.TabIndex = 113
        Me.Label12.Text = "Location:"
        '
        'address
        '
        Me.address.BackColor = System.Drawing.Color.Transparent
        Me.address.ForeColor = System.Drawing.Color.Maroon
        Me.address.Location = New System.Drawing.Point(104, 72)
        Me.address.Name = "address"
        Me.address.Size = New System.Drawing.Size(216, 20)
        Me.address.TabIndex = 112
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(16, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "Address:"
        '
        'owner
        '
        Me.owner.BackColor = System.Drawing.Color.Transparent
        Me.owner.ForeColor = System.Drawing.Color.Maroon
        Me.owner.Location = New System.Drawing.Point(104, 48)
        Me.owner.Name = "owner"
        Me.owner.Size = New System.Drawing.Size(216, 20)
        Me.owner.TabIndex = 110
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 20)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Owner:"
        '
        'parcel
        '
        Me.parcel.BackColor = System.Drawing.Color.Transparent
        Me.parcel.ForeColor = System.Drawing.Color.Maroon
        Me.parcel.Location = New System.Drawing.Point(104, 24)
        Me.parcel.Name = "parcel"
        Me.parcel.Size = New System.Drawing.Size(216, 20)
        Me.parcel.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Parcel No.:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.ctyPenalty)
        Me.GroupBox2.Controls.Add(Me.ctyFace)
        Me.GroupBox2.Controls.Add(Me.ctyDiscount)
        Me.GroupBox2.Controls.Add(Me.penAmt)
        Me.GroupBox2.Controls.Add(Me.faceAmt)
        Me.GroupBox2.Controls.Add(Me.disAmt)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 180)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(268, 123)
        Me.GroupBox2.TabIndex = 108
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "County/Boro/Twp"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(18, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 13)
        Me.Label14.TabIndex = 120
        Me.Label14.Text = "ß"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(36, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 19)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "select one to pay"
        '
        'ctyPenalty
        '
        Me.ctyPenalty.AutoSize = True
        Me.ctyPenalty.Location = New System.Drawing.Point(19, 90)
        Me.ctyPenalty.Name = "ctyPenalty"
        Me.ctyPenalty.Size = New System.Drawing.Size(73, 19)
        Me.ctyPenalty.TabIndex = 118
        Me.ctyPenalty.Text = "Penalty"
        Me.ctyPenalty.UseVisualStyleBackColor = True
        '
        'ctyFace
        '
        Me.ctyFace.AutoSize = True
        Me.ctyFace.Location = New System.Drawing.Point(19, 66)
        Me.ctyFace.Name = "ctyFace"
        Me.ctyFace.Size = New System.Drawing.Size(84, 19)
        Me.ctyFace.TabIndex = 117
        Me.ctyFace.Text = "Flat Rate"
        Me.ctyFace.UseVisualStyleBackColor = True
        '
        'ctyDiscount
        '
        Me.ctyDiscount.AutoSize = True
        Me.ctyDiscount.Location = New System.Drawing.Point(19, 42)
        Me.ctyDiscount.Name = "ctyDiscount"
        Me.ctyDiscount.Size = New System.Drawing.Size(106, 19)
        Me.ctyDiscount.TabIndex = 116
        Me.ctyDiscount.Text = "2% Discount"
        Me.ctyDiscount.UseVisualStyleBackColor = True
        '
        'penAmt
        '
        Me.penAmt.BackColor = System.Drawing.Color.Transparent
        Me.penAmt.ForeColor = System.Drawing.Color.Maroon
        Me.penAmt.Location = New System.Drawing.Point(148, 92)
        Me.penAmt.Name = "penAmt"
        Me.penAmt.Size = New System.Drawing.Size(92, 20)
        Me.penAmt.TabIndex = 115
        Me.penAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'faceAmt
        '
        Me.faceAmt.BackColor = System.Drawing.Color.Transparent
        Me.faceAmt.ForeColor = System.Drawing.Color.Maroon
        Me.faceAmt.Location = New System.Drawing.Point(148, 68)
        Me.faceAmt.Name = "faceAmt"
        Me.faceAmt.Size = New System.Drawing.Size(92, 20)
        Me.faceAmt.TabIndex = 114
        Me.faceAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'disAmt
        '
        Me.disAmt.BackColor = System.Drawing.Color.Transparent
        Me.disAmt.ForeColor = System.Drawing.Color.Maroon
        Me.disAmt.Location = New System.Drawing.Point(148, 44)
        Me.disAmt.Name = "disAmt"
        Me.disAmt.Size = New System.Drawing.Size(92, 20)
        Me.disAmt.TabIndex = 113
        Me.disAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.instLabel)
        Me.GroupBox3.Controls.Add(Me.installmentNo)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.schPenalty)
        Me.GroupBox3.Controls.Add(Me.schFace)
        Me.GroupBox3.Controls.Add(Me.schDiscount)
        Me.GroupBox3.Controls.Add(Me.sPenAmt)
        Me.GroupBox3.Controls.Add(Me.sFaceAmt)
        Me.GroupBox3.Controls.Add(Me.sDisAmt)
        Me.GroupBox3.Location = New System.Drawing.Point(316, 180)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(364, 123)
        Me.GroupBox3.TabIndex = 109
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "School Tax"
        '
        'instLabel
        '
        Me.instLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.instLabel.Location = New System.Drawing.Point(108, 66)
        Me.instLabel.Name = "instLabel"
        Me.instLabel.Size = New System.Drawing.Size(92, 19)
        Me.instLabel.TabIndex = 124
        Me.instLabel.Text = "Installment No.:"
        Me.instLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'installmentNo
        '
        Me.installmentNo.FillCharacter = Nothing
        Me.installmentNo.Location = New System.Drawing.Point(204, 64)
        Me.installmentNo.MaxLength = 1
        Me.installmentNo.Name = "installmentNo"
        Me.installmentNo.Size = New System.Drawing.Size(20, 21)
        Me.installmentNo.TabIndex = 121
        Me.installmentNo.TabWhenFull = True
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(18, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 13)
        Me.Label15.TabIndex = 123
        Me.Label15.Text = "ß"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(36, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 19)
        Me.Label16.TabIndex = 122
        Me.Label16.Text = "select one to pay"
        '
        'schPenalty
        '
        Me.schPenalty.AutoSize = True
        Me.schPenalty.Location = New System.Drawing.Point(19, 90)
        Me.schPenalty.Name = "schPenalty"
        Me.schPenalty.Size = New System.Drawing.Size(73, 19)
        Me.schPenalty.TabIndex = 122
        Me.schPenalty.Text = "Penalty"
        Me.schPenalty.UseVisualStyleBackColor = True
        '
        'schFace
        '
        Me.schFace.AutoSize = True
        Me.schFace.Location = New System.Drawing.Point(19, 66)
        Me.schFace.Name = "schFace"
        Me.schFace.Size = New System.Drawing.Size(84, 19)
        Me.schFace.TabIndex = 120
        Me.schFace.Text = "Flat Rate"
        Me.schFace.UseVisualStyleBackColor = True
        '
        'schDiscount
        '
        Me.schDiscount.AutoSize = True
        Me.schDiscount.Location = New System.Drawing.Point(19, 42)
        Me.schDiscount.Name = "schDiscount"
        Me.schDiscount.Size = New System.Drawing.Size(106, 19)
        Me.schDiscount.TabIndex = 119
        Me.schDiscount.Text = "2% Discount"
        Me.schDiscount.UseVisualStyleBackColor = True
        '
        'sPenAmt
        '
        Me.sPenAmt.BackColor = System.Drawing.Color.Transparent
        Me.sPenAmt.ForeColor = System.Drawing.Color.Maroon
        Me.sPenAmt.Location = New System.Drawing.Point(240, 88)
        Me.sPenAmt.Name = "sPenAmt"
        Me.sPenAmt.Size = New System.Drawing.Size(92, 20)
        Me.sPenAmt.TabIndex = 115
        Me.sPenAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'sFaceAmt
        '
        Me.sFaceAmt.BackColor = System.Drawing.Color.Transparent
        Me.sFaceAmt.ForeColor = System.Drawing.Color.Maroon
        Me.sFaceAmt.Location = New System.Drawing.Point(240, 64)
        Me.sFaceAmt.Name = "sFaceAmt"
        Me.sFaceAmt.Size = New System.Drawing.Size(92, 20)
        Me.sFaceAmt.TabIndex = 114
        Me.sFaceAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'sDisAmt
        '
        Me.sDisAmt.BackColor = System.Drawing.Color.Transparent
        Me.sDisAmt.ForeColor = System.Drawing.Color.Maroon
        Me.sDisAmt.Location = New System.Drawing.Point(240, 40)
        Me.sDisAmt.Name = "sDisAmt"
        Me.sDisAmt.Size = New System.Drawing.Size(92, 20)
        Me.sDisAmt.TabIndex = 113
        Me.sDisAmt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'checkNo
        '
        Me.checkNo.Location = New System.Drawing.Point(156, 364)
        Me.checkNo.MaxLength = 10
        Me.checkNo.Name = "checkNo"
        Me.checkNo.Size = New System.Drawing.Size(76, 21)
        Me.checkNo.TabIndex = 112
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(48, 368)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 20)
        Me.Label32.TabIndex = 111
        Me.Label32.Text = "Check No.:"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label46)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.accTot)
        Me.GroupBox4.Controls.Add(Me.accSch)
        Me.GroupBox4.Controls.Add(Me.accCBT)
        Me.GroupBox4.Controls.Add(Me.totTot)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.totSch)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.totCBT)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Location = New System.Drawing.Point(344, 313)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(336, 148)
        Me.GroupBox4.TabIndex = 115
        Me.GroupBox4.TabStop = False
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(224, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(108, 20)
        Me.Label46.TabIndex = 120
        Me.Label46.Text = "Accum. Parcels"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(124, 20)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(92, 20)
        Me.Label45.TabIndex = 119
        Me.Label45.Text = "Parcel Totals"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.Color.Maroon
        Me.Label42.Location = New System.Drawing.Point(228, 116)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(92, 20)
        Me.Label42.TabIndex = 118
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.ForeColor = System.Drawing.Color.Maroon
        Me.Label43.Location = New System.Drawing.Point(124, 116)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(92, 20)
        Me.Label43.TabIndex = 117
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(16, 116)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(92, 20)
        Me.Label44.TabIndex = 116
        Me.Label44.Text = "Coupon Amt:"
        '
        'accTot
        '
        Me.accTot.BackColor = System.Drawing.Color.Transparent
        Me.accTot.ForeColor = System.Drawing.Color.Maroon
        Me.accTot.Location = New System.Drawing.Point(228, 92)
        Me.accTot.Name = "accTot"
        Me.accTot.Size = New System.Drawing.Size(92, 20)
        Me.accTot.TabIndex = 115
        Me.accTot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'accSch
        '
        Me.accSch.BackColor = System.Drawing.Color.Transparent
        Me.accSch.ForeColor = System.Drawing.Color.Maroon
        Me.accSch.Location = New System.Drawing.Point(228, 68)
        Me.accSch.Name = "accSch"
        Me.accSch.Size = New System.Drawing.Size(92, 20)
        Me.accSch.TabIndex = 114
        Me.accSch.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'accCBT
        '
        Me.accCBT.BackColor = System.Drawing.Color.Transparent
        Me.accCBT.ForeColor = System.Drawing.Color.Maroon
        Me.accCBT.Location = New System.Drawing.Point(228, 44)
        Me.accCBT.Name = "accCBT"
        Me.accCBT.Size = New System.Drawing.Size(92, 20)
        Me.accCBT.TabIndex = 113
        Me.accCBT.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'totTot
        '
        Me.totTot.BackColor = System.Drawing.Color.Transparent
        Me.totTot.ForeColor = System.Drawing.Color.Maroon
        Me.totTot.Location = New System.Drawing.Point(124, 92)
        Me.totTot.Name = "totTot"
        Me.totTot.Size = New System.Drawing.Size(92, 20)
        Me.totTot.TabIndex = 112
        Me.totTot.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(16, 92)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 20)
        Me.Label37.TabIndex = 111
        Me.Label37.Text = "Total Due:"
        '
        'totSch
        '
        Me.totSch.BackColor = System.Drawing.Color.Transparent
        Me.totSch.ForeColor = System.Drawing.Color.Maroon
        Me.totSch.Location = New System.Drawing.Point(124, 68)
        Me.totSch.Name = "totSch"
        Me.totSch.Size = New System.Drawing.Size(92, 20)
        Me.totSch.TabIndex = 110
        Me.totSch.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(16, 68)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(80, 20)
        Me.Label39.TabIndex = 109
        Me.Label39.Text = "School:"
        '
        'totCBT
        '
        Me.totCBT.BackColor = System.Drawing.Color.Transparent
        Me.totCBT.ForeColor = System.Drawing.Color.Maroon
        Me.totCBT.Location = New System.Drawing.Point(124, 44)
        Me.totCBT.Name = "totCBT"
        Me.totCBT.Size = New System.Drawing.Size(92, 20)
        Me.totCBT.TabIndex = 108
        Me.totCBT.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(16, 44)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 20)
        Me.Label41.TabIndex = 107
        Me.Label41.Text = "Cty/Boro/Twp:"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(192, 428)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(8, 20)
        Me.Label17.TabIndex = 309
        Me.Label17.Text = "-"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(160, 428)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(8, 20)
        Me.Label18.TabIndex = 308
        Me.Label18.Text = "-"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(104, 428)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(8, 20)
        Me.Label19.TabIndex = 307
        Me.Label19.Text = "-"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(72, 428)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(8, 20)
        Me.Label20.TabIndex = 306
        Me.Label20.Text = "-"
        '
        'ap5
        '
        Me.ap5.FillCharacter = "0"
        Me.ap5.Location = New System.Drawing.Point(200, 428)
        Me.ap5.MaxLength = 1
        Me.ap5.Name = "ap5"
        Me.ap5.Size = New System.Drawing.Size(16, 21)
        Me.ap5.TabIndex = 115
        Me.ap5.TabWhenFull = True
        Me.ap5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ap4
        '
        Me.ap4.FillCharacter = "0"
        Me.ap4.Location = New System.Drawing.Point(168, 428)
        Me.ap4.MaxLength = 2
        Me.ap4.Name = "ap4"
        Me.ap4.Size = New System.Drawing.Size(24, 21)
        Me.ap4.TabIndex = 114
        Me.ap4.TabWhenFull = True
        Me.ap4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ap3
        '
        Me.ap3.FillCharacter = "0"
        Me.ap3.Location = New System.Drawing.Point(112, 428)
        Me.ap3.MaxLength = 5
        Me.ap3.Name = "ap3"
        Me.ap3.Size = New System.Drawing.Size(48, 21)
        Me.ap3.TabIndex = 113
        Me.ap3.TabWhenFull = True
        Me.ap3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ap2
        '
        Me.ap2.FillCharacter = "0"
        Me.ap2.Location = New System.Drawing.Point(80, 428)
        Me.ap2.MaxLength = 2
        Me.ap2.Name = "ap2"
        Me.ap2.Size = New System.Drawing.Size(24, 21)
        Me.ap2.TabIndex = 302
        Me.ap2.TabStop = False
        Me.ap2.TabWhenFull = True
        Me.ap2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ap1
        '
        Me.ap1.FillCharacter = "0"
        Me.ap1.Location = New System.Drawing.Point(48, 428)
        Me.ap1.MaxLength = 2
        Me.ap1.Name = "ap1"
        Me.ap1.Size = New System.Drawing.Size(24, 21)
        Me.ap1.TabIndex = 301
        Me.ap1.TabStop = False
        Me.ap1.TabWhenFull = True
        Me.ap1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(48, 408)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(132, 20)
        Me.Label21.TabIndex = 300
        Me.Label21.Text = "Additional Parcels:"
        '
        'clear
        '
        Me.clear.Location = New System.Drawing.Point(120, 472)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(100, 36)
        Me.clear.TabIndex = 297
        Me.clear.TabStop = False
        Me.clear.Text = "Clear"
        Me.clear.UseVisualStyleBackColor = True
        '
        'partialAmt
        '
        Me.partialAmt.Enabled = False
        Me.partialAmt.Location = New System.Drawing.Point(156, 332)
        Me.partialAmt.MaxLength = 9
        Me.partialAmt.Name = "partialAmt"
        Me.partialAmt.Size = New System.Drawing.Size(76, 21)
        Me.partialAmt.TabIndex = 111
        '
        'partialLabel
        '
        Me.partialLabel.BackColor = System.Drawing.Color.Transparent
        Me.partialLabel.Enabled = False
        Me.partialLabel.Location = New System.Drawing.Point(48, 332)
        Me.partialLabel.Name = "partialLabel"
        Me.partialLabel.Size = New System.Drawing.Size(108, 20)
        Me.partialLabel.TabIndex = 310
        Me.partialLabel.Text = "Partial Amount:"
        '
        'barcode
        '
        Me.barcode.FillCharacter = "0"
        Me.barcode.Location = New System.Drawing.Point(308, 33)
        Me.barcode.MaxLength = 8
        Me.barcode.Name = "barcode"
        Me.barcode.Size = New System.Drawing.Size(70, 21)
        Me.barcode.TabIndex = 88
        Me.barcode.TabWhenFull = True
        Me.barcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'abarcode
        '
        Me.abarcode.FillCharacter = "0"
        Me.abarcode.Location = New System.Drawing.Point(112, 449)
        Me.abarcode.MaxLength = 8
        Me.abarcode.Name = "abarcode"
        Me.abarcode.Size = New System.Drawing.Size(70, 21)
        Me.abarcode.TabIndex = 113
        Me.abarcode.TabWhenFull = True
        Me.abarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'postDate
        '
        Me.postDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.postDate.Location = New System.Drawing.Point(540, 29)
        Me.postDate.Name = "postDate"
        Me.postDate.Size = New System.Drawing.Size(100, 21)
        Me.postDate.TabIndex = 97
        Me.postDate.TabStop = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(436, 33)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 20)
        Me.Label22.TabIndex = 311
        Me.Label22.Text = "Post Date:"
        '
        'EnterPaidTaxes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(705, 524)
        Me.Controls.Add(Me.postDate)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.abarcode)
        Me.Controls.Add(Me.barcode)
        Me.Controls.Add(Me.partialAmt)
        Me.Controls.Add(Me.partialLabel)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ap5)
        Me.Controls.Add(Me.ap4)
        Me.Controls.Add(Me.ap3)
        Me.Controls.Add(Me.ap2)
        Me.Controls.Add(Me.ap1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.checkNo)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.paymentDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.p5)
        Me.Controls.Add(Me.p4)
        Me.Controls.Add(Me.p3)
        Me.Controls.Add(Me.p2)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.batchNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "EnterPaidTaxes"
        Me.Text = "Enter Paid Taxes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents batchNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents p1 As Valvolio.Forms.PTextBox
    Friend WithEvents p2 As Valvolio.Forms.PTextBox
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents paymentDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents curAssess As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents location As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents address As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents owner As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents parcel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents penAmt As System.Windows.Forms.Label
    Friend WithEvents faceAmt As System.Windows.Forms.Label
    Friend WithEvents disAmt As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents sPenAmt As System.Windows.Forms.Label
    Friend WithEvents sFaceAmt As System.Windows.Forms.Label
    Friend WithEvents sDisAmt As System.Windows.Forms.Label
    Friend WithEvents checkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents accTot As System.Windows.Forms.Label
    Friend WithEvents accSch As System.Windows.Forms.Label
    Friend WithEvents accCBT As System.Windows.Forms.Label
    Friend WithEvents totTot As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents totSch As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents totCBT As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ctyPenalty As System.Windows.Forms.CheckBox
    Friend WithEvents ctyFace As System.Windows.Forms.CheckBox
    Friend WithEvents ctyDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents schPenalty As System.Windows.Forms.CheckBox
    Friend WithEvents schFace As System.Windows.Forms.CheckBox
    Friend WithEvents schDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents paidSch As Valvolio.Forms.PCheckBox
    Friend WithEvents paidCBT As Valvolio.Forms.PCheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents installmentNo As Valvolio.Forms.PTextBox
    Friend WithEvents instLabel As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ap5 As Valvolio.Forms.PTextBox
    Friend WithEvents ap4 As Valvolio.Forms.PTextBox
    Friend WithEvents ap3 As Valvolio.Forms.PTextBox
    Friend WithEvents ap2 As Valvolio.Forms.PTextBox
    Friend WithEvents ap1 As Valvolio.Forms.PTextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents partialAmt As System.Windows.Forms.TextBox
    Friend WithEvents partialLabel As System.Windows.Forms.Label
    Friend WithEvents paidPartial As Valvolio.Forms.PCheckBox
    Friend WithEvents billNo As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents barcode As Valvolio.Forms.PTextBox
    Friend WithEvents abarcode As Valvolio.Forms.PTextBox
    Friend WithEvents postDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
