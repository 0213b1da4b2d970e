<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnpaidLetterMemo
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
        Me.memoType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.memo = New System.Windows.Forms.TextBox()
        Me.createnew = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(332, 312)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(100, 36)
        Me.cancel.TabIndex = 69
        Me.cancel.Text = "Close"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ok.Location = New System.Drawing.Point(148, 312)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(100, 36)
        Me.ok.TabIndex = 68
        Me.ok.Text = "Update"
        Me.ok.UseVisualStyleBackColor = True
        '
        'memoType
        '
        Me.memoType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.memoType.FormattingEnabled = True
        Me.memoType.Location = New System.Drawing.Point(180, 32)
        Me.memoType.Name = "memoType"
        Me.memoType.Size = New System.Drawing.Size(148, 23)
        Me.memoType.TabIndex = 70
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(52, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 15)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Select memo type:"
        '
        'memo
        '
        Me.memo.AcceptsReturn = True
        Me.memo.AcceptsTab = True
        Me.memo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.memo.Location = New System.Drawing.Point(36, 84)
        Me.memo.MaxLength = 1000
        Me.memo.Multiline = True
        Me.memo.Name = "memo"
        Me.memo.Size = New System.Drawing.Size(508, 200)
        Me.memo.TabIndex = 72
        '
        'createnew
        '
        Me.createnew.AutoSize = True
        Me.createnew.BackColor = System.Drawing.Color.Transparent
        Me.createnew.Location = New System.Drawing.Point(352, 36)
        Me.createnew.Name = "createnew"
        Me.createnew.Size = New System.Drawing.Size(169, 15)
        Me.createnew.TabIndex = 73
        Me.createnew.TabStop = True
        Me.createnew.Text = "Create a new Memo Type"
        '
        'UnpaidLetterMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(580, 374)
        Me.Controls.Add(Me.createnew)
        Me.Controls.Add(Me.memo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.memoType)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ok)
        Me.EnterSameAsTab = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = True
        Me.Name = "UnpaidLetterMemo"
        Me.Text = "Information for Unpaid Letter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cancel As Button
    Friend WithEvents ok As Button
    Friend WithEvents memoType As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents memo As TextBox
    Friend WithEvents createnew As LinkLabel
End Class
