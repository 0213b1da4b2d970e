<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreditPaidPerCapita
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.batchNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dgvUnpay = New System.Windows.Forms.DataGridView()
        Me.unpay = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pcDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faceAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.discAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.penAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tital = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.perCapPaid = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.paid = New System.Windows.Forms.CheckBox()
        Me.pcAddr3 = New System.Windows.Forms.Label()
        Me.pcAddr2 = New System.Windows.Forms.Label()
        Me.pcAddr1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pcName = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.acct = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        CType(Me.dgvUnpay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'batchNo
        '
        Me.batchNo.Location = New System.Drawing.Point(321, 344)
        Me.batchNo.MaxLength = 8
        Me.batchNo.Name = "batchNo"
        Me.batchNo.Size = New System.Drawing.Size(60, 21)
        Me.batchNo.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(265, 344)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 20)
        Me.Label15.TabIndex = 143
        Me.Label15.Text = "Batch:"
        '
        'dgvUnpay
        '
        Me.dgvUnpay.AllowUserToAddRows = False
        Me.dgvUnpay.AllowUserToDeleteRows = False
        Me.dgvUnpay.AllowUserToResizeColumns = False
        Me.dgvUnpay.AllowUserToResizeRows = False
        Me.dgvUnpay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUnpay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.unpay, Me.pcDate, Me.faceAmt, Me.discAmt, Me.penAmt, Me.tital})
        Me.dgvUnpay.Location = New System.Drawing.Point(61, 288)
        Me.dgvUnpay.Name = "dgvUnpay"
        Me.dgvUnpay.RowHeadersVisible = False
        Me.dgvUnpay.Size = New System.Drawing.Size(524, 48)
        Me.dgvUnpay.TabIndex = 2
        '
        'unpay
        '
        Me.unpay.HeaderText = "UnPay"
        Me.unpay.Name = "unpay"
        Me.unpay.Width = 60
        '
        'pcDate
        '
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.pcDate.DefaultCellStyle = DataGridViewCellStyle1
        Me.pcDate.HeaderText = "Date"
        Me.pcDate.MaxInputLength = 20
        Me.pcDate.Name = "pcDate"
        '
        'faceAmt
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.faceAmt.DefaultCellStyle = DataGridViewCellStyle2
        Me.faceAmt.HeaderText = "Face Amt"
        Me.faceAmt.MaxInputLength = 11
        Me.faceAmt.Name = "faceAmt"
        Me.faceAmt.ReadOnly = True
        Me.faceAmt.Width = 90
        '
        'discAmt
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.discAmt.DefaultCellStyle = DataGridViewCellStyle3
        Me.discAmt.HeaderText = "Disc Amt"
        Me.discAmt.MaxInputLength = 11
        Me.discAmt.Name = "discAmt"
        Me.discAmt.ReadOnly = True
        Me.discAmt.Width = 90
        '
        'penAmt
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.penAmt.DefaultCellStyle = DataGridViewCellStyle4
        Me.penAmt.HeaderText = "Pen Amt"
        Me.penAmt.MaxInputLength = 11
        Me.penAmt.Name = "penAmt"
        Me.penAmt.ReadOnly = True
        Me.penAmt.Width = 90
        '
        'tital
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.tital.DefaultCellStyle = DataGridViewCellStyle5
        Me.tital.HeaderText = "Total Amt"
        Me.tital.MaxInputLength = 11
        Me.tital.Name = "tital"
        Me.tital.ReadOnly = True
        Me.tital.Width = 90
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.perCapPaid)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.paid)
        Me.GroupBox1.Controls.Add(Me.pcAddr3)
        Me.GroupBox1.Controls.Add(Me.pcAddr2)
        Me.GroupBox1.Controls.Add(Me.pcAddr1)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.pcName)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(56, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 168)
        Me.GroupBox1.TabIndex = 139
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Property Information"
        '
        'perCapPaid
        '
        Me.perCapPaid.Location = New System.Drawing.Point(200, 132)
        Me.perCapPaid.MaxLength = 8
        Me.perCapPaid.Name = "perCapPaid"
        Me.perCapPaid.Size = New System.Drawing.Size(60, 21)
        Me.perCapPaid.TabIndex = 146
        Me.perCapPaid.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(100, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 145
        Me.Label2.Text = "Per Cap Paid:"
        '
        'paid
        '
        Me.paid.AutoSize = True
        Me.paid.BackColor = System.Drawing.Color.Transparent
        Me.paid.Location = New System.Drawing.Point(424, 72)
        Me.paid.Name = "paid"
        Me.paid.Size = New System.Drawing.Size(55, 19)
        Me.paid.TabIndex = 119
        Me.paid.TabStop = False
        Me.paid.Text = "Paid"
        Me.paid.UseVisualStyleBackColor = False
        '
        'pcAddr3
        '
        Me.pcAddr3.BackColor = System.Drawing.Color.Transparent
        Me.pcAddr3.ForeColor = System.Drawing.Color.Maroon
        Me.pcAddr3.Location = New System.Drawing.Point(104, 96)
        Me.pcAddr3.Name = "pcAddr3"
        Me.pcAddr3.Size = New System.Drawing.Size(216, 20)
        Me.pcAddr3.TabIndex = 114
        '
        'pcAddr2
        '
        Me.pcAddr2.BackColor = System.Drawing.Color.Transparent
        Me.pcAddr2.ForeColor = System.Drawing.Color.Maroon
        Me.pcAddr2.Location = New System.Drawing.Point(104, 72)
        Me.pcAddr2.Name = "pcAddr2"
        Me.pcAddr2.Size = New System.Drawing.Size(216, 20)
        Me.pcAddr2.TabIndex = 112
        '
        'pcAddr1
        '
        Me.pcAddr1.BackColor = System.Drawing.Color.Transparent
        Me.pcAddr1.ForeColor = System.Drawing.Color.Maroon
        Me.pcAddr1.Location = New System.Drawing.Point(104, 48)
        Me.pcAddr1.Name = "pcAddr1"
        Me.pcAddr1.Size = New System.Drawing.Size(216, 20)
        Me.pcAddr1.TabIndex = 110
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 20)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Address:"
        '
        'pcName
        '
        Me.pcName.BackColor = System.Drawing.Color.Transparent
        Me.pcName.ForeColor = System.Drawing.Color.Maroon
        Me.pcName.Location = New System.Drawing.Point(104, 24)
        Me.pcName.Name = "pcName"
        Me.pcName.Size = New System.Drawing.Size(216, 20)
        Me.pcName.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Name:"
        '
        'acct
        '
        Me.acct.Location = New System.Drawing.Point(176, 48)
        Me.acct.MaxLength = 8
        Me.acct.Name = "acct"
        Me.acct.Size = New System.Drawing.Size(64, 21)
        Me.acct.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(56, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 20)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Enter Acct No.:"
        '
        'cancel
        '
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(359, 376)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 128
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = False
        '
        'ok
        '
        Me.ok.BackColor = System.Drawing.SystemColors.Control
        Me.ok.Enabled = False
        Me.ok.Location = New System.Drawing.Point(187, 376)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 127
        Me.ok.Text = "Credit Now"
        Me.ok.UseVisualStyleBackColor = False
        '
        'CreditPaidPerCapita
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(647, 424)
        Me.Controls.Add(Me.batchNo)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.dgvUnpay)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.acct)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "CreditPaidPerCapita"
        Me.Text = "Credit Paid Per Capita"
        CType(Me.dgvUnpay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents batchNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dgvUnpay As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents paid As System.Windows.Forms.CheckBox
    Friend WithEvents pcAddr3 As System.Windows.Forms.Label
    Friend WithEvents pcAddr2 As System.Windows.Forms.Label
    Friend WithEvents pcAddr1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pcName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents acct As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents perCapPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents unpay As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents pcDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents faceAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents discAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents penAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tital As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
