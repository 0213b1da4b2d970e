<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpCashUpdate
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fileName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbt = New System.Windows.Forms.RadioButton()
        Me.school = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.paymentDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.postDate = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.checkNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.batchNo = New System.Windows.Forms.TextBox()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(32, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 20)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "Mortgage Co. File:"
        '
        'fileName
        '
        Me.fileName.Location = New System.Drawing.Point(176, 26)
        Me.fileName.MaxLength = 260
        Me.fileName.Name = "fileName"
        Me.fileName.Size = New System.Drawing.Size(360, 21)
        Me.fileName.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cbt)
        Me.GroupBox1.Controls.Add(Me.school)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 56)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Post Payments For"
        '
        'cbt
        '
        Me.cbt.AutoSize = True
        Me.cbt.BackColor = System.Drawing.Color.Transparent
        Me.cbt.Checked = True
        Me.cbt.Location = New System.Drawing.Point(24, 24)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(150, 19)
        Me.cbt.TabIndex = 3
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = False
        '
        'school
        '
        Me.school.AutoSize = True
        Me.school.BackColor = System.Drawing.Color.Transparent
        Me.school.Location = New System.Drawing.Point(240, 24)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(80, 19)
        Me.school.TabIndex = 4
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(32, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 20)
        Me.Label2.TabIndex = 205
        Me.Label2.Text = "Payment Date:"
        '
        'paymentDate
        '
        Me.paymentDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.paymentDate.Location = New System.Drawing.Point(176, 136)
        Me.paymentDate.Name = "paymentDate"
        Me.paymentDate.Size = New System.Drawing.Size(100, 21)
        Me.paymentDate.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(32, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 20)
        Me.Label3.TabIndex = 207
        Me.Label3.Text = "Post Date:"
        '
        'postDate
        '
        Me.postDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.postDate.Location = New System.Drawing.Point(176, 164)
        Me.postDate.Name = "postDate"
        Me.postDate.Size = New System.Drawing.Size(100, 21)
        Me.postDate.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(32, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 20)
        Me.Label4.TabIndex = 209
        Me.Label4.Text = "Check No.:"
        '
        'checkNo
        '
        Me.checkNo.Location = New System.Drawing.Point(176, 192)
        Me.checkNo.MaxLength = 10
        Me.checkNo.Name = "checkNo"
        Me.checkNo.Size = New System.Drawing.Size(100, 21)
        Me.checkNo.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(32, 224)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 20)
        Me.Label15.TabIndex = 211
        Me.Label15.Text = "Batch:"
        '
        'batchNo
        '
        Me.batchNo.Location = New System.Drawing.Point(176, 220)
        Me.batchNo.MaxLength = 8
        Me.batchNo.Name = "batchNo"
        Me.batchNo.Size = New System.Drawing.Size(60, 21)
        Me.batchNo.TabIndex = 8
        '
        'ok
        '
        Me.ok.BackColor = System.Drawing.SystemColors.Control
        Me.ok.Location = New System.Drawing.Point(150, 268)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 9
        Me.ok.Text = "Post"
        Me.ok.UseVisualStyleBackColor = False
        '
        'cancel
        '
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(322, 268)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 10
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = False
        '
        'SpCashUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(572, 324)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.batchNo)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.checkNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.postDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.paymentDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.fileName)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "SpCashUpdate"
        Me.Text = "Special Cash Update - Mortgage Company"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fileName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbt As System.Windows.Forms.RadioButton
    Friend WithEvents school As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents paymentDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents postDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents checkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents batchNo As System.Windows.Forms.TextBox
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
End Class
