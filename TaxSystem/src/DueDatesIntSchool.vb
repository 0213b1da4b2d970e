''' <summary>
''' Edits the school millages, round flags and assessment factors that InterimMenu.calcRates reads
''' for school interim bills, which are held in two TaxInterimHead records: the current header and
''' the prior-year header. Load builds four grid rows, then getData reads both headers into the grid
''' and boxes, dividing the stored values by 10000. ok_Click writes every field back multiplied by
''' 10000, inserts a header that is not yet Valid, updates one that is, and then closes the form.
''' getData and ok_Click share the two header fields, so getData must run before any save.
''' </summary>
Public Class DueDatesIntSchool
    ''' <summary>
    ''' Current-year header: it holds the year numbers, the message, the descriptions, the current
    ''' and previous millages, both round columns and all three factor pairs.
    ''' </summary>
    Dim taxHeader As dbo.TaxInterimHead
    ''' <summary>
    ''' Prior-year header; only its SchPrevYear, SchPrevMillage and SRound are shown and saved here.
    ''' </summary>
    Dim taxPriorHeader As dbo.TaxInterimHead

    Private Sub DueDatesIntSchool_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        ' getData and ok_Click index rows 0 to 3, so all four rows must exist before loading.
        For i As Integer = 1 To 4
            dgvMillage.Rows.Add()
        Next
        ok.Enabled = Not TaxMenu.readOnlyDatabase
        getData()
    End Sub

    Private Sub getData()
        taxHeader = TaxMenu.getFirstInterimHead
        taxPriorHeader = TaxMenu.getPriorYearInterimHead
        curYear.Text = taxHeader.SchCurrentYear.ToString
        prevYear.Text = taxHeader.SchPrevYear.ToString
        ' The third year comes from the prior-year header's previous year, not from taxHeader.
        priorYear.Text = taxPriorHeader.SchPrevYear.ToString
        heading.Text = taxHeader.SchMessage
        For i As Integer = 0 To 3
            dgvMillage.Rows(i).Cells(0).Value = taxHeader.SchDesc(i)
            ' Scaled down for display: a stored 185000 shows as 18.5, and ok_Click multiplies it
            ' back.
            dgvMillage.Rows(i).Cells(1).Value = taxHeader.SchMillage(i) / 10000
            ' The round flags sit where InterimMenu.calcRates reads them for schools: current
            ' millage with SRoundPrev, previous millage with SRound, and the prior (3rd) year's
            ' millage with the prior-year header's SRound.
            dgvMillage.Rows(i).Cells(2).Value = taxHeader.SRoundPrev(i).Equals("R")
            dgvMillage.Rows(i).Cells(3).Value = taxHeader.SchPrevMillage(i) / 10000
            dgvMillage.Rows(i).Cells(4).Value = taxHeader.SRound(i).Equals("R")
            dgvMillage.Rows(i).Cells(5).Value = taxPriorHeader.SchPrevMillage(i) / 10000
            dgvMillage.Rows(i).Cells(6).Value = taxPriorHeader.SRound(i).Equals("R")
        Next
        ' The assessment factors are stored 10000 times too; calcRates divides by the first and
        ' multiplies by the second of each pair.
        factor1.Text = (taxHeader.Factor(0) / 10000).ToString
        factor2.Text = (taxHeader.Factor(1) / 10000).ToString
        prevFactor1.Text = (taxHeader.PrevFactor(0) / 10000).ToString
        prevFactor2.Text = (taxHeader.PrevFactor(1) / 10000).ToString
        priorFactor1.Text = (taxHeader.PriorFactor(0) / 10000).ToString
        priorFactor2.Text = (taxHeader.PriorFactor(1) / 10000).ToString
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' Val reads only leading digits, so a blank or non-numeric box saves 0.
        taxHeader.SchCurrentYear = Val(curYear.Text)
        taxHeader.SchPrevYear = Val(prevYear.Text)
        taxPriorHeader.SchPrevYear = Val(priorYear.Text)
        taxHeader.SchMessage = heading.Text
        For i As Integer = 0 To 3
            ' A cell that was never edited holds Nothing, which is saved as an empty description.
            taxHeader.SchDesc(i) = If(dgvMillage.Rows(i).Cells(0).Value, "").ToString
            taxHeader.SchMillage(i) = Val(dgvMillage.Rows(i).Cells(1).Value) * 10000
            ' A checked cell stores R, and an unchecked one stores an empty string.
            taxHeader.SRoundPrev(i) = IIf(dgvMillage.Rows(i).Cells(2).Value, "R", "").ToString
            taxHeader.SchPrevMillage(i) = Val(dgvMillage.Rows(i).Cells(3).Value) * 10000
            taxHeader.SRound(i) = IIf(dgvMillage.Rows(i).Cells(4).Value, "R", "").ToString
            taxPriorHeader.SchPrevMillage(i) = Val(dgvMillage.Rows(i).Cells(5).Value) * 10000
            taxPriorHeader.SRound(i) = IIf(dgvMillage.Rows(i).Cells(6).Value, "R", "").ToString
        Next
        taxHeader.Factor(0) = Val(factor1.Text) * 10000
        taxHeader.Factor(1) = Val(factor2.Text) * 10000
        taxHeader.PrevFactor(0) = Val(prevFactor1.Text) * 10000
        taxHeader.PrevFactor(1) = Val(prevFactor2.Text) * 10000
        taxHeader.PriorFactor(0) = Val(priorFactor1.Text) * 10000
        taxHeader.PriorFactor(1) = Val(priorFactor2.Text) * 10000
        ' The headers are created here as DueDatesIntBoro creates them: the prior-year header
        ' under ("", 0), the current one under the county number.
        If Not taxPriorHeader.Valid Then
            taxPriorHeader.CountyNo = ""
            taxPriorHeader.CurYear = 0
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
        ' The form closes after both saves, even when one of them reported an error.
        Me.Close()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        ' Closes without writing anything; the headers change only in ok_Click.
        Me.Close()
    End Sub

End Class
