<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LienFile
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.school = New System.Windows.Forms.CheckBox()
        Me.cbt = New System.Windows.Forms.CheckBox()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ok = New System.Windows.Forms.Button()
        Me.lienYear = New Valvolio.Forms.PTextBox()
        Me.stat = New System.Windows.Forms.Label()
        Me.totalsOnly = New System.Windows.Forms.CheckBox()
        Me.countyCode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(102, 181)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Lien Year"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.school)
        Me.GroupBox1.Controls.Add(Me.cbt)
        Me.GroupBox1.Location = New System.Drawing.Point(71, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(188, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Report Type"
        '
        'school
        '
        Me.school.AutoSize = True
        Me.school.Location = New System.Drawing.Point(16, 56)
        Me.school.Name = "school"
        Me.school.Size = New System.Drawing.Size(70, 19)
        Me.school.TabIndex = 1
        Me.school.Text = "School"
        Me.school.UseVisualStyleBackColor = True
        '
        'cbt
        '
        Me.cbt.AutoSize = True
        Me.cbt.Checked = True
        Me.cbt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbt.Location = New System.Drawing.Point(16, 28)
        Me.cbt.Name = "cbt"
        Me.cbt.Size = New System.Drawing.Size(133, 19)
        Me.cbt.TabIndex = 0
        Me.cbt.Text = "County/Boro/Twp"
        Me.cbt.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(181, 285)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(84, 40)
        Me.cancel.TabIndex = 18
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ok.Location = New System.Drawing.Point(65, 285)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(84, 40)
        Me.ok.TabIndex = 17
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'lienYear
        '
        Me.lienYear.FillCharacter = "0"
        Me.lienYear.Location = New System.Drawing.Point(177, 177)
        Me.lienYear.MaxLength = 4
        Me.lienYear.Name = "lienYear"
        Me.lienYear.Size = New System.Drawing.Size(51, 21)
        Me.lienYear.TabIndex = 13
        Me.lienYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.ForeColor = System.Drawing.Color.White
        Me.stat.Location = New System.Drawing.Point(37, 257)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(256, 15)
        Me.stat.TabIndex = 14
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'totalsOnly
        '
        Me.totalsOnly.AutoSize = True
        Me.totalsOnly.BackColor = System.Drawing.Color.Transparent
        Me.totalsOnly.Location = New System.Drawing.Point(21, 221)
        Me.totalsOnly.Name = "totalsOnly"
        Me.totalsOnly.Size = New System.Drawing.Size(289, 19)
        Me.totalsOnly.TabIndex = 16
        Me.totalsOnly.TabStop = False
        Me.totalsOnly.Text = "Print Totals Only (do not create Lien File)"
        Me.totalsOnly.UseVisualStyleBackColor = False
        '
        'countyCode
        '
        Me.countyCode.Location = New System.Drawing.Point(177, 150)
        Me.countyCode.MaxLength = 8
        Me.countyCode.Name = "countyCode"
        Me.countyCode.Size = New System.Drawing.Size(72, 21)
        Me.countyCode.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(81, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 15)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "County Code:"
        '
        'LienFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(331, 350)
        Me.Controls.Add(Me.countyCode)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.totalsOnly)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.lienYear)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "LienFile"
        Me.Text = "Print and Create Lien File"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents school As CheckBox
    Friend WithEvents cbt As CheckBox
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents lienYear As Valvolio.Forms.PTextBox
    Friend WithEvents stat As Label
    Friend WithEvents totalsOnly As CheckBox
    Friend WithEvents countyCode As TextBox
    Friend WithEvents Label5 As Label
End Class
