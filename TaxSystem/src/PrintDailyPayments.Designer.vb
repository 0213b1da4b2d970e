<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintDailyPayments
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.listing = New System.Windows.Forms.ComboBox()
        Me.totalsOnly = New System.Windows.Forms.CheckBox()
        Me.dateRange = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fromDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.toDate = New System.Windows.Forms.DateTimePicker()
        Me.batchRange = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fromBatch = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tobatch = New System.Windows.Forms.TextBox()
        Me.parcelRange = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.dateRange.SuspendLayout()
        Me.batchRange.SuspendLayout()
        Me.parcelRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(228, 20)
        Me.Label3.TabIndex = 200
        Me.Label3.Text = "Select Daily Payments Listing:"
        '
        'listing
        '
        Me.listing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.listing.FormattingEnabled = True
        Me.listing.Location = New System.Drawing.Point(241, 28)
        Me.listing.Name = "listing"
        Me.listing.Size = New System.Drawing.Size(304, 23)
        Me.listing.TabIndex = 1
        '
        'totalsOnly
        '
        Me.totalsOnly.AutoSize = True
        Me.totalsOnly.BackColor = System.Drawing.Color.Transparent
        Me.totalsOnly.Location = New System.Drawing.Point(240, 60)
        Me.totalsOnly.Name = "totalsOnly"
        Me.totalsOnly.Size = New System.Drawing.Size(97, 19)
        Me.totalsOnly.TabIndex = 2
        Me.totalsOnly.Text = "Totals Only"
        Me.totalsOnly.UseVisualStyleBackColor = False
        '
        'dateRange
        '
        Me.dateRange.BackColor = System.Drawing.Color.Transparent
        Me.dateRange.Controls.Add(Me.Label1)
        Me.dateRange.Controls.Add(Me.fromDate)
        Me.dateRange.Controls.Add(Me.Label2)
        Me.dateRange.Controls.Add(Me.toDate)
        Me.dateRange.Location = New System.Drawing.Point(24, 96)
        Me.dateRange.Name = "dateRange"
        Me.dateRange.Size = New System.Drawing.Size(172, 104)
        Me.dateRange.TabIndex = 5
        Me.dateRange.TabStop = False
        Me.dateRange.Text = "Date Range"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 20)
        Me.Label1.TabIndex = 204
        Me.Label1.Text = "From:"
        '
        'fromDate
        '
        Me.fromDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.fromDate.Location = New System.Drawing.Point(60, 28)
        Me.fromDate.Name = "fromDate"
        Me.fromDate.Size = New System.Drawing.Size(100, 21)
        Me.fromDate.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 20)
        Me.Label2.TabIndex = 206
        Me.Label2.Text = "To:"
        '
        'toDate
        '
        Me.toDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.toDate.Location = New System.Drawing.Point(60, 60)
        Me.toDate.Name = "toDate"
        Me.toDate.Size = New System.Drawing.Size(100, 21)
        Me.toDate.TabIndex = 3
        '
        'batchRange
        '
        Me.batchRange.BackColor = System.Drawing.Color.Transparent
        Me.batchRange.Controls.Add(Me.Label5)
        Me.batchRange.Controls.Add(Me.fromBatch)
        Me.batchRange.Controls.Add(Me.Label4)
        Me.batchRange.Controls.Add(Me.tobatch)
        Me.batchRange.Location = New System.Drawing.Point(204, 96)
        Me.batchRange.Name = "batchRange"
        Me.batchRange.Size = New System.Drawing.Size(172, 104)
        Me.batchRange.TabIndex = 6
        Me.batchRange.TabStop = False
        Me.batchRange.Text = "Batch Range"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 20)
        Me.Label5.TabIndex = 209
        Me.Label5.Text = "From:"
        '
        'fromBatch
        '
        Me.fromBatch.Location = New System.Drawing.Point(60, 28)
        Me.fromBatch.MaxLength = 8
        Me.fromBatch.Name = "fromBatch"
        Me.fromBatch.Size = New System.Drawing.Size(84, 21)
        Me.fromBatch.TabIndex = 89
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 20)
        Me.Label4.TabIndex = 211
        Me.Label4.Text = "To:"
        '
        'tobatch
        '
        Me.tobatch.Location = New System.Drawing.Point(60, 56)
        Me.tobatch.MaxLength = 8
        Me.tobatch.Name = "tobatch"
        Me.tobatch.Size = New System.Drawing.Size(84, 21)
        Me.tobatch.TabIndex = 90
        '
        'parcelRange
        '
        Me.parcelRange.BackColor = System.Drawing.Color.Transparent
        Me.parcelRange.Controls.Add(Me.Label7)
        Me.parcelRange.Controls.Add(Me.p3)
        Me.parcelRange.Controls.Add(Me.Label8)
        Me.parcelRange.Controls.Add(Me.p4)
        Me.parcelRange.Controls.Add(Me.Label9)
        Me.parcelRange.Controls.Add(Me.p5)
        Me.parcelRange.Location = New System.Drawing.Point(384, 96)
        Me.parcelRange.Name = "parcelRange"
        Me.parcelRange.Size = New System.Drawing.Size(172, 104)
        Me.parcelRange.TabIndex = 7
        Me.parcelRange.TabStop = False
        Me.parcelRange.Text = "Parcel (Certification)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(12, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 214
        Me.Label7.Text = "Parcel No.:"
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(12, 52)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 91
        Me.p3.TabWhenFull = True
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(60, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(8, 20)
        Me.Label8.TabIndex = 216
        Me.Label8.Text = "-"
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(68, 52)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 92
        Me.p4.TabWhenFull = True
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(92, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(8, 20)
        Me.Label9.TabIndex = 218
        Me.Label9.Text = "-"
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(100, 52)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 93
        Me.p5.TabWhenFull = True
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ok
        '
        Me.ok.BackColor = System.Drawing.SystemColors.Control
        Me.ok.Location = New System.Drawing.Point(153, 232)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 216
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = False
        '
        'cancel
        '
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(325, 232)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 217
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = False
        '
        'PrintDailyPayments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(579, 294)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.parcelRange)
        Me.Controls.Add(Me.batchRange)
        Me.Controls.Add(Me.dateRange)
        Me.Controls.Add(Me.totalsOnly)
        Me.Controls.Add(Me.listing)
        Me.Controls.Add(Me.Label3)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintDailyPayments"
        Me.Text = "Print Daily Payments"
        Me.dateRange.ResumeLayout(False)
        Me.dateRange.PerformLayout()
        Me.batchRange.ResumeLayout(False)
        Me.batchRange.PerformLayout()
        Me.parcelRange.ResumeLayout(False)
        Me.parcelRange.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents listing As System.Windows.Forms.ComboBox
    Friend WithEvents totalsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents dateRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents toDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents batchRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents fromBatch As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tobatch As System.Windows.Forms.TextBox
    Friend WithEvents parcelRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
End Class
