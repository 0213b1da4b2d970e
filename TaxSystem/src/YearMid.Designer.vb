<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YearMid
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
        Me.ymIntMillage = New Valvolio.Forms.PCheckBox()
        Me.ymRotateInterims = New Valvolio.Forms.PCheckBox()
        Me.stat = New System.Windows.Forms.Label()
        Me.cancel = New System.Windows.Forms.Button()
        Me.ymSchMillage = New Valvolio.Forms.PCheckBox()
        Me.ymBackup = New Valvolio.Forms.PCheckBox()
        Me.ymImport = New Valvolio.Forms.PCheckBox()
        Me.ymCoupons = New Valvolio.Forms.PCheckBox()
        Me.SuspendLayout()
        '
        'ymIntMillage
        '
        Me.ymIntMillage.AutoCheck = False
        Me.ymIntMillage.BackColor = System.Drawing.Color.Transparent
        Me.ymIntMillage.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ymIntMillage.ForeColor = System.Drawing.Color.Maroon
        Me.ymIntMillage.Location = New System.Drawing.Point(11, 196)
        Me.ymIntMillage.Name = "ymIntMillage"
        Me.ymIntMillage.ReadOnly = True
        Me.ymIntMillage.Size = New System.Drawing.Size(424, 36)
        Me.ymIntMillage.TabIndex = 106
        Me.ymIntMillage.Text = "Change School Interim Millages"
        Me.ymIntMillage.UseVisualStyleBackColor = False
        '
        'ymRotateInterims
        '
        Me.ymRotateInterims.AutoCheck = False
        Me.ymRotateInterims.BackColor = System.Drawing.Color.Transparent
        Me.ymRotateInterims.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ymRotateInterims.ForeColor = System.Drawing.Color.Maroon
        Me.ymRotateInterims.Location = New System.Drawing.Point(11, 160)
        Me.ymRotateInterims.Name = "ymRotateInterims"
        Me.ymRotateInterims.ReadOnly = True
        Me.ymRotateInterims.Size = New System.Drawing.Size(380, 36)
        Me.ymRotateInterims.TabIndex = 105
        Me.ymRotateInterims.Text = "Rotate Interim Years"
        Me.ymRotateInterims.UseVisualStyleBackColor = False
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.Location = New System.Drawing.Point(109, 248)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(224, 20)
        Me.stat.TabIndex = 104
        Me.stat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cancel
        '
        Me.cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cancel.Location = New System.Drawing.Point(179, 272)
        Me.cancel.Name = "cancel"
        Me.cancel.Size = New System.Drawing.Size(84, 40)
        Me.cancel.TabIndex = 107
        Me.cancel.Text = "Return"
        Me.cancel.UseVisualStyleBackColor = True
        '
        'ymSchMillage
        '
        Me.ymSchMillage.AutoCheck = False
        Me.ymSchMillage.BackColor = System.Drawing.Color.Transparent
        Me.ymSchMillage.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ymSchMillage.ForeColor = System.Drawing.Color.Maroon
        Me.ymSchMillage.Location = New System.Drawing.Point(12, 124)
        Me.ymSchMillage.Name = "ymSchMillage"
        Me.ymSchMillage.ReadOnly = True
        Me.ymSchMillage.Size = New System.Drawing.Size(380, 36)
        Me.ymSchMillage.TabIndex = 103
        Me.ymSchMillage.Text = "Change School Millages"
        Me.ymSchMillage.UseVisualStyleBackColor = False
        '
        'ymBackup
        '
        Me.ymBackup.AutoCheck = False
        Me.ymBackup.BackColor = System.Drawing.Color.Transparent
        Me.ymBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ymBackup.ForeColor = System.Drawing.Color.Maroon
        Me.ymBackup.Location = New System.Drawing.Point(13, 16)
        Me.ymBackup.Name = "ymBackup"
        Me.ymBackup.ReadOnly = True
        Me.ymBackup.Size = New System.Drawing.Size(244, 36)
        Me.ymBackup.TabIndex = 100
        Me.ymBackup.Text = "Backup"
        Me.ymBackup.UseVisualStyleBackColor = False
        '
        'ymImport
        '
        Me.ymImport.AutoCheck = False
        Me.ymImport.BackColor = System.Drawing.Color.Transparent
        Me.ymImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ymImport.ForeColor = System.Drawing.Color.Maroon
        Me.ymImport.Location = New System.Drawing.Point(12, 52)
        Me.ymImport.Name = "ymImport"
        Me.ymImport.ReadOnly = True
        Me.ymImport.Size = New System.Drawing.Size(344, 36)
        Me.ymImport.TabIndex = 101
        Me.ymImport.Text = "Import School Tax Data"
        Me.ymImport.UseVisualStyleBackColor = False
        '
        'ymCoupons
        '
        Me.ymCoupons.AutoCheck = False
        Me.ymCoupons.BackColor = System.Drawing.Color.Transparent
        Me.ymCoupons.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ymCoupons.ForeColor = System.Drawing.Color.Maroon
        Me.ymCoupons.Location = New System.Drawing.Point(12, 88)
        Me.ymCoupons.Name = "ymCoupons"
        Me.ymCoupons.ReadOnly = True
        Me.ymCoupons.Size = New System.Drawing.Size(344, 36)
        Me.ymCoupons.TabIndex = 102
        Me.ymCoupons.Text = "Import Tax Coupon Data"
        Me.ymCoupons.UseVisualStyleBackColor = False
        '
        'YearMid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.cancel
        Me.ClientSize = New System.Drawing.Size(448, 340)
        Me.Controls.Add(Me.ymCoupons)
        Me.Controls.Add(Me.ymIntMillage)
        Me.Controls.Add(Me.ymRotateInterims)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.cancel)
        Me.Controls.Add(Me.ymSchMillage)
        Me.Controls.Add(Me.ymBackup)
        Me.Controls.Add(Me.ymImport)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "YearMid"
        Me.Text = "Mid-Year Tasks"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ymIntMillage As Valvolio.Forms.PCheckBox
    Friend WithEvents ymRotateInterims As Valvolio.Forms.PCheckBox
    Friend WithEvents stat As System.Windows.Forms.Label
    Friend WithEvents cancel As System.Windows.Forms.Button
    Friend WithEvents ymSchMillage As Valvolio.Forms.PCheckBox
    Friend WithEvents ymBackup As Valvolio.Forms.PCheckBox
    Friend WithEvents ymImport As Valvolio.Forms.PCheckBox
    Friend WithEvents ymCoupons As Valvolio.Forms.PCheckBox
End Class
