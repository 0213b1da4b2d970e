<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DueDatesBoro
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.twpName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.discountDate = New System.Windows.Forms.DateTimePicker()
        Me.faceDate = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.penaltyDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgvMillage = New System.Windows.Forms.DataGridView()
        Me.taxDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.county = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.millage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.round = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.homestead = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvFixed = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fixedBillType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.fixedRound = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.perCap = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.homesteadAmt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.disc98 = New System.Windows.Forms.CheckBox()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.nextCounty = New System.Windows.Forms.LinkLabel()
        Me.prevCounty = New System.Windows.Forms.LinkLabel()
        Me.omitSchool = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pc1 = New Valvolio.Forms.PTextBox()
        Me.pc2 = New Valvolio.Forms.PTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.moveUp = New System.Windows.Forms.Button()
        Me.moveDn = New System.Windows.Forms.Button()
        Me.penalty = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.discount = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.penDateRange = New System.Windows.Forms.TextBox()
        Me.faceDateRange = New System.Windows.Forms.TextBox()
        Me.disDateRange = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFixed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Township/Boro Name:"
        '
        'twpName
        '
        Me.twpName.Location = New System.Drawing.Point(176, 24)
        Me.twpName.MaxLength = 30
        Me.twpName.Name = "twpName"
        Me.twpName.Size = New System.Drawing.Size(188, 21)
        Me.twpName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(20, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Discount Due Date:"
        '
        'discountDate
        '
        Me.discountDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.discountDate.Location = New System.Drawing.Point(164, 84)
        Me.discountDate.Name = "discountDate"
        Me.discountDate.Size = New System.Drawing.Size(107, 21)
        Me.discountDate.TabIndex = 7
        '
        'faceDate
        '
        Me.faceDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.faceDate.Location = New System.Drawing.Point(164, 111)
        Me.faceDate.Name = "faceDate"
        Me.faceDate.Size = New System.Drawing.Size(107, 21)
        Me.faceDate.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(20, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Face Due Date:"
        '
        'penaltyDate
        '
        Me.penaltyDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.penaltyDate.Location = New System.Drawing.Point(164, 138)
        Me.penaltyDate.Name = "penaltyDate"
        Me.penaltyDate.Size = New System.Drawing.Size(107, 21)
        Me.penaltyDate.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(20, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Penalty Due Date:"
        '
        'dgvMillage
        '
        Me.dgvMillage.AllowUserToAddRows = False
        Me.dgvMillage.AllowUserToDeleteRows = False
        Me.dgvMillage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvMillage.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMillage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMillage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.taxDesc, Me.county, Me.millage, Me.round, Me.homestead})
        Me.dgvMillage.Location = New System.Drawing.Point(288, 84)
        Me.dgvMillage.MultiSelect = False
        Me.dgvMillage.Name = "dgvMillage"
        Me.dgvMillage.RowHeadersVisible = False
        Me.dgvMillage.Size = New System.Drawing.Size(419, 127)
        Me.dgvMillage.TabIndex = 12
        '
        'taxDesc
        '
        Me.taxDesc.HeaderText = "Tax Description"
        Me.taxDesc.MaxInputLength = 18
        Me.taxDesc.Name = "taxDesc"
        Me.taxDesc.Width = 132
        '
        'county
        '
        Me.county.HeaderText = "County"
        Me.county.Name = "county"
        Me.county.Width = 56
        '
        'millage
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N8"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.millage.DefaultCellStyle = DataGridViewCellStyle1
        Me.millage.HeaderText = "Millage"
        Me.millage.MaxInputLength = 10
        Me.millage.Name = "millage"
        Me.millage.Width = 80
        '
        'round
        '
        Me.round.HeaderText = "Round"
        Me.round.Name = "round"
        Me.round.Width = 55
        '
        'homestead
        '
        Me.homestead.HeaderText = "H'stead"
        Me.homestead.Name = "homestead"
        Me.homestead.Width = 62
        '
        'dgvFixed
        '
        Me.dgvFixed.AllowUserToAddRows = False
        Me.dgvFixed.AllowUserToDeleteRows = False
        Me.dgvFixed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvFixed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFixed.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.fixedBillType, Me.fixedRound})
        Me.dgvFixed.Location = New System.Drawing.Point(288, 219)
        Me.dgvFixed.MultiSelect = False
        Me.dgvFixed.Name = "dgvFixed"
        Me.dgvFixed.RowHeadersVisible = False
        Me.dgvFixed.Size = New System.Drawing.Size(419, 92)
        Me.dgvFixed.TabIndex = 20
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Fixed Description"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 18
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 160
        '
        'fixedBillType
        '
        Me.fixedBillType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fixedBillType.HeaderText = "Bill Type"
        Me.fixedBillType.Items.AddRange(New Object() {"Do not bill", "Disc & Pen", "Disc Only", "Pen Only", "No Disc or Pen"})
        Me.fixedBillType.Name = "fixedBillType"
        Me.fixedBillType.Width = 144
        '
        'fixedRound
        '
        Me.fixedRound.HeaderText = "Round"
        Me.fixedRound.Name = "fixedRound"
        Me.fixedRound.Width = 55
        '
        'perCap
        '
        Me.perCap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.perCap.Location = New System.Drawing.Point(164, 218)
        Me.perCap.MaxLength = 5
        Me.perCap.Name = "perCap"
        Me.perCap.Size = New System.Drawing.Size(60, 21)
        Me.perCap.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(20, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Per Capita:"
        '
        'homesteadAmt
        '
        Me.homesteadAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.homesteadAmt.Location = New System.Drawing.Point(164, 245)
        Me.homesteadAmt.MaxLength = 9
        Me.homesteadAmt.Name = "homesteadAmt"
        Me.homesteadAmt.Size = New System.Drawing.Size(81, 21)
        Me.homesteadAmt.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(20, 247)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Homestead:"
        '
        'disc98
        '
        Me.disc98.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.disc98.AutoSize = True
        Me.disc98.BackColor = System.Drawing.Color.Transparent
        Me.disc98.Location = New System.Drawing.Point(48, 287)
        Me.disc98.Name = "disc98"
        Me.disc98.Size = New System.Drawing.Size(114, 19)
        Me.disc98.TabIndex = 18
        Me.disc98.Text = "Discount 98%"
        Me.disc98.UseVisualStyleBackColor = False
        '
        'ok
        '
        Me.ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ok.BackColor = System.Drawing.SystemColors.Control
        Me.ok.Location = New System.Drawing.Point(215, 438)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 98
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = False
        '
        'cancel
        '
        Me.cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(399, 438)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 99
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = False
        '
        'nextCounty
        '
        Me.nextCounty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nextCounty.AutoSize = True
        Me.nextCounty.BackColor = System.Drawing.Color.Transparent
        Me.nextCounty.Location = New System.Drawing.Point(631, 474)
        Me.nextCounty.Name = "nextCounty"
        Me.nextCounty.Size = New System.Drawing.Size(103, 15)
        Me.nextCounty.TabIndex = 402
        Me.nextCounty.TabStop = True
        Me.nextCounty.Text = "Next County >>"
        Me.nextCounty.Visible = False
        '
        'prevCounty
        '
        Me.prevCounty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.prevCounty.AutoSize = True
        Me.prevCounty.BackColor = System.Drawing.Color.Transparent
        Me.prevCounty.Location = New System.Drawing.Point(4, 474)
        Me.prevCounty.Name = "prevCounty"
        Me.prevCounty.Size = New System.Drawing.Size(129, 15)
        Me.prevCounty.TabIndex = 401
        Me.prevCounty.TabStop = True
        Me.prevCounty.Text = "<< Previous County"
        Me.prevCounty.Visible = False
        '
        'omitSchool
        '
        Me.omitSchool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.omitSchool.AutoSize = True
        Me.omitSchool.BackColor = System.Drawing.Color.Transparent
        Me.omitSchool.Location = New System.Drawing.Point(48, 311)
        Me.omitSchool.Name = "omitSchool"
        Me.omitSchool.Size = New System.Drawing.Size(197, 19)
        Me.omitSchool.TabIndex = 19
        Me.omitSchool.Text = "Omit school taxes on Certs"
        Me.omitSchool.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(408, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Beginning Parcel #'s:"
        '
        'pc1
        '
        Me.pc1.FillCharacter = "0"
        Me.pc1.Location = New System.Drawing.Point(564, 24)
        Me.pc1.MaxLength = 2
        Me.pc1.Name = "pc1"
        Me.pc1.Size = New System.Drawing.Size(24, 21)
        Me.pc1.TabIndex = 3
        Me.pc1.TabWhenFull = True
        Me.pc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pc2
        '
        Me.pc2.FillCharacter = "0"
        Me.pc2.Location = New System.Drawing.Point(600, 24)
        Me.pc2.MaxLength = 2
        Me.pc2.Name = "pc2"
        Me.pc2.Size = New System.Drawing.Size(24, 21)
        Me.pc2.TabIndex = 4
        Me.pc2.TabWhenFull = True
        Me.pc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(588, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "-"
        '
        'moveUp
        '
        Me.moveUp.Location = New System.Drawing.Point(712, 112)
        Me.moveUp.Name = "moveUp"
        Me.moveUp.Size = New System.Drawing.Size(41, 24)
        Me.moveUp.TabIndex = 13
        Me.moveUp.TabStop = False
        Me.moveUp.Text = "UP"
        Me.moveUp.UseVisualStyleBackColor = True
        '
        'moveDn
        '
        Me.moveDn.Location = New System.Drawing.Point(712, 156)
        Me.moveDn.Name = "moveDn"
        Me.moveDn.Size = New System.Drawing.Size(41, 24)
        Me.moveDn.TabIndex = 14
        Me.moveDn.TabStop = False
        Me.moveDn.Text = "DN"
        Me.moveDn.UseVisualStyleBackColor = True
        '
        'penalty
        '
        Me.penalty.Location = New System.Drawing.Point(164, 192)
        Me.penalty.MaxLength = 7
        Me.penalty.Name = "penalty"
        Me.penalty.Size = New System.Drawing.Size(60, 21)
        Me.penalty.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(20, 195)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 20)
        Me.Label13.TabIndex = 406
        Me.Label13.Text = "Penalty %:"
        '
        'discount
        '
        Me.discount.Location = New System.Drawing.Point(164, 165)
        Me.discount.MaxLength = 6
        Me.discount.Name = "discount"
        Me.discount.Size = New System.Drawing.Size(60, 21)
        Me.discount.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(20, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 20)
        Me.Label14.TabIndex = 405
        Me.Label14.Text = "Discount %:"
        '
        'penDateRange
        '
        Me.penDateRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.penDateRange.Location = New System.Drawing.Point(288, 399)
        Me.penDateRange.MaxLength = 50
        Me.penDateRange.Name = "penDateRange"
        Me.penDateRange.Size = New System.Drawing.Size(419, 21)
        Me.penDateRange.TabIndex = 32
        '
        'faceDateRange
        '
        Me.faceDateRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.faceDateRange.Location = New System.Drawing.Point(288, 375)
        Me.faceDateRange.MaxLength = 50
        Me.faceDateRange.Name = "faceDateRange"
        Me.faceDateRange.Size = New System.Drawing.Size(419, 21)
        Me.faceDateRange.TabIndex = 31
        '
        'disDateRange
        '
        Me.disDateRange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.disDateRange.Location = New System.Drawing.Point(288, 351)
        Me.disDateRange.MaxLength = 30
        Me.disDateRange.Name = "disDateRange"
        Me.disDateRange.Size = New System.Drawing.Size(419, 21)
        Me.disDateRange.TabIndex = 30
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(114, 402)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(177, 18)
        Me.Label17.TabIndex = 409
        Me.Label17.Text = "Cert Penalty date range:"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(114, 378)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(177, 18)
        Me.Label16.TabIndex = 408
        Me.Label16.Text = "Cert Face date range:"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(114, 354)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(177, 18)
        Me.Label15.TabIndex = 407
        Me.Label15.Text = "Cert Discount date range:"
        '
        'DueDatesBoro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(757, 497)
        Me.Controls.Add(Me.penDateRange)
        Me.Controls.Add(Me.faceDateRange)
        Me.Controls.Add(Me.disDateRange)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.penalty)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.discount)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.moveDn)
        Me.Controls.Add(Me.moveUp)
        Me.Controls.Add(Me.omitSchool)
        Me.Controls.Add(Me.prevCounty)
        Me.Controls.Add(Me.nextCounty)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.disc98)
        Me.Controls.Add(Me.homesteadAmt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.perCap)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dgvFixed)
        Me.Controls.Add(Me.dgvMillage)
        Me.Controls.Add(Me.penaltyDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.faceDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.discountDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pc2)
        Me.Controls.Add(Me.pc1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.twpName)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.GradientColor1 = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.GradientColor2 = System.Drawing.Color.Silver
        Me.MinimumSize = New System.Drawing.Size(773, 536)
        Me.Name = "DueDatesBoro"
        Me.Text = "Enter Dates, Millages, and Header Information for County/Twp/Boro"
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFixed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents twpName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents discountDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents faceDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents penaltyDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgvMillage As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFixed As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fixedBillType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents fixedRound As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents perCap As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents homesteadAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents disc98 As System.Windows.Forms.CheckBox
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents nextCounty As System.Windows.Forms.LinkLabel
    Friend WithEvents prevCounty As System.Windows.Forms.LinkLabel
    Friend WithEvents omitSchool As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pc1 As Valvolio.Forms.PTextBox
    Friend WithEvents pc2 As Valvolio.Forms.PTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents taxDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents county As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents millage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents round As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents homestead As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents moveUp As System.Windows.Forms.Button
    Friend WithEvents moveDn As System.Windows.Forms.Button
    Friend WithEvents penalty As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents discount As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents penDateRange As System.Windows.Forms.TextBox
    Friend WithEvents faceDateRange As System.Windows.Forms.TextBox
    Friend WithEvents disDateRange As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
