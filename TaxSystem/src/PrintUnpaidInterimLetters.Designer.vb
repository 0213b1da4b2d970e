<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintUnpaidInterimLetters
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
        Me.orderParcel = New System.Windows.Forms.RadioButton()
        Me.orderBill = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.memoType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.runDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(230, 212)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 207
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(58, 212)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 206
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Letter:"
        '
        'memoType
        '
        Me.memoType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.memoType.Location = New System.Drawing.Point(88, 22)
        Me.memoType.Name = "memoType"
        Me.memoType.Size = New System.Drawing.Size(260, 23)
        Me.memoType.TabIndex = 101
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.orderParcel)
        Me.GroupBox2.Controls.Add(Me.orderBill)
        Me.GroupBox2.Location = New System.Drawing.Point(110, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 84)
        Me.GroupBox2.TabIndex = 208
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Letter Order"
        '
        'orderBill
        '
        Me.orderBill.AutoSize = True
        Me.orderBill.Checked = True
        Me.orderBill.Location = New System.Drawing.Point(16, 24)
        Me.orderBill.Name = "orderBill"
        Me.orderBill.TabIndex = 0
        Me.orderBill.TabStop = True
        Me.orderBill.Text = "Bill No."
        Me.orderBill.UseVisualStyleBackColor = True
        '
        'orderParcel
        '
        Me.orderParcel.AutoSize = True
        Me.orderParcel.Location = New System.Drawing.Point(16, 52)
        Me.orderParcel.Name = "orderParcel"
        Me.orderParcel.TabIndex = 1
        Me.orderParcel.Text = "Parcel No."
        Me.orderParcel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(97, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 16)
        Me.Label6.TabIndex = 212
        Me.Label6.Text = "Run Date:"
        '
        'runDate
        '
        Me.runDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.runDate.Location = New System.Drawing.Point(182, 162)
        Me.runDate.Name = "runDate"
        Me.runDate.Size = New System.Drawing.Size(113, 21)
        Me.runDate.TabIndex = 211
        '
        'PrintUnpaidInterimLetters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(389, 271)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.runDate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.memoType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintUnpaidInterimLetters"
        Me.Text = "Print Unpaid Interim Letters"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents orderParcel As System.Windows.Forms.RadioButton
    Friend WithEvents orderBill As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents memoType As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents runDate As System.Windows.Forms.DateTimePicker
End Class
