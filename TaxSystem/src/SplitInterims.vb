Imports System.ComponentModel
Imports Valvolio

Public Class SplitInterims

    Public Sub New(parcelNo As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = "Split Parcel " & parcelNo & " into Two Interim Bills"

    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click

        ' The button's DialogResult of OK survives Close and reaches the caller.
        Me.Close()

    End Sub
End Class
