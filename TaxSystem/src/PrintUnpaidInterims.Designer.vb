<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintUnpaidInterims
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
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.orderBill = New System.Windows.Forms.RadioButton()
        Me.orderParcel = New System.Windows.Forms.RadioButton()
        Me.orderYear = New System.Windows.Forms.RadioButton()
        Me.stat = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.runDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(230, 192)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 207
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(58, 192)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 206
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.orderBill)
        Me.GroupBox2.Controls.Add(Me.orderParcel)
        Me.GroupBox2.Controls.Add(Me.orderYear)
        Me.GroupBox2.Location = New System.Drawing.Point(110, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 108)
        Me.GroupBox2.TabIndex = 208
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Report Order"
        '
        'orderBill
        '
        Me.orderBill.AutoSize = True
        Me.orderBill.Location = New System.Drawing.Point(16, 76)
        Me.orderBill.Name = "orderBill"
        Me.orderBill.Size = New System.Drawing.Size(124, 19)
        Me.orderBill.TabIndex = 2
        Me.orderBill.TabStop = True
        Me.orderBill.Text = "Omit All Credits"
        Me.orderBill.UseVisualStyleBackColor = True
        '
        'orderParcel
        '
        Me.orderParcel.AutoSize = True
        Me.orderParcel.Location = New System.Drawing.Point(16, 52)
        Me.orderParcel.Name = "orderParcel"
        Me.orderParcel.Size = New System.Drawing.Size(92, 19)
        Me.orderParcel.TabIndex = 1
        Me.orderParcel.TabStop = True
        Me.orderParcel.Text = "Parcel No."
        Me.orderParcel.UseVisualStyleBackColor = True
        '
        'orderYear
        '
        Me.orderYear.AutoSize = True
        Me.orderYear.Checked = True
        Me.orderYear.Location = New System.Drawing.Point(16, 28)
        Me.orderYear.Name = "orderYear"
        Me.orderYear.Size = New System.Drawing.Size(87, 19)
        Me.orderYear.TabIndex = 0
        Me.orderYear.TabStop = True
        Me.orderYear.Text = "Year / Bill"
        Me.orderYear.UseVisualStyleBackColor = True
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.ForeColor = System.Drawing.Color.Maroon
        Me.stat.Location = New System.Drawing.Point(76, 152)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(236, 20)
        Me.stat.TabIndex = 209
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(97, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 16)
        Me.Label6.TabIndex = 212
        Me.Label6.Text = "Run Date:"
        '
        'runDate
        '
        Me.runDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.runDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.runDate.Location = New System.Drawing.Point(182, 152)
        Me.runDate.Name = "runDate"
        Me.runDate.Size = New System.Drawing.Size(113, 21)
        Me.runDate.TabIndex = 211
        '
        'PrintUnpaidInterims
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(389, 261)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.runDate)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintUnpaidInterims"
        Me.Text = "Print Unpaid Interims"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents orderBill As System.Windows.Forms.RadioButton
    Friend WithEvents orderParcel As System.Windows.Forms.RadioButton
    Friend WithEvents orderYear As System.Windows.Forms.RadioButton
    Friend WithEvents stat As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents runDate As System.Windows.Forms.DateTimePicker
End Class
