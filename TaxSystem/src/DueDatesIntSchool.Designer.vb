<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DueDatesIntSchool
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.curYear = New System.Windows.Forms.TextBox()
        Me.prevYear = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.heading = New System.Windows.Forms.TextBox()
        Me.priorYear = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.factor1 = New System.Windows.Forms.TextBox()
        Me.factor2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.prevFactor1 = New System.Windows.Forms.TextBox()
        Me.prevFactor2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.priorFactor1 = New System.Windows.Forms.TextBox()
        Me.priorFactor2 = New System.Windows.Forms.TextBox()
        Me.schDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.millage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.round = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pMillage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pRound = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.prMillage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prRound = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(412, 350)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 201
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(228, 350)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 200
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Current Year:"
        '
        'curYear
        '
        Me.curYear.Location = New System.Drawing.Point(124, 20)
        Me.curYear.MaxLength = 4
        Me.curYear.Name = "curYear"
        Me.curYear.Size = New System.Drawing.Size(52, 21)
        Me.curYear.TabIndex = 101
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(220, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 20)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Previous Year:"
        '
        'prevYear
        '
        Me.prevYear.Location = New System.Drawing.Point(328, 20)
        Me.prevYear.MaxLength = 4
        Me.prevYear.Name = "prevYear"
        Me.prevYear.Size = New System.Drawing.Size(52, 21)
        Me.prevYear.TabIndex = 103
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(428, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 20)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "Prior (3rd) Year:"
        '
        'priorYear
        '
        Me.priorYear.Location = New System.Drawing.Point(552, 20)
        Me.priorYear.MaxLength = 4
        Me.priorYear.Name = "priorYear"
        Me.priorYear.Size = New System.Drawing.Size(52, 21)
        Me.priorYear.TabIndex = 105
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 20)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "Tax Bill Heading:"
        '
        'heading
        '
        Me.heading.Location = New System.Drawing.Point(16, 72)
        Me.heading.MaxLength = 200
        Me.heading.Multiline = True
        Me.heading.Name = "heading"
        Me.heading.Size = New System.Drawing.Size(640, 60)
        Me.heading.TabIndex = 107
        '
        'dgvMillage
        '
        Me.dgvMillage.AllowUserToAddRows = False
        Me.dgvMillage.AllowUserToDeleteRows = False
        Me.dgvMillage.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMillage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMillage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.schDesc, Me.millage, Me.round, Me.pMillage, Me.pRound, Me.prMillage, Me.prRound})
        Me.dgvMillage.Location = New System.Drawing.Point(16, 144)
        Me.dgvMillage.MultiSelect = False
        Me.dgvMillage.Name = "dgvMillage"
        Me.dgvMillage.RowHeadersVisible = False
        Me.dgvMillage.Size = New System.Drawing.Size(640, 120)
        Me.dgvMillage.TabIndex = 130
        '
        'schDesc
        '
        Me.schDesc.HeaderText = "School Description"
        Me.schDesc.MaxInputLength = 18
        Me.schDesc.Name = "schDesc"
        Me.schDesc.Width = 150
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
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 292)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 20)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "Cur. Yr. Factors:"
        '
        'factor1
        '
        Me.factor1.Location = New System.Drawing.Point(16, 316)
        Me.factor1.MaxLength = 10
        Me.factor1.Name = "factor1"
        Me.factor1.Size = New System.Drawing.Size(80, 21)
        Me.factor1.TabIndex = 141
        '
        'factor2
        '
        Me.factor2.Location = New System.Drawing.Point(104, 316)
        Me.factor2.MaxLength = 10
        Me.factor2.Name = "factor2"
        Me.factor2.Size = New System.Drawing.Size(80, 21)
        Me.factor2.TabIndex = 142
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(240, 292)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 20)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "Prev. Yr. Factors:"
        '
        'prevFactor1
        '
        Me.prevFactor1.Location = New System.Drawing.Point(240, 316)
        Me.prevFactor1.MaxLength = 10
        Me.prevFactor1.Name = "prevFactor1"
        Me.prevFactor1.Size = New System.Drawing.Size(80, 21)
        Me.prevFactor1.TabIndex = 144
        '
        'prevFactor2
        '
        Me.prevFactor2.Location = New System.Drawing.Point(328, 316)
        Me.prevFactor2.MaxLength = 10
        Me.prevFactor2.Name = "prevFactor2"
        Me.prevFactor2.Size = New System.Drawing.Size(80, 21)
        Me.prevFactor2.TabIndex = 145
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(464, 292)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 20)
        Me.Label8.TabIndex = 146
        Me.Label8.Text = "Prior Yr. Factors:"
        '
        'priorFactor1
        '
        Me.priorFactor1.Location = New System.Drawing.Point(464, 316)
        Me.priorFactor1.MaxLength = 10
        Me.priorFactor1.Name = "priorFactor1"
        Me.priorFactor1.Size = New System.Drawing.Size(80, 21)
        Me.priorFactor1.TabIndex = 147
        '
        'priorFactor2
        '
        Me.priorFactor2.Location = New System.Drawing.Point(552, 316)
        Me.priorFactor2.MaxLength = 10
        Me.priorFactor2.Name = "priorFactor2"
        Me.priorFactor2.Size = New System.Drawing.Size(80, 21)
        Me.priorFactor2.TabIndex = 148
        '
        'DueDatesIntSchool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(674, 404)
        Me.Controls.Add(Me.priorFactor2)
        Me.Controls.Add(Me.priorFactor1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.prevFactor2)
        Me.Controls.Add(Me.prevFactor1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.factor2)
        Me.Controls.Add(Me.factor1)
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
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "DueDatesIntSchool"
        Me.Text = "Millage Information for Interims (School)"
        CType(Me.dgvMillage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents dgvMillage As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents curYear As TextBox
    Friend WithEvents prevYear As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents heading As TextBox
    Friend WithEvents priorYear As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents factor1 As TextBox
    Friend WithEvents factor2 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents prevFactor1 As TextBox
    Friend WithEvents prevFactor2 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents priorFactor1 As TextBox
    Friend WithEvents priorFactor2 As TextBox
    Friend WithEvents schDesc As DataGridViewTextBoxColumn
    Friend WithEvents millage As DataGridViewTextBoxColumn
    Friend WithEvents round As DataGridViewCheckBoxColumn
    Friend WithEvents pMillage As DataGridViewTextBoxColumn
    Friend WithEvents pRound As DataGridViewCheckBoxColumn
    Friend WithEvents prMillage As DataGridViewTextBoxColumn
    Friend WithEvents prRound As DataGridViewCheckBoxColumn
End Class
