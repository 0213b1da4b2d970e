<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PrintPerCapPayments
    Inherits Valvolio.Forms.PForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.listing = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.batchRange = New System.Windows.Forms.GroupBox()
        Me.tobatch = New System.Windows.Forms.TextBox()
        Me.fromBatch = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dateRange = New System.Windows.Forms.GroupBox()
        Me.toDate = New System.Windows.Forms.DateTimePicker()
        Me.fromDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.totalsOnly = New System.Windows.Forms.CheckBox()
        Me.batchRange.SuspendLayout()
        Me.dateRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'listing
        '
        Me.listing.FormattingEnabled = True
        Me.listing.Location = New System.Drawing.Point(241, 28)
        Me.listing.Name = "listing"
        Me.listing.Size = New System.Drawing.Size(304, 23)
        Me.listing.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(33, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(204, 20)
        Me.Label3.TabIndex = 204
        Me.Label3.Text = "Select Daily Payments Listing:"
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(325, 232)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 217
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(153, 232)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 216
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'batchRange
        '
        Me.batchRange.BackColor = System.Drawing.Color.Transparent
        Me.batchRange.Controls.Add(Me.tobatch)
        Me.batchRange.Controls.Add(Me.fromBatch)
        Me.batchRange.Controls.Add(Me.Label4)
        Me.batchRange.Controls.Add(Me.Label5)
        Me.batchRange.Location = New System.Drawing.Point(307, 96)
        Me.batchRange.Name = "batchRange"
        Me.batchRange.Size = New System.Drawing.Size(188, 104)
        Me.batchRange.TabIndex = 6
        Me.batchRange.TabStop = False
        Me.batchRange.Text = "Batch Range"
        '
        'tobatch
        '
        Me.tobatch.Location = New System.Drawing.Point(60, 56)
        Me.tobatch.MaxLength = 8
        Me.tobatch.Name = "tobatch"
        Me.tobatch.Size = New System.Drawing.Size(84, 21)
        Me.tobatch.TabIndex = 90
        Me.tobatch.Text = "ZZZ"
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
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "To:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "From:"
        '
        'dateRange
        '
        Me.dateRange.BackColor = System.Drawing.Color.Transparent
        Me.dateRange.Controls.Add(Me.toDate)
        Me.dateRange.Controls.Add(Me.fromDate)
        Me.dateRange.Controls.Add(Me.Label2)
        Me.dateRange.Controls.Add(Me.Label1)
        Me.dateRange.Location = New System.Drawing.Point(83, 96)
        Me.dateRange.Name = "dateRange"
        Me.dateRange.Size = New System.Drawing.Size(188, 104)
        Me.dateRange.TabIndex = 5
        Me.dateRange.TabStop = False
        Me.dateRange.Text = "Date Range"
        '
        'toDate
        '
        Me.toDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.toDate.Location = New System.Drawing.Point(60, 60)
        Me.toDate.Name = "toDate"
        Me.toDate.Size = New System.Drawing.Size(100, 21)
        Me.toDate.TabIndex = 3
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
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "To:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "From:"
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
        'PrintPerCapPayments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(579, 294)
        Me.Controls.Add(Me.totalsOnly)
        Me.Controls.Add(Me.batchRange)
        Me.Controls.Add(Me.dateRange)
        Me.Controls.Add(Me.listing)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintPerCapPayments"
        Me.Text = "Print Daily Payments"
        Me.batchRange.ResumeLayout(False)
        Me.batchRange.PerformLayout()
        Me.dateRange.ResumeLayout(False)
        Me.dateRange.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents listing As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents batchRange As GroupBox
    Friend WithEvents tobatch As TextBox
    Friend WithEvents fromBatch As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents dateRange As GroupBox
    Friend WithEvents toDate As DateTimePicker
    Friend WithEvents fromDate As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents totalsOnly As CheckBox
End Class
