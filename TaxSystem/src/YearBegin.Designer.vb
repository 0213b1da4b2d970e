<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class YearBegin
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
        Me.ybCtyMillage = New Valvolio.Forms.PCheckBox()
        Me.ybBackup = New Valvolio.Forms.PCheckBox()
        Me.ybImport = New Valvolio.Forms.PCheckBox()
        Me.ybArchiveCash = New Valvolio.Forms.PCheckBox()
        Me.ybRotateInterims = New Valvolio.Forms.PCheckBox()
        Me.stat = New System.Windows.Forms.Label()
        Me.ybIntMillage = New Valvolio.Forms.PCheckBox()
        Me.SuspendLayout()
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(180, 284)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(84, 40)
        Me.cancel.TabIndex = 99
        Me.cancel.Text = "Return"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ybCtyMillage
        '
        Me.ybCtyMillage.AutoCheck = False
        Me.ybCtyMillage.BackColor = System.Drawing.Color.Transparent
        Me.ybCtyMillage.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ybCtyMillage.ForeColor = System.Drawing.Color.Maroon
        Me.ybCtyMillage.Location = New System.Drawing.Point(13, 136)
        Me.ybCtyMillage.Name = "ybCtyMillage"
        Me.ybCtyMillage.ReadOnly = True
        Me.ybCtyMillage.Size = New System.Drawing.Size(380, 36)
        Me.ybCtyMillage.TabIndex = 10
        Me.ybCtyMillage.Text = "Change County/Boro Millages"
        Me.ybCtyMillage.UseVisualStyleBackColor = False
        '
        'ybBackup
        '
        Me.ybBackup.AutoCheck = False
        Me.ybBackup.BackColor = System.Drawing.Color.Transparent
        Me.ybBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ybBackup.ForeColor = System.Drawing.Color.Maroon
        Me.ybBackup.Location = New System.Drawing.Point(13, 28)
        Me.ybBackup.Name = "ybBackup"
        Me.ybBackup.ReadOnly = True
        Me.ybBackup.Size = New System.Drawing.Size(244, 36)
        Me.ybBackup.TabIndex = 6
        Me.ybBackup.Text = "Backup"
        Me.ybBackup.UseVisualStyleBackColor = False
        '
        'ybImport
        '
        Me.ybImport.AutoCheck = False
        Me.ybImport.BackColor = System.Drawing.Color.Transparent
        Me.ybImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ybImport.ForeColor = System.Drawing.Color.Maroon
        Me.ybImport.Location = New System.Drawing.Point(13, 100)
        Me.ybImport.Name = "ybImport"
        Me.ybImport.ReadOnly = True
        Me.ybImport.Size = New System.Drawing.Size(344, 36)
        Me.ybImport.TabIndex = 8
        Me.ybImport.Text = "Import New Year Tax Data"
        Me.ybImport.UseVisualStyleBackColor = False
        '
        'ybArchiveCash
        '
        Me.ybArchiveCash.AutoCheck = False
        Me.ybArchiveCash.BackColor = System.Drawing.Color.Transparent
        Me.ybArchiveCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ybArchiveCash.ForeColor = System.Drawing.Color.Maroon
        Me.ybArchiveCash.Location = New System.Drawing.Point(13, 64)
        Me.ybArchiveCash.Name = "ybArchiveCash"
        Me.ybArchiveCash.ReadOnly = True
        Me.ybArchiveCash.Size = New System.Drawing.Size(379, 36)
        Me.ybArchiveCash.TabIndex = 7
        Me.ybArchiveCash.Text = "Save Last Year's Payments"
        Me.ybArchiveCash.UseVisualStyleBackColor = False
        '
        'ybRotateInterims
        '
        Me.ybRotateInterims.AutoCheck = False
        Me.ybRotateInterims.BackColor = System.Drawing.Color.Transparent
        Me.ybRotateInterims.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ybRotateInterims.ForeColor = System.Drawing.Color.Maroon
        Me.ybRotateInterims.Location = New System.Drawing.Point(12, 172)
        Me.ybRotateInterims.Name = "ybRotateInterims"
        Me.ybRotateInterims.ReadOnly = True
        Me.ybRotateInterims.Size = New System.Drawing.Size(380, 36)
        Me.ybRotateInterims.TabIndex = 14
        Me.ybRotateInterims.Text = "Rotate Interim Years"
        Me.ybRotateInterims.UseVisualStyleBackColor = False
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.Location = New System.Drawing.Point(110, 260)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(224, 20)
        Me.stat.TabIndex = 12
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ybIntMillage
        '
        Me.ybIntMillage.AutoCheck = False
        Me.ybIntMillage.BackColor = System.Drawing.Color.Transparent
        Me.ybIntMillage.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ybIntMillage.ForeColor = System.Drawing.Color.Maroon
        Me.ybIntMillage.Location = New System.Drawing.Point(12, 208)
        Me.ybIntMillage.Name = "ybIntMillage"
        Me.ybIntMillage.ReadOnly = True
        Me.ybIntMillage.Size = New System.Drawing.Size(424, 36)
        Me.ybIntMillage.TabIndex = 15
        Me.ybIntMillage.Text = "Change Cty/Boro Interim Millages"
        Me.ybIntMillage.UseVisualStyleBackColor = False
        '
        'YearBegin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(448, 342)
        Me.Controls.Add(Me.ybIntMillage)
        Me.Controls.Add(Me.ybRotateInterims)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ybCtyMillage)
        Me.Controls.Add(Me.ybBackup)
        Me.Controls.Add(Me.ybImport)
        Me.Controls.Add(Me.ybArchiveCash)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "YearBegin"
        Me.Text = "Beginning of Year Tasks"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cancel As Button
    Friend WithEvents ybCtyMillage As Valvolio.Forms.PCheckBox
    Friend WithEvents ybBackup As Valvolio.Forms.PCheckBox
    Friend WithEvents ybImport As Valvolio.Forms.PCheckBox
    Friend WithEvents ybArchiveCash As Valvolio.Forms.PCheckBox
    Friend WithEvents ybRotateInterims As Valvolio.Forms.PCheckBox
    Friend WithEvents stat As Label
    Friend WithEvents ybIntMillage As Valvolio.Forms.PCheckBox
End Class
