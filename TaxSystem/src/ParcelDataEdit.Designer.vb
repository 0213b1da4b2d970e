<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParcelDataEdit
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.name1 = New Valvolio.Forms.PTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.name2 = New Valvolio.Forms.PTextBox()
        Me.addr1 = New Valvolio.Forms.PTextBox()
        Me.name3 = New Valvolio.Forms.PTextBox()
        Me.addr3 = New Valvolio.Forms.PTextBox()
        Me.addr2 = New Valvolio.Forms.PTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvRates = New System.Windows.Forms.DataGridView()
        Me.type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.discount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.face = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.penalty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAssessment = New System.Windows.Forms.DataGridView()
        Me.dgvCoupon = New System.Windows.Forms.DataGridView()
        Me.cpnNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpnAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cpnPaid = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cpnAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt2Paid = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fixedlabel1 = New System.Windows.Forms.Label()
        Me.fixed1 = New System.Windows.Forms.TextBox()
        Me.fixed2 = New System.Windows.Forms.TextBox()
        Me.fixedlabel2 = New System.Windows.Forms.Label()
        Me.fixed3 = New System.Windows.Forms.TextBox()
        Me.fixedlabel3 = New System.Windows.Forms.Label()
        Me.twpCt = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.bill = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.mortgageCode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.schCt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gal = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.fireCd = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tUnit = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.sUnit = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.interim = New System.Windows.Forms.CheckBox()
        Me.bankrupt = New System.Windows.Forms.CheckBox()
        Me.propDesc1 = New Valvolio.Forms.PTextBox()
        Me.propDesc2 = New Valvolio.Forms.PTextBox()
        Me.propDesc3 = New Valvolio.Forms.PTextBox()
        Me.propDesc4 = New Valvolio.Forms.PTextBox()
        Me.priorYears = New System.Windows.Forms.Button()
        Me.notes = New System.Windows.Forms.Button()
        Me.payInstallments = New System.Windows.Forms.CheckBox()
        Me.breakdown = New System.Windows.Forms.Button()
        Me.prevParcel = New System.Windows.Forms.LinkLabel()
        Me.nextParcel = New System.Windows.Forms.LinkLabel()
        Me.cert = New System.Windows.Forms.Button()
        Me.countyLabel = New System.Windows.Forms.Label()
        Me.interimLink = New System.Windows.Forms.LinkLabel()
        Me.printBill = New System.Windows.Forms.Button()
        Me.splitInterim = New System.Windows.Forms.Button()
        Me.InterimDate = New System.Windows.Forms.TextBox()
        Me.exoSchoolCheck = New System.Windows.Forms.CheckBox()
        Me.exoBoroCheck = New System.Windows.Forms.CheckBox()
        Me.exoSchoolDate = New System.Windows.Forms.DateTimePicker()
        Me.exoBoroDate = New System.Windows.Forms.DateTimePicker()
        Me.assType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.assessment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.assessment2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.exempt = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.homest = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.farmst = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.amtPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.batchNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentAssesment = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.dgvRates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAssessment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCoupon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(489, 522)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 599
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.Location = New System.Drawing.Point(307, 522)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 598
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'name1
        '
        Me.name1.FillCharacter = Nothing
        Me.name1.Location = New System.Drawing.Point(12, 36)
        Me.name1.MaxLength = 40
        Me.name1.Name = "name1"
        Me.name1.Size = New System.Drawing.Size(260, 21)
        Me.name1.TabIndex = 47
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 20)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Name/Address:"
        '
        'name2
        '
        Me.name2.FillCharacter = Nothing
        Me.name2.Location = New System.Drawing.Point(12, 60)
        Me.name2.MaxLength = 40
        Me.name2.Name = "name2"
        Me.name2.Size = New System.Drawing.Size(260, 21)
        Me.name2.TabIndex = 48
        '
        'addr1
        '
        Me.addr1.FillCharacter = Nothing
        Me.addr1.Location = New System.Drawing.Point(12, 108)
        Me.addr1.MaxLength = 40
        Me.addr1.Name = "addr1"
        Me.addr1.Size = New System.Drawing.Size(260, 21)
        Me.addr1.TabIndex = 50
        '
        'name3
        '
        Me.name3.FillCharacter = Nothing
        Me.name3.Location = New System.Drawing.Point(12, 84)
        Me.name3.MaxLength = 40
        Me.name3.Name = "name3"
        Me.name3.Size = New System.Drawing.Size(260, 21)
        Me.name3.TabIndex = 49
        '
        'addr3
        '
        Me.addr3.FillCharacter = Nothing
        Me.addr3.Location = New System.Drawing.Point(12, 156)
        Me.addr3.MaxLength = 40
        Me.addr3.Name = "addr3"
        Me.addr3.Size = New System.Drawing.Size(260, 21)
        Me.addr3.TabIndex = 52
        '
        'addr2
        '
        Me.addr2.FillCharacter = Nothing
        Me.addr2.Location = New System.Drawing.Point(12, 132)
        Me.addr2.MaxLength = 40
        Me.addr2.Name = "addr2"
        Me.addr2.Size = New System.Drawing.Size(260, 21)
        Me.addr2.TabIndex = 51
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(284, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 20)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Property Description:"
        '
        'dgvRates
        '
        Me.dgvRates.AllowUserToAddRows = False
        Me.dgvRates.AllowUserToDeleteRows = False
        Me.dgvRates.AllowUserToResizeColumns = False
        Me.dgvRates.AllowUserToResizeRows = False
        Me.dgvRates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.type, Me.discount, Me.face, Me.penalty})
        Me.dgvRates.Location = New System.Drawing.Point(280, 435)
        Me.dgvRates.Name = "dgvRates"
        Me.dgvRates.ReadOnly = True
        Me.dgvRates.RowHeadersVisible = False
        Me.dgvRates.Size = New System.Drawing.Size(416, 69)
        Me.dgvRates.TabIndex = 202
        Me.dgvRates.TabStop = False
        '
        'type
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.type.DefaultCellStyle = DataGridViewCellStyle1
        Me.type.HeaderText = ""
        Me.type.MaxInputLength = 20
        Me.type.Name = "type"
        Me.type.ReadOnly = True
        '
        'discount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.discount.DefaultCellStyle = DataGridViewCellStyle5
        Me.discount.HeaderText = "Discount"
        Me.discount.MaxInputLength = 11
        Me.discount.Name = "discount"
        Me.discount.ReadOnly = True
        '
        'face
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.face.DefaultCellStyle = DataGridViewCellStyle6
        Me.face.HeaderText = "Face"
        Me.face.MaxInputLength = 11
        Me.face.Name = "face"
        Me.face.ReadOnly = True
        '
        'penalty
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.penalty.DefaultCellStyle = DataGridViewCellStyle7
        Me.penalty.HeaderText = "Penalty"
        Me.penalty.MaxInputLength = 11
        Me.penalty.Name = "penalty"
        Me.penalty.ReadOnly = True
        Me.penalty.Width = 112
        '
        'dgvAssessment
        '
        Me.dgvAssessment.AllowUserToAddRows = False
        Me.dgvAssessment.AllowUserToDeleteRows = False
        Me.dgvAssessment.AllowUserToResizeColumns = False
        Me.dgvAssessment.AllowUserToResizeRows = False
        Me.dgvAssessment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAssessment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAssessment.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.assType, Me.assessment, Me.assessment2, Me.exempt, Me.homest, Me.farmst, Me.amtPaid, Me.payDate, Me.check, Me.batchNo})
        Me.dgvAssessment.Location = New System.Drawing.Point(12, 247)
        Me.dgvAssessment.Name = "dgvAssessment"
        Me.dgvAssessment.RowHeadersVisible = False
        Me.dgvAssessment.Size = New System.Drawing.Size(684, 69)
        Me.dgvAssessment.TabIndex = 200
        Me.dgvAssessment.TabStop = False
        '
        'dgvCoupon
        '
        Me.dgvCoupon.AllowUserToAddRows = False
        Me.dgvCoupon.AllowUserToDeleteRows = False
        Me.dgvCoupon.AllowUserToResizeColumns = False
        Me.dgvCoupon.AllowUserToResizeRows = False
        Me.dgvCoupon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCoupon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCoupon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cpnNo, Me.cpnAmount, Me.cpnPaid, Me.cpnAmt, Me.amt2Paid})
        Me.dgvCoupon.Location = New System.Drawing.Point(280, 319)
        Me.dgvCoupon.Name = "dgvCoupon"
        Me.dgvCoupon.ReadOnly = True
        Me.dgvCoupon.RowHeadersVisible = False
        Me.dgvCoupon.Size = New System.Drawing.Size(416, 114)
        Me.dgvCoupon.TabIndex = 201
        Me.dgvCoupon.TabStop = False
        '
        'cpnNo
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cpnNo.DefaultCellStyle = DataGridViewCellStyle8
        Me.cpnNo.Frozen = True
        Me.cpnNo.HeaderText = "Coupon No."
        Me.cpnNo.MaxInputLength = 20
        Me.cpnNo.Name = "cpnNo"
        Me.cpnNo.ReadOnly = True
        Me.cpnNo.Width = 110
        '
        'cpnAmount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.cpnAmount.DefaultCellStyle = DataGridViewCellStyle9
        Me.cpnAmount.HeaderText = "Face"
        Me.cpnAmount.MaxInputLength = 11
        Me.cpnAmount.Name = "cpnAmount"
        Me.cpnAmount.ReadOnly = True
        '
        'cpnPaid
        '
        Me.cpnPaid.HeaderText = "Paid"
        Me.cpnPaid.Name = "cpnPaid"
        Me.cpnPaid.ReadOnly = True
        Me.cpnPaid.Width = 50
        '
        'cpnAmt
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.cpnAmt.DefaultCellStyle = DataGridViewCellStyle2
        Me.cpnAmt.HeaderText = "Penalty"
        Me.cpnAmt.MaxInputLength = 11
        Me.cpnAmt.Name = "cpnAmt"
        Me.cpnAmt.ReadOnly = True
        '
        'amt2Paid
        '
        Me.amt2Paid.HeaderText = "Paid"
        Me.amt2Paid.Name = "amt2Paid"
        Me.amt2Paid.ReadOnly = True
        Me.amt2Paid.Width = 52
        '
        'fixedlabel1
        '
        Me.fixedlabel1.BackColor = System.Drawing.Color.Transparent
        Me.fixedlabel1.Location = New System.Drawing.Point(12, 327)
        Me.fixedlabel1.Name = "fixedlabel1"
        Me.fixedlabel1.Size = New System.Drawing.Size(101, 20)
        Me.fixedlabel1.TabIndex = 81
        Me.fixedlabel1.Text = "Fixed #1:"
        '
        'fixed1
        '
        Me.fixed1.Location = New System.Drawing.Point(119, 323)
        Me.fixed1.MaxLength = 11
        Me.fixed1.Name = "fixed1"
        Me.fixed1.Size = New System.Drawing.Size(68, 21)
        Me.fixed1.TabIndex = 100
        '
        'fixed2
        '
        Me.fixed2.Location = New System.Drawing.Point(119, 347)
        Me.fixed2.MaxLength = 11
        Me.fixed2.Name = "fixed2"
        Me.fixed2.Size = New System.Drawing.Size(68, 21)
        Me.fixed2.TabIndex = 101
        '
        'fixedlabel2
        '
        Me.fixedlabel2.BackColor = System.Drawing.Color.Transparent
        Me.fixedlabel2.Location = New System.Drawing.Point(12, 351)
        Me.fixedlabel2.Name = "fixedlabel2"
        Me.fixedlabel2.Size = New System.Drawing.Size(101, 20)
        Me.fixedlabel2.TabIndex = 83
        Me.fixedlabel2.Text = "Fixed #2:"
        '
        'fixed3
        '
        Me.fixed3.Location = New System.Drawing.Point(119, 371)
        Me.fixed3.MaxLength = 11
        Me.fixed3.Name = "fixed3"
        Me.fixed3.Size = New System.Drawing.Size(68, 21)
        Me.fixed3.TabIndex = 102
        '
        'fixedlabel3
        '
        Me.fixedlabel3.BackColor = System.Drawing.Color.Transparent
        Me.fixedlabel3.Location = New System.Drawing.Point(12, 375)
        Me.fixedlabel3.Name = "fixedlabel3"
        Me.fixedlabel3.Size = New System.Drawing.Size(101, 20)
        Me.fixedlabel3.TabIndex = 85
        Me.fixedlabel3.Text = "Fixed #3:"
        '
        'twpCt
        '
        Me.twpCt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twpCt.Location = New System.Drawing.Point(636, 80)
        Me.twpCt.MaxLength = 11
        Me.twpCt.Name = "twpCt"
        Me.twpCt.Size = New System.Drawing.Size(60, 21)
        Me.twpCt.TabIndex = 92
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(560, 84)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "Twp Ct:"
        '
        'bill
        '
        Me.bill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bill.Location = New System.Drawing.Point(636, 56)
        Me.bill.MaxLength = 11
        Me.bill.Name = "bill"
        Me.bill.Size = New System.Drawing.Size(60, 21)
        Me.bill.TabIndex = 90
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(560, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 20)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Bill:"
        '
        'mortgageCode
        '
        Me.mortgageCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mortgageCode.Location = New System.Drawing.Point(636, 32)
        Me.mortgageCode.MaxLength = 11
        Me.mortgageCode.Name = "mortgageCode"
        Me.mortgageCode.Size = New System.Drawing.Size(60, 21)
        Me.mortgageCode.TabIndex = 88
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(560, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 20)
        Me.Label8.TabIndex = 87
        Me.Label8.Text = "Mortg Cd:"
        '
        'schCt
        '
        Me.schCt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.schCt.Location = New System.Drawing.Point(636, 152)
        Me.schCt.MaxLength = 11
        Me.schCt.Name = "schCt"
        Me.schCt.Size = New System.Drawing.Size(60, 21)
        Me.schCt.TabIndex = 98
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(560, 156)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 20)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "Sch Ct:"
        '
        'gal
        '
        Me.gal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gal.Location = New System.Drawing.Point(636, 128)
        Me.gal.MaxLength = 11
        Me.gal.Name = "gal"
        Me.gal.Size = New System.Drawing.Size(60, 21)
        Me.gal.TabIndex = 96
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(560, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 20)
        Me.Label10.TabIndex = 95
        Me.Label10.Text = "Gal:"
        '
        'fireCd
        '
        Me.fireCd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fireCd.Location = New System.Drawing.Point(636, 104)
        Me.fireCd.MaxLength = 1
        Me.fireCd.Name = "fireCd"
        Me.fireCd.Size = New System.Drawing.Size(60, 21)
        Me.fireCd.TabIndex = 94
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(560, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 20)
        Me.Label11.TabIndex = 93
        Me.Label11.Text = "Fire Cd:"
        '
        'tUnit
        '
        Me.tUnit.Location = New System.Drawing.Point(119, 399)
        Me.tUnit.MaxLength = 11
        Me.tUnit.Name = "tUnit"
        Me.tUnit.Size = New System.Drawing.Size(68, 21)
        Me.tUnit.TabIndex = 103
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(12, 403)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 20)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "T-Unit:"
        '
        'sUnit
        '
        Me.sUnit.Location = New System.Drawing.Point(119, 423)
        Me.sUnit.MaxLength = 11
        Me.sUnit.Name = "sUnit"
        Me.sUnit.Size = New System.Drawing.Size(68, 21)
        Me.sUnit.TabIndex = 104
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(12, 427)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 20)
        Me.Label13.TabIndex = 101
        Me.Label13.Text = "S-Unit:"
        '
        'interim
        '
        Me.interim.AutoSize = True
        Me.interim.BackColor = System.Drawing.Color.Transparent
        Me.interim.Location = New System.Drawing.Point(280, 132)
        Me.interim.Name = "interim"
        Me.interim.Size = New System.Drawing.Size(15, 14)
        Me.interim.TabIndex = 57
        Me.interim.UseVisualStyleBackColor = False
        '
        'bankrupt
        '
        Me.bankrupt.AutoSize = True
        Me.bankrupt.BackColor = System.Drawing.Color.Transparent
        Me.bankrupt.Location = New System.Drawing.Point(280, 156)
        Me.bankrupt.Name = "bankrupt"
        Me.bankrupt.Size = New System.Drawing.Size(83, 19)
        Me.bankrupt.TabIndex = 58
        Me.bankrupt.Text = "Bankrupt"
        Me.bankrupt.UseVisualStyleBackColor = False
        '
        'propDesc1
        '
        Me.propDesc1.FillCharacter = Nothing
        Me.propDesc1.Location = New System.Drawing.Point(280, 36)
        Me.propDesc1.MaxLength = 40
        Me.propDesc1.Name = "propDesc1"
        Me.propDesc1.Size = New System.Drawing.Size(260, 21)
        Me.propDesc1.TabIndex = 53
        '
        'propDesc2
        '
        Me.propDesc2.FillCharacter = Nothing
        Me.propDesc2.Location = New System.Drawing.Point(280, 60)
        Me.propDesc2.MaxLength = 40
        Me.propDesc2.Name = "propDesc2"
        Me.propDesc2.Size = New System.Drawing.Size(260, 21)
        Me.propDesc2.TabIndex = 54
        '
        'propDesc3
        '
        Me.propDesc3.FillCharacter = Nothing
        Me.propDesc3.Location = New System.Drawing.Point(280, 84)
        Me.propDesc3.MaxLength = 40
        Me.propDesc3.Name = "propDesc3"
        Me.propDesc3.Size = New System.Drawing.Size(260, 21)
        Me.propDesc3.TabIndex = 55
        '
        'propDesc4
        '
        Me.propDesc4.FillCharacter = Nothing
        Me.propDesc4.Location = New System.Drawing.Point(280, 108)
        Me.propDesc4.MaxLength = 40
        Me.propDesc4.Name = "propDesc4"
        Me.propDesc4.Size = New System.Drawing.Size(260, 21)
        Me.propDesc4.TabIndex = 56
        '
        'priorYears
        '
        Me.priorYears.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.priorYears.Location = New System.Drawing.Point(36, 455)
        Me.priorYears.Name = "priorYears"
        Me.priorYears.Size = New System.Drawing.Size(88, 26)
        Me.priorYears.TabIndex = 300
        Me.priorYears.TabStop = False
        Me.priorYears.Text = "Prior Years"
        Me.priorYears.UseVisualStyleBackColor = True
        '
        'notes
        '
        Me.notes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.notes.Location = New System.Drawing.Point(148, 455)
        Me.notes.Name = "notes"
        Me.notes.Size = New System.Drawing.Size(88, 26)
        Me.notes.TabIndex = 301
        Me.notes.TabStop = False
        Me.notes.Text = "Notes"
        Me.notes.UseVisualStyleBackColor = True
        '
        'payInstallments
        '
        Me.payInstallments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.payInstallments.BackColor = System.Drawing.Color.Transparent
        Me.payInstallments.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.payInstallments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.payInstallments.Location = New System.Drawing.Point(192, 339)
        Me.payInstallments.Name = "payInstallments"
        Me.payInstallments.Size = New System.Drawing.Size(84, 36)
        Me.payInstallments.TabIndex = 302
        Me.payInstallments.TabStop = False
        Me.payInstallments.Text = "Allow Coupons"
        Me.payInstallments.UseVisualStyleBackColor = False
        '
        'breakdown
        '
        Me.breakdown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.breakdown.Location = New System.Drawing.Point(36, 487)
        Me.breakdown.Name = "breakdown"
        Me.breakdown.Size = New System.Drawing.Size(88, 26)
        Me.breakdown.TabIndex = 302
        Me.breakdown.TabStop = False
        Me.breakdown.Text = "Breakdown"
        Me.breakdown.UseVisualStyleBackColor = True
        '
        'prevParcel
        '
        Me.prevParcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.prevParcel.AutoSize = True
        Me.prevParcel.BackColor = System.Drawing.Color.Transparent
        Me.prevParcel.Location = New System.Drawing.Point(4, 560)
        Me.prevParcel.Name = "prevParcel"
        Me.prevParcel.Size = New System.Drawing.Size(127, 15)
        Me.prevParcel.TabIndex = 400
        Me.prevParcel.TabStop = True
        Me.prevParcel.Text = "<< Previous Parcel"
        '
        'nextParcel
        '
        Me.nextParcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nextParcel.AutoSize = True
        Me.nextParcel.BackColor = System.Drawing.Color.Transparent
        Me.nextParcel.Location = New System.Drawing.Point(608, 560)
        Me.nextParcel.Name = "nextParcel"
        Me.nextParcel.Size = New System.Drawing.Size(101, 15)
        Me.nextParcel.TabIndex = 401
        Me.nextParcel.TabStop = True
        Me.nextParcel.Text = "Next Parcel >>"
        '
        'cert
        '
        Me.cert.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cert.Location = New System.Drawing.Point(148, 487)
        Me.cert.Name = "cert"
        Me.cert.Size = New System.Drawing.Size(88, 26)
        Me.cert.TabIndex = 303
        Me.cert.TabStop = False
        Me.cert.Text = "Print Cert"
        Me.cert.UseVisualStyleBackColor = True
        '
        'countyLabel
        '
        Me.countyLabel.BackColor = System.Drawing.Color.Transparent
        Me.countyLabel.ForeColor = System.Drawing.Color.Maroon
        Me.countyLabel.Location = New System.Drawing.Point(486, 9)
        Me.countyLabel.Name = "countyLabel"
        Me.countyLabel.Size = New System.Drawing.Size(68, 20)
        Me.countyLabel.TabIndex = 402
        Me.countyLabel.Text = "COUNTY"
        Me.countyLabel.Visible = False
        '
        'interimLink
        '
        Me.interimLink.AutoSize = True
        Me.interimLink.BackColor = System.Drawing.Color.Transparent
        Me.interimLink.Location = New System.Drawing.Point(296, 132)
        Me.interimLink.Name = "interimLink"
        Me.interimLink.Size = New System.Drawing.Size(52, 15)
        Me.interimLink.TabIndex = 403
        Me.interimLink.TabStop = True
        Me.interimLink.Text = "Interim"
        '
        'printBill
        '
        Me.printBill.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.printBill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.printBill.Location = New System.Drawing.Point(36, 522)
        Me.printBill.Name = "printBill"
        Me.printBill.Size = New System.Drawing.Size(88, 26)
        Me.printBill.TabIndex = 304
        Me.printBill.Text = "Print Bill"
        Me.printBill.UseVisualStyleBackColor = True
        '
        'splitInterim
        '
        Me.splitInterim.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.splitInterim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.splitInterim.Location = New System.Drawing.Point(148, 522)
        Me.splitInterim.Name = "splitInterim"
        Me.splitInterim.Size = New System.Drawing.Size(88, 26)
        Me.splitInterim.TabIndex = 305
        Me.splitInterim.Text = "Split Interims"
        Me.splitInterim.UseVisualStyleBackColor = True
        '
        'InterimDate
        '
        Me.InterimDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InterimDate.Location = New System.Drawing.Point(369, 132)
        Me.InterimDate.MaxLength = 11
        Me.InterimDate.Name = "InterimDate"
        Me.InterimDate.ReadOnly = True
        Me.InterimDate.Size = New System.Drawing.Size(171, 21)
        Me.InterimDate.TabIndex = 600
        '
        'exoSchoolCheck
        '
        Me.exoSchoolCheck.AutoSize = True
        Me.exoSchoolCheck.BackColor = System.Drawing.Color.Transparent
        Me.exoSchoolCheck.Location = New System.Drawing.Point(7, 221)
        Me.exoSchoolCheck.Name = "exoSchoolCheck"
        Me.exoSchoolCheck.Size = New System.Drawing.Size(151, 19)
        Me.exoSchoolCheck.TabIndex = 101
        Me.exoSchoolCheck.Text = "Exoneration School"
        Me.exoSchoolCheck.UseVisualStyleBackColor = False
        '
        'exoBoroCheck
        '
        Me.exoBoroCheck.AutoSize = True
        Me.exoBoroCheck.BackColor = System.Drawing.Color.Transparent
        Me.exoBoroCheck.Location = New System.Drawing.Point(7, 193)
        Me.exoBoroCheck.Name = "exoBoroCheck"
        Me.exoBoroCheck.Size = New System.Drawing.Size(137, 19)
        Me.exoBoroCheck.TabIndex = 99
        Me.exoBoroCheck.Text = "Exoneration Boro"
        Me.exoBoroCheck.UseVisualStyleBackColor = False
        '
        'exoSchoolDate
        '
        Me.exoSchoolDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.exoSchoolDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.exoSchoolDate.Location = New System.Drawing.Point(163, 217)
        Me.exoSchoolDate.Name = "exoSchoolDate"
        Me.exoSchoolDate.Size = New System.Drawing.Size(113, 21)
        Me.exoSchoolDate.TabIndex = 102
        '
        'exoBoroDate
        '
        Me.exoBoroDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.exoBoroDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.exoBoroDate.Location = New System.Drawing.Point(163, 191)
        Me.exoBoroDate.Name = "exoBoroDate"
        Me.exoBoroDate.Size = New System.Drawing.Size(113, 21)
        Me.exoBoroDate.TabIndex = 100
        '
        'assType
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.LightBlue
        Me.assType.DefaultCellStyle = DataGridViewCellStyle13
        Me.assType.HeaderText = ""
        Me.assType.MaxInputLength = 12
        Me.assType.Name = "assType"
        Me.assType.ReadOnly = True
        Me.assType.Width = 60
        '
        'assessment
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.NullValue = Nothing
        Me.assessment.DefaultCellStyle = DataGridViewCellStyle14
        Me.assessment.HeaderText = "Assess."
        Me.assessment.MaxInputLength = 20
        Me.assessment.Name = "assessment"
        Me.assessment.ReadOnly = True
        Me.assessment.Width = 80
        '
        'assessment2
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.NullValue = Nothing
        Me.assessment2.DefaultCellStyle = DataGridViewCellStyle10
        Me.assessment2.HeaderText = "Assess #2"
        Me.assessment2.MaxInputLength = 20
        Me.assessment2.Name = "assessment2"
        Me.assessment2.ReadOnly = True
        Me.assessment2.Visible = False
        Me.assessment2.Width = 80
        '
        'exempt
        '
        Me.exempt.HeaderText = "Exempt"
        Me.exempt.Name = "exempt"
        Me.exempt.Width = 70
        '
        'homest
        '
        Me.homest.HeaderText = "Homestead"
        Me.homest.Name = "homest"
        Me.homest.Width = 85
        '
        'farmst
        '
        Me.farmst.HeaderText = "Farmstead"
        Me.farmst.Name = "farmst"
        Me.farmst.Width = 80
        '
        'amtPaid
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.amtPaid.DefaultCellStyle = DataGridViewCellStyle11
        Me.amtPaid.HeaderText = "Amt Paid"
        Me.amtPaid.MaxInputLength = 11
        Me.amtPaid.Name = "amtPaid"
        Me.amtPaid.ReadOnly = True
        Me.amtPaid.Width = 80
        '
        'payDate
        '
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.Gainsboro
        Me.payDate.DefaultCellStyle = DataGridViewCellStyle12
        Me.payDate.HeaderText = "Date"
        Me.payDate.MaxInputLength = 10
        Me.payDate.Name = "payDate"
        Me.payDate.ReadOnly = True
        Me.payDate.Width = 75
        '
        'check
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        Me.check.DefaultCellStyle = DataGridViewCellStyle4
        Me.check.HeaderText = "Check"
        Me.check.MaxInputLength = 10
        Me.check.Name = "check"
        Me.check.ReadOnly = True
        Me.check.Width = 75
        '
        'batchNo
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        Me.batchNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.batchNo.HeaderText = "Batch"
        Me.batchNo.MaxInputLength = 8
        Me.batchNo.Name = "batchNo"
        Me.batchNo.ReadOnly = True
        Me.batchNo.Width = 75
        '
        'CurrentAssesment
        '
        Me.CurrentAssesment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CurrentAssesment.Location = New System.Drawing.Point(454, 191)
        Me.CurrentAssesment.MaxLength = 11
        Me.CurrentAssesment.Name = "CurrentAssesment"
        Me.CurrentAssesment.Size = New System.Drawing.Size(114, 21)
        Me.CurrentAssesment.TabIndex = 103
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(304, 193)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 20)
        Me.Label3.TabIndex = 607
        Me.Label3.Text = "Current Assessment:"
        '
        'ParcelDataEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(714, 580)
        Me.Controls.Add(Me.CurrentAssesment)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.exoBoroDate)
        Me.Controls.Add(Me.exoSchoolDate)
        Me.Controls.Add(Me.exoBoroCheck)
        Me.Controls.Add(Me.exoSchoolCheck)
        Me.Controls.Add(Me.InterimDate)
        Me.Controls.Add(Me.splitInterim)
        Me.Controls.Add(Me.printBill)
        Me.Controls.Add(Me.interimLink)
        Me.Controls.Add(Me.countyLabel)
        Me.Controls.Add(Me.cert)
        Me.Controls.Add(Me.nextParcel)
        Me.Controls.Add(Me.prevParcel)
        Me.Controls.Add(Me.breakdown)
        Me.Controls.Add(Me.payInstallments)
        Me.Controls.Add(Me.notes)
        Me.Controls.Add(Me.priorYears)
        Me.Controls.Add(Me.propDesc4)
        Me.Controls.Add(Me.propDesc3)
        Me.Controls.Add(Me.propDesc2)
        Me.Controls.Add(Me.propDesc1)
        Me.Controls.Add(Me.bankrupt)
        Me.Controls.Add(Me.interim)
        Me.Controls.Add(Me.sUnit)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tUnit)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.schCt)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.gal)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.fireCd)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.twpCt)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.bill)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.mortgageCode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.fixed3)
        Me.Controls.Add(Me.fixedlabel3)
        Me.Controls.Add(Me.fixed2)
        Me.Controls.Add(Me.fixedlabel2)
        Me.Controls.Add(Me.fixed1)
        Me.Controls.Add(Me.fixedlabel1)
        Me.Controls.Add(Me.dgvCoupon)
        Me.Controls.Add(Me.dgvAssessment)
        Me.Controls.Add(Me.dgvRates)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.addr3)
        Me.Controls.Add(Me.addr2)
        Me.Controls.Add(Me.addr1)
        Me.Controls.Add(Me.name3)
        Me.Controls.Add(Me.name2)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.name1)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ParcelDataEdit"
        Me.Text = "Parcel Data: "
        CType(Me.dgvRates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAssessment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCoupon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents name1 As Valvolio.Forms.PTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents name2 As Valvolio.Forms.PTextBox
    Friend WithEvents addr1 As Valvolio.Forms.PTextBox
    Friend WithEvents name3 As Valvolio.Forms.PTextBox
    Friend WithEvents addr3 As Valvolio.Forms.PTextBox
    Friend WithEvents addr2 As Valvolio.Forms.PTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvRates As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAssessment As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCoupon As System.Windows.Forms.DataGridView
    Friend WithEvents fixedlabel1 As System.Windows.Forms.Label
    Friend WithEvents fixed1 As System.Windows.Forms.TextBox
    Friend WithEvents fixed2 As System.Windows.Forms.TextBox
    Friend WithEvents fixedlabel2 As System.Windows.Forms.Label
    Friend WithEvents fixed3 As System.Windows.Forms.TextBox
    Friend WithEvents fixedlabel3 As System.Windows.Forms.Label
    Friend WithEvents twpCt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents bill As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mortgageCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents schCt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gal As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents fireCd As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tUnit As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents sUnit As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents interim As System.Windows.Forms.CheckBox
    Friend WithEvents bankrupt As System.Windows.Forms.CheckBox
    Friend WithEvents propDesc1 As Valvolio.Forms.PTextBox
    Friend WithEvents propDesc2 As Valvolio.Forms.PTextBox
    Friend WithEvents propDesc3 As Valvolio.Forms.PTextBox
    Friend WithEvents propDesc4 As Valvolio.Forms.PTextBox
    Friend WithEvents priorYears As System.Windows.Forms.Button
    Friend WithEvents notes As System.Windows.Forms.Button
    Friend WithEvents type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents discount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents face As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents penalty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpnNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpnAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cpnPaid As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cpnAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amt2Paid As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents payInstallments As System.Windows.Forms.CheckBox
    Friend WithEvents breakdown As System.Windows.Forms.Button
    Friend WithEvents prevParcel As System.Windows.Forms.LinkLabel
    Friend WithEvents nextParcel As System.Windows.Forms.LinkLabel
    Friend WithEvents cert As System.Windows.Forms.Button
    Friend WithEvents countyLabel As System.Windows.Forms.Label
    Friend WithEvents interimLink As System.Windows.Forms.LinkLabel
    Friend WithEvents printBill As System.Windows.Forms.Button
    Friend WithEvents splitInterim As System.Windows.Forms.Button
    Friend WithEvents InterimDate As System.Windows.Forms.TextBox
    Friend WithEvents exoSchoolCheck As System.Windows.Forms.CheckBox
    Friend WithEvents exoBoroCheck As System.Windows.Forms.CheckBox
    Friend WithEvents exoSchoolDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents exoBoroDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents assType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents assessment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents assessment2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents exempt As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents homest As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents farmst As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents amtPaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents batchNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentAssesment As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
