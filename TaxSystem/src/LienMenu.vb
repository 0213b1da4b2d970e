''' <summary>
''' Menu form for lien tasks: on load it takes its two gradient colors from TaxMenu's formColor1 and
''' formColor2, and each of its three buttons opens LienMillageFile, LienFile or LienInterimFile as
''' a modal dialog owned by this form, disposing it once closed.
''' </summary>
Public Class LienMenu

    Private Sub LienMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub

    Private Sub createMillageFile_Click(sender As Object, e As EventArgs) Handles createMillageFile.Click
        Dim flyform As New LienMillageFile
        flyform.ShowDialog(Me)
        flyform.Dispose()
    End Sub

    Private Sub makeLienFile_Click(sender As Object, e As EventArgs) Handles makeLienFile.Click
        Dim flyform As New LienFile
        flyform.ShowDialog(Me)
        flyform.Dispose()

    End Sub

    Private Sub interimLiens_Click(sender As Object, e As EventArgs) Handles interimLiens.Click
        Dim flyform As New LienInterimFile
        flyform.ShowDialog(Me)
        flyform.Dispose()
    End Sub
End Class
