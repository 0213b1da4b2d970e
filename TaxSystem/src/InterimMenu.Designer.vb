<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InterimMenu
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.menuPrintBills = New System.Windows.Forms.Button()
        Me.menuPrintInterimReg = New System.Windows.Forms.Button()
        Me.menuAddInterims = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cashDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.menuPrintUnpLetters = New System.Windows.Forms.Button()
        Me.menuPrintUnpaid = New System.Windows.Forms.Button()
        Me.menuCashReceiptsRegister = New System.Windows.Forms.Button()
        Me.menuPaidInterims = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.menuSMillage = New System.Windows.Forms.Button()
        Me.menuMillage = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.menuExit = New System.Windows.Forms.Button()
        Me.cashMenu = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.menuPrintBills)
        Me.Panel2.Controls.Add(Me.menuPrintInterimReg)
        Me.Panel2.Controls.Add(Me.menuAddInterims)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(5, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(256, 160)
        Me.Panel2.TabIndex = 14
        '
        'menuPrintBills
        '
        Me.menuPrintBills.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintBills.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintBills.Location = New System.Drawing.Point(11, 108)
        Me.menuPrintBills.Name = "menuPrintBills"
        Me.menuPrintBills.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintBills.TabIndex = 11
        Me.menuPrintBills.Text = " Print Bills From Bill # to Bill #"
        Me.menuPrintBills.UseVisualStyleBackColor = False
        '
        'menuPrintInterimReg
        '
        Me.menuPrintInterimReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintInterimReg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintInterimReg.Location = New System.Drawing.Point(12, 68)
        Me.menuPrintInterimReg.Name = "menuPrintInterimReg"
        Me.menuPrintInterimReg.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintInterimReg.TabIndex = 10
        Me.menuPrintInterimReg.Text = "Print Interim Register "
        Me.menuPrintInterimReg.UseVisualStyleBackColor = False
        '
        'menuAddInterims
        '
        Me.menuAddInterims.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuAddInterims.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuAddInterims.Location = New System.Drawing.Point(13, 28)
        Me.menuAddInterims.Name = "menuAddInterims"
        Me.menuAddInterims.Size = New System.Drawing.Size(228, 36)
        Me.menuAddInterims.TabIndex = 8
        Me.menuAddInterims.Text = "Add/Change Interims"
        Me.menuAddInterims.UseVisualStyleBackColor = False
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
        Me.Label3.Text = "Interim Billing"
        '
        'cashDate
        '
        Me.cashDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cashDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cashDate.Location = New System.Drawing.Point(393, 20)
        Me.cashDate.Name = "cashDate"
        Me.cashDate.Size = New System.Drawing.Size(104, 21)
        Me.cashDate.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(297, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Interim Date:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.menuPrintUnpLetters)
        Me.Panel1.Controls.Add(Me.menuPrintUnpaid)
        Me.Panel1.Controls.Add(Me.menuCashReceiptsRegister)
        Me.Panel1.Controls.Add(Me.menuPaidInterims)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(268, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 200)
        Me.Panel1.TabIndex = 15
        '
        'menuPrintUnpLetters
        '
        Me.menuPrintUnpLetters.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintUnpLetters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintUnpLetters.Location = New System.Drawing.Point(12, 148)
        Me.menuPrintUnpLetters.Name = "menuPrintUnpLetters"
        Me.menuPrintUnpLetters.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintUnpLetters.TabIndex = 13
        Me.menuPrintUnpLetters.Text = "Print Unpaid Letters"
        Me.menuPrintUnpLetters.UseVisualStyleBackColor = False
        '
        'menuPrintUnpaid
        '
        Me.menuPrintUnpaid.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPrintUnpaid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPrintUnpaid.Location = New System.Drawing.Point(13, 108)
        Me.menuPrintUnpaid.Name = "menuPrintUnpaid"
        Me.menuPrintUnpaid.Size = New System.Drawing.Size(228, 36)
        Me.menuPrintUnpaid.TabIndex = 10
        Me.menuPrintUnpaid.Text = " Print Unpaid Interims"
        Me.menuPrintUnpaid.UseVisualStyleBackColor = False
        '
        'menuCashReceiptsRegister
        '
        Me.menuCashReceiptsRegister.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuCashReceiptsRegister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuCashReceiptsRegister.Location = New System.Drawing.Point(13, 68)
        Me.menuCashReceiptsRegister.Name = "menuCashReceiptsRegister"
        Me.menuCashReceiptsRegister.Size = New System.Drawing.Size(228, 36)
        Me.menuCashReceiptsRegister.TabIndex = 9
        Me.menuCashReceiptsRegister.Text = " Print Cash Receipts Register"
        Me.menuCashReceiptsRegister.UseVisualStyleBackColor = False
        '
        'menuPaidInterims
        '
        Me.menuPaidInterims.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPaidInterims.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPaidInterims.Location = New System.Drawing.Point(13, 28)
        Me.menuPaidInterims.Name = "menuPaidInterims"
        Me.menuPaidInterims.Size = New System.Drawing.Size(228, 36)
        Me.menuPaidInterims.TabIndex = 8
        Me.menuPaidInterims.Text = "Enter Paid Interims"
        Me.menuPaidInterims.UseVisualStyleBackColor = False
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
        Me.Label2.Text = "Interim Payments"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.menuSMillage)
        Me.Panel3.Controls.Add(Me.menuMillage)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(532, 56)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(256, 120)
        Me.Panel3.TabIndex = 16
        '
        'menuSMillage
        '
        Me.menuSMillage.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuSMillage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuSMillage.Location = New System.Drawing.Point(12, 68)
        Me.menuSMillage.Name = "menuSMillage"
        Me.menuSMillage.Size = New System.Drawing.Size(228, 36)
        Me.menuSMillage.TabIndex = 9
        Me.menuSMillage.Text = "School Millage Figures"
        Me.menuSMillage.UseVisualStyleBackColor = False
        '
        'menuMillage
        '
        Me.menuMillage.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuMillage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuMillage.Location = New System.Drawing.Point(13, 28)
        Me.menuMillage.Name = "menuMillage"
        Me.menuMillage.Size = New System.Drawing.Size(228, 36)
        Me.menuMillage.TabIndex = 8
        Me.menuMillage.Text = "Twp/Boro Millage Figures"
        Me.menuMillage.UseVisualStyleBackColor = False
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
        Me.Label4.Text = "Other"
        '
        'menuExit
        '
        Me.menuExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.menuExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuExit.Location = New System.Drawing.Point(604, 289)
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(116, 36)
        Me.menuExit.TabIndex = 101
        Me.menuExit.Text = "Return"
        Me.menuExit.UseVisualStyleBackColor = False
        '
        'cashMenu
        '
        Me.cashMenu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cashMenu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cashMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cashMenu.Location = New System.Drawing.Point(604, 244)
        Me.cashMenu.Name = "cashMenu"
        Me.cashMenu.Size = New System.Drawing.Size(116, 36)
        Me.cashMenu.TabIndex = 100
        Me.cashMenu.Text = "Cash Menu"
        Me.cashMenu.UseVisualStyleBackColor = False
        '
        'InterimMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.menuExit
        Me.ClientSize = New System.Drawing.Size(794, 349)
        Me.Controls.Add(Me.cashMenu)
        Me.Controls.Add(Me.menuExit)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.cashDate)
        Me.Controls.Add(Me.Label1)
        Me.DampenButtons = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "InterimMenu"
        Me.Text = "Interim Menu"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As Panel
    Friend WithEvents menuPrintInterimReg As Button
    Friend WithEvents menuAddInterims As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cashDate As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents menuPrintBills As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents menuPrintUnpLetters As Button
    Friend WithEvents menuPrintUnpaid As Button
    Friend WithEvents menuCashReceiptsRegister As Button
    Friend WithEvents menuPaidInterims As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents menuMillage As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents menuExit As Button
    Friend WithEvents cashMenu As Button
    Friend WithEvents menuSMillage As Button
End Class
