<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DueDatesIntBoro
    Inherits Valvolio.Forms.PForm


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.dgvMillage = New System.Windows.Forms.DataGridView()
        Me.twpName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.curYear = New System.Windows.Forms.TextBox()
        Me.prevYear = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.heading = New System.Windows.Forms.TextBox()
        Me.priorYear = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.billNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.taxDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.county = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.millage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.round = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pMillage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pRound = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.prMillage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prRound = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.moveDn = New System.Windows.Forms.Button()
        Me.moveUp = New System.Windows.Forms.Button()
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(412, 340)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 201
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.Location = New System.Drawing.Point(228, 340)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 200
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'dgvMillage
        '
        Me.dgvMillage.AllowUserToAddRows = False
        Me.dgvMillage.AllowUserToDeleteRows = False
        Me.dgvMillage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvMillage.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMillage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMillage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.taxDesc, Me.county, Me.millage, Me.round, Me.pMillage, Me.pRound, Me.prMillage, Me.prRound})
        Me.dgvMillage.Location = New System.Drawing.Point(16, 169)
        Me.dgvMillage.MultiSelect = False
        Me.dgvMillage.Name = "dgvMillage"
        Me.dgvMillage.RowHeadersVisible = False
        Me.dgvMillage.Size = New System.Drawing.Size(663, 128)
        Me.dgvMillage.TabIndex = 130
        '
        'twpName
        '
        Me.twpName.Location = New System.Drawing.Point(180, 20)
        Me.twpName.MaxLength = 30
        Me.twpName.Name = "twpName"
        Me.twpName.Size = New System.Drawing.Size(188, 21)
        Me.twpName.TabIndex = 101
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Township/Boro Name:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(384, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "Current Year:"
        '
        'curYear
        '
        Me.curYear.Location = New System.Drawing.Point(484, 20)
        Me.curYear.MaxLength = 4
        Me.curYear.Name = "curYear"
        Me.curYear.Size = New System.Drawing.Size(52, 21)
        Me.curYear.TabIndex = 123
        '
        'prevYear
        '
        Me.prevYear.Location = New System.Drawing.Point(660, 20)
        Me.prevYear.MaxLength = 4
        Me.prevYear.Name = "prevYear"
        Me.prevYear.Size = New System.Drawing.Size(52, 21)
        Me.prevYear.TabIndex = 125
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(552, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 20)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "Previous Year:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 20)
        Me.Label4.TabIndex = 126
        Me.Label4.Text = "Tax Bill Heading:"
        '
        'heading
        '
        Me.heading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.heading.Location = New System.Drawing.Point(16, 85)
        Me.heading.Multiline = True
        Me.heading.Name = "heading"
        Me.heading.Size = New System.Drawing.Size(663, 72)
        Me.heading.TabIndex = 127
        '
        'priorYear
        '
        Me.priorYear.Location = New System.Drawing.Point(660, 48)
        Me.priorYear.MaxLength = 4
        Me.priorYear.Name = "priorYear"
        Me.priorYear.Size = New System.Drawing.Size(52, 21)
        Me.priorYear.TabIndex = 126
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(540, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 20)
        Me.Label5.TabIndex = 202
        Me.Label5.Text = "Prior (3rd) Year:"
        '
        'billNo
        '
        Me.billNo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.billNo.Location = New System.Drawing.Point(375, 308)
        Me.billNo.MaxLength = 6
        Me.billNo.Name = "billNo"
        Me.billNo.Size = New System.Drawing.Size(56, 21)
        Me.billNo.TabIndex = 131
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(307, 308)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 20)
        Me.Label6.TabIndex = 204
        Me.Label6.Text = "Bill No.:"
        '
        'taxDesc
        '
        Me.taxDesc.HeaderText = "Tax Description"
        Me.taxDesc.MaxInputLength = 18
        Me.taxDesc.Name = "taxDesc"
        Me.taxDesc.Width = 132
        '
        'county
        '
        Me.county.HeaderText = "County"
        Me.county.Name = "county"
        Me.county.Width = 56
        '
        'millage
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N8"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.millage.DefaultCellStyle = DataGridViewCellStyle1
        Me.millage.HeaderText = "Cur. Yr. Mill."
        Me.millage.MaxInputLength = 10
        Me.millage.Name = "millage"
        Me.millage.Width = 111
        '
        'round
        '
        Me.round.HeaderText = "Round"
        Me.round.Name = "round"
        Me.round.Width = 55
        '
        'pMillage
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N8"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.pMillage.DefaultCellStyle = DataGridViewCellStyle2
        Me.pMillage.HeaderText = "Prev. Yr. Mill."
        Me.pMillage.MaxInputLength = 10
        Me.pMillage.Name = "pMillage"
        Me.pMillage.Width = 117
        '
        'pRound
        '
        Me.pRound.HeaderText = "Round"
        Me.pRound.Name = "pRound"
        Me.pRound.Width = 55
        '
        'prMillage
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N8"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.prMillage.DefaultCellStyle = DataGridViewCellStyle3
        Me.prMillage.HeaderText = "Prior Yr. Mill."
        Me.prMillage.MaxInputLength = 10
        Me.prMillage.Name = "prMillage"
        Me.prMillage.Width = 116
        '
        'prRound
        '
        Me.prRound.HeaderText = "Round"
        Me.prRound.Name = "prRound"
        Me.prRound.Width = 55
        '
        'moveDn
        '
        Me.moveDn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.moveDn.Location = New System.Drawing.Point(687, 243)
        Me.moveDn.Name = "moveDn"
        Me.moveDn.Size = New System.Drawing.Size(41, 24)
        Me.moveDn.TabIndex = 206
        Me.moveDn.TabStop = False
        Me.moveDn.Text = "DN"
        Me.moveDn.UseVisualStyleBackColor = True
        '
        'moveUp
        '
        Me.moveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.moveUp.Location = New System.Drawing.Point(687, 199)
        Me.moveUp.Name = "moveUp"
        Me.moveUp.Size = New System.Drawing.Size(41, 24)
        Me.moveUp.TabIndex = 205
        Me.moveUp.TabStop = False
        Me.moveUp.Text = "UP"
        Me.moveUp.UseVisualStyleBackColor = True
        '
        'DueDatesIntBoro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(738, 396)
        Me.Controls.Add(Me.moveDn)
        Me.Controls.Add(Me.moveUp)
        Me.Controls.Add(Me.billNo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.priorYear)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.heading)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.prevYear)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.curYear)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.dgvMillage)
        Me.Controls.Add(Me.twpName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MinimumSize = New System.Drawing.Size(754, 434)
        Me.Name = "DueDatesIntBoro"
        Me.Text = "Millage Information for Interims (Twp/Boro)"
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents dgvMillage As DataGridView
    Friend WithEvents twpName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents curYear As TextBox
    Friend WithEvents prevYear As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents heading As TextBox
    Friend WithEvents priorYear As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents billNo As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents taxDesc As DataGridViewTextBoxColumn
    Friend WithEvents county As DataGridViewCheckBoxColumn
    Friend WithEvents millage As DataGridViewTextBoxColumn
    Friend WithEvents round As DataGridViewCheckBoxColumn
    Friend WithEvents pMillage As DataGridViewTextBoxColumn
    Friend WithEvents pRound As DataGridViewCheckBoxColumn
    Friend WithEvents prMillage As DataGridViewTextBoxColumn
    Friend WithEvents prRound As DataGridViewCheckBoxColumn
    Friend WithEvents moveDn As Button
    Friend WithEvents moveUp As Button
End Class
