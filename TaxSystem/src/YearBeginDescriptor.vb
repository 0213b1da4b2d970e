''' <summary>
''' Asks for the descriptor saved with last year's payments; YearBegin stores descriptor.Text in
''' TaxYears.Descriptor (20 characters) for every parcel it archives.
''' </summary>
Public Class YearBeginDescriptor

    Private Sub YearBeginDescriptor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        ' The payments saved are last year's.
        descriptor.Text = (Now.Year - 1) & " Taxes"
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click

        ' The button's DialogResult of OK survives Close and reaches the caller.
        Me.Close()

    End Sub
End Class
