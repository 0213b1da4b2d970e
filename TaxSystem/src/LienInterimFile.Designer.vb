<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LienInterimFile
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
        Me.lienYear = New Valvolio.Forms.PTextBox()
        Me.countyCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.codeAsLiened = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.stat = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(256, 156)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 71
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(72, 156)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 70
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'lienYear
        '
        Me.lienYear.FillCharacter = Nothing
        Me.lienYear.Location = New System.Drawing.Point(226, 52)
        Me.lienYear.MaxLength = 8
        Me.lienYear.Name = "lienYear"
        Me.lienYear.Size = New System.Drawing.Size(72, 21)
        Me.lienYear.TabIndex = 94
        '
        'countyCode
        '
        Me.countyCode.Location = New System.Drawing.Point(226, 24)
        Me.countyCode.MaxLength = 8
        Me.countyCode.Name = "countyCode"
        Me.countyCode.Size = New System.Drawing.Size(72, 21)
        Me.countyCode.TabIndex = 93
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(130, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 15)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "Lien Year:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(130, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 15)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "County Code:"
        '
        'codeAsLiened
        '
        Me.codeAsLiened.AutoSize = True
        Me.codeAsLiened.BackColor = System.Drawing.Color.Transparent
        Me.codeAsLiened.Location = New System.Drawing.Point(86, 96)
        Me.codeAsLiened.Name = "codeAsLiened"
        Me.codeAsLiened.Size = New System.Drawing.Size(256, 15)
        Me.codeAsLiened.TabIndex = 95
        Me.codeAsLiened.TabStop = True
        Me.codeAsLiened.Text = "Remove Lien Year and Code as Liened"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(90, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(249, 15)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "(Do not click unless you have filed your liens)"
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.ForeColor = System.Drawing.Color.White
        Me.stat.Location = New System.Drawing.Point(86, 132)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(256, 15)
        Me.stat.TabIndex = 97
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LienInterimFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(429, 221)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.codeAsLiened)
        Me.Controls.Add(Me.lienYear)
        Me.Controls.Add(Me.countyCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "LienInterimFile"
        Me.Text = "Print and Create Lien File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents lienYear As Valvolio.Forms.PTextBox
    Friend WithEvents countyCode As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents codeAsLiened As LinkLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents stat As Label
End Class
