<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PerCapitaMenu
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
        Me.countyType = New System.Windows.Forms.RadioButton()
        Me.schoolType = New System.Windows.Forms.RadioButton()
        Me.enterPaid = New System.Windows.Forms.Button()
        Me.creditPaid = New System.Windows.Forms.Button()
        Me.printPayments = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.acctNo = New System.Windows.Forms.TextBox()
        Me.editAccount = New System.Windows.Forms.Button()
        Me.addAccount = New System.Windows.Forms.Button()
        Me.menuExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(30, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Per Capita Type:"
        '
        'countyType
        '
        Me.countyType.BackColor = System.Drawing.Color.Transparent
        Me.countyType.Location = New System.Drawing.Point(170, 20)
        Me.countyType.Name = "countyType"
        Me.countyType.Size = New System.Drawing.Size(150, 22)
        Me.countyType.TabIndex = 1
        Me.countyType.Text = "County/Township"
        Me.countyType.UseVisualStyleBackColor = False
        '
        'schoolType
        '
        Me.schoolType.BackColor = System.Drawing.Color.Transparent
        Me.schoolType.Location = New System.Drawing.Point(330, 20)
        Me.schoolType.Name = "schoolType"
        Me.schoolType.Size = New System.Drawing.Size(100, 22)
        Me.schoolType.TabIndex = 2
        Me.schoolType.Text = "School"
        Me.schoolType.UseVisualStyleBackColor = False
        '
        'enterPaid
        '
        Me.enterPaid.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.enterPaid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.enterPaid.Location = New System.Drawing.Point(30, 60)
        Me.enterPaid.Name = "enterPaid"
        Me.enterPaid.Size = New System.Drawing.Size(210, 36)
        Me.enterPaid.TabIndex = 3
        Me.enterPaid.Text = "Enter Paid Per Capita"
        Me.enterPaid.UseVisualStyleBackColor = False
        '
        'creditPaid
        '
        Me.creditPaid.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.creditPaid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.creditPaid.Location = New System.Drawing.Point(30, 102)
        Me.creditPaid.Name = "creditPaid"
        Me.creditPaid.Size = New System.Drawing.Size(210, 36)
        Me.creditPaid.TabIndex = 4
        Me.creditPaid.Text = "Credit Paid Per Capita"
        Me.creditPaid.UseVisualStyleBackColor = False
        '
        'printPayments
        '
        Me.printPayments.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.printPayments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.printPayments.Location = New System.Drawing.Point(30, 144)
        Me.printPayments.Name = "printPayments"
        Me.printPayments.Size = New System.Drawing.Size(210, 36)
        Me.printPayments.TabIndex = 5
        Me.printPayments.Text = "Print Per Capita Payments"
        Me.printPayments.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(270, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Account #:"
        '
        'acctNo
        '
        Me.acctNo.Location = New System.Drawing.Point(360, 64)
        Me.acctNo.MaxLength = 9
        Me.acctNo.Name = "acctNo"
        Me.acctNo.Size = New System.Drawing.Size(90, 21)
        Me.acctNo.TabIndex = 7
        '
        'editAccount
        '
        Me.editAccount.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.editAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.editAccount.Location = New System.Drawing.Point(270, 102)
        Me.editAccount.Name = "editAccount"
        Me.editAccount.Size = New System.Drawing.Size(180, 36)
        Me.editAccount.TabIndex = 8
        Me.editAccount.Text = "Per Capita Data"
        Me.editAccount.UseVisualStyleBackColor = False
        '
        'addAccount
        '
        Me.addAccount.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.addAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.addAccount.Location = New System.Drawing.Point(270, 144)
        Me.addAccount.Name = "addAccount"
        Me.addAccount.Size = New System.Drawing.Size(180, 36)
        Me.addAccount.TabIndex = 9
        Me.addAccount.Text = "Add Account"
        Me.addAccount.UseVisualStyleBackColor = False
        '
        'menuExit
        '
        Me.menuExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.menuExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuExit.Location = New System.Drawing.Point(270, 200)
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(180, 36)
        Me.menuExit.TabIndex = 100
        Me.menuExit.Text = "Return"
        Me.menuExit.UseVisualStyleBackColor = False
        '
        'PerCapitaMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.menuExit
        Me.ClientSize = New System.Drawing.Size(480, 256)
        Me.Controls.Add(Me.menuExit)
        Me.Controls.Add(Me.addAccount)
        Me.Controls.Add(Me.editAccount)
        Me.Controls.Add(Me.acctNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.printPayments)
        Me.Controls.Add(Me.creditPaid)
        Me.Controls.Add(Me.enterPaid)
        Me.Controls.Add(Me.schoolType)
        Me.Controls.Add(Me.countyType)
        Me.Controls.Add(Me.Label1)
        Me.DampenButtons = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PerCapitaMenu"
        Me.Text = "Per Capita Menu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents countyType As RadioButton
    Friend WithEvents schoolType As RadioButton
    Friend WithEvents enterPaid As Button
    Friend WithEvents creditPaid As Button
    Friend WithEvents printPayments As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents acctNo As TextBox
    Friend WithEvents editAccount As Button
    Friend WithEvents addAccount As Button
    Friend WithEvents menuExit As Button
End Class
