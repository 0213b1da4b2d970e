Imports System.Data.OleDb

''' <summary>
''' Lists a parcel's notes of one type ("P" parcel notes from ParcelDataEdit, "I" interim notes from
''' InterimDataEdit), newest first, and opens ParcelDataNote to add or edit one.
''' </summary>
Public Class ParcelDataAllNotes
    Public parcelNo As String
    Public noteType As String = "P"

    Private Sub ParcelDataAllNotes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2

        Text = IIf(noteType.Equals("I"), "Interim Notes: ", "Parcel Notes: ").ToString & parcelNo
        addNote.Enabled = Not TaxMenu.readOnlyDatabase
        deleteNote.Enabled = Not TaxMenu.readOnlyDatabase
        dgvNotes.AutoGenerateColumns = False
        showGrid()
    End Sub

    ''' <summary>
    ''' The parcel's notes of this form's type, newest first.
    ''' </summary>
    Friend Function loadNotes() As DataTable
        Dim da As New OleDbDataAdapter("select Id, DateCreated, Notes from TaxMasterNotes where ParcelNo = ? and NoteType = ? order by DateCreated desc, Id desc;", TaxMenu.conn)
        ' OLE DB binds the ? markers by position, so the order of these two lines matters.
        da.SelectCommand.Parameters.AddWithValue("@ParcelNo", If(parcelNo, ""))
        da.SelectCommand.Parameters.AddWithValue("@NoteType", noteType)
        Dim dt As New DataTable
        da.Fill(dt)
        da.Dispose()
        Return dt
    End Function

    Private Sub showGrid()
        Try
            dgvNotes.DataSource = loadNotes()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
        dgvNotes.ClearSelection()
    End Sub

    ''' <summary>
    ''' Opens the note editor on taxNotes, a loaded note or a new empty one, and refreshes the list
    ''' when it saved.
    ''' </summary>
    Private Sub openNote(taxNotes As dbo.TaxMasterNotes)
        Dim dn As New ParcelDataNote
        dn.parcelNo = parcelNo
        dn.noteType = noteType
        dn.taxNotes = taxNotes
        dn.ShowDialog(Me)
        If dn.okClicked Then showGrid()
        dn.Dispose()
    End Sub

    Private Function selectedNote() As dbo.TaxMasterNotes
        If dgvNotes.CurrentRow Is Nothing OrElse dgvNotes.CurrentRow.Index < 0 Then Return Nothing
        Return New dbo.TaxMasterNotes(TaxMenu.conn, CInt(dgvNotes.CurrentRow.Cells("noteId").Value))
    End Function

    Private Sub addNote_Click(sender As Object, e As EventArgs) Handles addNote.Click
        openNote(New dbo.TaxMasterNotes(TaxMenu.conn))
    End Sub

    Private Sub editNote_Click(sender As Object, e As EventArgs) Handles editNote.Click
        Dim n As dbo.TaxMasterNotes = selectedNote()
        If n IsNot Nothing Then openNote(n)
    End Sub

    Private Sub dgvNotes_DoubleClick(sender As Object, e As EventArgs) Handles dgvNotes.DoubleClick
        Dim n As dbo.TaxMasterNotes = selectedNote()
        If n IsNot Nothing Then openNote(n)
    End Sub

    Private Sub deleteNote_Click(sender As Object, e As EventArgs) Handles deleteNote.Click
        Dim n As dbo.TaxMasterNotes = selectedNote()
        If n Is Nothing Then Exit Sub
        If MsgBox("Delete the selected note?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If Not n.Delete() Then MsgBox("Error: " & n.LastError)
            showGrid()
        End If
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
