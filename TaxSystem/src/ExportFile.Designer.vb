<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportFile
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pt5 = New Valvolio.Forms.PTextBox()
        Me.pt4 = New Valvolio.Forms.PTextBox()
        Me.pt3 = New Valvolio.Forms.PTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.p5 = New Valvolio.Forms.PTextBox()
        Me.p4 = New Valvolio.Forms.PTextBox()
        Me.p3 = New Valvolio.Forms.PTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.stat = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(227, 172)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 207
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(55, 172)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 206
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.pt5)
        Me.GroupBox1.Controls.Add(Me.pt4)
        Me.GroupBox1.Controls.Add(Me.pt3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.p5)
        Me.GroupBox1.Controls.Add(Me.p4)
        Me.GroupBox1.Controls.Add(Me.p3)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(97, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(188, 104)
        Me.GroupBox1.TabIndex = 205
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parcel Range"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(140, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 20)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "-"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(108, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(8, 20)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "-"
        '
        'pt5
        '
        Me.pt5.FillCharacter = "0"
        Me.pt5.Location = New System.Drawing.Point(148, 60)
        Me.pt5.MaxLength = 1
        Me.pt5.Name = "pt5"
        Me.pt5.Size = New System.Drawing.Size(16, 21)
        Me.pt5.TabIndex = 127
        Me.pt5.TabWhenFull = True
        Me.pt5.Text = "9"
        Me.pt5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pt4
        '
        Me.pt4.FillCharacter = "0"
        Me.pt4.Location = New System.Drawing.Point(116, 60)
        Me.pt4.MaxLength = 2
        Me.pt4.Name = "pt4"
        Me.pt4.Size = New System.Drawing.Size(24, 21)
        Me.pt4.TabIndex = 126
        Me.pt4.TabWhenFull = True
        Me.pt4.Text = "99"
        Me.pt4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pt3
        '
        Me.pt3.FillCharacter = "0"
        Me.pt3.Location = New System.Drawing.Point(60, 60)
        Me.pt3.MaxLength = 5
        Me.pt3.Name = "pt3"
        Me.pt3.Size = New System.Drawing.Size(48, 21)
        Me.pt3.TabIndex = 125
        Me.pt3.TabWhenFull = True
        Me.pt3.Text = "99999"
        Me.pt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(140, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(8, 20)
        Me.Label8.TabIndex = 124
        Me.Label8.Text = "-"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(108, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(8, 20)
        Me.Label9.TabIndex = 123
        Me.Label9.Text = "-"
        '
        'p5
        '
        Me.p5.FillCharacter = "0"
        Me.p5.Location = New System.Drawing.Point(148, 28)
        Me.p5.MaxLength = 1
        Me.p5.Name = "p5"
        Me.p5.Size = New System.Drawing.Size(16, 21)
        Me.p5.TabIndex = 122
        Me.p5.TabWhenFull = True
        Me.p5.Text = "0"
        Me.p5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p4
        '
        Me.p4.FillCharacter = "0"
        Me.p4.Location = New System.Drawing.Point(116, 28)
        Me.p4.MaxLength = 2
        Me.p4.Name = "p4"
        Me.p4.Size = New System.Drawing.Size(24, 21)
        Me.p4.TabIndex = 121
        Me.p4.TabWhenFull = True
        Me.p4.Text = "00"
        Me.p4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'p3
        '
        Me.p3.FillCharacter = "0"
        Me.p3.Location = New System.Drawing.Point(60, 28)
        Me.p3.MaxLength = 5
        Me.p3.Name = "p3"
        Me.p3.Size = New System.Drawing.Size(48, 21)
        Me.p3.TabIndex = 120
        Me.p3.TabWhenFull = True
        Me.p3.Text = "00000"
        Me.p3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "To:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "From:"
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.Location = New System.Drawing.Point(127, 136)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(128, 24)
        Me.stat.TabIndex = 208
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ExportFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(383, 231)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ExportFile"
        Me.Text = "Create Export File"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pt5 As Valvolio.Forms.PTextBox
    Friend WithEvents pt4 As Valvolio.Forms.PTextBox
    Friend WithEvents pt3 As Valvolio.Forms.PTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents p5 As Valvolio.Forms.PTextBox
    Friend WithEvents p4 As Valvolio.Forms.PTextBox
    Friend WithEvents p3 As Valvolio.Forms.PTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents stat As System.Windows.Forms.Label
End Class
