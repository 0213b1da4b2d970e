<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PerCapitaDataEdit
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
        Me.addr3 = New System.Windows.Forms.TextBox()
        Me.addr2 = New System.Windows.Forms.TextBox()
        Me.addr1 = New System.Windows.Forms.TextBox()
        Me.name1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.headCount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.datePaid = New System.Windows.Forms.DateTimePicker()
        Me.checkNo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.amountPaid = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.penAmt = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.discAmt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.faceAmt = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.clear = New System.Windows.Forms.Button()
        Me.specCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nextInterim = New System.Windows.Forms.LinkLabel()
        Me.prevInterim = New System.Windows.Forms.LinkLabel()
        Me.bucksCode = New System.Windows.Forms.CheckBox()
        Me.lutheranCode = New System.Windows.Forms.CheckBox()
        Me.billNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'addr3
        '
        Me.addr3.Location = New System.Drawing.Point(157, 104)
        Me.addr3.MaxLength = 40
        Me.addr3.Name = "addr3"
        Me.addr3.Size = New System.Drawing.Size(260, 21)
        Me.addr3.TabIndex = 4
        '
        'addr2
        '
        Me.addr2.Location = New System.Drawing.Point(157, 80)
        Me.addr2.MaxLength = 40
        Me.addr2.Name = "addr2"
        Me.addr2.Size = New System.Drawing.Size(260, 21)
        Me.addr2.TabIndex = 3
        '
        'addr1
        '
        Me.addr1.Location = New System.Drawing.Point(157, 56)
        Me.addr1.MaxLength = 40
        Me.addr1.Name = "addr1"
        Me.addr1.Size = New System.Drawing.Size(260, 21)
        Me.addr1.TabIndex = 2
        '
        'name1
        '
        Me.name1.Location = New System.Drawing.Point(157, 32)
        Me.name1.MaxLength = 40
        Me.name1.Name = "name1"
        Me.name1.Size = New System.Drawing.Size(260, 21)
        Me.name1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(44, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 20)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Name/Address:"
        '
        'headCount
        '
        Me.headCount.Location = New System.Drawing.Point(399, 140)
        Me.headCount.MaxLength = 3
        Me.headCount.Name = "headCount"
        Me.headCount.Size = New System.Drawing.Size(44, 21)
        Me.headCount.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(299, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 20)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Head Count:"
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(379, 320)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 103
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(223, 320)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 102
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'datePaid
        '
        Me.datePaid.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datePaid.Location = New System.Drawing.Point(372, 220)
        Me.datePaid.Name = "datePaid"
        Me.datePaid.Size = New System.Drawing.Size(104, 21)
        Me.datePaid.TabIndex = 12
        '
        'checkNo
        '
        Me.checkNo.Location = New System.Drawing.Point(372, 268)
        Me.checkNo.MaxLength = 10
        Me.checkNo.Name = "checkNo"
        Me.checkNo.Size = New System.Drawing.Size(84, 21)
        Me.checkNo.TabIndex = 14
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(280, 272)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 15)
        Me.Label20.TabIndex = 257
        Me.Label20.Text = "Check No.:"
        '
        'amountPaid
        '
        Me.amountPaid.Location = New System.Drawing.Point(372, 244)
        Me.amountPaid.MaxLength = 9
        Me.amountPaid.Name = "amountPaid"
        Me.amountPaid.Size = New System.Drawing.Size(84, 21)
        Me.amountPaid.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(280, 248)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(92, 15)
        Me.Label21.TabIndex = 256
        Me.Label21.Text = "Amount Paid:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(280, 224)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(74, 15)
        Me.Label22.TabIndex = 255
        Me.Label22.Text = "Date Paid:"
        '
        'penAmt
        '
        Me.penAmt.Location = New System.Drawing.Point(156, 268)
        Me.penAmt.MaxLength = 9
        Me.penAmt.Name = "penAmt"
        Me.penAmt.Size = New System.Drawing.Size(84, 21)
        Me.penAmt.TabIndex = 254
        Me.penAmt.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(68, 272)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 15)
        Me.Label17.TabIndex = 253
        Me.Label17.Text = "Pen. Amt:"
        '
        'discAmt
        '
        Me.discAmt.Location = New System.Drawing.Point(156, 244)
        Me.discAmt.MaxLength = 9
        Me.discAmt.Name = "discAmt"
        Me.discAmt.Size = New System.Drawing.Size(84, 21)
        Me.discAmt.TabIndex = 252
        Me.discAmt.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(68, 248)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 15)
        Me.Label18.TabIndex = 251
        Me.Label18.Text = "Disc. Amt:"
        '
        'faceAmt
        '
        Me.faceAmt.Location = New System.Drawing.Point(156, 220)
        Me.faceAmt.MaxLength = 9
        Me.faceAmt.Name = "faceAmt"
        Me.faceAmt.Size = New System.Drawing.Size(84, 21)
        Me.faceAmt.TabIndex = 250
        Me.faceAmt.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(68, 224)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 15)
        Me.Label19.TabIndex = 249
        Me.Label19.Text = "Face Amt:"
        '
        'clear
        '
        Me.clear.Location = New System.Drawing.Point(67, 320)
        Me.clear.Name = "clear"
        Me.clear.Size = New System.Drawing.Size(100, 36)
        Me.clear.TabIndex = 101
        Me.clear.Text = "Clear"
        Me.clear.UseVisualStyleBackColor = True
        '
        'specCode
        '
        Me.specCode.Location = New System.Drawing.Point(157, 140)
        Me.specCode.MaxLength = 2
        Me.specCode.Name = "specCode"
        Me.specCode.Size = New System.Drawing.Size(72, 21)
        Me.specCode.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(69, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 20)
        Me.Label2.TabIndex = 259
        Me.Label2.Text = "Code:"
        '
        'nextInterim
        '
        Me.nextInterim.AutoSize = True
        Me.nextInterim.BackColor = System.Drawing.Color.Transparent
        Me.nextInterim.Location = New System.Drawing.Point(436, 364)
        Me.nextInterim.Name = "nextInterim"
        Me.nextInterim.Size = New System.Drawing.Size(110, 15)
        Me.nextInterim.TabIndex = 405
        Me.nextInterim.TabStop = True
        Me.nextInterim.Text = "Next Account >>"
        '
        'prevInterim
        '
        Me.prevInterim.AutoSize = True
        Me.prevInterim.BackColor = System.Drawing.Color.Transparent
        Me.prevInterim.Location = New System.Drawing.Point(0, 364)
        Me.prevInterim.Name = "prevInterim"
        Me.prevInterim.Size = New System.Drawing.Size(136, 15)
        Me.prevInterim.TabIndex = 404
        Me.prevInterim.TabStop = True
        Me.prevInterim.Text = "<< Previous Account"
        '
        'bucksCode
        '
        Me.bucksCode.AutoSize = True
        Me.bucksCode.BackColor = System.Drawing.Color.Transparent
        Me.bucksCode.Location = New System.Drawing.Point(157, 196)
        Me.bucksCode.Name = "bucksCode"
        Me.bucksCode.Size = New System.Drawing.Size(64, 19)
        Me.bucksCode.TabIndex = 7
        Me.bucksCode.Text = "Bucks"
        Me.bucksCode.UseVisualStyleBackColor = False
        Me.bucksCode.Visible = False
        '
        'lutheranCode
        '
        Me.lutheranCode.AutoSize = True
        Me.lutheranCode.BackColor = System.Drawing.Color.Transparent
        Me.lutheranCode.Location = New System.Drawing.Point(399, 196)
        Me.lutheranCode.Name = "lutheranCode"
        Me.lutheranCode.Size = New System.Drawing.Size(83, 19)
        Me.lutheranCode.TabIndex = 8
        Me.lutheranCode.Text = "Lutheran"
        Me.lutheranCode.UseVisualStyleBackColor = False
        Me.lutheranCode.Visible = False
        '
        'billNo
        '
        Me.billNo.Location = New System.Drawing.Point(156, 168)
        Me.billNo.MaxLength = 6
        Me.billNo.Name = "billNo"
        Me.billNo.Size = New System.Drawing.Size(72, 21)
        Me.billNo.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(68, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 20)
        Me.Label4.TabIndex = 407
        Me.Label4.Text = "Bill #:"
        '
        'PerCapitaDataEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(547, 386)
        Me.Controls.Add(Me.billNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lutheranCode)
        Me.Controls.Add(Me.bucksCode)
        Me.Controls.Add(Me.nextInterim)
        Me.Controls.Add(Me.prevInterim)
        Me.Controls.Add(Me.specCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.clear)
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
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.headCount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.addr3)
        Me.Controls.Add(Me.addr2)
        Me.Controls.Add(Me.addr1)
        Me.Controls.Add(Me.name1)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PerCapitaDataEdit"
        Me.Text = "Per Capita Account:"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents addr3 As System.Windows.Forms.TextBox
    Friend WithEvents addr2 As System.Windows.Forms.TextBox
    Friend WithEvents addr1 As System.Windows.Forms.TextBox
    Friend WithEvents name1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents headCount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents datePaid As System.Windows.Forms.DateTimePicker
    Friend WithEvents checkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents amountPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents penAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents discAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents faceAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents clear As System.Windows.Forms.Button
    Friend WithEvents specCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nextInterim As System.Windows.Forms.LinkLabel
    Friend WithEvents prevInterim As System.Windows.Forms.LinkLabel
    Friend WithEvents bucksCode As System.Windows.Forms.CheckBox
    Friend WithEvents lutheranCode As System.Windows.Forms.CheckBox
    Friend WithEvents billNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
