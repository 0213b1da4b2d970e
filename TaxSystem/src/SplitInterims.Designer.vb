<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SplitInterims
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
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.school = New System.Windows.Forms.RadioButton()
        Me.cbt = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NewAssessment = New System.Windows.Forms.TextBox()
        Me.splitDate = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(341, 174)
        Me.cancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(123, 39)
        Me.cancel.TabIndex = 801
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ok.Location = New System.Drawing.Point(118, 174)
        Me.ok.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(123, 39)
        Me.ok.TabIndex = 800
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.school)
        Me.GroupBox1.Controls.Add(Me.cbt)
        Me.GroupBox1.Location = New System.Drawing.Point(349, 33)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(205, 102)
        Me.GroupBox1.TabIndex = 606
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Type"
        '
        'school
        '
        Me.school.AutoSize = True
        Me.school.Location = New System.Drawing.Point(20, 66)
        Me.school.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(69, 19)
        Me.school.TabIndex = 1
        Me.school.TabStop = True
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = True
        '
        'cbt
        '
        Me.cbt.AutoSize = True
        Me.cbt.Checked = True
        Me.cbt.Location = New System.Drawing.Point(20, 31)
        Me.cbt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(132, 19)
        Me.cbt.TabIndex = 0
        Me.cbt.TabStop = True
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(27, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 17)
        Me.Label1.TabIndex = 603
        Me.Label1.Text = "New Assessment:"
        '
        'NewAssessment
        '
        Me.NewAssessment.Location = New System.Drawing.Point(160, 57)
        Me.NewAssessment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.NewAssessment.Name = "NewAssessment"
        Me.NewAssessment.Size = New System.Drawing.Size(104, 21)
        Me.NewAssessment.TabIndex = 604
        '
        'splitDate
        '
        Me.splitDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.splitDate.Location = New System.Drawing.Point(160, 98)
        Me.splitDate.Name = "splitDate"
        Me.splitDate.Size = New System.Drawing.Size(104, 21)
        Me.splitDate.TabIndex = 605
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(27, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 15)
        Me.Label5.TabIndex = 606
        Me.Label5.Text = "Split Date:"
        '
        'SplitInterims
        '
        Me.AcceptButton = Me.ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(583, 237)
        Me.Controls.Add(Me.splitDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NewAssessment)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "SplitInterims"
        Me.Text = "Split Parcel #xxx into Two Interims"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents school As RadioButton
    Friend WithEvents cbt As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents NewAssessment As TextBox
    Friend WithEvents splitDate As DateTimePicker
    Friend WithEvents Label5 As Label
End Class
