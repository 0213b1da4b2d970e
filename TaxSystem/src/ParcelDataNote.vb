''' <summary>
''' Dialog for editing one parcel's note record; the caller sets parcelNo and taxNotes, and
''' optionally noteType, before showing it. On load, the text box is filled from taxNotes when Valid
''' is true, and OK is disabled if the database is read-only. OK writes the text and note type back,
''' then either updates the record (when Valid is true) or inserts a new one stamped with the parcel
''' number and the current time. If the save fails, LastError is shown and the dialog stays open; if
''' it succeeds, okClicked is set so the caller knows it saved.
''' </summary>
Public Class ParcelDataNote
    Public parcelNo As String
    Public taxNotes As dbo.TaxMasterNotes
    Public okClicked As Boolean = False
    Public noteType As String = "P"

    Private Sub ParcelDataNote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2

        Text = "Parcel Notes: " & parcelNo

        If taxNotes.Valid Then
            notes.Text = taxNotes.Notes
            Application.DoEvents()
            notes.SelectionStart = 0
            notes.SelectionLength = 0
        End If

        ok.Enabled = Not TaxMenu.readOnlyDatabase

    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim saved As Boolean

        taxNotes.Notes = notes.Text
        taxNotes.NoteType = noteType

        If taxNotes.Valid Then
            saved = taxNotes.Update
            If Not saved Then
                MsgBox("Error: " & taxNotes.LastError)
                Exit Sub
            End If
        Else
            taxNotes.ParcelNo = parcelNo
            taxNotes.DateCreated = Now
            saved = taxNotes.Insert
            If Not saved Then
                MsgBox("Error: " & taxNotes.LastError)
                Exit Sub
            End If
        End If

        okClicked = True
        Me.Close()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

End Class
