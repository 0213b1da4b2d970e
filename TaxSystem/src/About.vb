' A dialog that takes its gradient colours from TaxMenu when it loads, closes on OK, and passes
' the text of its two link labels to Process.Start.
Imports Valvolio
Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.GradientColor1 = TaxMenu.menuColor1
        Me.GradientColor2 = TaxMenu.menuColor2
    End Sub


    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Me.Close()
    End Sub

    Private Sub dataflo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles dataflo.LinkClicked
        Process.Start(dataflo.Text)
    End Sub

    Private Sub pliable_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles pliable.LinkClicked
        ' Prefixing mailto: makes the shell start a new mail addressed to the label's text.
        Process.Start("mailto:" + pliable.Text)
    End Sub
End Class
