<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxMenu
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
        Me.dbName = New System.Windows.Forms.Label()
        Me.menuCash = New System.Windows.Forms.Button()
        Me.menuInterim = New System.Windows.Forms.Button()
        Me.menuLien = New System.Windows.Forms.Button()
        Me.menuPerCapita = New System.Windows.Forms.Button()
        Me.menuYearBegin = New System.Windows.Forms.Button()
        Me.menuYearMid = New System.Windows.Forms.Button()
        Me.menuTaxBillHeadings = New System.Windows.Forms.Button()
        Me.menuCertInfo = New System.Windows.Forms.Button()
        Me.menuAbout = New System.Windows.Forms.Button()
        Me.menuExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(40, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(500, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tax System"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dbName
        '
        Me.dbName.BackColor = System.Drawing.Color.Transparent
        Me.dbName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbName.Location = New System.Drawing.Point(12, 300)
        Me.dbName.Name = "dbName"
        Me.dbName.Size = New System.Drawing.Size(556, 18)
        Me.dbName.TabIndex = 1
        Me.dbName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'menuCash
        '
        Me.menuCash.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuCash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuCash.Location = New System.Drawing.Point(40, 60)
        Me.menuCash.Name = "menuCash"
        Me.menuCash.Size = New System.Drawing.Size(240, 36)
        Me.menuCash.TabIndex = 10
        Me.menuCash.Text = "Cash Receipts and Master Menu"
        Me.menuCash.UseVisualStyleBackColor = False
        '
        'menuInterim
        '
        Me.menuInterim.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuInterim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuInterim.Location = New System.Drawing.Point(40, 104)
        Me.menuInterim.Name = "menuInterim"
        Me.menuInterim.Size = New System.Drawing.Size(240, 36)
        Me.menuInterim.TabIndex = 11
        Me.menuInterim.Text = "Interim Menu"
        Me.menuInterim.UseVisualStyleBackColor = False
        '
        'menuLien
        '
        Me.menuLien.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuLien.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuLien.Location = New System.Drawing.Point(40, 148)
        Me.menuLien.Name = "menuLien"
        Me.menuLien.Size = New System.Drawing.Size(240, 36)
        Me.menuLien.TabIndex = 12
        Me.menuLien.Text = "Liens"
        Me.menuLien.UseVisualStyleBackColor = False
        '
        'menuPerCapita
        '
        Me.menuPerCapita.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuPerCapita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuPerCapita.Location = New System.Drawing.Point(40, 192)
        Me.menuPerCapita.Name = "menuPerCapita"
        Me.menuPerCapita.Size = New System.Drawing.Size(240, 36)
        Me.menuPerCapita.TabIndex = 13
        Me.menuPerCapita.Text = "Per Capita"
        Me.menuPerCapita.UseVisualStyleBackColor = False
        '
        'menuYearBegin
        '
        Me.menuYearBegin.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuYearBegin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuYearBegin.Location = New System.Drawing.Point(300, 60)
        Me.menuYearBegin.Name = "menuYearBegin"
        Me.menuYearBegin.Size = New System.Drawing.Size(240, 36)
        Me.menuYearBegin.TabIndex = 14
        Me.menuYearBegin.Text = "Beginning of Year Tasks"
        Me.menuYearBegin.UseVisualStyleBackColor = False
        '
        'menuYearMid
        '
        Me.menuYearMid.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuYearMid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuYearMid.Location = New System.Drawing.Point(300, 104)
        Me.menuYearMid.Name = "menuYearMid"
        Me.menuYearMid.Size = New System.Drawing.Size(240, 36)
        Me.menuYearMid.TabIndex = 15
        Me.menuYearMid.Text = "Mid-Year Tasks"
        Me.menuYearMid.UseVisualStyleBackColor = False
        '
        'menuTaxBillHeadings
        '
        Me.menuTaxBillHeadings.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuTaxBillHeadings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuTaxBillHeadings.Location = New System.Drawing.Point(300, 148)
        Me.menuTaxBillHeadings.Name = "menuTaxBillHeadings"
        Me.menuTaxBillHeadings.Size = New System.Drawing.Size(240, 36)
        Me.menuTaxBillHeadings.TabIndex = 16
        Me.menuTaxBillHeadings.Text = "Tax Bill Headings and Dates"
        Me.menuTaxBillHeadings.UseVisualStyleBackColor = False
        '
        'menuCertInfo
        '
        Me.menuCertInfo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuCertInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuCertInfo.Location = New System.Drawing.Point(300, 192)
        Me.menuCertInfo.Name = "menuCertInfo"
        Me.menuCertInfo.Size = New System.Drawing.Size(240, 36)
        Me.menuCertInfo.TabIndex = 17
        Me.menuCertInfo.Text = "Tax Cert. Information"
        Me.menuCertInfo.UseVisualStyleBackColor = False
        '
        'menuAbout
        '
        Me.menuAbout.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuAbout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuAbout.Location = New System.Drawing.Point(40, 250)
        Me.menuAbout.Name = "menuAbout"
        Me.menuAbout.Size = New System.Drawing.Size(240, 36)
        Me.menuAbout.TabIndex = 18
        Me.menuAbout.Text = "About"
        Me.menuAbout.UseVisualStyleBackColor = False
        '
        'menuExit
        '
        Me.menuExit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.menuExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.menuExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.menuExit.Location = New System.Drawing.Point(300, 250)
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(240, 36)
        Me.menuExit.TabIndex = 100
        Me.menuExit.Text = "Exit"
        Me.menuExit.UseVisualStyleBackColor = False
        '
        'TaxMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.menuExit
        Me.ClientSize = New System.Drawing.Size(580, 326)
        Me.Controls.Add(Me.menuExit)
        Me.Controls.Add(Me.menuAbout)
        Me.Controls.Add(Me.menuCertInfo)
        Me.Controls.Add(Me.menuTaxBillHeadings)
        Me.Controls.Add(Me.menuYearMid)
        Me.Controls.Add(Me.menuYearBegin)
        Me.Controls.Add(Me.menuPerCapita)
        Me.Controls.Add(Me.menuLien)
        Me.Controls.Add(Me.menuInterim)
        Me.Controls.Add(Me.menuCash)
        Me.Controls.Add(Me.dbName)
        Me.Controls.Add(Me.Label1)
        Me.DampenButtons = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "TaxMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tax System"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents dbName As Label
    Friend WithEvents menuCash As Button
    Friend WithEvents menuInterim As Button
    Friend WithEvents menuLien As Button
    Friend WithEvents menuPerCapita As Button
    Friend WithEvents menuYearBegin As Button
    Friend WithEvents menuYearMid As Button
    Friend WithEvents menuTaxBillHeadings As Button
    Friend WithEvents menuCertInfo As Button
    Friend WithEvents menuAbout As Button
    Friend WithEvents menuExit As Button
End Class
