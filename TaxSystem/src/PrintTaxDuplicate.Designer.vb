<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintTaxDuplicate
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbt = New System.Windows.Forms.RadioButton()
        Me.school = New System.Windows.Forms.RadioButton()
        Me.parcelRange = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pt3 = New Valvolio.Forms.PTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pt4 = New Valvolio.Forms.PTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pt5 = New Valvolio.Forms.PTextBox()
        Me.totalsOnly = New System.Windows.Forms.CheckBox()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.parcelRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cbt)
        Me.GroupBox1.Controls.Add(Me.school)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 56)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Print For"
        '
        'cbt
        '
        Me.cbt.AutoSize = True
        Me.cbt.BackColor = System.Drawing.Color.Transparent
        Me.cbt.Checked = True
        Me.cbt.Location = New System.Drawing.Point(16, 24)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(150, 19)
        Me.cbt.TabIndex = 2
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = False
        '
        'school
        '
        Me.school.AutoSize = True
        Me.school.BackColor = System.Drawing.Color.Transparent
        Me.school.Location = New System.Drawing.Point(200, 24)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(80, 19)
        Me.school.TabIndex = 3
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = False
        '
        'parcelRange
        '
        Me.parcelRange.BackColor = System.Drawing.Color.Transparent
        Me.parcelRange.Controls.Add(Me.Label4)
        Me.parcelRange.Controls.Add(Me.p3)
        Me.parcelRange.Controls.Add(Me.Label5)
        Me.parcelRange.Controls.Add(Me.p4)
        Me.parcelRange.Controls.Add(Me.Label6)
        Me.parcelRange.Controls.Add(Me.p5)
        Me.parcelRange.Controls.Add(Me.Label3)
        Me.parcelRange.Controls.Add(Me.pt3)
        Me.parcelRange.Controls.Add(Me.Label8)
        Me.parcelRange.Controls.Add(Me.pt4)
        Me.parcelRange.Controls.Add(Me.Label9)
        Me.parcelRange.Controls.Add(Me.pt5)
        Me.parcelRange.Location = New System.Drawing.Point(32, 88)
        Me.parcelRange.Name = "parcelRange"
        Me.parcelRange.Size = New System.Drawing.Size(320, 88)
        Me.parcelRange.TabIndex = 4
        Me.parcelRange.TabStop = False
        Me.parcelRange.Text = "Parcel Range"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(16, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.TabIndex = 204
        Me.Label4.Text = "From:"
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(80, 24)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 5
        Me.p3.TabWhenFull = True
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.p3.Text = "00000"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(128, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 20)
        Me.Label5.TabIndex = 206
        Me.Label5.Text = "-"
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(136, 24)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 6
        Me.p4.TabWhenFull = True
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.p4.Text = "00"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(160, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 20)
        Me.Label6.TabIndex = 208
        Me.Label6.Text = "-"
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(168, 24)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 7
        Me.p5.TabWhenFull = True
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.p5.Text = "0"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 20)
        Me.Label3.TabIndex = 210
        Me.Label3.Text = "To:"
        '
        'pt3
        '
        Me.pt3.FillCharacter = "0"
        Me.pt3.Location = New System.Drawing.Point(80, 52)
        Me.pt3.MaxLength = 5
        Me.pt3.Name = "pt3"
        Me.pt3.Size = New System.Drawing.Size(48, 21)
        Me.pt3.TabIndex = 8
        Me.pt3.TabWhenFull = True
        Me.pt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pt3.Text = "99999"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(128, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(8, 20)
        Me.Label8.TabIndex = 212
        Me.Label8.Text = "-"
        '
        'pt4
        '
        Me.pt4.FillCharacter = "0"
        Me.pt4.Location = New System.Drawing.Point(136, 52)
        Me.pt4.MaxLength = 2
        Me.pt4.Name = "pt4"
        Me.pt4.Size = New System.Drawing.Size(24, 21)
        Me.pt4.TabIndex = 9
        Me.pt4.TabWhenFull = True
        Me.pt4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pt4.Text = "99"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(160, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(8, 20)
        Me.Label9.TabIndex = 214
        Me.Label9.Text = "-"
        '
        'pt5
        '
        Me.pt5.FillCharacter = "0"
        Me.pt5.Location = New System.Drawing.Point(168, 52)
        Me.pt5.MaxLength = 1
        Me.pt5.Name = "pt5"
        Me.pt5.Size = New System.Drawing.Size(16, 21)
        Me.pt5.TabIndex = 10
        Me.pt5.TabWhenFull = True
        Me.pt5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.pt5.Text = "9"
        '
        'totalsOnly
        '
        Me.totalsOnly.AutoSize = True
        Me.totalsOnly.BackColor = System.Drawing.Color.Transparent
        Me.totalsOnly.Location = New System.Drawing.Point(40, 188)
        Me.totalsOnly.Name = "totalsOnly"
        Me.totalsOnly.Size = New System.Drawing.Size(150, 19)
        Me.totalsOnly.TabIndex = 11
        Me.totalsOnly.Text = "Print Totals Only"
        Me.totalsOnly.UseVisualStyleBackColor = False
        '
        'ok
        '
        Me.ok.BackColor = System.Drawing.SystemColors.Control
        Me.ok.Location = New System.Drawing.Point(64, 224)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 12
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = False
        '
        'cancel
        '
        Me.cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(220, 224)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 13
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = False
        '
        'PrintTaxDuplicate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(383, 280)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.totalsOnly)
        Me.Controls.Add(Me.parcelRange)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintTaxDuplicate"
        Me.Text = "Print Tax Duplicate"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.parcelRange.ResumeLayout(False)
        Me.parcelRange.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbt As System.Windows.Forms.RadioButton
    Friend WithEvents school As System.Windows.Forms.RadioButton
    Friend WithEvents parcelRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pt3 As Valvolio.Forms.PTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pt4 As Valvolio.Forms.PTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pt5 As Valvolio.Forms.PTextBox
    Friend WithEvents totalsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents cancel As System.Windows.Forms.Button
End Class
