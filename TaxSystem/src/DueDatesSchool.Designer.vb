<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DueDatesSchool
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
        Me.countyNo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.discountDate = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.faceDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.penaltyDate = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.discount = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.penalty = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.perCap = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.homesteadAmt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.exclusion = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.factor1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.factor2 = New System.Windows.Forms.TextBox()
        Me.disc98 = New System.Windows.Forms.CheckBox()
        Me.dgvMillage = New System.Windows.Forms.DataGridView()
        Me.taxDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.millage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.round = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.homestead = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.disDateRange = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.faceDateRange = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.penDateRange = New System.Windows.Forms.TextBox()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "County No./Twp:"
        '
        'countyNo
        '
        Me.countyNo.BackColor = System.Drawing.Color.Transparent
        Me.countyNo.ForeColor = System.Drawing.Color.Maroon
        Me.countyNo.Location = New System.Drawing.Point(164, 20)
        Me.countyNo.Name = "countyNo"
        Me.countyNo.Size = New System.Drawing.Size(400, 20)
        Me.countyNo.TabIndex = 101
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(20, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 20)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "Discount Due Date:"
        '
        'discountDate
        '
        Me.discountDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.discountDate.Location = New System.Drawing.Point(164, 48)
        Me.discountDate.Name = "discountDate"
        Me.discountDate.Size = New System.Drawing.Size(100, 21)
        Me.discountDate.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(20, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 20)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Face Due Date:"
        '
        'faceDate
        '
        Me.faceDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.faceDate.Location = New System.Drawing.Point(164, 76)
        Me.faceDate.Name = "faceDate"
        Me.faceDate.Size = New System.Drawing.Size(100, 21)
        Me.faceDate.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(20, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 20)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Penalty Due Date:"
        '
        'penaltyDate
        '
        Me.penaltyDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.penaltyDate.Location = New System.Drawing.Point(164, 104)
        Me.penaltyDate.Name = "penaltyDate"
        Me.penaltyDate.Size = New System.Drawing.Size(100, 21)
        Me.penaltyDate.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(20, 140)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(140, 20)
        Me.Label14.TabIndex = 105
        Me.Label14.Text = "Discount %:"
        '
        'discount
        '
        Me.discount.Location = New System.Drawing.Point(164, 136)
        Me.discount.MaxLength = 6
        Me.discount.Name = "discount"
        Me.discount.Size = New System.Drawing.Size(60, 21)
        Me.discount.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(20, 166)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(140, 20)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Penalty %:"
        '
        'penalty
        '
        Me.penalty.Location = New System.Drawing.Point(164, 162)
        Me.penalty.MaxLength = 7
        Me.penalty.Name = "penalty"
        Me.penalty.Size = New System.Drawing.Size(60, 21)
        Me.penalty.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(20, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 20)
        Me.Label7.TabIndex = 107
        Me.Label7.Text = "Per Capita:"
        '
        'perCap
        '
        Me.perCap.Location = New System.Drawing.Point(164, 188)
        Me.perCap.MaxLength = 5
        Me.perCap.Name = "perCap"
        Me.perCap.Size = New System.Drawing.Size(60, 21)
        Me.perCap.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(20, 218)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 20)
        Me.Label8.TabIndex = 108
        Me.Label8.Text = "Homestead:"
        '
        'homesteadAmt
        '
        Me.homesteadAmt.Location = New System.Drawing.Point(164, 214)
        Me.homesteadAmt.MaxLength = 9
        Me.homesteadAmt.Name = "homesteadAmt"
        Me.homesteadAmt.Size = New System.Drawing.Size(81, 21)
        Me.homesteadAmt.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(20, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 20)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Exclusion Amount:"
        '
        'exclusion
        '
        Me.exclusion.Location = New System.Drawing.Point(164, 240)
        Me.exclusion.MaxLength = 9
        Me.exclusion.Name = "exclusion"
        Me.exclusion.Size = New System.Drawing.Size(81, 21)
        Me.exclusion.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(20, 270)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 20)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "Factor 1:"
        '
        'factor1
        '
        Me.factor1.Location = New System.Drawing.Point(164, 266)
        Me.factor1.MaxLength = 10
        Me.factor1.Name = "factor1"
        Me.factor1.Size = New System.Drawing.Size(81, 21)
        Me.factor1.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(20, 296)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(140, 20)
        Me.Label11.TabIndex = 111
        Me.Label11.Text = "Factor 2:"
        '
        'factor2
        '
        Me.factor2.Location = New System.Drawing.Point(164, 292)
        Me.factor2.MaxLength = 10
        Me.factor2.Name = "factor2"
        Me.factor2.Size = New System.Drawing.Size(81, 21)
        Me.factor2.TabIndex = 10
        '
        'disc98
        '
        Me.disc98.AutoSize = True
        Me.disc98.BackColor = System.Drawing.Color.Transparent
        Me.disc98.Location = New System.Drawing.Point(48, 324)
        Me.disc98.Name = "disc98"
        Me.disc98.Size = New System.Drawing.Size(114, 19)
        Me.disc98.TabIndex = 11
        Me.disc98.Text = "Discount 98%"
        Me.disc98.UseVisualStyleBackColor = False
        '
        'dgvMillage
        '
        Me.dgvMillage.AllowUserToAddRows = False
        Me.dgvMillage.AllowUserToDeleteRows = False
        Me.dgvMillage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMillage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.taxDesc, Me.millage, Me.round, Me.homestead})
        Me.dgvMillage.Location = New System.Drawing.Point(288, 48)
        Me.dgvMillage.MultiSelect = False
        Me.dgvMillage.Name = "dgvMillage"
        Me.dgvMillage.RowHeadersVisible = False
        Me.dgvMillage.Size = New System.Drawing.Size(352, 120)
        Me.dgvMillage.TabIndex = 12
        '
        'taxDesc
        '
        Me.taxDesc.HeaderText = "School Tax Description"
        Me.taxDesc.MaxInputLength = 18
        Me.taxDesc.Name = "taxDesc"
        Me.taxDesc.Width = 160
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
        Me.millage.Width = 76
        '
        'round
        '
        Me.round.HeaderText = "Round"
        Me.round.Name = "round"
        Me.round.Width = 52
        '
        'homestead
        '
        Me.homestead.HeaderText = "H'stead"
        Me.homestead.Name = "homestead"
        Me.homestead.Width = 60
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(288, 196)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(180, 20)
        Me.Label15.TabIndex = 112
        Me.Label15.Text = "Cert Discount date range:"
        '
        'disDateRange
        '
        Me.disDateRange.Location = New System.Drawing.Point(470, 192)
        Me.disDateRange.MaxLength = 30
        Me.disDateRange.Name = "disDateRange"
        Me.disDateRange.Size = New System.Drawing.Size(170, 21)
        Me.disDateRange.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(288, 222)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(180, 20)
        Me.Label16.TabIndex = 113
        Me.Label16.Text = "Cert Face date range:"
        '
        'faceDateRange
        '
        Me.faceDateRange.Location = New System.Drawing.Point(470, 218)
        Me.faceDateRange.MaxLength = 50
        Me.faceDateRange.Name = "faceDateRange"
        Me.faceDateRange.Size = New System.Drawing.Size(170, 21)
        Me.faceDateRange.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(288, 248)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(180, 20)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "Cert Penalty date range:"
        '
        'penDateRange
        '
        Me.penDateRange.Location = New System.Drawing.Point(470, 244)
        Me.penDateRange.MaxLength = 50
        Me.penDateRange.Name = "penDateRange"
        Me.penDateRange.Size = New System.Drawing.Size(170, 21)
        Me.penDateRange.TabIndex = 15
        '
        'ok
        '
        Me.ok.BackColor = System.Drawing.SystemColors.Control
        Me.ok.Location = New System.Drawing.Point(190, 372)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 98
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = False
        '
        'cancel
        '
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(374, 372)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 99
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = False
        '
        'DueDatesSchool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(664, 428)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.penDateRange)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.faceDateRange)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.disDateRange)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.dgvMillage)
        Me.Controls.Add(Me.disc98)
        Me.Controls.Add(Me.factor2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.factor1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.exclusion)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.homesteadAmt)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.perCap)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.penalty)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.discount)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.penaltyDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.faceDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.discountDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.countyNo)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "DueDatesSchool"
        Me.Text = "Enter Dates, Millages, and Other Information for School"
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents countyNo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents discountDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents faceDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents penaltyDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents discount As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents penalty As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents perCap As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents homesteadAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents exclusion As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents factor1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents factor2 As System.Windows.Forms.TextBox
    Friend WithEvents disc98 As System.Windows.Forms.CheckBox
    Friend WithEvents dgvMillage As System.Windows.Forms.DataGridView
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents disDateRange As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents faceDateRange As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents penDateRange As System.Windows.Forms.TextBox
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents taxDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents millage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents round As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents homestead As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
