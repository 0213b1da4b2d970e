<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CertInfo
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
        Me.reqEmail = New System.Windows.Forms.TextBox()
        Me.reqPhone = New System.Windows.Forms.TextBox()
        Me.reqCompany = New System.Windows.Forms.TextBox()
        Me.reqName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtReq = New System.Windows.Forms.DateTimePicker()
        Me.dtCert = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btBrowse = New System.Windows.Forms.Button()
        Me.htmlFooter = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.update = New System.Windows.Forms.Button()
        Me.retWebsite = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.retEmail = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.retPhone = New System.Windows.Forms.TextBox()
        Me.retAddr3 = New System.Windows.Forms.TextBox()
        Me.retAddr2 = New System.Windows.Forms.TextBox()
        Me.retAddr1 = New System.Windows.Forms.TextBox()
        Me.retName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.oldStyle = New System.Windows.Forms.CheckBox()
        Me.certFileNo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btSaveRequestor = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbReqSelector = New System.Windows.Forms.ComboBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'reqEmail
        '
        Me.reqEmail.Location = New System.Drawing.Point(117, 144)
        Me.reqEmail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.reqEmail.MaxLength = 50
        Me.reqEmail.Name = "reqEmail"
        Me.reqEmail.Size = New System.Drawing.Size(276, 21)
        Me.reqEmail.TabIndex = 214
        '
        'reqPhone
        '
        Me.reqPhone.Location = New System.Drawing.Point(117, 117)
        Me.reqPhone.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.reqPhone.MaxLength = 30
        Me.reqPhone.Name = "reqPhone"
        Me.reqPhone.Size = New System.Drawing.Size(276, 21)
        Me.reqPhone.TabIndex = 213
        '
        'reqCompany
        '
        Me.reqCompany.Location = New System.Drawing.Point(117, 89)
        Me.reqCompany.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.reqCompany.MaxLength = 30
        Me.reqCompany.Name = "reqCompany"
        Me.reqCompany.Size = New System.Drawing.Size(276, 21)
        Me.reqCompany.TabIndex = 212
        '
        'reqName
        '
        Me.reqName.Location = New System.Drawing.Point(117, 61)
        Me.reqName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.reqName.MaxLength = 30
        Me.reqName.Name = "reqName"
        Me.reqName.Size = New System.Drawing.Size(276, 21)
        Me.reqName.TabIndex = 211
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(8, 120)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 210
        Me.Label4.Text = "Phone:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 92)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 15)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "Company Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 65)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 15)
        Me.Label2.TabIndex = 208
        Me.Label2.Text = "Name:"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cbReqSelector)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.btSaveRequestor)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.reqEmail)
        Me.GroupBox2.Controls.Add(Me.reqPhone)
        Me.GroupBox2.Controls.Add(Me.reqCompany)
        Me.GroupBox2.Controls.Add(Me.reqName)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(328, 19)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(415, 221)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Requestor's Information"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 148)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 15)
        Me.Label1.TabIndex = 216
        Me.Label1.Text = "Email Address:"
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(422, 560)
        Me.cancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(133, 42)
        Me.cancel.TabIndex = 213
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ok.Location = New System.Drawing.Point(242, 560)
        Me.ok.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(133, 42)
        Me.ok.TabIndex = 212
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(47, 57)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 15)
        Me.Label5.TabIndex = 214
        Me.Label5.Text = "Request Date:"
        '
        'dtReq
        '
        Me.dtReq.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtReq.Location = New System.Drawing.Point(152, 52)
        Me.dtReq.Name = "dtReq"
        Me.dtReq.Size = New System.Drawing.Size(148, 21)
        Me.dtReq.TabIndex = 0
        '
        'dtCert
        '
        Me.dtCert.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtCert.Location = New System.Drawing.Point(152, 81)
        Me.dtCert.Name = "dtCert"
        Me.dtCert.Size = New System.Drawing.Size(148, 21)
        Me.dtCert.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(47, 86)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 216
        Me.Label6.Text = "Cert. Date:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btBrowse)
        Me.GroupBox1.Controls.Add(Me.htmlFooter)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.update)
        Me.GroupBox1.Controls.Add(Me.retWebsite)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.retEmail)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.retPhone)
        Me.GroupBox1.Controls.Add(Me.retAddr3)
        Me.GroupBox1.Controls.Add(Me.retAddr2)
        Me.GroupBox1.Controls.Add(Me.retAddr1)
        Me.GroupBox1.Controls.Add(Me.retName)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(50, 246)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(700, 291)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tax Collector Information"
        '
        'btBrowse
        '
        Me.btBrowse.Location = New System.Drawing.Point(618, 196)
        Me.btBrowse.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btBrowse.Name = "btBrowse"
        Me.btBrowse.Size = New System.Drawing.Size(75, 26)
        Me.btBrowse.TabIndex = 225
        Me.btBrowse.Text = "Browse"
        Me.btBrowse.UseVisualStyleBackColor = True
        '
        'htmlFooter
        '
        Me.htmlFooter.Location = New System.Drawing.Point(120, 198)
        Me.htmlFooter.MaxLength = 30
        Me.htmlFooter.Name = "htmlFooter"
        Me.htmlFooter.Size = New System.Drawing.Size(493, 21)
        Me.htmlFooter.TabIndex = 222
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(20, 201)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 18)
        Me.Label12.TabIndex = 221
        Me.Label12.Text = "Footer File:"
        '
        'update
        '
        Me.update.Location = New System.Drawing.Point(313, 239)
        Me.update.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.update.Name = "update"
        Me.update.Size = New System.Drawing.Size(75, 32)
        Me.update.TabIndex = 240
        Me.update.Text = "Update"
        Me.update.UseVisualStyleBackColor = True
        '
        'retWebsite
        '
        Me.retWebsite.Location = New System.Drawing.Point(120, 163)
        Me.retWebsite.MaxLength = 50
        Me.retWebsite.Name = "retWebsite"
        Me.retWebsite.Size = New System.Drawing.Size(493, 21)
        Me.retWebsite.TabIndex = 219
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(20, 166)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 15)
        Me.Label11.TabIndex = 218
        Me.Label11.Text = "Website:"
        '
        'retEmail
        '
        Me.retEmail.Location = New System.Drawing.Point(120, 139)
        Me.retEmail.MaxLength = 50
        Me.retEmail.Name = "retEmail"
        Me.retEmail.Size = New System.Drawing.Size(493, 21)
        Me.retEmail.TabIndex = 217
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(20, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 15)
        Me.Label10.TabIndex = 216
        Me.Label10.Text = "Email:"
        '
        'retPhone
        '
        Me.retPhone.Location = New System.Drawing.Point(120, 115)
        Me.retPhone.MaxLength = 30
        Me.retPhone.Name = "retPhone"
        Me.retPhone.Size = New System.Drawing.Size(493, 21)
        Me.retPhone.TabIndex = 215
        '
        'retAddr3
        '
        Me.retAddr3.Location = New System.Drawing.Point(120, 91)
        Me.retAddr3.MaxLength = 30
        Me.retAddr3.Name = "retAddr3"
        Me.retAddr3.Size = New System.Drawing.Size(493, 21)
        Me.retAddr3.TabIndex = 214
        '
        'retAddr2
        '
        Me.retAddr2.Location = New System.Drawing.Point(120, 67)
        Me.retAddr2.MaxLength = 30
        Me.retAddr2.Name = "retAddr2"
        Me.retAddr2.Size = New System.Drawing.Size(493, 21)
        Me.retAddr2.TabIndex = 213
        '
        'retAddr1
        '
        Me.retAddr1.Location = New System.Drawing.Point(120, 43)
        Me.retAddr1.MaxLength = 30
        Me.retAddr1.Name = "retAddr1"
        Me.retAddr1.Size = New System.Drawing.Size(493, 21)
        Me.retAddr1.TabIndex = 212
        '
        'retName
        '
        Me.retName.Location = New System.Drawing.Point(120, 19)
        Me.retName.MaxLength = 30
        Me.retName.Name = "retName"
        Me.retName.Size = New System.Drawing.Size(493, 21)
        Me.retName.TabIndex = 211
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(20, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 15)
        Me.Label7.TabIndex = 210
        Me.Label7.Text = "Phone:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(20, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 15)
        Me.Label8.TabIndex = 209
        Me.Label8.Text = "Address:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(20, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 15)
        Me.Label9.TabIndex = 208
        Me.Label9.Text = "Name:"
        '
        'oldStyle
        '
        Me.oldStyle.AutoSize = True
        Me.oldStyle.BackColor = System.Drawing.Color.Transparent
        Me.oldStyle.Location = New System.Drawing.Point(50, 19)
        Me.oldStyle.Name = "oldStyle"
        Me.oldStyle.Size = New System.Drawing.Size(147, 19)
        Me.oldStyle.TabIndex = 217
        Me.oldStyle.Text = "Print old style Cert."
        Me.oldStyle.UseVisualStyleBackColor = False
        '
        'certFileNo
        '
        Me.certFileNo.Location = New System.Drawing.Point(152, 110)
        Me.certFileNo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.certFileNo.MaxLength = 20
        Me.certFileNo.Name = "certFileNo"
        Me.certFileNo.Size = New System.Drawing.Size(148, 21)
        Me.certFileNo.TabIndex = 219
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(47, 115)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 15)
        Me.Label13.TabIndex = 218
        Me.Label13.Text = "Cert. File No."
        '
        'btSaveRequestor
        '
        Me.btSaveRequestor.Location = New System.Drawing.Point(91, 177)
        Me.btSaveRequestor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btSaveRequestor.Name = "btSaveRequestor"
        Me.btSaveRequestor.Size = New System.Drawing.Size(233, 32)
        Me.btSaveRequestor.TabIndex = 221
        Me.btSaveRequestor.Text = "Save in Frequent Requestor List"
        Me.btSaveRequestor.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(8, 18)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 38)
        Me.Label14.TabIndex = 222
        Me.Label14.Text = "Frequent Requestor:"
        '
        'cbReqSelector
        '
        Me.cbReqSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbReqSelector.FormattingEnabled = True
        Me.cbReqSelector.Location = New System.Drawing.Point(117, 27)
        Me.cbReqSelector.Name = "cbReqSelector"
        Me.cbReqSelector.Size = New System.Drawing.Size(276, 23)
        Me.cbReqSelector.TabIndex = 223
        '
        'CertInfo
        '
        Me.AcceptButton = Me.ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(796, 618)
        Me.Controls.Add(Me.certFileNo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.oldStyle)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dtCert)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dtReq)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.GroupBox2)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "CertInfo"
        Me.Text = "Tax Cert. Information"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents reqEmail As TextBox
    Friend WithEvents reqPhone As TextBox
    Friend WithEvents reqCompany As TextBox
    Friend WithEvents reqName As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents dtReq As DateTimePicker
    Friend WithEvents dtCert As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents update As Button
    Friend WithEvents retWebsite As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents retEmail As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents retPhone As TextBox
    Friend WithEvents retAddr3 As TextBox
    Friend WithEvents retAddr2 As TextBox
    Friend WithEvents retAddr1 As TextBox
    Friend WithEvents retName As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents oldStyle As CheckBox
    Friend WithEvents btBrowse As Button
    Friend WithEvents htmlFooter As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents certFileNo As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents cbReqSelector As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents btSaveRequestor As Button
End Class
