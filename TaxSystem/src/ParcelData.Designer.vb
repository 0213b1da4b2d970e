<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParcelData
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvParcel = New System.Windows.Forms.DataGridView()
        Me.parcel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.oneShot = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.searchType = New System.Windows.Forms.ComboBox()
        Me.search = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.p2 = New Valvolio.Forms.PTextBox()
        Me.p1 = New Valvolio.Forms.PTextBox()
        Me.addParcel = New System.Windows.Forms.LinkLabel()
        Me.barcode = New Valvolio.Forms.PTextBox()
        CType(Me.dgvParcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvParcel
        '
        Me.dgvParcel.AllowUserToAddRows = False
        Me.dgvParcel.AllowUserToDeleteRows = False
        Me.dgvParcel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvParcel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvParcel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.parcel, Me.pName, Me.address, Me.description})
        Me.dgvParcel.Location = New System.Drawing.Point(20, 40)
        Me.dgvParcel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dgvParcel.MultiSelect = False
        Me.dgvParcel.Name = "dgvParcel"
        Me.dgvParcel.ReadOnly = True
        Me.dgvParcel.RowHeadersVisible = False
        Me.dgvParcel.RowTemplate.Height = 50
        Me.dgvParcel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvParcel.ShowCellErrors = False
        Me.dgvParcel.ShowCellToolTips = False
        Me.dgvParcel.ShowEditingIcon = False
        Me.dgvParcel.ShowRowErrors = False
        Me.dgvParcel.Size = New System.Drawing.Size(722, 332)
        Me.dgvParcel.TabIndex = 0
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
        Me.pName.DataPropertyName = "OwnerName1"
        Me.pName.HeaderText = "Name"
        Me.pName.MaxInputLength = 30
        Me.pName.Name = "pName"
        Me.pName.ReadOnly = True
        Me.pName.Width = 220
        '
        'address
        '
        Me.address.DataPropertyName = "Address"
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.address.DefaultCellStyle = DataGridViewCellStyle3
        Me.address.HeaderText = "Address"
        Me.address.MaxInputLength = 120
        Me.address.Name = "address"
        Me.address.ReadOnly = True
        Me.address.Width = 200
        '
        'description
        '
        Me.description.DataPropertyName = "Description"
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.description.DefaultCellStyle = DataGridViewCellStyle4
        Me.description.HeaderText = "Description"
        Me.description.MaxInputLength = 120
        Me.description.Name = "description"
        Me.description.ReadOnly = True
        Me.description.Width = 200
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 379)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "(double-click to select)"
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(421, 388)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 43
        Me.cancel.Text = "Return"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.Location = New System.Drawing.Point(237, 388)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 42
        Me.ok.Text = "Select"
        Me.ok.UseVisualStyleBackColor = True
        '
        'oneShot
        '
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 23)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Search for"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'searchType
        '
        Me.searchType.FormattingEnabled = True
        Me.searchType.Items.AddRange(New Object() {"Parcel No.", "Name", "Location"})
        Me.searchType.Location = New System.Drawing.Point(104, 8)
        Me.searchType.Name = "searchType"
        Me.searchType.Size = New System.Drawing.Size(144, 23)
        Me.searchType.TabIndex = 45
        '
        'search
        '
        Me.search.Location = New System.Drawing.Point(440, 8)
        Me.search.Name = "search"
        Me.search.Size = New System.Drawing.Size(224, 21)
        Me.search.TabIndex = 46
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(400, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 20)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "-"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(368, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 20)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "-"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(312, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(8, 20)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "-"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(280, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(8, 20)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "-"
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(408, 8)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 99
        Me.p5.TabWhenFull = True
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(376, 8)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 98
        Me.p4.TabWhenFull = True
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(320, 8)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 97
        Me.p3.TabWhenFull = True
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p2
        '
        Me.p2.FillCharacter = "0"
        Me.p2.Location = New System.Drawing.Point(288, 8)
        Me.p2.MaxLength = 2
        Me.p2.Name = "p2"
        Me.p2.Size = New System.Drawing.Size(24, 21)
        Me.p2.TabIndex = 96
        Me.p2.TabStop = False
        Me.p2.TabWhenFull = True
        Me.p2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p1
        '
        Me.p1.FillCharacter = "0"
        Me.p1.Location = New System.Drawing.Point(256, 8)
        Me.p1.MaxLength = 2
        Me.p1.Name = "p1"
        Me.p1.Size = New System.Drawing.Size(24, 21)
        Me.p1.TabIndex = 95
        Me.p1.TabStop = False
        Me.p1.TabWhenFull = True
        Me.p1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'addParcel
        '
        Me.addParcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.addParcel.AutoSize = True
        Me.addParcel.BackColor = System.Drawing.Color.Transparent
        Me.addParcel.LinkColor = System.Drawing.Color.White
        Me.addParcel.Location = New System.Drawing.Point(636, 376)
        Me.addParcel.Name = "addParcel"
        Me.addParcel.Size = New System.Drawing.Size(88, 15)
        Me.addParcel.TabIndex = 999
        Me.addParcel.TabStop = True
        Me.addParcel.Text = "Add a Parcel"
        '
        'barcode
        '
        Me.barcode.FillCharacter = "0"
        Me.barcode.Location = New System.Drawing.Point(320, 29)
        Me.barcode.MaxLength = 8
        Me.barcode.Name = "barcode"
        Me.barcode.Size = New System.Drawing.Size(70, 21)
        Me.barcode.TabIndex = 1000
        Me.barcode.TabWhenFull = True
        Me.barcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ParcelData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(762, 447)
        Me.Controls.Add(Me.barcode)
        Me.Controls.Add(Me.addParcel)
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
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvParcel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.GradientColor1 = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.GradientColor2 = System.Drawing.Color.Silver
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ParcelData"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Parcel Data"
        CType(Me.dgvParcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvParcel As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents oneShot As System.Windows.Forms.Timer
    Friend WithEvents parcel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents address As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents searchType As System.Windows.Forms.ComboBox
    Friend WithEvents search As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents p2 As Valvolio.Forms.PTextBox
    Friend WithEvents p1 As Valvolio.Forms.PTextBox
    Friend WithEvents addParcel As System.Windows.Forms.LinkLabel
    Friend WithEvents barcode As Valvolio.Forms.PTextBox
End Class
