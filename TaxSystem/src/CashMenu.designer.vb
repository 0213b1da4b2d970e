<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashMenu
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cashDate = New System.Windows.Forms.DateTimePicker()
        Me.menuExit = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.menuParcelBarcode = New System.Windows.Forms.Button()
        Me.menuParcelData = New System.Windows.Forms.Button()
        Me.menuDueDatesSchool = New System.Windows.Forms.Button()
        Me.menuDueDatesBoro = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.menuBarcode = New System.Windows.Forms.Button()
        Me.menuCopyDisk = New System.Windows.Forms.Button()
        Me.menuSpecialCash = New System.Windows.Forms.Button()
        Me.menuCredit = New System.Windows.Forms.Button()
        Me.menuEnterTaxes = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.menuPrintNotes = New System.Windows.Forms.Button()
        Me.menuTaxDuplicate = New System.Windows.Forms.Button()
        Me.menuTaxBills = New System.Windows.Forms.Button()
        Me.printCreateLetterMemo = New System.Windows.Forms.Button()
        Me.menuPrintUnpaidLetter = New System.Windows.Forms.Button()
        Me.menuPrintAddressChanges = New System.Windows.Forms.Button()
        Me.menuPrintUnpaid = New System.Windows.Forms.Button()
        Me.menuDailyPayments = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.interimMenu = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.menuMonthlyReport = New System.Windows.Forms.Button()
        Me.flashBalance = New System.Windows.Forms.Button()
        Me.menuCreateCertFile = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(261, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cash and Report Date:"
        '
        'cashDate
        '
        Me.cashDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cashDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cashDate.Location = New System.Drawing.Point(421, 16)
        Me.cashDate.Name = "cashDate"
        Me.cashDate.Size = New System.Drawing.Size(113, 21)
        Me.cashDate.TabIndex = 1
        '
        'menuExit
        '
        Me.menuExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.menuExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuExit.Location = New System.Drawing.Point(608, 348)
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(116, 36)
        Me.menuExit.TabIndex = 100
        Me.menuExit.Text = "Return"
        Me.menuExit.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.menuParcelBarcode)
        Me.Panel2.Controls.Add(Me.menuParcelData)
        Me.Panel2.Controls.Add(Me.menuDueDatesSchool)
        Me.Panel2.Controls.Add(Me.menuDueDatesBoro)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(5, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(256, 156)
        Me.Panel2.TabIndex = 11
        '
        'menuParcelBarcode
        '
        Me.menuParcelBarcode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuParcelBarcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuParcelBarcode.Location = New System.Drawing.Point(158, 108)
        Me.menuParcelBarcode.Name = "menuParcelBarcode"
        Me.menuParcelBarcode.Size = New System.Drawing.Size(83, 36)
        Me.menuParcelBarcode.TabIndex = 16
        Me.menuParcelBarcode.Text = "Barcode"
        Me.menuParcelBarcode.UseVisualStyleBackColor = False
        '
        'menuParcelData
        '
        Me.menuParcelData.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuParcelData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuParcelData.Location = New System.Drawing.Point(13, 108)
        Me.menuParcelData.Name = "menuParcelData"
        Me.menuParcelData.Size = New System.Drawing.Size(145, 36)
        Me.menuParcelData.TabIndex = 10
        Me.menuParcelData.Text = "Parcel Data"
        Me.menuParcelData.UseVisualStyleBackColor = False
        '
        'menuDueDatesSchool
        '
        Me.menuDueDatesSchool.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuDueDatesSchool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuDueDatesSchool.Location = New System.Drawing.Point(13, 68)
        Me.menuDueDatesSchool.Name = "menuDueDatesSchool"
        Me.menuDueDatesSchool.Size = New System.Drawing.Size(228, 36)
        Me.menuDueDatesSchool.TabIndex = 9
        Me.menuDueDatesSchool.Text = "Due Dates etc. - School"
        Me.menuDueDatesSchool.UseVisualStyleBackColor = False
        '
        'menuDueDatesBoro
        '
        Me.menuDueDatesBoro.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuDueDatesBoro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuDueDatesBoro.Location = New System.Drawing.Point(13, 28)
        Me.menuDueDatesBoro.Name = "menuDueDatesBoro"
        Me.menuDueDatesBoro.Size = New System.Drawing.Size(228, 36)
        Me.menuDueDatesBoro.TabIndex = 8
        Me.menuDueDatesBoro.Text = "Due Dates etc. - Boro, Cnty"
        Me.menuDueDatesBoro.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DarkBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(254, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Update Tables"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.menuBarcode)
        Me.Panel3.Controls.Add(Me.menuCopyDisk)
        Me.Panel3.Controls.Add(Me.menuSpecialCash)
        Me.Panel3.Controls.Add(Me.menuCredit)
        Me.Panel3.Controls.Add(Me.menuEnterTaxes)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(4, 216)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(256, 196)
        Me.Panel3.TabIndex = 12
        '
        'menuBarcode
        '
        Me.menuBarcode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuBarcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuBarcode.Location = New System.Drawing.Point(158, 28)
        Me.menuBarcode.Name = "menuBarcode"
        Me.menuBarcode.Size = New System.Drawing.Size(83, 36)
        Me.menuBarcode.TabIndex = 15
        Me.menuBarcode.Text = "Barcode"
        Me.menuBarcode.UseVisualStyleBackColor = False
        '
        'menuCopyDisk
        '
        Me.menuCopyDisk.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuCopyDisk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuCopyDisk.Location = New System.Drawing.Point(13, 108)
        Me.menuCopyDisk.Name = "menuCopyDisk"
        Me.menuCopyDisk.Size = New System.Drawing.Size(228, 36)
        Me.menuCopyDisk.TabIndex = 14
        Me.menuCopyDisk.Text = "Inload Mortg Co File"
        Me.menuCopyDisk.UseVisualStyleBackColor = False
        '
        'menuSpecialCash
        '
        Me.menuSpecialCash.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuSpecialCash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuSpecialCash.Location = New System.Drawing.Point(13, 148)
        Me.menuSpecialCash.Name = "menuSpecialCash"
        Me.menuSpecialCash.Size = New System.Drawing.Size(228, 36)
        Me.menuSpecialCash.TabIndex = 12
        Me.menuSpecialCash.Text = "Special Cash Update - Mortg Co"
        Me.menuSpecialCash.UseVisualStyleBackColor = False
        '
        'menuCredit
        '
        Me.menuCredit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuCredit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuCredit.Location = New System.Drawing.Point(13, 68)
        Me.menuCredit.Name = "menuCredit"
        Me.menuCredit.Size = New System.Drawing.Size(228, 36)
        Me.menuCredit.TabIndex = 11
        Me.menuCredit.Text = "Credit Taxes Incorrectly Paid"
        Me.menuCredit.UseVisualStyleBackColor = False
        '
        'menuEnterTaxes
        '
        Me.menuEnterTaxes.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuEnterTaxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuEnterTaxes.Location = New System.Drawing.Point(13, 28)
        Me.menuEnterTaxes.Name = "menuEnterTaxes"
        Me.menuEnterTaxes.Size = New System.Drawing.Size(145, 36)
        Me.menuEnterTaxes.TabIndex = 10
        Me.menuEnterTaxes.Text = "Enter Paid Taxes"
        Me.menuEnterTaxes.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DarkBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(254, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Cash Receipts"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.menuPrintNotes)
        Me.Panel4.Controls.Add(Me.menuTaxDuplicate)
        Me.Panel4.Controls.Add(Me.menuTaxBills)
        Me.Panel4.Controls.Add(Me.printCreateLetterMemo)
        Me.Panel4.Controls.Add(Me.menuPrintUnpaidLetter)
        Me.Panel4.Controls.Add(Me.menuPrintAddressChanges)
        Me.Panel4.Controls.Add(Me.menuPrintUnpaid)
        Me.Panel4.Controls.Add(Me.menuDailyPayments)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Location = New System.Drawing.Point(268, 52)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(256, 360)
        Me.Panel4.TabIndex = 13
        '
        'menuPrintNotes
        '
        Me.menuPrintNotes.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintNotes.Location = New System.Drawing.Point(12, 268)
        Me.menuPrintNotes.Name = "menuPrintNotes"
        Me.menuPrintNotes.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintNotes.TabIndex = 22
        Me.menuPrintNotes.Text = "Print Parcel Notes"
        Me.menuPrintNotes.UseVisualStyleBackColor = False
        '
        'menuTaxDuplicate
        '
        Me.menuTaxDuplicate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuTaxDuplicate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuTaxDuplicate.Location = New System.Drawing.Point(12, 308)
        Me.menuTaxDuplicate.Name = "menuTaxDuplicate"
        Me.menuTaxDuplicate.Size = New System.Drawing.Size(228, 36)
        Me.menuTaxDuplicate.TabIndex = 23
        Me.menuTaxDuplicate.Text = "Print Tax Duplicate"
        Me.menuTaxDuplicate.UseVisualStyleBackColor = False
        '
        'menuTaxBills
        '
        Me.menuTaxBills.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuTaxBills.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuTaxBills.Location = New System.Drawing.Point(13, 228)
        Me.menuTaxBills.Name = "menuTaxBills"
        Me.menuTaxBills.Size = New System.Drawing.Size(228, 36)
        Me.menuTaxBills.TabIndex = 21
        Me.menuTaxBills.Text = "Tax Bills"
        Me.menuTaxBills.UseVisualStyleBackColor = False
        '
        'printCreateLetterMemo
        '
        Me.printCreateLetterMemo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.printCreateLetterMemo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.printCreateLetterMemo.Location = New System.Drawing.Point(13, 188)
        Me.printCreateLetterMemo.Name = "printCreateLetterMemo"
        Me.printCreateLetterMemo.Size = New System.Drawing.Size(228, 36)
        Me.printCreateLetterMemo.TabIndex = 19
        Me.printCreateLetterMemo.Text = "Create Memo File for Letter"
        Me.printCreateLetterMemo.UseVisualStyleBackColor = False
        '
        'menuPrintUnpaidLetter
        '
        Me.menuPrintUnpaidLetter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintUnpaidLetter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintUnpaidLetter.Location = New System.Drawing.Point(13, 148)
        Me.menuPrintUnpaidLetter.Name = "menuPrintUnpaidLetter"
        Me.menuPrintUnpaidLetter.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintUnpaidLetter.TabIndex = 18
        Me.menuPrintUnpaidLetter.Text = "Print Unpaid Tax Letter"
        Me.menuPrintUnpaidLetter.UseVisualStyleBackColor = False
        '
        'menuPrintAddressChanges
        '
        Me.menuPrintAddressChanges.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintAddressChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuPrintAddressChanges.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintAddressChanges.Location = New System.Drawing.Point(13, 108)
        Me.menuPrintAddressChanges.Name = "menuPrintAddressChanges"
        Me.menuPrintAddressChanges.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintAddressChanges.TabIndex = 17
        Me.menuPrintAddressChanges.Text = "Print Name/Address Changes && File Clearing Option"
        Me.menuPrintAddressChanges.UseVisualStyleBackColor = False
        '
        'menuPrintUnpaid
        '
        Me.menuPrintUnpaid.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintUnpaid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintUnpaid.Location = New System.Drawing.Point(13, 68)
        Me.menuPrintUnpaid.Name = "menuPrintUnpaid"
        Me.menuPrintUnpaid.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintUnpaid.TabIndex = 15
        Me.menuPrintUnpaid.Text = "Print Unpaid"
        Me.menuPrintUnpaid.UseVisualStyleBackColor = False
        '
        'menuDailyPayments
        '
        Me.menuDailyPayments.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuDailyPayments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuDailyPayments.Location = New System.Drawing.Point(13, 28)
        Me.menuDailyPayments.Name = "menuDailyPayments"
        Me.menuDailyPayments.Size = New System.Drawing.Size(228, 36)
        Me.menuDailyPayments.TabIndex = 13
        Me.menuDailyPayments.Text = "Print Daily Payments"
        Me.menuDailyPayments.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DarkBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(254, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Print Reports"
        '
        'interimMenu
        '
        Me.interimMenu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.interimMenu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.interimMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.interimMenu.Location = New System.Drawing.Point(608, 300)
        Me.interimMenu.Name = "interimMenu"
        Me.interimMenu.Size = New System.Drawing.Size(116, 36)
        Me.interimMenu.TabIndex = 99
        Me.interimMenu.Text = "Interim Menu"
        Me.interimMenu.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.menuMonthlyReport)
        Me.Panel1.Controls.Add(Me.flashBalance)
        Me.Panel1.Controls.Add(Me.menuCreateCertFile)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(532, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 175)
        Me.Panel1.TabIndex = 101
        '
        'menuMonthlyReport
        '
        Me.menuMonthlyReport.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuMonthlyReport.Enabled = False
        Me.menuMonthlyReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuMonthlyReport.Location = New System.Drawing.Point(16, 68)
        Me.menuMonthlyReport.Name = "menuMonthlyReport"
        Me.menuMonthlyReport.Size = New System.Drawing.Size(228, 36)
        Me.menuMonthlyReport.TabIndex = 14
        Me.menuMonthlyReport.Text = "Monthly Report"
        Me.menuMonthlyReport.UseVisualStyleBackColor = False
        '
        'flashBalance
        '
        Me.flashBalance.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.flashBalance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.flashBalance.Location = New System.Drawing.Point(16, 28)
        Me.flashBalance.Name = "flashBalance"
        Me.flashBalance.Size = New System.Drawing.Size(228, 36)
        Me.flashBalance.TabIndex = 12
        Me.flashBalance.Text = "Flash Balance"
        Me.flashBalance.UseVisualStyleBackColor = False
        '
        'menuCreateCertFile
        '
        Me.menuCreateCertFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuCreateCertFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuCreateCertFile.Location = New System.Drawing.Point(16, 107)
        Me.menuCreateCertFile.Name = "menuCreateCertFile"
        Me.menuCreateCertFile.Size = New System.Drawing.Size(228, 36)
        Me.menuCreateCertFile.TabIndex = 22
        Me.menuCreateCertFile.Text = "Create Export File"
        Me.menuCreateCertFile.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.DarkBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(254, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Other"
        '
        'CashMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.menuExit
        Me.ClientSize = New System.Drawing.Size(794, 425)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.interimMenu)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.menuExit)
        Me.Controls.Add(Me.cashDate)
        Me.Controls.Add(Me.Label1)
        Me.DampenButtons = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GradientColor1 = System.Drawing.Color.PaleGoldenrod
        Me.GradientColor2 = System.Drawing.Color.PaleGoldenrod
        Me.Name = "CashMenu"
        Me.Text = "Cash Receipts and Master Menu"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents cashDate As DateTimePicker
    Friend WithEvents menuExit As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents menuParcelData As Button
    Friend WithEvents menuDueDatesSchool As Button
    Friend WithEvents menuDueDatesBoro As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents menuCopyDisk As Button
    Friend WithEvents menuSpecialCash As Button
    Friend WithEvents menuCredit As Button
    Friend WithEvents menuEnterTaxes As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents printCreateLetterMemo As Button
    Friend WithEvents menuPrintUnpaidLetter As Button
    Friend WithEvents menuPrintAddressChanges As Button
    Friend WithEvents menuPrintUnpaid As Button
    Friend WithEvents menuDailyPayments As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents menuTaxBills As Button
    Friend WithEvents interimMenu As Button
    Friend WithEvents menuTaxDuplicate As Button
    Friend WithEvents menuPrintNotes As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents menuCreateCertFile As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents flashBalance As Button
    Friend WithEvents menuBarcode As Button
    Friend WithEvents menuParcelBarcode As Button
    Friend WithEvents menuMonthlyReport As Button
End Class
