<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreditPaidTaxBill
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ownerName = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.addr1 = New System.Windows.Forms.Label()
        Me.addr2 = New System.Windows.Forms.Label()
        Me.addr3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.propLoc = New System.Windows.Forms.Label()
        Me.paidCBT = New System.Windows.Forms.CheckBox()
        Me.paidSch = New System.Windows.Forms.CheckBox()
        Me.dgvUnpay = New System.Windows.Forms.DataGridView()
        Me.unpay = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.part = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faceAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.discAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.penAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tital = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.batchNo = New System.Windows.Forms.TextBox()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        CType(Me.dgvUnpay, System.ComponentModel.ISupportInitialize).BeginInit()
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(56, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 20)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "Enter Parcel No.:"
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(176, 46)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 1
        Me.p3.TabWhenFull = True
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(224, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 20)
        Me.Label5.TabIndex = 202
        Me.Label5.Text = "-"
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(232, 46)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 2
        Me.p4.TabWhenFull = True
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(256, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 20)
        Me.Label6.TabIndex = 204
        Me.Label6.Text = "-"
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(264, 46)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 3
        Me.p5.TabWhenFull = True
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ownerName)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.addr1)
        Me.GroupBox1.Controls.Add(Me.addr2)
        Me.GroupBox1.Controls.Add(Me.addr3)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.propLoc)
        Me.GroupBox1.Controls.Add(Me.paidCBT)
        Me.GroupBox1.Controls.Add(Me.paidSch)
        Me.GroupBox1.Location = New System.Drawing.Point(56, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 150)
        Me.GroupBox1.TabIndex = 139
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Property Information"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 207
        Me.Label8.Text = "Name:"
        '
        'ownerName
        '
        Me.ownerName.BackColor = System.Drawing.Color.Transparent
        Me.ownerName.ForeColor = System.Drawing.Color.Maroon
        Me.ownerName.Location = New System.Drawing.Point(104, 24)
        Me.ownerName.Name = "ownerName"
        Me.ownerName.Size = New System.Drawing.Size(300, 20)
        Me.ownerName.TabIndex = 208
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 20)
        Me.Label11.TabIndex = 209
        Me.Label11.Text = "Address:"
        '
        'addr1
        '
        Me.addr1.BackColor = System.Drawing.Color.Transparent
        Me.addr1.ForeColor = System.Drawing.Color.Maroon
        Me.addr1.Location = New System.Drawing.Point(104, 48)
        Me.addr1.Name = "addr1"
        Me.addr1.Size = New System.Drawing.Size(300, 20)
        Me.addr1.TabIndex = 210
        '
        'addr2
        '
        Me.addr2.BackColor = System.Drawing.Color.Transparent
        Me.addr2.ForeColor = System.Drawing.Color.Maroon
        Me.addr2.Location = New System.Drawing.Point(104, 72)
        Me.addr2.Name = "addr2"
        Me.addr2.Size = New System.Drawing.Size(300, 20)
        Me.addr2.TabIndex = 211
        '
        'addr3
        '
        Me.addr3.BackColor = System.Drawing.Color.Transparent
        Me.addr3.ForeColor = System.Drawing.Color.Maroon
        Me.addr3.Location = New System.Drawing.Point(104, 96)
        Me.addr3.Name = "addr3"
        Me.addr3.Size = New System.Drawing.Size(300, 20)
        Me.addr3.TabIndex = 212
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(16, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.TabIndex = 213
        Me.Label12.Text = "Location:"
        '
        'propLoc
        '
        Me.propLoc.BackColor = System.Drawing.Color.Transparent
        Me.propLoc.ForeColor = System.Drawing.Color.Maroon
        Me.propLoc.Location = New System.Drawing.Point(104, 120)
        Me.propLoc.Name = "propLoc"
        Me.propLoc.Size = New System.Drawing.Size(300, 20)
        Me.propLoc.TabIndex = 214
        '
        'paidCBT
        '
        Me.paidCBT.AutoSize = True
        Me.paidCBT.BackColor = System.Drawing.Color.Transparent
        Me.paidCBT.Location = New System.Drawing.Point(416, 48)
        Me.paidCBT.Name = "paidCBT"
        Me.paidCBT.Size = New System.Drawing.Size(110, 19)
        Me.paidCBT.TabIndex = 140
        Me.paidCBT.Text = "Cty/Boro Paid"
        Me.paidCBT.UseVisualStyleBackColor = False
        '
        'paidSch
        '
        Me.paidSch.AutoSize = True
        Me.paidSch.BackColor = System.Drawing.Color.Transparent
        Me.paidSch.Location = New System.Drawing.Point(416, 72)
        Me.paidSch.Name = "paidSch"
        Me.paidSch.Size = New System.Drawing.Size(100, 19)
        Me.paidSch.TabIndex = 141
        Me.paidSch.Text = "School Paid"
        Me.paidSch.UseVisualStyleBackColor = False
        '
        'dgvUnpay
        '
        Me.dgvUnpay.AllowUserToAddRows = False
        Me.dgvUnpay.AllowUserToDeleteRows = False
        Me.dgvUnpay.AllowUserToResizeColumns = False
        Me.dgvUnpay.AllowUserToResizeRows = False
        Me.dgvUnpay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUnpay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.unpay, Me.part, Me.pDate, Me.faceAmt, Me.discAmt, Me.penAmt, Me.tital})
        Me.dgvUnpay.Location = New System.Drawing.Point(24, 248)
        Me.dgvUnpay.Name = "dgvUnpay"
        Me.dgvUnpay.RowHeadersVisible = False
        Me.dgvUnpay.Size = New System.Drawing.Size(600, 72)
        Me.dgvUnpay.TabIndex = 4
        '
        'unpay
        '
        Me.unpay.HeaderText = "UnPay"
        Me.unpay.Name = "unpay"
        Me.unpay.Width = 56
        '
        'part
        '
        Me.part.HeaderText = "Tax"
        Me.part.Name = "part"
        Me.part.ReadOnly = True
        Me.part.Width = 118
        '
        'pDate
        '
        Me.pDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.pDate.HeaderText = "Date"
        Me.pDate.Name = "pDate"
        Me.pDate.ReadOnly = True
        Me.pDate.Width = 86
        '
        'faceAmt
        '
        Me.faceAmt.DefaultCellStyle = DataGridViewCellStyle2
        Me.faceAmt.HeaderText = "Face Amt"
        Me.faceAmt.Name = "faceAmt"
        Me.faceAmt.ReadOnly = True
        Me.faceAmt.Width = 84
        '
        'discAmt
        '
        Me.discAmt.DefaultCellStyle = DataGridViewCellStyle2
        Me.discAmt.HeaderText = "Disc Amt"
        Me.discAmt.Name = "discAmt"
        Me.discAmt.ReadOnly = True
        Me.discAmt.Width = 84
        '
        'penAmt
        '
        Me.penAmt.DefaultCellStyle = DataGridViewCellStyle2
        Me.penAmt.HeaderText = "Pen Amt"
        Me.penAmt.Name = "penAmt"
        Me.penAmt.ReadOnly = True
        Me.penAmt.Width = 84
        '
        'tital
        '
        Me.tital.DefaultCellStyle = DataGridViewCellStyle2
        Me.tital.HeaderText = "Total Amt"
        Me.tital.Name = "tital"
        Me.tital.ReadOnly = True
        Me.tital.Width = 84
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(265, 334)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 20)
        Me.Label15.TabIndex = 225
        Me.Label15.Text = "Batch:"
        '
        'batchNo
        '
        Me.batchNo.Location = New System.Drawing.Point(321, 332)
        Me.batchNo.MaxLength = 8
        Me.batchNo.Name = "batchNo"
        Me.batchNo.Size = New System.Drawing.Size(60, 21)
        Me.batchNo.TabIndex = 5
        '
        'ok
        '
        Me.ok.BackColor = System.Drawing.SystemColors.Control
        Me.ok.Enabled = False
        Me.ok.Location = New System.Drawing.Point(187, 376)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 6
        Me.ok.Text = "Credit Now"
        Me.ok.UseVisualStyleBackColor = False
        '
        'cancel
        '
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(359, 376)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 7
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = False
        '
        'CreditPaidTaxBill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(647, 424)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.batchNo)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.dgvUnpay)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.p5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.p4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.p3)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "CreditPaidTaxBill"
        Me.Text = "Credit Taxes Incorrectly Paid"
        CType(Me.dgvUnpay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ownerName As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents addr1 As System.Windows.Forms.Label
    Friend WithEvents addr2 As System.Windows.Forms.Label
    Friend WithEvents addr3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents propLoc As System.Windows.Forms.Label
    Friend WithEvents paidCBT As System.Windows.Forms.CheckBox
    Friend WithEvents paidSch As System.Windows.Forms.CheckBox
    Friend WithEvents dgvUnpay As System.Windows.Forms.DataGridView
    Friend WithEvents unpay As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents part As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents faceAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents discAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents penAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tital As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents batchNo As System.Windows.Forms.TextBox
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
End Class
