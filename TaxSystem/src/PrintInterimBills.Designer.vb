<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintInterimBills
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fromBill = New Valvolio.Forms.PTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.toBill = New Valvolio.Forms.PTextBox()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(210, 112)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 207
        Me.cancel.Text = "Cancel"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Location = New System.Drawing.Point(58, 112)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 206
        Me.ok.Text = "Print"
        Me.ok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(76, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "From Bill #:"
        '
        'fromBill
        '
        Me.fromBill.Location = New System.Drawing.Point(180, 30)
        Me.fromBill.MaxLength = 7
        Me.fromBill.Name = "fromBill"
        Me.fromBill.Size = New System.Drawing.Size(80, 21)
        Me.fromBill.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(76, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "To Bill #:"
        '
        'toBill
        '
        Me.toBill.Location = New System.Drawing.Point(180, 62)
        Me.toBill.MaxLength = 7
        Me.toBill.Name = "toBill"
        Me.toBill.Size = New System.Drawing.Size(80, 21)
        Me.toBill.TabIndex = 103
        '
        'PrintInterimBills
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(369, 172)
        Me.Controls.Add(Me.toBill)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fromBill)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PrintInterimBills"
        Me.Text = "Print Interim Bills"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ok As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fromBill As Valvolio.Forms.PTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents toBill As Valvolio.Forms.PTextBox
End Class
