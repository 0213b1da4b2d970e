<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxBillHeadings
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.school = New System.Windows.Forms.RadioButton()
        Me.cbt = New System.Windows.Forms.RadioButton()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.dgvHeading = New System.Windows.Forms.DataGridView()
        Me.headingLines = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAddress = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvSpecial = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOther = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.discDate = New System.Windows.Forms.DateTimePicker()
        Me.faceDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.penaltyDate = New System.Windows.Forms.DateTimePicker()
        Me.penDate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.noInstalls = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.instBy1 = New System.Windows.Forms.DateTimePicker()
        Me.instAfter1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.instAfter2 = New System.Windows.Forms.DateTimePicker()
        Me.instBy2 = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.instAfter3 = New System.Windows.Forms.DateTimePicker()
        Me.instBy3 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.instAfter4 = New System.Windows.Forms.DateTimePicker()
        Me.instBy4 = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.instAfter5 = New System.Windows.Forms.DateTimePicker()
        Me.instBy5 = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.instAfter6 = New System.Windows.Forms.DateTimePicker()
        Me.instBy6 = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.school)
        Me.GroupBox1.Controls.Add(Me.cbt)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 92)
        Me.GroupBox1.TabIndex = 226
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bill Info. for..."
        '
        'school
        '
        Me.school.AutoSize = True
        Me.school.Location = New System.Drawing.Point(16, 60)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(69, 19)
        Me.school.TabIndex = 1
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = True
        '
        'cbt
        '
        Me.cbt.AutoSize = True
        Me.cbt.Location = New System.Drawing.Point(16, 28)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(132, 19)
        Me.cbt.TabIndex = 0
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(428, 452)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 301
        Me.cancel.Text = "Close"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(256, 452)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 300
        Me.ok.Text = "Update"
        Me.ok.UseVisualStyleBackColor = True
        '
        'dgvHeading
        '
        Me.dgvHeading.AllowUserToAddRows = False
        Me.dgvHeading.AllowUserToDeleteRows = False
        Me.dgvHeading.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHeading.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.headingLines})
        Me.dgvHeading.Location = New System.Drawing.Point(204, 20)
        Me.dgvHeading.Name = "dgvHeading"
        Me.dgvHeading.RowHeadersVisible = False
        Me.dgvHeading.Size = New System.Drawing.Size(456, 72)
        Me.dgvHeading.TabIndex = 227
        '
        'headingLines
        '
        DataGridViewCellStyle11.NullValue = " "
        Me.headingLines.DefaultCellStyle = DataGridViewCellStyle11
        Me.headingLines.HeaderText = "Heading Lines"
        Me.headingLines.MaxInputLength = 70
        Me.headingLines.Name = "headingLines"
        Me.headingLines.Width = 450
        '
        'dgvAddress
        '
        Me.dgvAddress.AllowUserToAddRows = False
        Me.dgvAddress.AllowUserToDeleteRows = False
        Me.dgvAddress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAddress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dgvAddress.Location = New System.Drawing.Point(24, 124)
        Me.dgvAddress.Name = "dgvAddress"
        Me.dgvAddress.RowHeadersVisible = False
        Me.dgvAddress.Size = New System.Drawing.Size(308, 116)
        Me.dgvAddress.TabIndex = 228
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle6.NullValue = " "
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.HeaderText = "Address"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 300
        '
        'dgvSpecial
        '
        Me.dgvSpecial.AllowUserToAddRows = False
        Me.dgvSpecial.AllowUserToDeleteRows = False
        Me.dgvSpecial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSpecial.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dgvSpecial.Location = New System.Drawing.Point(352, 124)
        Me.dgvSpecial.Name = "dgvSpecial"
        Me.dgvSpecial.RowHeadersVisible = False
        Me.dgvSpecial.Size = New System.Drawing.Size(308, 116)
        Me.dgvSpecial.TabIndex = 229
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle8.NullValue = " "
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "Special Messages"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'dgvOther
        '
        Me.dgvOther.AllowUserToAddRows = False
        Me.dgvOther.AllowUserToDeleteRows = False
        Me.dgvOther.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOther.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.dgvOther.Location = New System.Drawing.Point(24, 248)
        Me.dgvOther.Name = "dgvOther"
        Me.dgvOther.RowHeadersVisible = False
        Me.dgvOther.Size = New System.Drawing.Size(636, 72)
        Me.dgvOther.TabIndex = 230
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle10.NullValue = " "
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn3.HeaderText = "Hours - Dates - Other Information"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 70
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 610
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 332)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 15)
        Me.Label1.TabIndex = 231
        Me.Label1.Text = "Disc. Date:"
        '
        'discDate
        '
        Me.discDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.discDate.Location = New System.Drawing.Point(104, 328)
        Me.discDate.Name = "discDate"
        Me.discDate.Size = New System.Drawing.Size(104, 21)
        Me.discDate.TabIndex = 232
        '
        'faceDate
        '
        Me.faceDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.faceDate.Location = New System.Drawing.Point(328, 328)
        Me.faceDate.Name = "faceDate"
        Me.faceDate.Size = New System.Drawing.Size(104, 21)
        Me.faceDate.TabIndex = 234
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(252, 332)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 233
        Me.Label2.Text = "Face Date:"
        '
        'penaltyDate
        '
        Me.penaltyDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.penaltyDate.Location = New System.Drawing.Point(556, 328)
        Me.penaltyDate.Name = "penaltyDate"
        Me.penaltyDate.Size = New System.Drawing.Size(104, 21)
        Me.penaltyDate.TabIndex = 236
        '
        'penDate
        '
        Me.penDate.AutoSize = True
        Me.penDate.BackColor = System.Drawing.Color.Transparent
        Me.penDate.Location = New System.Drawing.Point(480, 332)
        Me.penDate.Name = "penDate"
        Me.penDate.Size = New System.Drawing.Size(74, 15)
        Me.penDate.TabIndex = 235
        Me.penDate.Text = "Pen. Date:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(672, 284)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 41)
        Me.Label3.TabIndex = 237
        Me.Label3.Text = "No. Installments:"
        '
        'noInstalls
        '
        Me.noInstalls.Location = New System.Drawing.Point(706, 328)
        Me.noInstalls.MaxLength = 1
        Me.noInstalls.Name = "noInstalls"
        Me.noInstalls.Size = New System.Drawing.Size(20, 21)
        Me.noInstalls.TabIndex = 238
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(87, 372)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 239
        Me.Label4.Text = "Install #1"
        '
        'instBy1
        '
        Me.instBy1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instBy1.Location = New System.Drawing.Point(71, 392)
        Me.instBy1.Name = "instBy1"
        Me.instBy1.Size = New System.Drawing.Size(104, 21)
        Me.instBy1.TabIndex = 240
        '
        'instAfter1
        '
        Me.instAfter1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instAfter1.Location = New System.Drawing.Point(71, 416)
        Me.instAfter1.Name = "instAfter1"
        Me.instAfter1.Size = New System.Drawing.Size(104, 21)
        Me.instAfter1.TabIndex = 241
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(27, 396)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 15)
        Me.Label5.TabIndex = 242
        Me.Label5.Text = "By:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(27, 420)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 15)
        Me.Label6.TabIndex = 243
        Me.Label6.Text = "After:"
        '
        'instAfter2
        '
        Me.instAfter2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instAfter2.Location = New System.Drawing.Point(183, 416)
        Me.instAfter2.Name = "instAfter2"
        Me.instAfter2.Size = New System.Drawing.Size(104, 21)
        Me.instAfter2.TabIndex = 246
        '
        'instBy2
        '
        Me.instBy2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instBy2.Location = New System.Drawing.Point(183, 392)
        Me.instBy2.Name = "instBy2"
        Me.instBy2.Size = New System.Drawing.Size(104, 21)
        Me.instBy2.TabIndex = 245
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(199, 372)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 15)
        Me.Label7.TabIndex = 244
        Me.Label7.Text = "Install #2"
        '
        'instAfter3
        '
        Me.instAfter3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instAfter3.Location = New System.Drawing.Point(295, 416)
        Me.instAfter3.Name = "instAfter3"
        Me.instAfter3.Size = New System.Drawing.Size(104, 21)
        Me.instAfter3.TabIndex = 249
        '
        'instBy3
        '
        Me.instBy3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instBy3.Location = New System.Drawing.Point(295, 392)
        Me.instBy3.Name = "instBy3"
        Me.instBy3.Size = New System.Drawing.Size(104, 21)
        Me.instBy3.TabIndex = 248
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(311, 372)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 15)
        Me.Label8.TabIndex = 247
        Me.Label8.Text = "Install #3"
        '
        'instAfter4
        '
        Me.instAfter4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instAfter4.Location = New System.Drawing.Point(407, 416)
        Me.instAfter4.Name = "instAfter4"
        Me.instAfter4.Size = New System.Drawing.Size(104, 21)
        Me.instAfter4.TabIndex = 252
        '
        'instBy4
        '
        Me.instBy4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instBy4.Location = New System.Drawing.Point(407, 392)
        Me.instBy4.Name = "instBy4"
        Me.instBy4.Size = New System.Drawing.Size(104, 21)
        Me.instBy4.TabIndex = 251
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(423, 372)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 15)
        Me.Label9.TabIndex = 250
        Me.Label9.Text = "Install #4"
        '
        'instAfter5
        '
        Me.instAfter5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instAfter5.Location = New System.Drawing.Point(519, 416)
        Me.instAfter5.Name = "instAfter5"
        Me.instAfter5.Size = New System.Drawing.Size(104, 21)
        Me.instAfter5.TabIndex = 255
        '
        'instBy5
        '
        Me.instBy5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instBy5.Location = New System.Drawing.Point(519, 392)
        Me.instBy5.Name = "instBy5"
        Me.instBy5.Size = New System.Drawing.Size(104, 21)
        Me.instBy5.TabIndex = 254
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(535, 372)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 15)
        Me.Label10.TabIndex = 253
        Me.Label10.Text = "Install #5"
        '
        'instAfter6
        '
        Me.instAfter6.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instAfter6.Location = New System.Drawing.Point(632, 416)
        Me.instAfter6.Name = "instAfter6"
        Me.instAfter6.Size = New System.Drawing.Size(104, 21)
        Me.instAfter6.TabIndex = 258
        '
        'instBy6
        '
        Me.instBy6.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.instBy6.Location = New System.Drawing.Point(632, 392)
        Me.instBy6.Name = "instBy6"
        Me.instBy6.Size = New System.Drawing.Size(104, 21)
        Me.instBy6.TabIndex = 257
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(648, 372)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 15)
        Me.Label11.TabIndex = 256
        Me.Label11.Text = "Install #6"
        '
        'TaxBillHeadings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(779, 508)
        Me.Controls.Add(Me.instAfter6)
        Me.Controls.Add(Me.instBy6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.instAfter5)
        Me.Controls.Add(Me.instBy5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.instAfter4)
        Me.Controls.Add(Me.instBy4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.instAfter3)
        Me.Controls.Add(Me.instBy3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.instAfter2)
        Me.Controls.Add(Me.instBy2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.instAfter1)
        Me.Controls.Add(Me.instBy1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.noInstalls)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.penaltyDate)
        Me.Controls.Add(Me.penDate)
        Me.Controls.Add(Me.faceDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.discDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvOther)
        Me.Controls.Add(Me.dgvSpecial)
        Me.Controls.Add(Me.dgvAddress)
        Me.Controls.Add(Me.dgvHeading)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "TaxBillHeadings"
        Me.Text = "Tax Bill Headings and Dates"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvHeading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents school As RadioButton
    Friend WithEvents cbt As RadioButton
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents dgvHeading As DataGridView
    Friend WithEvents dgvAddress As DataGridView
    Friend WithEvents dgvSpecial As DataGridView
    Friend WithEvents dgvOther As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents discDate As DateTimePicker
    Friend WithEvents faceDate As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents penaltyDate As DateTimePicker
    Friend WithEvents penDate As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents noInstalls As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents instBy1 As DateTimePicker
    Friend WithEvents instAfter1 As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents instAfter2 As DateTimePicker
    Friend WithEvents instBy2 As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents instAfter3 As DateTimePicker
    Friend WithEvents instBy3 As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents instAfter4 As DateTimePicker
    Friend WithEvents instBy4 As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents headingLines As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents instAfter5 As DateTimePicker
    Friend WithEvents instBy5 As DateTimePicker
    Friend WithEvents Label10 As Label
    Friend WithEvents instAfter6 As DateTimePicker
    Friend WithEvents instBy6 As DateTimePicker
    Friend WithEvents Label11 As Label
End Class
