' Prints a register of interim tax bills still unpaid as of a chosen run date, with totals for
' each taxing unit. ok_Click loads the matching TaxInterim rows into a DataTable, then hands a
' PrintDocument to PrintObject, whose BeginPrint and PrintPage events call the two pd_ handlers.
' Form-level fields carry the row cursor, the current year and the running totals from one page
' callback to the next, so pd_BeginPrintUnpaidInterims must reset them before the first page. Each
' page prints a header and then detail rows until the page fills or the year changes. It then
' prints a grand total and a per-unit breakdown, and the breakdown moves to the next page if it
' does not fit.
Option Strict Off
Imports System.Drawing
Imports System.Drawing.Drawing2D

Imports StringBuilder = System.Text.StringBuilder
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Valvolio

Public Class PrintUnpaidInterims
    Dim printObj As PrintObject

    Dim printToFile As Boolean
    Dim printToFileName As String

    ''' <summary>
    ''' Query result that pd_PrintUnpaidInterims walks through, with rowIdx as the cursor kept
    ''' between pages.
    ''' </summary>
    Dim dt As DataTable
    Dim rowIdx As Integer
    Dim totParcels As Integer
    Dim totAssessment As Decimal
    ''' <summary>
    ''' Slots 0 to 7 hold face totals for each taxing unit. Every slot at or after twpIndex is
    ''' folded into slot twpIndex.
    ''' </summary>
    Dim totFace(7) As Decimal
    Dim totDiscount(7) As Decimal
    Dim totPenalty(7) As Decimal
    ''' <summary>
    ''' Totals for bills whose Type is not "T", summed from rate slots 0 to 3 only.
    ''' </summary>
    Dim schoolFace As Decimal
    Dim schoolDiscount As Decimal
    Dim schoolPenalty As Decimal
    ''' <summary>
    ''' A value of -1 means no row has been read yet, so the first row never counts as a year
    ''' change.
    ''' </summary>
    Dim curYear As Integer
    ''' <summary>
    ''' Set when the totals block did not fit on the page, so the next page skips detail rows and
    ''' prints only the totals.
    ''' </summary>
    Dim incompleteTotals As Boolean
    Dim countyFlag As Boolean
    ''' <summary>
    ''' Stays -1 until the first row of a section computes it from InterimMenu.intCounty.
    ''' </summary>
    Dim twpIndex As Integer

    Private Sub PrintUnpaidInterims_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim selPrt As New SelectPrinter("UnpaidInterims.txt")
        Dim whereClause As String = ""

        selPrt.ShowDialog(Me)

        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        ' Selects bills dated on or before the run date that were unpaid then, either paid later
        ' or not marked paid at all. Lien code L and zero assessment differences are left out.
        whereClause = "BillDate <= ? and (DatePaid > ? " &
            "or Paid<>'X') and (LienCode<>'L' and AssessmentDiff<>0)"

        Dim orderFld As String
        If orderParcel.Checked Then
            orderFld = "ParcelNo, BillNo"
        Else
            orderFld = "Year, BillNo"
        End If

        Dim tmpSql As String = "select * from TaxInterim where " & whereClause & "order by " & orderFld & ";"
        Dim da As New OleDb.OleDbDataAdapter(tmpSql, TaxMenu.conn)
        ' OLE DB binds the ? markers by position, not by name, so these two Add calls must stay in
        ' the same order as the markers in whereClause.
        da.SelectCommand.Parameters.Add("@billDate", OleDb.OleDbType.Date).Value = runDate.Value
        da.SelectCommand.Parameters.Add("@datePaid", OleDb.OleDbType.Date).Value = runDate.Value
        dt = New DataTable()
        da.Fill(dt)
        da.Dispose()

        If dt.Rows.Count = 0 Then
            MsgBox("There are no matching records to print.")
        Else
            Dim pd As New PrintDocument()
            pd.PrinterSettings.PrinterName = TaxMenu.printerName
            pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
            pd.DocumentName = "Unpaid Interims Listing"

            printObj = New PrintObject(printToFile, printToFileName)
            AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintUnpaidInterims
            AddHandler printObj.PrintPage, AddressOf pd_PrintUnpaidInterims
            printObj.zoom = TaxMenu.printZoom
            printObj.Print(pd, TaxMenu.printPreview, Me)
            ' The zoom is copied back so the next report opens with the zoom used in this preview.
            TaxMenu.printZoom = printObj.zoom
            pd.Dispose()
        End If

        ' "Done." appears after direct or file output. A plain preview shows no message.
        If TaxMenu.printPreview = False Or printToFile = True Then MsgBox("Done.")

    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()

    End Sub


    Private Sub horizontalBreak()
        printObj.setCursor(2, -1)
        printObj.printTextLine("=============================================================")

    End Sub

    ''' <summary>
    ''' Resets every accumulator. Setting twpIndex to -1 makes the next printed row recompute it.
    ''' Called before the first page and after each breakdown, so every year section starts from
    ''' zero.
    ''' </summary>
    Private Sub clearTotals()
        Dim i As Integer

        totParcels = 0
        totAssessment = 0

        For i = 0 To 7
            totFace(i) = 0
            totDiscount(i) = 0
            totPenalty(i) = 0
        Next

        schoolFace = 0
        schoolDiscount = 0
        schoolPenalty = 0

        incompleteTotals = False
        twpIndex = -1

    End Sub


    Private Sub pd_BeginPrintUnpaidInterims(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintEventArgs)
        ' Page numbering, totals, row cursor and year must all restart here, because the page
        ' handler only continues from whatever these fields hold.
        printObj.pageNo = 1

        clearTotals()
        rowIdx = 0
        curYear = -1

    End Sub

    Private Sub pd_PrintUnpaidInterims(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Substring(0, 2) throws if CountyNo has fewer than two characters.
        Dim countyNo As String = TaxMenu.taxDates.CountyNo.Substring(0, 2) + "-" + TaxMenu.taxDates.CountyNo.Substring(2)


        Dim regFont As Font
        Dim boldFont As Font
        Dim smallFont As Font

        Dim nextPage As Boolean = False
        Dim interimDone As Boolean = False
        Dim yearChanged As Boolean = False
        Dim treasSigFound As Boolean = False
        Dim tax_interim_head As dbo.TaxInterimHead = TaxMenu.getFirstInterimHead()

        Dim x As Integer, y As Integer
        Dim saveDiffAmt As Decimal, savePrinAmt As Decimal, saveIntAmt As Decimal, saveFeeAmt As Decimal

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        regFont = TaxMenu.getRegularFont(10)
        boldFont = TaxMenu.getBoldFont(10)
        smallFont = TaxMenu.getRegularFont(6)

        printObj.printFont = smallFont

        printObj.printTextLine(tax_interim_head.TwpName)
        printObj.printText("RUN DATE: " & Format(runDate.Value, "MM/dd/yyyy"))
        printObj.printTextCentered("UNPAID INTERIM REGISTER")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)

        printObj.printTextLine("")
        printObj.printTextLine("T  BILL #    OWNER NAME                      PARCEL#       FACE       DISCOUNT       PENALTY")
        printObj.printTextLine("-  ------    ----------                      -------       ----       --------       -------")

        ' After a deferred totals block, this page skips all detail rows and goes straight to the
        ' totals.
        If incompleteTotals = False Then
            Do While rowIdx < dt.Rows.Count
                Dim curRow As DataRow = dt.Rows(rowIdx)

                ' Under year or bill ordering, a new Year ends the page so each year gets its own
                ' totals. rowIdx is not advanced, so that row prints after the totals. Because
                ' curYear already holds the new year, the check passes on the next page.
                If (orderYear.Checked = True OrElse orderBill.Checked = True) AndAlso curYear > 0 AndAlso CInt(curRow.Item("Year")) <> curYear Then
                    curYear = curRow.Item("Year")
                    yearChanged = True
                    ev.HasMorePages = True
                    Exit Do
                End If

                curYear = curRow.Item("Year")

                Application.DoEvents()
                ' Stops before the page runs out of room. The row is not consumed, so it prints on
                ' the next page.
                If printObj.atBottom(10) Then Exit Do

                ' In development mode, output stops after about 200 rows by moving the cursor to
                ' the end.
                If TaxMenu.devel AndAlso rowIdx > 200 Then
                    rowIdx = dt.Rows.Count
                    Exit Do
                End If

                ' Marks that this page handled at least one row. The grand total depends on this.
                interimDone = True
                Dim ln As New StringBuilder
                Dim ti As New dbo.TaxInterim(TaxMenu.conn, CInt(curRow.Item("BillNo")))
                Dim schoolPrin As Decimal
                Dim schoolInt As Decimal
                Dim schoolFee As Decimal

                stat.Text = ti.BillNo
                Application.DoEvents()
                ' The three school values are passed to calcRates, and the loops below read
                ' InterimMenu's rate arrays after this call.
                InterimMenu.calcRates(ti, schoolInt, schoolPrin, schoolFee)

                ' twpIndex becomes the first slot whose intCounty is false after an earlier true
                ' slot. For example, intCounty = True, True, False gives twpIndex 2. If no such
                ' slot exists, it defaults to 1. Once set, countyFlag stays True, because
                ' clearTotals does not reset it.
                If twpIndex < 0 Then
                    For x = 0 To 7
                        If InterimMenu.intCounty(x) = True Then
                            countyFlag = True
                        Else
                            If countyFlag = True Then
                                twpIndex = x
                                Exit For
                            End If
                        End If
                    Next
                    If twpIndex < 0 Then twpIndex = 1
                End If

                ' Under bill ordering, bills with negative school principal are skipped
                ' completely, both for totals and for printing.
                If orderBill.Checked = True AndAlso schoolPrin < 0 Then
                Else
                    If ti.[Type].Equals("T") Then
                        saveDiffAmt = ti.AssessmentDiff
                        savePrinAmt = schoolPrin
                        saveIntAmt = schoolInt
                        saveFeeAmt = schoolFee

                        ' Slots below twpIndex keep their own totals, and the rest collapse into
                        ' twpIndex. With twpIndex 2, slots 2 to 7 all add into totFace(2).
                        ' totDiscount stores face minus the discounted amount, so face minus
                        ' totDiscount later gives the discounted amount.
                        For x = 0 To 7
                            If x < twpIndex Then
                                y = x
                            Else
                                y = twpIndex
                            End If
                            totFace(y) += InterimMenu.faceRate(x)
                            totDiscount(y) += InterimMenu.faceRate(x) - InterimMenu.discRate(x)
                            totPenalty(y) += InterimMenu.penaRate(x)
                        Next

                        ' The three fixed amounts go only to the township slot, and only when the
                        ' school principal is positive.
                        If savePrinAmt > 0 Then
                            For x = 0 To 2
                                totFace(twpIndex) += InterimMenu.fixedFace(x)
                                totDiscount(twpIndex) += InterimMenu.fixedFace(x) - InterimMenu.fixedDisc(x)
                                totPenalty(twpIndex) += InterimMenu.fixedPena(x)
                            Next
                        End If
                    Else

                        saveDiffAmt = ti.AssessmentDiff
                        savePrinAmt = schoolPrin
                        saveIntAmt = schoolInt
                        saveFeeAmt = schoolFee

                        For x = 0 To 3
                            schoolFace = schoolFace + InterimMenu.faceRate(x)
                            schoolDiscount = schoolDiscount + InterimMenu.faceRate(x) - InterimMenu.discRate(x)
                            schoolPenalty = schoolPenalty + InterimMenu.penaRate(x)
                        Next

                    End If

                    ' A line prints only if some amount is nonzero. Under bill ordering, at least
                    ' one amount must also be positive. The totals above were already added even
                    ' when the line is suppressed.
                    If savePrinAmt <> 0 Or saveIntAmt <> 0 Or saveFeeAmt <> 0 Then
                        If orderBill.Checked = False OrElse savePrinAmt > 0 OrElse saveIntAmt > 0 OrElse saveFeeAmt > 0 Then
                            totAssessment = totAssessment + saveDiffAmt
                            ' Bill number is built as a two-digit year followed by a five-digit
                            ' bill number. For example, year 5 and bill 417 print as "0500417".
                            ln.Append(ti.Type & "  " & Format(ti.Year, "00") & Format(ti.BillNo, "00000") & " ")

                            ln.Append(printObj.formatLeftText(ti.OwnerName, 30) & "  ")
                            ln.Append(ti.ParcelNo & " ")
                            ' Under the FACE, DISCOUNT and PENALTY headings, the row prints the
                            ' school principal, interest and fee from calcRates.
                            ln.Append(printObj.formatNum(savePrinAmt, 10, True) & "    ")
                            ln.Append(printObj.formatNum(saveIntAmt, 10, True) & "    ")
                            ln.Append(printObj.formatNum(saveFeeAmt, 10, True))
                            printObj.printTextLine(ln.ToString())
                            printObj.printTextLine("")
                            totParcels += 1
                        End If
                    End If
                End If

                rowIdx += 1
            Loop

        End If

        ' The page ended for lack of space with rows still left, so detail continues. A year
        ' change, the end of the data, or pending totals fall through to the totals block.
        If rowIdx < dt.Rows.Count AndAlso yearChanged = False AndAlso incompleteTotals = False Then
            ev.HasMorePages = True
        Else
            ' The grand total prints only on a page that handled rows. A page that was deferred
            ' for totals only does not repeat it.
            If interimDone = True AndAlso incompleteTotals = False Then
                printObj.printTextLine("")
                Dim ln As New StringBuilder
                Dim total1 As Decimal, total2 As Decimal, total3 As Decimal

                ln.Append(printObj.formatText("", 45) & "      ")
                ln.Append("------------- ")
                ln.Append("------------- ")
                ln.Append("-------------")

                printObj.printTextLine(ln.ToString())
                ln = New StringBuilder

                ln.Append(printObj.formatText("UNPAID INTERIMS LISTED  " & totParcels, 35) & Space(16))

                ' total2 is face minus (face minus discount), which is the discounted amount. For
                ' example, face 100 and discount rate 98 give a totDiscount of 2 and a total2 of
                ' 98.
                For x = 0 To 7
                    total1 += totFace(x)
                    total2 += totFace(x) - totDiscount(x)
                    total3 += totPenalty(x)
                Next
                ln.Append(printObj.formatNum(total1 + schoolFace, 13, True) & " ")
                ln.Append(printObj.formatNum(total2 + (schoolFace - schoolDiscount), 13, True) & " ")
                ln.Append(printObj.formatNum(total3 + schoolPenalty, 13, True))
                printObj.printTextLine(ln.ToString())

                printObj.printTextLine("")

            End If

            ' If the breakdown does not fit, another page is requested, and incompleteTotals makes
            ' that page print only the breakdown.
            If printObj.atBottom(8) Then
                ev.HasMorePages = True
                incompleteTotals = True
            Else
                If twpIndex < 0 Then twpIndex = 1
                ' After a year change this stays True, because rowIdx still points at the first
                ' row of the new year.
                ev.HasMorePages = rowIdx < dt.Rows.Count
                ' Named units below the township slot are listed. The first empty name ends the
                ' list.
                For x = 0 To twpIndex - 1
                    If InterimMenu.intName(x).Equals("") Then Exit For
                    Dim ln As New StringBuilder
                    ln.Append(printObj.formatText(InterimMenu.intName(x), 45) & "      ")
                    ln.Append(printObj.formatNum(totFace(x), 13, True) & " ")
                    ln.Append(printObj.formatNum(totFace(x) - totDiscount(x), 13, True) & " ")
                    ln.Append(printObj.formatNum(totPenalty(x), 13, True))
                    printObj.printTextLine(ln.ToString())
                    printObj.printTextLine("")
                Next
                Dim ln2 As New StringBuilder
                ln2.Append(printObj.formatText("TOWNSHIP", 45) & "      ")
                ln2.Append(printObj.formatNum(totFace(twpIndex), 13, True) & " ")
                ln2.Append(printObj.formatNum(totFace(twpIndex) - totDiscount(twpIndex), 13, True) & " ")
                ln2.Append(printObj.formatNum(totPenalty(twpIndex), 13, True))
                printObj.printTextLine(ln2.ToString())
                printObj.printTextLine("")

                Dim ln1 As New StringBuilder
                ln1.Append(printObj.formatText("SCHOOL  ", 45) & "      ")
                ln1.Append(printObj.formatNum(schoolFace, 13, True) & " ")
                ln1.Append(printObj.formatNum(schoolFace - schoolDiscount, 13, True) & " ")
                ln1.Append(printObj.formatNum(schoolPenalty, 13, True))
                printObj.printTextLine(ln1.ToString())

                ' Clearing here also resets incompleteTotals and twpIndex, so the next page goes
                ' back to detail rows for the next section.
                clearTotals()
            End If
        End If

        stat.Text = ""
        Application.DoEvents()
        ' Incremented at the end, so the header printed on the next page shows the next page
        ' number.
        printObj.pageNo += 1
    End Sub

End Class
