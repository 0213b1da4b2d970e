' Prints a register of interim tax receipts paid in a chosen date range, with one detail line per
' bill and a block of totals per column. ok_Click gets printer settings, fills dt through
' queryInterimReceipts and hands a PrintDocument to PrintObject, whose BeginPrint and PrintPage
' events call back into this form. Each PrintPage call reads dt from rowIdx onward, adds amounts
' into the twp, fixed and school arrays, and calls printTotals at the end of a section: when rows
' run out, or when the year changes in year order. rowIdx, curYear, prior, the total arrays and
' the two incomplete flags carry state from one page to the next, so BeginPrint must reset them
' before the first page.
Imports System.Text

Public Class PrintInterimReceipts
    ''' <summary>
    ''' Created anew for each print run in ok_Click; the page and header helpers below all write
    ''' through it.
    ''' </summary>
    Private printObj As PrintObject
    Private printToFile As Boolean
    Private printToFileName As String

    ''' <summary>
    ''' Copies the shared menu gradient colors onto this form when it loads.
    ''' </summary>
    Private Sub PrintCashReceiptsRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub
    ''' <summary>
    ''' Builds and runs the TaxInterim query, replacing dt with the result. Only paid rows
    ''' (Paid='X') in the date range are taken. When both type boxes are checked no Type filter is
    ''' added. When neither is checked the filter asks for Type 'X'. When no paid-period option is
    ''' chosen, all periods are included.
    ''' </summary>
    Private Sub queryInterimReceipts(ByVal credit As Boolean)
        Dim sql As String
        Dim da As OleDb.OleDbDataAdapter

        Dim whereClause As String = ""
        Dim orderBy As String = ""
        If orderParcel.Checked Then
            orderBy = "ParcelNo"
        Else
            orderBy = "Year, BillNo"
        End If

        ' The # delimiters make these Jet/Access date literals. The end bound gets 23:59:59 so
        ' that payments made at any time on the end day are still included.
        whereClause = "Paid='X' and DatePaid>=#" + Format(beginDate.Value, "yyyy-MM-dd") +
            "# and DatePaid<=#" + Format(endDate.Value, "yyyy-MM-dd") + " 23:59:59#"
        If cbt.Checked And Not school.Checked Then
            whereClause = whereClause + " and Type='T'"
        ElseIf Not cbt.Checked And school.Checked Then
            whereClause = whereClause + " and Type='S'"
        ElseIf Not cbt.Checked And Not school.Checked Then
            whereClause = whereClause + " and Type='X'"
        End If
        If face.Checked Then
            whereClause = whereClause + " and PaidPeriod='1'"
        ElseIf discount.Checked Then
            whereClause = whereClause + " and PaidPeriod='2'"
        ElseIf penalty.Checked Then
            whereClause = whereClause + " and PaidPeriod='3'"
        Else
        End If
        ' The sort keys come from orderBy; year order and bill order share "Year, BillNo".
        sql = "select * from TaxInterim where " + whereClause +
            " order by " + orderBy + ";"
        da = New OleDb.OleDbDataAdapter(sql, TaxMenu.conn)
        dt = New DataTable
        da.Fill(dt)
        da.Dispose()
    End Sub
    ''' <summary>
    ''' Holds the query result; the PrintPage handler reads it row by row across pages.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Index of the next row of dt to examine; it survives between PrintPage calls so that each
    ''' page resumes where the last one stopped.
    ''' </summary>
    Dim rowIdx As Int32
    ''' <summary>
    ''' Counts the bills with a nonzero amount since the last clearTotals; it is printed as the
    ''' parcel count.
    ''' </summary>
    Dim totBills As Integer

    ''' <summary>
    ''' Eight slots, matching ta(0..7), the CtyFace1..CtyFace8 row columns and the headings
    ''' twpHead(0..7).
    ''' </summary>
    Dim twpFace(7) As Decimal
    Dim twpDisc(7) As Decimal
    Dim twpPena(7) As Decimal
    ''' <summary>
    ''' Fixed charges: slot 0 is fire, 1 is street, 2 is the third fixed charge, in the order of the
    ''' TaxMenu.taxDates.Fix labels.
    ''' </summary>
    Dim twpFixedFace(2) As Decimal
    Dim twpFixedDisc(2) As Decimal
    Dim twpFixedPena(2) As Decimal

    ''' <summary>
    ''' Four school slots matching SchFace1..SchFace4 and twpHead.SchDesc(0..3).
    ''' </summary>
    Dim schFace(3) As Decimal
    Dim schDisc(3) As Decimal
    Dim schPena(3) As Decimal
    ''' <summary>
    ''' Year of the last row examined; -1 means no row yet, which suppresses a year break on the
    ''' first row.
    ''' </summary>
    Dim curYear As Integer
    ''' <summary>
    ''' Stays True until a current ("C") T or S row is processed; printTotals uses it to choose
    ''' prior-year or first interim headings.
    ''' </summary>
    Dim prior As Boolean = True

    ''' <summary>
    ''' Set when the totals did not fit on the page. The next page then skips detail rows and prints
    ''' only the totals.
    ''' </summary>
    Private incompleteTotals As Boolean
    ''' <summary>
    ''' Holds the HasMorePages value in force when totals were deferred, so the deferred totals page
    ''' can restore it.
    ''' </summary>
    Private incompleteHasMore As Boolean

    ''' <summary>
    ''' The order matters: choose the printer or file, query, then print only when rows exist.
    ''' Cancelling the printer dialog ends here without querying.
    ''' </summary>
    Private Sub ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ok.Click
        Dim more As Boolean = False

        Dim selectPrinterDialog As SelectPrinter = New SelectPrinter("InterimReceipts.txt")
        selectPrinterDialog.ShowDialog(Me)
        If Not selectPrinterDialog.okClicked Then
            selectPrinterDialog.Dispose()
            Exit Sub
        End If
        printToFile = selectPrinterDialog.printToFile.Checked
        printToFileName = selectPrinterDialog.printToFileName.Text
        selectPrinterDialog.Dispose()

        ' Refills dt with the current filter settings, so each click prints fresh data.
        Call queryInterimReceipts(False)
        ' An empty result prints nothing and shows a message instead.
        If dt.Rows.Count > 0 Then

            Dim pd As New System.Drawing.Printing.PrintDocument()
            prior = True
            pd.PrinterSettings.PrinterName = TaxMenu.printerName
            ' Only the left margin takes the user's horizontal print adjustment.
            pd.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(
            0 + TaxMenu.printAdjX, 25, 50, 25)
            pd.DocumentName = "Interim Receipts"
            printObj = New PrintObject(printToFile, printToFileName)
            ' BeginPrint resets the paging state and PrintPage renders each page; both handlers
            ' depend on dt having been filled just above.
            AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintCashReceipts
            AddHandler printObj.PrintPage, AddressOf pd_PrintCashReceipts

            ' The zoom is passed in and read back so that a zoom chosen in preview is kept for the
            ' next print.
            printObj.zoom = TaxMenu.printZoom

            printObj.Print(pd, TaxMenu.printPreview, Me)
            TaxMenu.printZoom = printObj.zoom
            pd.Dispose()
            ' No "Done." message is shown for an on-screen preview, unless output went to a file.
            If Not TaxMenu.printPreview Or printToFile Then
                MsgBox("Done.")
            End If
        Else
            MsgBox("There are no matching records to print.")
        End If

    End Sub

    Private Sub cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints a line of equals signs after placing the cursor with setCursor(2, -1); used between
    ''' sections of the totals block.
    ''' </summary>
    Private Sub horizontalBreak()
        printObj.setCursor(2, -1)
        printObj.printTextLine("=============================================================")
    End Sub

    ''' <summary>
    ''' Zeroes every accumulator, the bill count and both incomplete flags. It runs at the start of
    ''' a print and after each totals block, so each year section in year order is totalled on its
    ''' own.
    ''' </summary>
    Private Sub clearTotals()
        Dim i As Integer = 0

        For i = 0 To 7
            twpFace(i) = 0
            twpDisc(i) = 0
            twpPena(i) = 0
        Next i

        For i = 0 To 2
            twpFixedFace(i) = 0
            twpFixedDisc(i) = 0
            twpFixedPena(i) = 0
        Next i

        For i = 0 To 3
            schFace(i) = 0
            schDisc(i) = 0
            schPena(i) = 0
        Next i
        totBills = 0
        incompleteTotals = False
        incompleteHasMore = False
    End Sub

    ''' <summary>
    ''' Runs before the first page of every print or preview pass, so a second pass starts again
    ''' from row 0 with empty totals.
    ''' </summary>
    Private Sub pd_BeginPrintCashReceipts(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintEventArgs)
        printObj.pageNo = 1
        rowIdx = 0
        clearTotals()
        curYear = -1
    End Sub

    ''' <summary>
    ''' Turns Nothing or DBNull into 0; it is used for the third fixed-charge columns, which may be
    ''' null, where plain CDec would throw.
    ''' </summary>
    Private Function GetRowVal(ByVal o As Object) As Decimal
        Dim val As Decimal = 0
        If o IsNot Nothing AndAlso o IsNot DBNull.Value Then
            val = CDec(o)
        End If
        Return val
    End Function

    ''' <summary>
    ''' Renders one page: the header, then detail rows until the page is nearly full or the year
    ''' changes, then the totals if the section has ended. It sets ev.HasMorePages to ask for
    ''' another call.
    ''' </summary>
    Private Sub pd_PrintCashReceipts(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fullCountyNo As String = TaxMenu.taxDates.CountyNo.Substring(0, 2) + "-" + TaxMenu.taxDates.CountyNo.Substring(2)
        Dim totalsToPrint As Boolean = False

        Dim face As Decimal
        Dim discount As Decimal
        Dim penalties As Decimal
        Dim totalPaid As Decimal

        Dim ppStr As String
        Dim pp As Integer

        Dim prt As String = ""
        Dim more As Boolean = False

        ' Looks up per-bill amount records; when one exists, its values take the place of the
        ' row's own discount and penalty columns.
        Dim ta As New dbo.TaxInterimAmount(TaxMenu.conn)
        printObj.newPage(ev.Graphics, ev.MarginBounds)

        Dim regularFont As Font = TaxMenu.getRegularFont(10)
        Dim boldFont As Font = TaxMenu.getBoldFont(10)
        Dim printFont As Font = TaxMenu.getRegularFont(7.2F)
        printObj.printFont = printFont

        printObj.printTextCenteredLine(TaxMenu.taxDates.TwpName)

        printObj.printText("DATE: " + Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        ' The header label falls back to "BY YEAR/BILL #" when neither totals only, parcel order
        ' nor bill order is selected.
        If totalsOnly.Checked Then
            prt = "TOTALS ONLY"
        ElseIf orderParcel.Checked Then
            prt = "BY PARCEL #"
        ElseIf orderBill.Checked Then
            prt = "BY BILL #"
        Else
            prt = "BY YEAR/BILL #"
        End If
        printObj.printTextCenteredLine("INTERIM CASH RECEIPTS - " + prt)
        printObj.printTextCentered("---------------------")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " + CStr(printObj.pageNo))
        printObj.printTextLine("")
        printObj.printTextLine("")

        ' In totals-only mode the column headings are left out, because no detail lines follow.
        If Not totalsOnly.Checked Then
            printObj.printTextLine(" BILL #  TYPE       NAME                        PARCEL #      FACE       DISCOUNT     PENALTY     TOT. PAID  CK.#  DATE PAID")
            printObj.printTextLine(" ------  ----       ----                        --------      ----       --------     -------     ---------  ----  ---------")
        End If

        ' On a page for deferred totals no rows are read, so rowIdx stays put until the totals are
        ' printed.
        If Not incompleteTotals Then
            While rowIdx < dt.Rows.Count
                ' Stops before the page fills. The row at rowIdx is not consumed and is handled
                ' first on the next page.
                If printObj.atBottom(10) Then
                    Exit While
                End If

                Dim row As DataRow = dt.Rows(rowIdx)
                With row
                    ' Rows not marked "C" need the previous box checked, and "C" rows need the
                    ' current box checked. Skipped rows jump to NextRowIdx, so rowIdx still
                    ' advances.
                    If Not .Item("CurPrev").Equals("C") AndAlso Not cbPrev.Checked Then
                        GoTo NextRowIdx
                    End If

                    If .Item("CurPrev").Equals("C") AndAlso Not cbCurrent.Checked Then
                        GoTo NextRowIdx
                    End If

                    ' A blank PaidPeriod counts as period 1, so no discount or penalty is worked
                    ' out from the amount record for that row.
                    ppStr = .Item("PaidPeriod").ToString.Trim
                    If ppStr.Equals("") Then pp = 1 Else pp = CInt(ppStr)

                    ' In year order, a new Year ends the section. curYear is updated and the loop
                    ' exits without advancing rowIdx, so the next page starts with this row and
                    ' does not break again. more makes the totals print below.
                    If orderYear.Checked AndAlso curYear > 0 AndAlso CInt(.Item("Year")) <> curYear Then
                        curYear = CInt(.Item("Year"))
                        more = True
                        ev.HasMorePages = True
                        Exit While
                    End If

                    curYear = CInt(.Item("Year"))

                    ' A current-year T or S row switches the totals headings away from the
                    ' prior-year set.
                    If .Item("Type").Equals("T") AndAlso .Item("CurPrev").Equals("C") Then
                        prior = False
                    ElseIf .Item("Type").Equals("S") AndAlso .Item("CurPrev").Equals("C") Then
                        prior = False
                    End If
                    ' The per-row sums start at zero; if a credit or debit check excludes the row,
                    ' they stay zero and the row is not printed.
                    face = 0
                    discount = 0
                    penalties = 0

                    ' When an amount record exists, county amounts come from ta. Its CtyDiscount
                    ' and CtyPenalty hold the period amount due, not the difference. Face 100 with
                    ' CtyDiscount 98 gives discount 2; CtyPenalty 110 gives penalty 10. The fixed
                    ' charges' discount and penalty columns hold the amounts due the same way.
                    If ta.GetRecord(CInt(.Item("BillNo"))) Then
                        ' The sign of the first column picks credit or debit. With both boxes
                        ' unchecked, the row adds nothing.
                        If .Item("Type").Equals("T") Then
                            If (cbCredits.Checked AndAlso ta(0) < 0) OrElse
                            (cbDebits.Checked AndAlso ta(0) >= 0) Then
                                ' Period 2 adds the face minus the amount due; period 3 adds the
                                ' amount due minus the face. Period 1 adds face only.
                                For i As Integer = 0 To 7
                                    twpFace(i) += ta(i)
                                    face += ta(i)
                                    Select Case pp
                                        Case 2
                                            twpDisc(i) += ta(i) - ta.CtyDiscount(i)
                                            discount += ta(i) - ta.CtyDiscount(i)
                                        Case 3
                                            twpPena(i) += ta.CtyPenalty(i) - ta(i)
                                            penalties += ta.CtyPenalty(i) - ta(i)
                                    End Select
                                Next i

                                ' These indexes follow the fixed-charge slots: fire is 0, street
                                ' is 1, the third charge is 2.
                                twpFixedFace(1) += ta.StreetFace
                                twpFixedFace(0) += ta.FireFace
                                twpFixedFace(2) += ta.FixedFace3
                                face += ta.StreetFace
                                face += ta.FireFace
                                face += ta.FixedFace3
                                Select Case pp
                                    ' Example: StreetFace 50 with StreetDiscount 49 adds a
                                    ' discount of 1 to slot 1 and to the row.
                                    Case 2
                                        twpFixedDisc(1) += ta.StreetFace - ta.StreetDiscount
                                        twpFixedDisc(0) += ta.FireFace - ta.FireDiscount
                                        twpFixedDisc(2) += ta.FixedFace3 - ta.FixedDiscount3

                                        discount += ta.StreetFace - ta.StreetDiscount
                                        discount += ta.FireFace - ta.FireDiscount
                                        discount += ta.FixedFace3 - ta.FixedDiscount3
                                    Case 3
                                        twpFixedPena(1) += ta.StreetPenalty - ta.StreetFace
                                        twpFixedPena(0) += ta.FirePenalty - ta.FireFace
                                        twpFixedPena(2) += ta.FixedPenalty3 - ta.FixedFace3

                                        penalties += ta.StreetPenalty - ta.StreetFace
                                        penalties += ta.FirePenalty - ta.FireFace
                                        penalties += ta.FixedPenalty3 - ta.FixedFace3
                                End Select

                            End If
                        Else
                            ' School bills use the sign of SchFace(0) for the credit or debit
                            ' test.
                            If (cbCredits.Checked AndAlso ta.SchFace(0) < 0) OrElse
                            (cbDebits.Checked AndAlso ta.SchFace(0) >= 0) Then

                                ' The detail line's school amounts come from the row's SchFace,
                                ' SchDiscount and SchPenalty columns, while the summary arrays
                                ' below use the amount record's differences, so the two can
                                ' differ.
                                face += totalArray(row, "SchFace", 4)
                                Select Case pp
                                    Case 2
                                        discount += totalArray(row, "SchDiscount", 4)
                                    Case 3
                                        penalties += totalArray(row, "SchPenalty", 4)
                                End Select
                                For i As Integer = 0 To 3
                                    schFace(i) += ta.SchFace(i)
                                    Select Case pp
                                        Case 2
                                            schDisc(i) += ta.SchFace(i) - ta.SchDiscount(i)
                                        Case 3
                                            schPena(i) += ta.SchPenalty(i) - ta.SchFace(i)
                                    End Select
                                Next i
                            End If
                        End If
                    Else
                        ' With no amount record, the row's discount and penalty columns are taken
                        ' as the amounts themselves and added directly.
                        If .Item("Type").Equals("T") Then
                            ' CDec throws on DBNull, so CtyFace1, and the Cty, Street and Fire
                            ' columns read with CDec below, must be non-null. Only the third fixed
                            ' charge goes through GetRowVal.
                            If (cbCredits.Checked AndAlso CDec(.Item("CtyFace1")) < 0) OrElse
                            (cbDebits.Checked AndAlso CDec(.Item("CtyFace1")) >= 0) Then
                                ' totalArray sums CtyFace1 to CtyFace8 and counts any column it
                                ' cannot convert as zero.
                                face += totalArray(row, "CtyFace", 8)
                                discount += totalArray(row, "CtyDiscount", 8)
                                penalties += totalArray(row, "CtyPenalty", 8)

                                For i As Integer = 1 To 8
                                    twpFace(i - 1) += CDec(.Item("CtyFace" + CStr(i)))
                                    twpDisc(i - 1) += CDec(.Item("CtyDiscount" + CStr(i)))
                                    twpPena(i - 1) += CDec(.Item("CtyPenalty" + CStr(i)))
                                Next i

                                twpFixedFace(1) += CDec(.Item("StreetFace"))
                                twpFixedFace(0) += CDec(.Item("FireFace"))
                                twpFixedFace(2) += GetRowVal(.Item("FixedFace3"))

                                twpFixedDisc(1) += CDec(.Item("StreetDiscount"))
                                twpFixedDisc(0) += CDec(.Item("FireDiscount"))
                                twpFixedDisc(2) += GetRowVal(.Item("FixedDiscount3"))

                                twpFixedPena(1) += CDec(.Item("StreetPenalty"))
                                twpFixedPena(0) += CDec(.Item("FirePenalty"))
                                twpFixedPena(2) += GetRowVal(.Item("FixedPenalty3"))

                                face += CDec(.Item("StreetFace"))
                                discount += CDec(.Item("StreetDiscount"))
                                penalties += CDec(.Item("StreetPenalty"))

                                face += CDec(.Item("FireFace"))
                                discount += CDec(.Item("FireDiscount"))
                                penalties += CDec(.Item("FirePenalty"))

                                face += GetRowVal(.Item("FixedFace3"))
                                discount += GetRowVal(.Item("FixedDiscount3"))
                                penalties += GetRowVal(.Item("FixedPenalty3"))
                            End If
                        Else
                            If (cbCredits.Checked AndAlso CDec(.Item("SchFace1")) < 0) OrElse
                            (cbDebits.Checked AndAlso CDec(.Item("SchFace1")) >= 0) Then
                                face += totalArray(row, "SchFace", 4)
                                discount += totalArray(row, "SchDiscount", 4)
                                penalties += totalArray(row, "SchPenalty", 4)

                                For i As Integer = 1 To 4
                                    schFace(i - 1) += CDec(.Item("SchFace" + CStr(i)))
                                    schDisc(i - 1) += CDec(.Item("SchDiscount" + CStr(i)))
                                    schPena(i - 1) += CDec(.Item("SchPenalty" + CStr(i)))
                                Next i
                            End If
                        End If
                    End If
                    ' Example: face 100, discount 2 and penalties 0 give a total paid of 98.
                    totalPaid = face - discount + penalties

                    ' A row whose amounts are all zero is neither printed nor counted, even though
                    ' its columns may still have been added to the summary arrays.
                    If face <> 0 OrElse discount <> 0 OrElse penalties <> 0 Then

                        If Not totalsOnly.Checked Then
                            totalsToPrint = True
                            Dim sb As New StringBuilder

                            ' The bill number is the year padded to two digits followed by the
                            ' bill number padded to five: Year 7 and BillNo 123 print as 0700123.
                            sb.Append(Format(.Item("Year"), "00") + Format(.Item("BillNo"), "00000") + "    ")
                            sb.Append(.Item("Type").ToString + "  ")
                            sb.Append(printObj.formatLeftText(.Item("OwnerName").ToString, 30) + "   ")
                            sb.Append(printObj.formatLeftText(.Item("ParcelNo").ToString, 10) + " ")
                            sb.Append(printObj.formatNum(face, 10, True) + "   ")
                            sb.Append(printObj.formatNum(discount, 10, True) + "   ")
                            sb.Append(printObj.formatNum(penalties, 10, True) + "   ")
                            sb.Append(printObj.formatNum(totalPaid, 10, True) + "  ")
                            sb.Append(printObj.formatLeftText(.Item("CheckNo").ToString, 5) + " ")
                            sb.Append(Format(.Item("DatePaid"), "MM/dd/yy") + "  ")

                            printObj.printTextLine(sb.ToString)
                        End If
                        ' Bills are counted even in totals-only mode. The count line only prints
                        ' when detail lines were printed, because totalsToPrint stays False
                        ' otherwise.
                        totBills += 1
                    End If
                End With
' Every path through a row, skipped or printed, reaches here, so the loop always advances except
' on a year break or a full page.
NextRowIdx:
                rowIdx += 1
            End While
        End If

        printObj.printFont = regularFont
        ' Rows remain, there is no year break and totals are not pending, so the page just
        ' continues. Otherwise the section has ended and totals are due.
        If rowIdx < dt.Rows.Count AndAlso Not more AndAlso Not incompleteTotals Then
            ev.HasMorePages = True
        Else
            If totalsToPrint AndAlso Not incompleteTotals Then
                printObj.printTextLine("")
                printObj.printTextLine(" TOTAL NUMBER OF PARCELS LISTED   " + CStr(totBills))
                printObj.printTextLine("")
            End If
            ' When less than the room for the totals block remains, the totals move to a new page.
            ' The current HasMorePages, True after a year break, is saved, and another page is
            ' forced.
            If printObj.atBottom(35) Then
                incompleteTotals = True
                incompleteHasMore = ev.HasMorePages
                ev.HasMorePages = True
            Else
                ' Totals print after detail lines, after deferred totals, at a year break, or
                ' always in totals-only mode, where totalsToPrint never becomes True.
                If totalsToPrint OrElse incompleteTotals OrElse
                    more OrElse totalsOnly.Checked Then
                    ' On the deferred totals page, the saved flag decides whether the next year's
                    ' rows follow or the document ends.
                    If incompleteTotals Then
                        ev.HasMorePages = incompleteHasMore
                    End If
                    Call printTotals()
                    ' Clearing also resets incompleteTotals, so the next page reads rows again
                    ' with fresh totals.
                    clearTotals()
                End If
            End If
        End If
        printObj.pageNo += 1
    End Sub

    ''' <summary>
    ''' Prints the summary block in this order: county columns, with a subtotal only when there are
    ''' more than one; township columns and fixed charges with the TWP/BORO subtotal; the combined
    ''' subtotal; school columns; then the grand total. Headings come from twpHead, chosen by prior.
    ''' </summary>
    Private Sub printTotals()
        Dim numOfCounty As Integer = 0
        Dim totalFace As Decimal = 0
        Dim totalDisc As Decimal = 0
        Dim totalPenalty As Decimal = 0
        Dim grandTotal As Decimal = 0
        Dim totalPaid As Decimal

        Dim twpHead As dbo.TaxInterimHead

        If prior Then
            twpHead = TaxMenu.getPriorYearInterimHead()
        Else
            twpHead = TaxMenu.getFirstInterimHead()
        End If

        Dim faceLoop As Decimal = 0
        Dim discountLoop As Decimal = 0
        Dim penaltyLoop As Decimal = 0
        Dim totalLoop As Decimal = 0
        Dim i As Integer
        Dim sb As StringBuilder

        printObj.printTextLine("                                  FACE       DISCOUNT     PENALTY       TOTAL")
        printObj.printTextLine("                                  ----       --------     -------       -----")

        ' A blank heading means the column is not in use, so it is left out of both the lines and
        ' the totals.
        For i = 0 To 7
            If Not twpHead(i).Equals("") Then
                If twpHead.County(i).Equals("Y") Then
                    sb = New StringBuilder

                    sb.Append(printObj.formatLeftText(twpHead(i), 30))

                    sb.Append(printObj.formatNum(twpFace(i), 10, True) + "   ")
                    sb.Append(printObj.formatNum(twpDisc(i), 10, True) + "   ")
                    sb.Append(printObj.formatNum(twpPena(i), 10, True) + "   ")

                    totalPaid = twpFace(i) - twpDisc(i) + twpPena(i)

                    sb.Append(printObj.formatNum(totalPaid, 10, True))

                    printObj.printTextLine(sb.ToString)
                    totalFace += twpFace(i)
                    totalDisc += twpDisc(i)
                    totalPenalty += twpPena(i)
                    grandTotal += totalPaid

                    numOfCounty += 1
                End If
            End If
        Next i

        ' A single county column gets no county subtotal, because it would repeat that column's
        ' line.
        If numOfCounty > 1 Then
            horizontalBreak()
            sb = New StringBuilder
            sb.Append(printObj.formatLeftText("*** COUNTY", 30))
            sb.Append(printObj.formatNum(totalFace, 10, True) + "   ")
            sb.Append(printObj.formatNum(totalDisc, 10, True) + "   ")
            sb.Append(printObj.formatNum(totalPenalty, 10, True) + "   ")
            sb.Append(printObj.formatNum(grandTotal, 10, True))
            printObj.printTextLine(sb.ToString)
        End If
        horizontalBreak()

        ' Columns not marked as county add to both the TWP/BORO subtotal (the Loop variables) and
        ' the combined totals.
        For i = 0 To 7
            If Not twpHead(i).Equals("") Then
                If Not twpHead.County(i).Equals("Y") Then
                    sb = New StringBuilder

                    sb.Append(printObj.formatLeftText(twpHead(i), 30))

                    sb.Append(printObj.formatNum(twpFace(i), 10, True) + "   ")
                    sb.Append(printObj.formatNum(twpDisc(i), 10, True) + "   ")
                    sb.Append(printObj.formatNum(twpPena(i), 10, True) + "   ")

                    totalPaid = twpFace(i) - twpDisc(i) + twpPena(i)

                    sb.Append(printObj.formatNum(totalPaid, 10, True))

                    printObj.printTextLine(sb.ToString)
                    faceLoop += twpFace(i)
                    discountLoop += twpDisc(i)
                    penaltyLoop += twpPena(i)
                    totalLoop += totalPaid

                    totalFace += twpFace(i)
                    totalDisc += twpDisc(i)
                    totalPenalty += twpPena(i)
                    grandTotal += totalPaid
                End If
            End If
        Next i

        ' A blank fixed-charge label leaves that charge out entirely; the others join the TWP/BORO
        ' subtotal.
        For i = 0 To 2
            If Not TaxMenu.taxDates.Fix(i).Trim.Equals("") Then
                sb = New StringBuilder
                sb.Append(printObj.formatLeftText(TaxMenu.taxDates.Fix(i), 30))
                sb.Append(printObj.formatNum(twpFixedFace(i), 10, True) + "   ")
                sb.Append(printObj.formatNum(twpFixedDisc(i), 10, True) + "   ")
                sb.Append(printObj.formatNum(twpFixedPena(i), 10, True) + "   ")

                totalPaid = twpFixedFace(i) - twpFixedDisc(i) + twpFixedPena(i)

                sb.Append(printObj.formatNum(totalPaid, 10, True))

                printObj.printTextLine(sb.ToString)
                faceLoop += twpFixedFace(i)
                discountLoop += twpFixedDisc(i)
                penaltyLoop += twpFixedPena(i)
                totalLoop += totalPaid

                totalFace += twpFixedFace(i)
                totalDisc += twpFixedDisc(i)
                totalPenalty += twpFixedPena(i)
                grandTotal += totalPaid
            End If
        Next i

        horizontalBreak()

        sb = New StringBuilder
        sb.Append(printObj.formatLeftText("*** TWP/BORO", 30))
        sb.Append(printObj.formatNum(faceLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(discountLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(penaltyLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(totalLoop, 10, True))

        printObj.printTextLine(sb.ToString)
        horizontalBreak()
        sb = New StringBuilder
        sb.Append(printObj.formatLeftText("COUNTY/TWP/BORO TOTALS", 30))
        sb.Append(printObj.formatNum(totalFace, 10, True) + "   ")
        sb.Append(printObj.formatNum(totalDisc, 10, True) + "   ")
        sb.Append(printObj.formatNum(totalPenalty, 10, True) + "   ")
        sb.Append(printObj.formatNum(grandTotal, 10, True))

        printObj.printTextLine(sb.ToString)
        horizontalBreak()

        printObj.printTextLine("")
        horizontalBreak()

        ' The Loop accumulators are reused for the school section, so they must be zeroed after
        ' the TWP/BORO line has printed.
        faceLoop = 0
        discountLoop = 0
        penaltyLoop = 0
        totalLoop = 0
        For i = 0 To 3
            If Not twpHead.SchDesc(i).Equals("") Then
                sb = New StringBuilder
                sb.Append(printObj.formatLeftText(twpHead.SchDesc(i), 30))
                sb.Append(printObj.formatNum(schFace(i), 10, True) + "   ")
                sb.Append(printObj.formatNum(schDisc(i), 10, True) + "   ")
                sb.Append(printObj.formatNum(schPena(i), 10, True) + "   ")

                totalPaid = schFace(i) - schDisc(i) + schPena(i)

                sb.Append(printObj.formatNum(totalPaid, 10, True))

                printObj.printTextLine(sb.ToString)
                faceLoop += schFace(i)
                discountLoop += schDisc(i)
                penaltyLoop += schPena(i)
                totalLoop += totalPaid

            End If
        Next i
        horizontalBreak()

        sb = New StringBuilder
        sb.Append(printObj.formatLeftText("*** SCHOOL", 30))
        sb.Append(printObj.formatNum(faceLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(discountLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(penaltyLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(totalLoop, 10, True))

        printObj.printTextLine(sb.ToString)
        horizontalBreak()

        ' The grand total is the combined county/TWP/BORO totals plus the school subtotal, since
        ' school amounts were never added to totalFace and the others.
        sb = New StringBuilder
        sb.Append(printObj.formatLeftText("GRAND TOTAL", 30))
        sb.Append(printObj.formatNum(totalFace + faceLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(totalDisc + discountLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(totalPenalty + penaltyLoop, 10, True) + "   ")
        sb.Append(printObj.formatNum(grandTotal + totalLoop, 10, True))
        printObj.printTextLine(sb.ToString)
    End Sub
    ''' <summary>
    ''' Sums the columns colName1 through colName{arrayLength} of the row. Any value that CDec
    ''' cannot convert, such as DBNull, counts as zero. Example: SchFace1 10, SchFace2 null,
    ''' SchFace3 5 and SchFace4 0 give 15.
    ''' </summary>
    Private Function totalArray(ByVal row As DataRow, ByVal colName As String,
                                ByVal arrayLength As Integer) As Decimal
        Dim total As Decimal = 0

        For i As Integer = 1 To arrayLength
            Try
                total += CDec(row(colName + CStr(i)))
            Catch
            End Try
        Next

        Return total
    End Function
End Class
