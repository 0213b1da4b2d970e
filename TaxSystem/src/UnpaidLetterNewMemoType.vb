''' <summary>
''' Adds a new unpaid-letter type with the entered description, giving it the letter after the
''' highest existing one. The dialog closes whether or not anything was saved.
''' </summary>
Public Class UnpaidLetterNewMemoType
    Private Sub UnpaidLetterNewMemoType_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        ok.Enabled = Not TaxMenu.readOnlyDatabase
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' A blank description creates nothing and just closes.
        If Not memoType.Text.Equals("") Then
            Dim newType As String = "A"
            Dim sSQL As String = "select top 1 Letter from refUnpaidLetterTypes order by Letter desc;"
            Dim da As New OleDb.OleDbDataAdapter(sSQL, TaxMenu.conn)
            Dim dt As New DataTable
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                ' Asc reads the first character, so a highest letter "C" (67) gives 68, or "D"; an
                ' empty table keeps the default "A".
                newType = Chr(Asc(dt.Rows(0)("Letter").ToString) + 1)
            End If
            dt.Dispose()
            da.Dispose()

            Dim rl As New dbo.refUnpaidLetterTypes(TaxMenu.conn, newType)
            rl.Letter = newType
            rl.Description = memoType.Text
            ' On failure the error is shown, but the dialog still closes.
            If Not rl.Insert Then
                MsgBox("Error: " + rl.LastError)
            End If
        End If
        Me.Close()
    End Sub
End Class
