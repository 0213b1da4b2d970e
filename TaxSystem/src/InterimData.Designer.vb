<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InterimData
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvBill = New System.Windows.Forms.DataGridView()
        Me.billNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BillDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.parcel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Paid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addNewInterim = New System.Windows.Forms.Button()
        Me.oneShot = New System.Windows.Forms.Timer(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.p2 = New Valvolio.Forms.PTextBox()
        Me.p1 = New Valvolio.Forms.PTextBox()
        Me.search = New System.Windows.Forms.TextBox()
        Me.searchType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.delete = New System.Windows.Forms.LinkLabel()
        CType(Me.dgvBill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(720, 409)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 48
        Me.cancel.Text = "Return"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.Location = New System.Drawing.Point(364, 409)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 46
        Me.ok.Text = "Select"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(36, 385)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "(double-click to select)"
        '
        'dgvBill
        '
        Me.dgvBill.AllowUserToAddRows = False
        Me.dgvBill.AllowUserToDeleteRows = False
        Me.dgvBill.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.billNo, Me.colType, Me.BillDate, Me.parcel, Me.pName, Me.address, Me.description, Me.amount, Me.Paid})
        Me.dgvBill.Location = New System.Drawing.Point(13, 40)
        Me.dgvBill.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgvBill.MultiSelect = False
        Me.dgvBill.Name = "dgvBill"
        Me.dgvBill.ReadOnly = True
        Me.dgvBill.RowHeadersVisible = False
        Me.dgvBill.RowTemplate.Height = 50
        Me.dgvBill.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBill.ShowCellErrors = False
        Me.dgvBill.ShowCellToolTips = False
        Me.dgvBill.ShowEditingIcon = False
        Me.dgvBill.ShowRowErrors = False
        Me.dgvBill.Size = New System.Drawing.Size(1158, 344)
        Me.dgvBill.TabIndex = 44
        '
        'billNo
        '
        Me.billNo.DataPropertyName = "BillNo"
        Me.billNo.HeaderText = "Bill No."
        Me.billNo.MaxInputLength = 8
        Me.billNo.Name = "billNo"
        Me.billNo.ReadOnly = True
        Me.billNo.Width = 65
        '
        'colType
        '
        Me.colType.DataPropertyName = "Type"
        Me.colType.HeaderText = "Type"
        Me.colType.MaxInputLength = 5
        Me.colType.Name = "colType"
        Me.colType.ReadOnly = True
        Me.colType.Width = 55
        '
        'BillDate
        '
        Me.BillDate.DataPropertyName = "BillDate"
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.BillDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.BillDate.HeaderText = "Bill Date"
        Me.BillDate.MaxInputLength = 20
        Me.BillDate.Name = "BillDate"
        Me.BillDate.ReadOnly = True
        '
        'parcel
        '
        Me.parcel.DataPropertyName = "ParcelNo"
        Me.parcel.HeaderText = "Parcel No."
        Me.parcel.MaxInputLength = 15
        Me.parcel.Name = "parcel"
        Me.parcel.ReadOnly = True
        '
        'pName
        '
        Me.pName.DataPropertyName = "OwnerName"
        Me.pName.HeaderText = "Name"
        Me.pName.MaxInputLength = 30
        Me.pName.Name = "pName"
        Me.pName.ReadOnly = True
        Me.pName.Width = 220
        '
        'address
        '
        Me.address.DataPropertyName = "Address"
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.address.DefaultCellStyle = DataGridViewCellStyle6
        Me.address.HeaderText = "Address"
        Me.address.MaxInputLength = 120
        Me.address.Name = "address"
        Me.address.ReadOnly = True
        Me.address.Width = 200
        '
        'description
        '
        Me.description.DataPropertyName = "Description"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.description.DefaultCellStyle = DataGridViewCellStyle7
        Me.description.HeaderText = "Description"
        Me.description.MaxInputLength = 120
        Me.description.Name = "description"
        Me.description.ReadOnly = True
        Me.description.Width = 200
        '
        'amount
        '
        Me.amount.DataPropertyName = "TotalPaid"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.amount.DefaultCellStyle = DataGridViewCellStyle8
        Me.amount.HeaderText = "Paid"
        Me.amount.MaxInputLength = 12
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        '
        'Paid
        '
        Me.Paid.DataPropertyName = "DatePaid"
        Me.Paid.HeaderText = "Date Paid"
        Me.Paid.MaxInputLength = 12
        Me.Paid.Name = "Paid"
        Me.Paid.ReadOnly = True
        '
        'addNewInterim
        '
        Me.addNewInterim.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.addNewInterim.Location = New System.Drawing.Point(542, 409)
        Me.addNewInterim.Name = "addNewInterim"
        Me.addNewInterim.Size = New System.Drawing.Size(100, 36)
        Me.addNewInterim.TabIndex = 47
        Me.addNewInterim.Text = "Add Interim"
        Me.addNewInterim.UseVisualStyleBackColor = True
        '
        'oneShot
        '
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(404, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 20)
        Me.Label6.TabIndex = 115
        Me.Label6.Text = "-"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(372, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 20)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "-"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(316, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 20)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "-"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(284, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(8, 20)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "-"
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(412, 8)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 111
        Me.p5.TabWhenFull = True
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(380, 8)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 110
        Me.p4.TabWhenFull = True
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(324, 8)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 109
        Me.p3.TabWhenFull = True
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p2
        '
        Me.p2.FillCharacter = "0"
        Me.p2.Location = New System.Drawing.Point(292, 8)
        Me.p2.MaxLength = 2
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(24, 21)
        Me.p2.TabIndex = 108
        Me.p2.TabStop = False
        Me.p2.TabWhenFull = True
        Me.p2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p1
        '
        Me.p1.FillCharacter = "0"
        Me.p1.Location = New System.Drawing.Point(260, 8)
        Me.p1.MaxLength = 2
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(24, 21)
        Me.p1.TabIndex = 107
        Me.p1.TabStop = False
        Me.p1.TabWhenFull = True
        Me.p1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'search
        '
        Me.search.Location = New System.Drawing.Point(444, 8)
        Me.search.Name = "search"
        Me.search.Size = New System.Drawing.Size(224, 21)
        Me.search.TabIndex = 106
        '
        'searchType
        '
        Me.searchType.FormattingEnabled = True
        Me.searchType.Items.AddRange(New Object() {"Parcel No.", "Bill No.", "Name"})
        Me.searchType.Location = New System.Drawing.Point(108, 8)
        Me.searchType.Name = "searchType"
        Me.searchType.Size = New System.Drawing.Size(144, 23)
        Me.searchType.TabIndex = 105
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(28, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 23)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "Search for"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'delete
        '
        Me.delete.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.delete.AutoSize = True
        Me.delete.BackColor = System.Drawing.Color.Transparent
        Me.delete.LinkColor = System.Drawing.Color.White
        Me.delete.Location = New System.Drawing.Point(543, 389)
        Me.delete.Name = "delete"
        Me.delete.Size = New System.Drawing.Size(98, 15)
        Me.delete.TabIndex = 120
        Me.delete.TabStop = True
        Me.delete.Text = "Delete Interim"
        '
        'InterimData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(1184, 461)
        Me.Controls.Add(Me.delete)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.p5)
        Me.Controls.Add(Me.p4)
        Me.Controls.Add(Me.p3)
        Me.Controls.Add(Me.p2)
        Me.Controls.Add(Me.p1)
        Me.Controls.Add(Me.search)
        Me.Controls.Add(Me.searchType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.addNewInterim)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvBill)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "InterimData"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Add/Change Interims"
        CType(Me.dgvBill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvBill As DataGridView
    Friend WithEvents addNewInterim As Button
    Friend WithEvents oneShot As Timer
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents p2 As Valvolio.Forms.PTextBox
    Friend WithEvents p1 As Valvolio.Forms.PTextBox
    Friend WithEvents search As TextBox
    Friend WithEvents searchType As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents delete As LinkLabel
    Friend WithEvents billNo As DataGridViewTextBoxColumn
    Friend WithEvents colType As DataGridViewTextBoxColumn
    Friend WithEvents BillDate As DataGridViewTextBoxColumn
    Friend WithEvents parcel As DataGridViewTextBoxColumn
    Friend WithEvents pName As DataGridViewTextBoxColumn
    Friend WithEvents address As DataGridViewTextBoxColumn
    Friend WithEvents description As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents Paid As DataGridViewTextBoxColumn
End Class
