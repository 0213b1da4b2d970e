<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParcelDataPriorYears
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvYears = New System.Windows.Forms.DataGridView()
        Me.cancel = New System.Windows.Forms.Button()
        Me.oneShot = New System.Windows.Forms.Timer(Me.components)
        Me.priYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priCtyAssess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priCtyPaid = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.priCtyDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priCtyAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.blank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priSchAssess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priSchPaid = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.priSchDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.priSchAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvYears, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvYears
        '
        Me.dgvYears.AllowUserToAddRows = False
        Me.dgvYears.AllowUserToDeleteRows = False
        Me.dgvYears.AllowUserToResizeColumns = False
        Me.dgvYears.AllowUserToResizeRows = False
        Me.dgvYears.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvYears.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvYears.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.priYear, Me.priCtyAssess, Me.priCtyPaid, Me.priCtyDate, Me.priCtyAmt, Me.blank, Me.priSchAssess, Me.priSchPaid, Me.priSchDate, Me.priSchAmt})
        Me.dgvYears.Location = New System.Drawing.Point(17, 16)
        Me.dgvYears.Name = "dgvYears"
        Me.dgvYears.ReadOnly = True
        Me.dgvYears.RowHeadersVisible = False
        Me.dgvYears.Size = New System.Drawing.Size(461, 92)
        Me.dgvYears.TabIndex = 201
        Me.dgvYears.TabStop = False
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(186, 124)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 202
        Me.cancel.Text = "Close"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'oneShot
        '
        '
        'priYear
        '
        Me.priYear.DataPropertyName = "YearPaid"
        Me.priYear.HeaderText = "Year"
        Me.priYear.MaxInputLength = 4
        Me.priYear.Name = "priYear"
        Me.priYear.ReadOnly = True
        Me.priYear.Visible = False
        Me.priYear.Width = 60
        '
        'priCtyAssess
        '
        Me.priCtyAssess.DataPropertyName = "CtyAssessment"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N0"
        Me.priCtyAssess.DefaultCellStyle = DataGridViewCellStyle1
        Me.priCtyAssess.HeaderText = "County Assess."
        Me.priCtyAssess.MaxInputLength = 20
        Me.priCtyAssess.Name = "priCtyAssess"
        Me.priCtyAssess.ReadOnly = True
        Me.priCtyAssess.Visible = False
        Me.priCtyAssess.Width = 120
        '
        'priCtyPaid
        '
        Me.priCtyPaid.DataPropertyName = "CountyPaid"
        Me.priCtyPaid.HeaderText = "Paid"
        Me.priCtyPaid.Name = "priCtyPaid"
        Me.priCtyPaid.ReadOnly = True
        Me.priCtyPaid.Width = 50
        '
        'priCtyDate
        '
        Me.priCtyDate.DataPropertyName = "CtyDatePaid"
        DataGridViewCellStyle11.Format = "d"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.priCtyDate.DefaultCellStyle = DataGridViewCellStyle11
        Me.priCtyDate.HeaderText = "Date"
        Me.priCtyDate.MaxInputLength = 10
        Me.priCtyDate.Name = "priCtyDate"
        Me.priCtyDate.ReadOnly = True
        Me.priCtyDate.Width = 80
        '
        'priCtyAmt
        '
        Me.priCtyAmt.DataPropertyName = "CtyAmountPaid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.priCtyAmt.DefaultCellStyle = DataGridViewCellStyle2
        Me.priCtyAmt.HeaderText = "Amount"
        Me.priCtyAmt.MaxInputLength = 20
        Me.priCtyAmt.Name = "priCtyAmt"
        Me.priCtyAmt.ReadOnly = True
        Me.priCtyAmt.Width = 80
        '
        'blank
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Gainsboro
        Me.blank.DefaultCellStyle = DataGridViewCellStyle3
        Me.blank.HeaderText = ""
        Me.blank.MaxInputLength = 5
        Me.blank.Name = "blank"
        Me.blank.ReadOnly = True
        Me.blank.Width = 15
        '
        'priSchAssess
        '
        Me.priSchAssess.DataPropertyName = "SchAssessment"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.priSchAssess.DefaultCellStyle = DataGridViewCellStyle4
        Me.priSchAssess.HeaderText = "School Assess."
        Me.priSchAssess.MaxInputLength = 20
        Me.priSchAssess.Name = "priSchAssess"
        Me.priSchAssess.ReadOnly = True
        Me.priSchAssess.Visible = False
        Me.priSchAssess.Width = 120
        '
        'priSchPaid
        '
        Me.priSchPaid.DataPropertyName = "SchoolPaid"
        Me.priSchPaid.HeaderText = "Paid"
        Me.priSchPaid.Name = "priSchPaid"
        Me.priSchPaid.ReadOnly = True
        Me.priSchPaid.Width = 50
        '
        'priSchDate
        '
        Me.priSchDate.DataPropertyName = "SchDatePaid"
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.priSchDate.DefaultCellStyle = DataGridViewCellStyle6
        Me.priSchDate.HeaderText = "Date"
        Me.priSchDate.MaxInputLength = 10
        Me.priSchDate.Name = "priSchDate"
        Me.priSchDate.ReadOnly = True
        Me.priSchDate.Width = 80
        '
        'priSchAmt
        '
        Me.priSchAmt.DataPropertyName = "SchAmountPaid"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.priSchAmt.DefaultCellStyle = DataGridViewCellStyle5
        Me.priSchAmt.HeaderText = "Amount"
        Me.priSchAmt.MaxInputLength = 20
        Me.priSchAmt.Name = "priSchAmt"
        Me.priSchAmt.ReadOnly = True
        Me.priSchAmt.Width = 80
        '
        'ParcelDataPriorYears
        '
        Me.AcceptButton = Me.cancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(495, 178)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.dgvYears)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ParcelDataPriorYears"
        Me.Text = "Prior Years Taxes"
        CType(Me.dgvYears, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvYears As DataGridView
    Friend WithEvents cancel As Button
    Friend WithEvents oneShot As Timer
    Friend WithEvents priYear As DataGridViewTextBoxColumn
    Friend WithEvents priCtyAssess As DataGridViewTextBoxColumn
    Friend WithEvents priCtyPaid As DataGridViewCheckBoxColumn
    Friend WithEvents priCtyDate As DataGridViewTextBoxColumn
    Friend WithEvents priCtyAmt As DataGridViewTextBoxColumn
    Friend WithEvents blank As DataGridViewTextBoxColumn
    Friend WithEvents priSchAssess As DataGridViewTextBoxColumn
    Friend WithEvents priSchPaid As DataGridViewCheckBoxColumn
    Friend WithEvents priSchDate As DataGridViewTextBoxColumn
    Friend WithEvents priSchAmt As DataGridViewTextBoxColumn
End Class
