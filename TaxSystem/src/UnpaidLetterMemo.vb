''' <summary>
''' Lets the user pick an unpaid-letter type from refUnpaidLetterTypes and edit the memo text stored
''' for it. Loading fills the type list, and each change of selection reads the matching
''' TaxUnpaidLetters record into the memo box. OK writes the text back, updating the record if one
''' exists or inserting it otherwise. The create-new link opens the type dialog and then rebuilds
''' the list.
''' </summary>
Public Class UnpaidLetterMemo
    Private Sub UnpaidLetterMemo_Load(sender As Object, e As EventArgs) Handles Me.Load

        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2
        ' Disabling OK on a read-only database keeps any save from starting.
        ok.Enabled = Not TaxMenu.readOnlyDatabase
        fillMemoType()

    End Sub

    Private Sub fillMemoType()
        Dim sSQL As String = "select * from refUnpaidLetterTypes order by Letter;"
        Dim da As New OleDb.OleDbDataAdapter(sSQL, TaxMenu.conn)
        Dim dt As New DataTable
        da.Fill(dt)
        da.Dispose()
        ' The display and value members are set before DataSource so that SelectedValue returns
        ' the Letter key rather than a row.
        memoType.DisplayMember = "Description"
        memoType.ValueMember = "Letter"
        memoType.DataSource = dt
        If memoType.Items.Count > 0 Then memoType.SelectedIndex = 0
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If memoType.SelectedValue Is Nothing Then Exit Sub
        Dim ul As New dbo.TaxUnpaidLetters(TaxMenu.conn, memoType.SelectedValue.ToString)
        ul.Txt = memo.Text
        Dim saved As Boolean
        ' Valid means a record already exists for this letter; a new record needs its Letter key
        ' set before Insert.
        If ul.Valid Then
            saved = ul.Update()
        Else
            ul.Letter = memoType.SelectedValue.ToString
            saved = ul.Insert()
        End If
        If Not saved Then
            MsgBox("Not updated", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        MsgBox("Updated")
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub memoType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles memoType.SelectedIndexChanged
        Dim ul As New dbo.TaxUnpaidLetters(TaxMenu.conn, memoType.SelectedValue.ToString)
        If ul.Valid Then
            memo.Text = ul.Txt
        Else
            memo.Text = ""
        End If
    End Sub

    Private Sub createnew_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles createnew.LinkClicked
        Dim frm As New UnpaidLetterNewMemoType
        frm.ShowDialog(Me)
        frm.Dispose()
        ' The list is reloaded so a newly created type appears, which puts the selection back on
        ' the first entry.
        fillMemoType()
    End Sub

End Class
