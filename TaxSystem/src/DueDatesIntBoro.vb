' Edits the interim tax header for the current year and the prior-year header on a single form.
' Load fills an eight-row millage grid from both headers through getData, and OK writes the grid
' and text fields back into the same two header objects before inserting or updating each one. The
' two header fields and saveCurYear are shared between getData and ok_Click, so getData must run
' before OK is pressed. The move buttons reorder grid rows, and because saving reads rows by
' position, the new order becomes the stored slot order.
Imports System.Data.OleDb

Public Class DueDatesIntBoro
    Dim taxHeader As dbo.TaxInterimHead
    Dim taxPriorHeader As dbo.TaxInterimHead
    ''' <summary>
    ''' Holds the year as loaded, so ok_Click can tell whether the user changed the current year.
    ''' </summary>
    Dim saveCurYear As Integer
    Private Sub DueDatesInterim_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        ' Eight fixed rows match the eight slots (0 to 7) used by getData, ok_Click and moveDn.
        For i As Integer = 1 To 8
            dgvMillage.Rows.Add()
        Next
        ok.Enabled = Not TaxMenu.readOnlyDatabase
        getData()
    End Sub
    Private Sub getData()
        taxHeader = TaxMenu.getFirstInterimHead
        taxPriorHeader = TaxMenu.getPriorYearInterimHead
        twpName.Text = taxHeader.TwpName
        curYear.Text = taxHeader.CurYear.ToString
        saveCurYear = taxHeader.CurYear
        prevYear.Text = taxHeader.PrevYear.ToString
        priorYear.Text = taxPriorHeader.PrevYear.ToString
        heading.Text = taxHeader.CtyMessage
        For i As Integer = 0 To 7
            dgvMillage.Rows(i).Cells(0).Value = taxHeader.CtyDesc(i)
            dgvMillage.Rows(i).Cells(1).Value = taxHeader.County(i).Equals("Y")
            ' Millage is stored as an integer scaled by 10000, so a stored 125000 shows as 12.5.
            dgvMillage.Rows(i).Cells(2).Value = taxHeader.CtyMillage(i) / 10000
            dgvMillage.Rows(i).Cells(3).Value = taxHeader.Round(i).Equals("R")
            dgvMillage.Rows(i).Cells(4).Value = taxHeader.CtyPrevMillage(i) / 10000
            dgvMillage.Rows(i).Cells(5).Value = taxHeader.RoundPrev(i).Equals("R")
            ' The last two columns come from the prior-year header, not the current one.
            dgvMillage.Rows(i).Cells(6).Value = taxPriorHeader.CtyPrevMillage(i) / 10000
            dgvMillage.Rows(i).Cells(7).Value = taxPriorHeader.Round(i).Equals("R")
        Next
        billNo.Text = taxHeader.NextBillNo
    End Sub
    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' The delete uses taxHeader.CurYear before it is overwritten below, so it removes the
        ' record under the old year. Clearing Valid makes the save path further down insert a new
        ' record under the new year. Any failure of the delete is ignored.
        If taxHeader.Valid And saveCurYear <> Val(curYear.Text) Then
            'delete current record
            Try
                Dim cmd As OleDbCommand = New OleDbCommand("delete from TaxInterimHead where CountyNo=? and CurYear=?;", TaxMenu.conn)
                cmd.Parameters.AddWithValue("@CountyNo", taxHeader.CountyNo)
                cmd.Parameters.AddWithValue("@CurYear", taxHeader.CurYear)
                cmd.ExecuteNonQuery() : cmd.Dispose()
            Catch

            End Try
            taxHeader.Valid = False
        End If
        taxHeader.TwpName = twpName.Text
        taxHeader.CurYear = Val(curYear.Text)
        taxPriorHeader.PrevYear = Val(priorYear.Text)
        taxHeader.PrevYear = Val(prevYear.Text)
        taxHeader.CtyMessage = heading.Text
        For i As Integer = 0 To 7
            taxHeader.CtyDesc(i) = dgvMillage.Rows(i).Cells(0).Value.ToString
            If taxHeader.CtyDesc(i) Is Nothing Then taxHeader.CtyDesc(i) = ""
            taxHeader.County(i) = If(dgvMillage.Rows(i).Cells(1).Value, "Y", "N")
            ' Reverses the display scaling, so 12.5 entered becomes 125000.
            taxHeader.CtyMillage(i) = Val(dgvMillage.Rows(i).Cells(2).Value) * 10000
            taxHeader.Round(i) = IIf(dgvMillage.Rows(i).Cells(3).Value, "R", "").ToString
            taxHeader.CtyPrevMillage(i) = Val(dgvMillage.Rows(i).Cells(4).Value) * 10000
            taxHeader.RoundPrev(i) = IIf(dgvMillage.Rows(i).Cells(5).Value, "R", "").ToString
            taxPriorHeader.CtyPrevMillage(i) = Val(dgvMillage.Rows(i).Cells(6).Value) * 10000
            taxPriorHeader.Round(i) = IIf(dgvMillage.Rows(i).Cells(7).Value, "R", "").ToString
        Next
        taxHeader.NextBillNo = Val(billNo.Text)
        ' A prior-year header that was not loaded is inserted with an empty CountyNo and CurYear
        ' 0.
        If Not taxPriorHeader.Valid Then
            taxPriorHeader.CountyNo = ""
            taxPriorHeader.CurYear = 0
            ' Insert and update failures only show a message, and the form still closes afterward.
            If Not taxPriorHeader.Insert Then MsgBox("Insert error: " + taxPriorHeader.LastError)
        Else
            If Not taxPriorHeader.Update Then MsgBox("Update error: " + taxPriorHeader.LastError)
        End If
        If Not taxHeader.Valid Then
            taxHeader.CountyNo = TaxMenu.taxDates.CountyNo
            If Not taxHeader.Insert Then MsgBox("Insert error: " + taxHeader.LastError)
        Else
            If Not taxHeader.Update Then MsgBox("Update error: " + taxHeader.LastError)
        End If
        Me.Close()
    End Sub
    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub moveUp_Click(sender As Object, e As EventArgs) Handles moveUp.Click
        If dgvMillage.CurrentCell IsNot Nothing Then
            Dim rowIdx As Integer = dgvMillage.CurrentCell.RowIndex
            ' Swaps the current row with the one above. At rowIdx 3, row 2 is removed, so the
            ' current row shifts to 2, and the removed row is reinserted at 3.
            If rowIdx > 0 Then
                Dim swap As DataGridViewRow = dgvMillage.Rows(rowIdx - 1)
                dgvMillage.Rows.RemoveAt(rowIdx - 1)
                dgvMillage.Rows.Insert(rowIdx, swap)
                dgvMillage.Refresh()
            End If
        End If
    End Sub

    Private Sub moveDn_Click(sender As Object, e As EventArgs) Handles moveDn.Click
        If dgvMillage.CurrentCell IsNot Nothing Then
            Dim rowIdx As Integer = dgvMillage.CurrentCell.RowIndex
            ' Row 7 is the last of the eight rows. The row below is reinserted at rowIdx, which
            ' pushes the current row down by one.
            If rowIdx < 7 Then
                Dim swap As DataGridViewRow = dgvMillage.Rows(rowIdx + 1)
                dgvMillage.Rows.RemoveAt(rowIdx + 1)
                dgvMillage.Rows.Insert(rowIdx, swap)
                dgvMillage.Refresh()
            End If

        End If
    End Sub

End Class
