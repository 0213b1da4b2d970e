<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SelectPrinter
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
        Me.printers = New System.Windows.Forms.ComboBox()
        Me.printToFile = New System.Windows.Forms.CheckBox()
        Me.printToFileName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.adjX = New System.Windows.Forms.NumericUpDown()
        Me.preview = New System.Windows.Forms.CheckBox()
        Me.ok = New System.Windows.Forms.Button()
        Me.cancel = New System.Windows.Forms.Button()
        CType(Me.adjX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(27, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Printer:"
        '
        'printers
        '
        Me.printers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.printers.Location = New System.Drawing.Point(160, 26)
        Me.printers.Name = "printers"
        Me.printers.Size = New System.Drawing.Size(330, 23)
        Me.printers.TabIndex = 1
        '
        'printToFile
        '
        Me.printToFile.AutoSize = True
        Me.printToFile.BackColor = System.Drawing.Color.Transparent
        Me.printToFile.Location = New System.Drawing.Point(27, 68)
        Me.printToFile.Name = "printToFile"
        Me.printToFile.Size = New System.Drawing.Size(104, 19)
        Me.printToFile.TabIndex = 2
        Me.printToFile.Text = "Print to file:"
        Me.printToFile.UseVisualStyleBackColor = False
        '
        'printToFileName
        '
        Me.printToFileName.Location = New System.Drawing.Point(160, 66)
        Me.printToFileName.Name = "printToFileName"
        Me.printToFileName.Size = New System.Drawing.Size(330, 21)
        Me.printToFileName.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(27, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Left margin adjustment (1/100 inch):"
        '
        'adjX
        '
        Me.adjX.Location = New System.Drawing.Point(300, 105)
        Me.adjX.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.adjX.Name = "adjX"
        Me.adjX.Size = New System.Drawing.Size(70, 21)
        Me.adjX.TabIndex = 5
        '
        'preview
        '
        Me.preview.AutoSize = True
        Me.preview.BackColor = System.Drawing.Color.Transparent
        Me.preview.Location = New System.Drawing.Point(27, 144)
        Me.preview.Name = "preview"
        Me.preview.Size = New System.Drawing.Size(140, 19)
        Me.preview.TabIndex = 6
        Me.preview.Text = "Preview on screen"
        Me.preview.UseVisualStyleBackColor = False
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.Location = New System.Drawing.Point(118, 190)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(123, 39)
        Me.ok.TabIndex = 800
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(300, 190)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(123, 39)
        Me.cancel.TabIndex = 801
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'SelectPrinter
        '
        Me.AcceptButton = Me.ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(530, 250)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.printers)
        Me.Controls.Add(Me.printToFile)
        Me.Controls.Add(Me.printToFileName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.adjX)
        Me.Controls.Add(Me.preview)
        Me.Controls.Add(Me.ok)
        Me.Controls.Add(Me.cancel)
        Me.Name = "SelectPrinter"
        Me.Text = "Select Printer"
        CType(Me.adjX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents printers As ComboBox
    Friend WithEvents printToFile As CheckBox
    Friend WithEvents printToFileName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents adjX As NumericUpDown
    Friend WithEvents preview As CheckBox
    Friend WithEvents ok As Button
    Friend WithEvents cancel As Button
End Class
