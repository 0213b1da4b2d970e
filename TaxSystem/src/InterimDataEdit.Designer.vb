<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InterimDataEdit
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
        Me.pdesc4 = New System.Windows.Forms.TextBox()
        Me.pdesc3 = New System.Windows.Forms.TextBox()
        Me.pdesc2 = New System.Windows.Forms.TextBox()
        Me.pdesc1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.addr3 = New System.Windows.Forms.TextBox()
        Me.addr2 = New System.Windows.Forms.TextBox()
        Me.addr1 = New System.Windows.Forms.TextBox()
        Me.name3 = New System.Windows.Forms.TextBox()
        Me.name2 = New System.Windows.Forms.TextBox()
        Me.name1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.curPrev = New System.Windows.Forms.ComboBox()
        Me.typeGroup = New System.Windows.Forms.GroupBox()
        Me.school = New System.Windows.Forms.RadioButton()
        Me.cbt = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.effDate = New System.Windows.Forms.DateTimePicker()
        Me.billDate = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.discDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.faceDate = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.assessOld = New System.Windows.Forms.TextBox()
        Me.assessNew = New System.Windows.Forms.TextBox()
        Me.assessChange = New System.Windows.Forms.TextBox()
        Me.liened = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.fire = New System.Windows.Forms.TextBox()
        Me.Fixed1 = New System.Windows.Forms.Label()
        Me.street = New System.Windows.Forms.TextBox()
        Me.Fixed2 = New System.Windows.Forms.Label()
        Me.schoolNo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.penAmt = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.discAmt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.faceAmt = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.checkNo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.amountPaid = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.datePaid = New System.Windows.Forms.DateTimePicker()
        Me.fiscalYear = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.clear = New System.Windows.Forms.Button()
        Me.nextInterim = New System.Windows.Forms.LinkLabel()
        Me.prevInterim = New System.Windows.Forms.LinkLabel()
        Me.notes = New System.Windows.Forms.Button()
        Me.sortYear = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btEditValues = New System.Windows.Forms.Button()
        Me.effDateEnd = New System.Windows.Forms.DateTimePicker()
        Me.partialInterim = New System.Windows.Forms.CheckBox()
        Me.Fixed3amount = New System.Windows.Forms.TextBox()
        Me.Fixed3 = New System.Windows.Forms.Label()
        Me.printBill = New System.Windows.Forms.Button()
        Me.homesteadAmt = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.newRounding = New System.Windows.Forms.CheckBox()
        Me.typeGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(553, 472)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 302
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(397, 472)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 301
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'pdesc4
        '
        Me.pdesc4.Location = New System.Drawing.Point(292, 276)
        Me.pdesc4.MaxLength = 40
        Me.pdesc4.Name = "pdesc4"
        Me.pdesc4.Size = New System.Drawing.Size(260, 21)
        Me.pdesc4.TabIndex = 87
        '
        'pdesc3
        '
        Me.pdesc3.Location = New System.Drawing.Point(292, 252)
        Me.pdesc3.MaxLength = 40
        Me.pdesc3.Name = "pdesc3"
        Me.pdesc3.Size = New System.Drawing.Size(260, 21)
        Me.pdesc3.TabIndex = 86
        '
        'pdesc2
        '
        Me.pdesc2.Location = New System.Drawing.Point(292, 228)
        Me.pdesc2.MaxLength = 40
        Me.pdesc2.Name = "pdesc2"
        Me.pdesc2.Size = New System.Drawing.Size(260, 21)
        Me.pdesc2.TabIndex = 85
        '
        'pdesc1
        '
        Me.pdesc1.Location = New System.Drawing.Point(292, 204)
        Me.pdesc1.MaxLength = 40
        Me.pdesc1.Name = "pdesc1"
        Me.pdesc1.Size = New System.Drawing.Size(260, 21)
        Me.pdesc1.TabIndex = 84
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(292, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 20)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "Property Description:"
        '
        'addr3
        '
        Me.addr3.Location = New System.Drawing.Point(20, 324)
        Me.addr3.MaxLength = 40
        Me.addr3.Name = "addr3"
        Me.addr3.Size = New System.Drawing.Size(260, 21)
        Me.addr3.TabIndex = 82
        '
        'addr2
        '
        Me.addr2.Location = New System.Drawing.Point(20, 300)
        Me.addr2.MaxLength = 40
        Me.addr2.Name = "addr2"
        Me.addr2.Size = New System.Drawing.Size(260, 21)
        Me.addr2.TabIndex = 81
        '
        'addr1
        '
        Me.addr1.Location = New System.Drawing.Point(20, 276)
        Me.addr1.MaxLength = 40
        Me.addr1.Name = "addr1"
        Me.addr1.Size = New System.Drawing.Size(260, 21)
        Me.addr1.TabIndex = 80
        '
        'name3
        '
        Me.name3.Location = New System.Drawing.Point(20, 252)
        Me.name3.MaxLength = 40
        Me.name3.Name = "name3"
        Me.name3.Size = New System.Drawing.Size(260, 21)
        Me.name3.TabIndex = 79
        '
        'name2
        '
        Me.name2.Location = New System.Drawing.Point(20, 228)
        Me.name2.MaxLength = 40
        Me.name2.Name = "name2"
        Me.name2.Size = New System.Drawing.Size(260, 21)
        Me.name2.TabIndex = 78
        '
        'name1
        '
        Me.name1.Location = New System.Drawing.Point(20, 204)
        Me.name1.MaxLength = 40
        Me.name1.Name = "name1"
        Me.name1.Size = New System.Drawing.Size(260, 21)
        Me.name1.TabIndex = 77
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(20, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 20)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "Name/Address:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(28, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 15)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Year:"
        '
        'curPrev
        '
        Me.curPrev.FormattingEnabled = True
        Me.curPrev.Items.AddRange(New Object() {"Current", "Previous", "Prior"})
        Me.curPrev.Location = New System.Drawing.Point(72, 16)
        Me.curPrev.Name = "curPrev"
        Me.curPrev.Size = New System.Drawing.Size(121, 23)
        Me.curPrev.TabIndex = 0
        '
        'typeGroup
        '
        Me.typeGroup.BackColor = System.Drawing.Color.Transparent
        Me.typeGroup.Controls.Add(Me.school)
        Me.typeGroup.Controls.Add(Me.cbt)
        Me.typeGroup.Location = New System.Drawing.Point(20, 48)
        Me.typeGroup.Name = "typeGroup"
        Me.typeGroup.Size = New System.Drawing.Size(168, 92)
        Me.typeGroup.TabIndex = 1
        Me.typeGroup.TabStop = False
        Me.typeGroup.Text = "Type"
        '
        'school
        '
        Me.school.AutoSize = True
        Me.school.Location = New System.Drawing.Point(16, 60)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(69, 19)
        Me.school.TabIndex = 1
        Me.school.TabStop = True
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = True
        '
        'cbt
        '
        Me.cbt.AutoSize = True
        Me.cbt.Checked = True
        Me.cbt.Location = New System.Drawing.Point(16, 28)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(132, 19)
        Me.cbt.TabIndex = 0
        Me.cbt.TabStop = True
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(248, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 15)
        Me.Label5.TabIndex = 207
        Me.Label5.Text = "Effective Date:"
        '
        'effDate
        '
        Me.effDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.effDate.Location = New System.Drawing.Point(352, 16)
        Me.effDate.Name = "effDate"
        Me.effDate.Size = New System.Drawing.Size(104, 21)
        Me.effDate.TabIndex = 2
        '
        'billDate
        '
        Me.billDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.billDate.Location = New System.Drawing.Point(352, 64)
        Me.billDate.Name = "billDate"
        Me.billDate.Size = New System.Drawing.Size(104, 21)
        Me.billDate.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(248, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 209
        Me.Label4.Text = "Bill Date:"
        '
        'discDate
        '
        Me.discDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.discDate.Location = New System.Drawing.Point(352, 88)
        Me.discDate.Name = "discDate"
        Me.discDate.Size = New System.Drawing.Size(104, 21)
        Me.discDate.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(248, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 15)
        Me.Label6.TabIndex = 211
        Me.Label6.Text = "Discount Date:"
        '
        'faceDate
        '
        Me.faceDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.faceDate.Location = New System.Drawing.Point(352, 112)
        Me.faceDate.Name = "faceDate"
        Me.faceDate.Size = New System.Drawing.Size(104, 21)
        Me.faceDate.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(248, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 15)
        Me.Label7.TabIndex = 213
        Me.Label7.Text = "Face Date:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(492, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 15)
        Me.Label9.TabIndex = 217
        Me.Label9.Text = "Change:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(492, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 15)
        Me.Label10.TabIndex = 216
        Me.Label10.Text = "New assessment:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(492, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 15)
        Me.Label11.TabIndex = 215
        Me.Label11.Text = "Old assessment:"
        '
        'assessOld
        '
        Me.assessOld.Location = New System.Drawing.Point(612, 16)
        Me.assessOld.MaxLength = 9
        Me.assessOld.Name = "assessOld"
        Me.assessOld.Size = New System.Drawing.Size(84, 21)
        Me.assessOld.TabIndex = 8
        '
        'assessNew
        '
        Me.assessNew.Location = New System.Drawing.Point(612, 40)
        Me.assessNew.MaxLength = 9
        Me.assessNew.Name = "assessNew"
        Me.assessNew.Size = New System.Drawing.Size(84, 21)
        Me.assessNew.TabIndex = 9
        '
        'assessChange
        '
        Me.assessChange.Location = New System.Drawing.Point(612, 64)
        Me.assessChange.MaxLength = 9
        Me.assessChange.Name = "assessChange"
        Me.assessChange.Size = New System.Drawing.Size(84, 21)
        Me.assessChange.TabIndex = 10
        '
        'liened
        '
        Me.liened.AutoSize = True
        Me.liened.BackColor = System.Drawing.Color.Transparent
        Me.liened.Location = New System.Drawing.Point(560, 156)
        Me.liened.Name = "liened"
        Me.liened.Size = New System.Drawing.Size(70, 19)
        Me.liened.TabIndex = 15
        Me.liened.Text = "Liened"
        Me.liened.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(432, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(9, 20)
        Me.Label8.TabIndex = 227
        Me.Label8.Text = "-"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(400, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(9, 20)
        Me.Label12.TabIndex = 226
        Me.Label12.Text = "-"
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(440, 156)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 14
        Me.p5.TabWhenFull = True
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(408, 156)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 13
        Me.p4.TabWhenFull = True
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(352, 156)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 12
        Me.p3.TabWhenFull = True
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(248, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 15)
        Me.Label13.TabIndex = 222
        Me.Label13.Text = "Parcel No.:"
        '
        'fire
        '
        Me.fire.Location = New System.Drawing.Point(108, 364)
        Me.fire.MaxLength = 9
        Me.fire.Name = "fire"
        Me.fire.Size = New System.Drawing.Size(84, 21)
        Me.fire.TabIndex = 229
        '
        'Fixed1
        '
        Me.Fixed1.AutoSize = True
        Me.Fixed1.BackColor = System.Drawing.Color.Transparent
        Me.Fixed1.Location = New System.Drawing.Point(20, 368)
        Me.Fixed1.Name = "Fixed1"
        Me.Fixed1.Size = New System.Drawing.Size(36, 15)
        Me.Fixed1.TabIndex = 228
        Me.Fixed1.Text = "Fire:"
        '
        'street
        '
        Me.street.Location = New System.Drawing.Point(108, 388)
        Me.street.MaxLength = 9
        Me.street.Name = "street"
        Me.street.Size = New System.Drawing.Size(84, 21)
        Me.street.TabIndex = 231
        '
        'Fixed2
        '
        Me.Fixed2.AutoSize = True
        Me.Fixed2.BackColor = System.Drawing.Color.Transparent
        Me.Fixed2.Location = New System.Drawing.Point(20, 392)
        Me.Fixed2.Name = "Fixed2"
        Me.Fixed2.Size = New System.Drawing.Size(85, 15)
        Me.Fixed2.TabIndex = 230
        Me.Fixed2.Text = "Street Light:"
        '
        'schoolNo
        '
        Me.schoolNo.Location = New System.Drawing.Point(108, 436)
        Me.schoolNo.MaxLength = 9
        Me.schoolNo.Name = "schoolNo"
        Me.schoolNo.Size = New System.Drawing.Size(84, 21)
        Me.schoolNo.TabIndex = 233
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(20, 440)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 15)
        Me.Label16.TabIndex = 232
        Me.Label16.Text = "School No.:"
        '
        'penAmt
        '
        Me.penAmt.Location = New System.Drawing.Point(316, 412)
        Me.penAmt.MaxLength = 9
        Me.penAmt.Name = "penAmt"
        Me.penAmt.Size = New System.Drawing.Size(84, 21)
        Me.penAmt.TabIndex = 239
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(228, 416)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 15)
        Me.Label17.TabIndex = 238
        Me.Label17.Text = "Pen. Amt:"
        '
        'discAmt
        '
        Me.discAmt.Location = New System.Drawing.Point(316, 388)
        Me.discAmt.MaxLength = 9
        Me.discAmt.Name = "discAmt"
        Me.discAmt.Size = New System.Drawing.Size(84, 21)
        Me.discAmt.TabIndex = 237
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(228, 392)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 15)
        Me.Label18.TabIndex = 236
        Me.Label18.Text = "Disc. Amt:"
        '
        'faceAmt
        '
        Me.faceAmt.Location = New System.Drawing.Point(316, 364)
        Me.faceAmt.MaxLength = 9
        Me.faceAmt.Name = "faceAmt"
        Me.faceAmt.Size = New System.Drawing.Size(84, 21)
        Me.faceAmt.TabIndex = 235
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(228, 368)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 15)
        Me.Label19.TabIndex = 234
        Me.Label19.Text = "Face Amt:"
        '
        'checkNo
        '
        Me.checkNo.Location = New System.Drawing.Point(532, 412)
        Me.checkNo.MaxLength = 10
        Me.checkNo.Name = "checkNo"
        Me.checkNo.Size = New System.Drawing.Size(84, 21)
        Me.checkNo.TabIndex = 248
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(440, 416)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 15)
        Me.Label20.TabIndex = 244
        Me.Label20.Text = "Check No.:"
        '
        'amountPaid
        '
        Me.amountPaid.Enabled = False
        Me.amountPaid.Location = New System.Drawing.Point(532, 388)
        Me.amountPaid.MaxLength = 9
        Me.amountPaid.Name = "amountPaid"
        Me.amountPaid.Size = New System.Drawing.Size(84, 21)
        Me.amountPaid.TabIndex = 247
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(440, 392)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(92, 15)
        Me.Label21.TabIndex = 242
        Me.Label21.Text = "Amount Paid:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(440, 368)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 15)
        Me.Label22.TabIndex = 240
        Me.Label22.Text = "Date Paid:"
        '
        'datePaid
        '
        Me.datePaid.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datePaid.Location = New System.Drawing.Point(532, 364)
        Me.datePaid.Name = "datePaid"
        Me.datePaid.Size = New System.Drawing.Size(104, 21)
        Me.datePaid.TabIndex = 246
        '
        'fiscalYear
        '
        Me.fiscalYear.Location = New System.Drawing.Point(431, 440)
        Me.fiscalYear.MaxLength = 9
        Me.fiscalYear.Name = "fiscalYear"
        Me.fiscalYear.Size = New System.Drawing.Size(24, 21)
        Me.fiscalYear.TabIndex = 249
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(283, 444)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(124, 15)
        Me.Label23.TabIndex = 247
        Me.Label23.Text = "Fiscal year to lien:"
        '
        'clear
        '
        Me.clear.Location = New System.Drawing.Point(85, 472)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(100, 36)
        Me.clear.TabIndex = 299
        Me.clear.Text = "Clear"
        Me.clear.UseVisualStyleBackColor = True
        '
        'nextInterim
        '
        Me.nextInterim.AutoSize = True
        Me.nextInterim.BackColor = System.Drawing.Color.Transparent
        Me.nextInterim.Location = New System.Drawing.Point(632, 512)
        Me.nextInterim.Name = "nextInterim"
        Me.nextInterim.Size = New System.Drawing.Size(105, 15)
        Me.nextInterim.TabIndex = 403
        Me.nextInterim.TabStop = True
        Me.nextInterim.Text = "Next Interim >>"
        '
        'prevInterim
        '
        Me.prevInterim.AutoSize = True
        Me.prevInterim.BackColor = System.Drawing.Color.Transparent
        Me.prevInterim.Location = New System.Drawing.Point(0, 512)
        Me.prevInterim.Name = "prevInterim"
        Me.prevInterim.Size = New System.Drawing.Size(131, 15)
        Me.prevInterim.TabIndex = 402
        Me.prevInterim.TabStop = True
        Me.prevInterim.Text = "<< Previous Interim"
        '
        'notes
        '
        Me.notes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.notes.Location = New System.Drawing.Point(612, 204)
        Me.notes.Name = "notes"
        Me.notes.Size = New System.Drawing.Size(84, 28)
        Me.notes.TabIndex = 404
        Me.notes.TabStop = False
        Me.notes.Text = "Notes"
        Me.notes.UseVisualStyleBackColor = True
        '
        'sortYear
        '
        Me.sortYear.Location = New System.Drawing.Point(612, 112)
        Me.sortYear.MaxLength = 2
        Me.sortYear.Name = "sortYear"
        Me.sortYear.Size = New System.Drawing.Size(28, 21)
        Me.sortYear.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(492, 116)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 15)
        Me.Label24.TabIndex = 406
        Me.Label24.Text = "Sort Year:"
        '
        'btEditValues
        '
        Me.btEditValues.Location = New System.Drawing.Point(315, 309)
        Me.btEditValues.Name = "btEditValues"
        Me.btEditValues.Size = New System.Drawing.Size(150, 36)
        Me.btEditValues.TabIndex = 407
        Me.btEditValues.Text = "Edit Amounts"
        Me.btEditValues.UseVisualStyleBackColor = True
        '
        'effDateEnd
        '
        Me.effDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.effDateEnd.Location = New System.Drawing.Point(352, 40)
        Me.effDateEnd.Name = "effDateEnd"
        Me.effDateEnd.Size = New System.Drawing.Size(104, 21)
        Me.effDateEnd.TabIndex = 4
        '
        'partialInterim
        '
        Me.partialInterim.AutoSize = True
        Me.partialInterim.BackColor = System.Drawing.Color.Transparent
        Me.partialInterim.Location = New System.Drawing.Point(248, 42)
        Me.partialInterim.Name = "partialInterim"
        Me.partialInterim.Size = New System.Drawing.Size(101, 19)
        Me.partialInterim.TabIndex = 3
        Me.partialInterim.Text = "Partial Year"
        Me.partialInterim.UseVisualStyleBackColor = False
        '
        'Fixed3amount
        '
        Me.Fixed3amount.Location = New System.Drawing.Point(108, 412)
        Me.Fixed3amount.Margin = New System.Windows.Forms.Padding(4)
        Me.Fixed3amount.MaxLength = 9
        Me.Fixed3amount.Name = "Fixed3amount"
        Me.Fixed3amount.Size = New System.Drawing.Size(84, 21)
        Me.Fixed3amount.TabIndex = 409
        '
        'Fixed3
        '
        Me.Fixed3.AutoSize = True
        Me.Fixed3.BackColor = System.Drawing.Color.Transparent
        Me.Fixed3.Location = New System.Drawing.Point(20, 416)
        Me.Fixed3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Fixed3.Name = "Fixed3"
        Me.Fixed3.Size = New System.Drawing.Size(50, 15)
        Me.Fixed3.TabIndex = 408
        Me.Fixed3.Text = "Fixed3"
        '
        'printBill
        '
        Me.printBill.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.printBill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.printBill.Location = New System.Drawing.Point(241, 472)
        Me.printBill.Name = "printBill"
        Me.printBill.Size = New System.Drawing.Size(100, 36)
        Me.printBill.TabIndex = 300
        Me.printBill.Text = "Print Bill"
        Me.printBill.UseVisualStyleBackColor = True
        '
        'homesteadAmt
        '
        Me.homesteadAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.homesteadAmt.Location = New System.Drawing.Point(612, 88)
        Me.homesteadAmt.MaxLength = 9
        Me.homesteadAmt.Name = "homesteadAmt"
        Me.homesteadAmt.Size = New System.Drawing.Size(81, 21)
        Me.homesteadAmt.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(492, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 20)
        Me.Label14.TabIndex = 410
        Me.Label14.Text = "Homestead:"
        '
        'newRounding
        '
        Me.newRounding.AutoSize = True
        Me.newRounding.BackColor = System.Drawing.Color.Transparent
        Me.newRounding.Location = New System.Drawing.Point(612, 254)
        Me.newRounding.Name = "newRounding"
        Me.newRounding.Size = New System.Drawing.Size(115, 19)
        Me.newRounding.TabIndex = 405
        Me.newRounding.Text = "New rounding"
        Me.newRounding.UseVisualStyleBackColor = False
        '
        'InterimDataEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(738, 531)
        Me.Controls.Add(Me.newRounding)
        Me.Controls.Add(Me.homesteadAmt)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.printBill)
        Me.Controls.Add(Me.Fixed3amount)
        Me.Controls.Add(Me.Fixed3)
        Me.Controls.Add(Me.partialInterim)
        Me.Controls.Add(Me.effDateEnd)
        Me.Controls.Add(Me.btEditValues)
        Me.Controls.Add(Me.sortYear)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.notes)
        Me.Controls.Add(Me.nextInterim)
        Me.Controls.Add(Me.prevInterim)
        Me.Controls.Add(Me.clear)
        Me.Controls.Add(Me.fiscalYear)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.datePaid)
        Me.Controls.Add(Me.checkNo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.amountPaid)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.penAmt)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.discAmt)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.faceAmt)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.schoolNo)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.street)
        Me.Controls.Add(Me.Fixed2)
        Me.Controls.Add(Me.fire)
        Me.Controls.Add(Me.Fixed1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.p5)
        Me.Controls.Add(Me.p4)
        Me.Controls.Add(Me.p3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.liened)
        Me.Controls.Add(Me.assessChange)
        Me.Controls.Add(Me.assessNew)
        Me.Controls.Add(Me.assessOld)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.faceDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.discDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.billDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.effDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.typeGroup)
        Me.Controls.Add(Me.curPrev)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pdesc4)
        Me.Controls.Add(Me.pdesc3)
        Me.Controls.Add(Me.pdesc2)
        Me.Controls.Add(Me.pdesc1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.addr3)
        Me.Controls.Add(Me.addr2)
        Me.Controls.Add(Me.addr1)
        Me.Controls.Add(Me.name3)
        Me.Controls.Add(Me.name2)
        Me.Controls.Add(Me.name1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "InterimDataEdit"
        Me.Text = "Interim Data:"
        Me.typeGroup.ResumeLayout(False)
        Me.typeGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents pdesc4 As System.Windows.Forms.TextBox
    Friend WithEvents pdesc3 As System.Windows.Forms.TextBox
    Friend WithEvents pdesc2 As System.Windows.Forms.TextBox
    Friend WithEvents pdesc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents addr3 As System.Windows.Forms.TextBox
    Friend WithEvents addr2 As System.Windows.Forms.TextBox
    Friend WithEvents addr1 As System.Windows.Forms.TextBox
    Friend WithEvents name3 As System.Windows.Forms.TextBox
    Friend WithEvents name2 As System.Windows.Forms.TextBox
    Friend WithEvents name1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents curPrev As System.Windows.Forms.ComboBox
    Friend WithEvents typeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents school As System.Windows.Forms.RadioButton
    Friend WithEvents cbt As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents effDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents billDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents discDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents faceDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents assessOld As System.Windows.Forms.TextBox
    Friend WithEvents assessNew As System.Windows.Forms.TextBox
    Friend WithEvents assessChange As System.Windows.Forms.TextBox
    Friend WithEvents liened As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents fire As System.Windows.Forms.TextBox
    Friend WithEvents Fixed1 As System.Windows.Forms.Label
    Friend WithEvents street As System.Windows.Forms.TextBox
    Friend WithEvents Fixed2 As System.Windows.Forms.Label
    Friend WithEvents schoolNo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents penAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents discAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents faceAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents checkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents amountPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents datePaid As System.Windows.Forms.DateTimePicker
    Friend WithEvents fiscalYear As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents nextInterim As System.Windows.Forms.LinkLabel
    Friend WithEvents prevInterim As System.Windows.Forms.LinkLabel
    Friend WithEvents notes As System.Windows.Forms.Button
    Friend WithEvents sortYear As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btEditValues As System.Windows.Forms.Button
    Friend WithEvents effDateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents partialInterim As System.Windows.Forms.CheckBox
    Friend WithEvents Fixed3amount As System.Windows.Forms.TextBox
    Friend WithEvents Fixed3 As System.Windows.Forms.Label
    Friend WithEvents printBill As System.Windows.Forms.Button
    Friend WithEvents homesteadAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents newRounding As System.Windows.Forms.CheckBox
End Class
