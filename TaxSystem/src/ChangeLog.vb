''' <summary>
''' Asked by ParcelDataEdit when a name, address or description changes. The text typed here goes
''' into TaxMasterChangeLog.Additional and prints with the change (PrintChanges).
''' </summary>
Public Class ChangeLog

    Private Sub ChangeLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' The button's DialogResult of OK survives Close and reaches the caller.
        Me.Close()
    End Sub
End Class
