' Lists per capita tax payments for a date range or a batch range, or writes them as a fixed-width
' cash file, for the per capita type chosen in PerCapitaMenu. The OK handler picks the report
' mode. printPayments then loads the joined cash and account rows into dt and hands them either to
' generateCashFile or to a PrintObject that raises the page events. Printing is paged: BeginPrint
' resets the row cursor and totals, and each PrintPage call resumes from rowIdx, so those fields
' carry state between pages. Totals are kept in two slots, index 0 for the "1" amount columns and
' index 1 for the "2" columns.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text

Public Class PrintPerCapPayments
    ''' <summary>
    ''' Setting SelectedIndex at the end raises SelectedIndexChanged, which runs enableFields and so
    ''' sets the initial enabled inputs and default dates.
    ''' </summary>
    Private Sub PrintPerCapPayments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MyBase.GradientColor1 = TaxMenu.formColor1
        MyBase.GradientColor2 = TaxMenu.formColor2

        listing.Items.Add("Select Payments By Date (Acct # Order)")
        listing.Items.Add("Select Payments By Batch #")
        listing.Items.Add("Generate Cash File")
        ' The school district option is offered only when the per capita type is "2", and it takes
        ' index 3.
        If PerCapitaMenu.PerCapitaType.Equals("2") Then
            listing.Items.Add("Create Cash File for School District")
        End If

        listing.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Enables the date or batch inputs to match the selected option and resets them, so switching
    ''' options always starts from empty batch numbers and a range from January 1 of the current
    ''' year to today. Options 0 and 2 filter by date, option 1 by batch, and any other option uses
    ''' neither.
    ''' </summary>
    Private Sub enableFields()
        Select Case listing.SelectedIndex
            Case 0
                dateRange.Enabled = True
                batchRange.Enabled = False
            Case 1
                dateRange.Enabled = False
                batchRange.Enabled = True
            Case 2
                dateRange.Enabled = True
                batchRange.Enabled = False
            Case Else
                dateRange.Enabled = False
                batchRange.Enabled = False
        End Select

        fromBatch.Text = ""
        tobatch.Text = ""
        fromDate.Value = New DateTime(Now.Year, 1, 1)
        toDate.Value = Now.Date
    End Sub

#Region "Print Payments Listing"
    Private Enum Print_Order
        Acct
        Batch
    End Enum
    ''' <summary>
    ''' Report settings shared between printPayments and the page handlers; they are set before
    ''' printing starts and read on every page.
    ''' </summary>
    Private printOrder As Print_Order
    Private printObj As PrintObject
    Private printToFile As Boolean
    Private printToFileName As String

    ''' <summary>
    ''' dt holds the query result; rowIdx is the next row to print and survives between PrintPage
    ''' calls.
    ''' </summary>
    Private dt As DataTable
    Private rowIdx As Integer
    ''' <summary>
    ''' curBatch is the batch number of the rows being listed, with "~~~" meaning no row has been
    ''' read since the totals were last cleared.
    ''' </summary>
    Private curBatch As String
    Private atBatchBreak As Boolean
    Private totAccts As Integer
    ''' <summary>
    ''' Slot 0 sums the FaceAmount1, DiscountAmount1 and PenaltyAmount1 columns, and slot 1 sums the
    ''' matching "2" columns.
    ''' </summary>
    Private totFace(1), totDisc(1), totPena(1) As Decimal

    Private Sub listing_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listing.SelectedIndexChanged
        enableFields()
    End Sub

    ''' <summary>
    ''' Option 2 writes a data file, so the printer dialog is skipped for it; a cancelled printer
    ''' dialog returns before anything is queried.
    ''' </summary>
    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim f As String

        If listing.SelectedIndex <> 2 Then
            Select Case listing.SelectedIndex
                Case 0, 1, 2
                    f = "PerCapPayments.txt"
                Case Else
                    Return
            End Select
            Dim selPrinter As New SelectPrinter(f)
            selPrinter.ShowDialog(Me)
            If selPrinter.okClicked = False Then
                selPrinter.Dispose()
                Return
            End If
            printToFile = selPrinter.printToFile.Checked
            printToFileName = selPrinter.printToFileName.Text
            selPrinter.Dispose()
        End If

        ' Only option 1 lists in batch order; options 0 and 2 both use the date filter with
        ' account order.
        Select Case listing.SelectedIndex
            Case 1
                printOrder = Print_Order.Batch
                printPayments()
            Case Else
                printOrder = Print_Order.Acct
                printPayments()
        End Select
        ' "Done." is shown only for direct printing or printing to a file, not after a preview;
        ' option 2 reports its own completion from generateCashFile.
        If listing.SelectedIndex <> 2 AndAlso (TaxMenu.printPreview = False Or printToFile) Then
            MsgBox("Done.")
        End If
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the query from the current print order and fills dt, then hands off either to the
    ''' cash file writer or to the print pipeline.
    ''' </summary>
    Private Sub printPayments()
        Dim sql, sqlW, sqlOrder As String
        Dim sqlParams As New List(Of String)

        sqlW = ""
        sqlOrder = ""

        Select Case printOrder
            Case Print_Order.Batch
                ' The batch bounds are passed as parameters taken straight from the text boxes,
                ' unlike the date bounds below.
                sqlW = "BatchNo>=? and BatchNo<=?"
                sqlParams.Add(fromBatch.Text)
                sqlParams.Add(tobatch.Text)
                sqlOrder = "BatchNo, Id"
            Case Else
                ' Dates are embedded as #yyyy-MM-dd# literals; the end bound is pushed to 23:59:59
                ' so payments stamped at any time on the last day still match.
                sqlW = "TaxPerCapitaCash.DatePaid>=#" & Format(fromDate.Value, "yyyy-MM-dd") & "# and TaxPerCapitaCash.DatePaid<=#" &
                            Format(toDate.Value, "yyyy-MM-dd") & " 23:59:59# "
                sqlOrder = "TaxPerCapitaCash.AccountNo"
        End Select

        ' The join matches on both AccountNo and Type, so a payment is paired only with the
        ' account record of the same per capita type.
        sql = "select * from TaxPerCapitaCash inner join TaxPerCapita on TaxPerCapita.AccountNo = TaxPerCapitaCash.AccountNo and TaxPerCapita.Type = TaxPerCapitaCash.Type where " &
                sqlW & " and TaxPerCapita.Type = ? order by " & sqlOrder & ";"
        ' OleDb binds ? placeholders by position, so the type must be added after the two batch
        ' values to line up with the last ? in the query.
        sqlParams.Add(PerCapitaMenu.PerCapitaType)

        Dim sqlAdapter As New OleDbDataAdapter(sql, TaxMenu.conn)
        For Each p As String In sqlParams
            sqlAdapter.SelectCommand.Parameters.AddWithValue("?", p)
        Next
        dt = New DataTable()
        sqlAdapter.Fill(dt)
        sqlAdapter.Dispose()

        ' An empty result stops here, so neither a cash file nor a blank report is produced.
        If dt.Rows.Count = 0 Then
            MsgBox("There are no matching records to print.")
            Return
        End If

        If listing.SelectedIndex = 2 Then
            generateCashFile(dt)
            Return
        End If

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName

        ' Only the left margin is adjustable, shifted by the printAdjX setting.
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)

        pd.DocumentName = "Daily Cash Receipts"

        ' The handlers are attached to printObj rather than pd, so they run through PrintObject
        ' whether the output goes to a printer, a preview or a file.
        printObj = New PrintObject(printToFile, printToFileName)

        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintDailyCashPayments
        AddHandler printObj.PrintPage, AddressOf pd_PrintDailyCashPayments

        ' The zoom is read back after printing so a change made in preview carries over to the
        ' next report.
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
    End Sub

    ''' <summary>
    ''' Writes one fixed-width line per payment with a nonzero net amount. Each line is 13 spaces,
    ''' the account number right-aligned in 6, 5 spaces, a code letter, 5 spaces and the net amount
    ''' in cents right-aligned in 9.
    ''' </summary>
    Private Sub generateCashFile(dt As DataTable)
        Dim dlg As New SaveFileDialog
        Dim saved As Boolean = False
        dlg.FileName = "pccash.dat"

        ' Nothing is written when the dialog is cancelled or returns an empty name; an existing
        ' file is overwritten, not appended to.
        If Not (dlg.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK OrElse dlg.FileName = "") Then
            Dim sw As System.IO.StreamWriter = Nothing

            Me.Cursor = Cursors.WaitCursor
            Try
                sw = New System.IO.StreamWriter(dlg.FileName, False)

                For Each row As DataRow In dt.Rows
                    Dim face, disc, pena As Decimal

                    face = 0
                    disc = 0
                    pena = 0

                    face = CDec(row("FaceAmount1")) + CDec(row("FaceAmount2"))
                    disc = CDec(row("DiscountAmount1")) + CDec(row("DiscountAmount2"))
                    pena = CDec(row("PenaltyAmount1")) + CDec(row("PenaltyAmount2"))

                    ' Example: face 50.00, discount 1.00 and penalty 0 give 49.00, which is
                    ' written as 4900.
                    Dim amtPaid As Decimal = face - disc + pena
                    If amtPaid = 0 Then     'If payment is zero, then do not print...
                        Continue For
                    End If

                    Dim r As New System.Text.StringBuilder

                    r.Append(Space(13))
                    r.Append(row("TaxPerCapitaCash.AccountNo").ToString.PadLeft(6))
                    r.Append(Space(5))
                    ' A discount takes priority over a penalty, and a line with neither is marked
                    ' F.
                    If disc <> 0 Then
                        r.Append("D")
                    Else
                        If pena <> 0 Then
                            r.Append("P")
                        Else
                            r.Append("F")
                        End If
                    End If
                    r.Append(Space(5))
                    ' Multiplying by 100 turns dollars into whole cents, and the format drops any
                    ' decimal places.
                    r.Append(Format(amtPaid * 100, "########0").PadLeft(9))

                    sw.WriteLine(r)
                Next

                sw.Flush()
                ' saved is set only after every row is written, so a failed write shows the error
                ' instead of "Done.".
                saved = True
            Catch ex As Exception
                MsgBox("Error saving file: " & ex.Message)
            Finally
                ' Closing in Finally releases the file even when a row conversion throws partway
                ' through.
                If sw IsNot Nothing Then
                    sw.Close()
                End If
            End Try
            Me.Cursor = Cursors.Default
        End If

        If saved Then
            MsgBox("Done.")
        End If
    End Sub
    ''' <summary>
    ''' Draws a rule line separating the per column totals from the grand total.
    ''' </summary>
    Private Sub horizontalBreak()
        printObj.setCursor(2, -1)
        printObj.printTextLine("=======================================================================")
    End Sub
    ''' <summary>
    ''' Resets both totals slots and the account count, and sets curBatch back to the sentinel so
    ''' the next row starts a new batch without triggering a break.
    ''' </summary>
    Private Sub clearTotals()
        Dim i As Integer

        For i = 0 To 1
            totFace(i) = 0
            totDisc(i) = 0
            totPena(i) = 0
        Next i
        totAccts = 0
        curBatch = "~~~"
    End Sub

    'routine to print the Daily Cash Payments (normal or listing)
    Private Sub pd_BeginPrintDailyCashPayments(sender As Object, ev As PrintEventArgs)
        ' Each print run restarts at page 1, the first row and empty totals.
        printObj.pageNo = 1
        atBatchBreak = False
        rowIdx = 0

        clearTotals()
    End Sub
    ''' <summary>
    ''' Prints one page: the heading, then rows from rowIdx until the page is nearly full, the data
    ''' runs out or, in batch order, the batch number changes. A page that cannot fit the totals
    ''' asks for another page, and the next call then lists no rows and prints only the totals.
    ''' </summary>
    Private Sub pd_PrintDailyCashPayments(sender As Object, ev As Printing.PrintPageEventArgs)
        Dim prFont, boldFont As Font
        Dim printedSomething As Boolean = False

        printObj.newPage(ev.Graphics, ev.MarginBounds)

        prFont = TaxMenu.getRegularFont(10)
        boldFont = TaxMenu.getBoldFont(10)

        ' The heading and detail lines use a small 7.2 font so the wide listing fits; the totals
        ' switch to prFont afterwards.
        printObj.printFont = TaxMenu.getRegularFont(7.2)
        printObj.printTextCenteredLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " &
                           Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCenteredLine("PER CAPITA CASH RECEIPTS")
        printObj.printTextCentered("------------------------")
        printObj.setCursor(7)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextLine("")

        Select Case printOrder
            Case Print_Order.Batch
                Dim batchNo As String

                batchNo = ""

                ' In batch order the heading shows the batch of the next row to print, which after
                ' a break is the new batch.
                If rowIdx < dt.Rows.Count Then
                    batchNo = dt.Rows(rowIdx).Item("BatchNo").ToString
                End If
                printObj.printTextCenteredLine("BY BATCH (" & batchNo & ")")
            Case Else
                printObj.printTextCenteredLine("DATES: " &
                                               Format(fromDate.Value, "MM/dd/yy") & " TO " &
                                               Format(toDate.Value, "MM/dd/yy"))
        End Select
        printObj.printTextLine("")

        Dim face, disc, pena As Decimal
        Dim amtPaid As Decimal
        Dim s As StringBuilder
        Dim type As String

        ' With totals only checked, rows are still read and summed, but no column headings or
        ' detail lines are printed.
        If totalsOnly.Checked = False Then
            printObj.printTextLine("    ACCT #          NAME                        DATE PAID      FACE       DISCOUNT     PENALTY     TOT. PAID  CK.#   T  Batch  Bill")
            printObj.printTextLine("    ------          ----                        ---------      ----       --------     -------     ---------  ----   -  -----  ----")
        End If

        While rowIdx < dt.Rows.Count And atBatchBreak = False
            ' Stops when atBottom(8) reports the page nearly full; rowIdx is not advanced, so the
            ' next page starts with this row.
            If printObj.atBottom(8) Then
                Exit While
            End If

            Dim dr As DataRow
            dr = dt.Rows(rowIdx)

            If printOrder = Print_Order.Batch Then
                ' A batch change stops the loop without consuming the row, so the row is picked up
                ' again after the subtotals.
                If curBatch <> "~~~" AndAlso dr.Item("BatchNo").ToString <> curBatch Then
                    atBatchBreak = True
                    Exit While
                Else
                    curBatch = dr.Item("BatchNo").ToString
                End If
            End If

            'record at least one line showing Grand Totals
            printedSomething = True

            'load totals for this account
            face = CDec(dr.Item("FaceAmount1")) + CDec(dr.Item("FaceAmount2"))
            disc = CDec(dr.Item("DiscountAmount1")) + CDec(dr.Item("DiscountAmount2"))
            pena = CDec(dr.Item("PenaltyAmount1")) + CDec(dr.Item("PenaltyAmount2"))

            amtPaid = face - disc + pena

            'maintain totals
            totFace(0) += CDec(dr.Item("FaceAmount1"))
            totFace(1) += CDec(dr.Item("FaceAmount2"))

            totDisc(0) += CDec(dr.Item("DiscountAmount1"))
            totDisc(1) += CDec(dr.Item("DiscountAmount2"))

            totPena(0) += CDec(dr.Item("PenaltyAmount1"))
            totPena(1) += CDec(dr.Item("PenaltyAmount2"))

            'print accounts listing
            If totalsOnly.Checked = False Then
                s = New StringBuilder
                s.Append(printObj.formatInt(CInt(dr.Item("TaxPerCapitaCash.AccountNo")), 10) & "       ")
                s.Append(printObj.formatLeftText(dr.Item("Name").ToString, 30) & "  ")
                s.Append(Format(dr.Item("TaxPerCapitaCash.DatePaid"), "MM/dd/yy") & "  ")
                s.Append(printObj.formatNum(face, 10) & "   ")
                s.Append(printObj.formatNum(disc, 10) & "   ")
                s.Append(printObj.formatNum(pena, 10) & "   ")
                s.Append(printObj.formatNum(amtPaid, 10) & "  ")
                s.Append(printObj.formatLeftText(dr.Item("CheckNo").ToString, 5) & " ")
                type = " "
                If disc <> 0 Then
                    type = "D"
                Else
                    If pena <> 0 Then
                        type = "P"
                    End If
                End If
                ' Column T is the account type followed by D for a discount, P for a penalty or a
                ' blank.
                s.Append(" " & dr.Item("TaxPerCapita.Type").ToString & type & " ")
                s.Append(printObj.formatLeftText(dr.Item("BatchNo").ToString, 6) & " ")
                s.Append(dr.Item("BillNo"))
                printObj.printTextLine(s.ToString)
            End If

            ' A positive face counts an account, a negative face takes one off, and a zero face
            ' leaves the count alone; for example, payments of 10.00, 10.00 and -10.00 give a
            ' count of 1.
            If face > 0 Then totAccts += 1
            If face < 0 Then totAccts -= 1

            rowIdx += 1
        End While

        printObj.printFont = prFont
        ' Once all rows are read, the count is printed and then the grand totals, unless
        ' atBottom(10) reports too little room, in which case the next page prints them.
        If rowIdx >= dt.Rows.Count Then
            'record the grand total accts and print grand totals (if there is one)
            If printedSomething Then
                printObj.printTextLine("")
                printObj.printTextLine(" TOTAL NUMBER OF ACCOUNTS LISTED   " & totAccts)
                printObj.printTextLine("")
            End If

            'are we at the end of the page for the Grand Total
            If printObj.atBottom(10) Then
                ev.HasMorePages = True
            Else
                ' When the totals fit, HasMorePages stays false, which ends the job.
                printTotals()
            End If
        ElseIf printOrder = Print_Order.Batch And atBatchBreak Then
            'reached batch break for a batch listing, so print sub-totals and new page
            If printedSomething Then
                printObj.printTextLine("")
                printObj.printTextLine(" TOTAL NUMBER OF ACCOUNTS LISTED   " & totAccts)
                printObj.printTextLine("")
            End If

            'check if there is room on page for totals
            If printObj.atBottom(10) Then
                ev.HasMorePages = True
            Else
                ' Totals are cleared and the break flag dropped only after the subtotals fit, so a
                ' page without room carries them unchanged to the next page.
                printTotals()
                clearTotals()
                atBatchBreak = False
            End If

            ' A batch break always starts a new page, whether the totals fitted or not, because
            ' rows of the next batch or the postponed totals remain.
            ev.HasMorePages = True
        Else
            'not enough room to finish page
            ev.HasMorePages = True
        End If

        ' The counter is advanced on every page, including pages that hold only totals.
        printObj.pageNo += 1
    End Sub
    ''' <summary>
    ''' Prints one line per labelled column and a grand total across both slots, using whatever has
    ''' been accumulated since the last clearTotals.
    ''' </summary>
    Private Sub printTotals()
        Dim s As StringBuilder
        Dim schedDesc(1) As String
        Dim totAmt(1) As Decimal
        Dim ph As dbo.TaxPerCapitaHead

        ' Column labels come from the first head record: type "1" reads them through its default
        ' indexer, and other types read them through SchDesc.
        ph = TaxMenu.getFirstPerCapitaHead()

        printObj.printTextLine("                                    FACE          DISCOUNT        PENALTY          TOTAL")
        printObj.printTextLine("                                    ----          --------        -------          -----")

        totAmt(0) = 0
        totAmt(1) = 0
        If PerCapitaMenu.PerCapitaType.Equals("1") Then
            For j As Integer = 0 To 1
                ' A column with a blank label gets no line, but its amounts still go into the
                ' grand total.
                ' Net paid is face minus discount plus penalty, for example 100.00 - 2.00 + 0
                ' = 98.00.
                totAmt(j) += totFace(j) - totDisc(j) + totPena(j)
                If ph(j).Trim.Equals("") = False Then
                    s = New StringBuilder
                    s.Append(printObj.formatLeftText(ph(j), 30))
                    s.Append(printObj.formatNum(totFace(j), 13, True) & "   ")
                    s.Append(printObj.formatNum(totDisc(j), 13, True) & "   ")
                    s.Append(printObj.formatNum(totPena(j), 13, True) & "   ")
                    s.Append(printObj.formatNum(totAmt(j), 13, True))
                    printObj.printTextLine(s.ToString)
                End If
            Next
        Else
            For j As Integer = 0 To 1
                totAmt(j) += totFace(j) - totDisc(j) + totPena(j)
                If ph.SchDesc(j).Trim.Equals("") = False Then
                    s = New StringBuilder
                    s.Append(printObj.formatLeftText(ph.SchDesc(j), 30))
                    s.Append(printObj.formatNum(totFace(j), 13, True) & "   ")
                    s.Append(printObj.formatNum(totDisc(j), 13, True) & "   ")
                    s.Append(printObj.formatNum(totPena(j), 13, True) & "   ")
                    s.Append(printObj.formatNum(totAmt(j), 13, True))
                    printObj.printTextLine(s.ToString)
                End If
            Next
        End If
        horizontalBreak()

        s = New StringBuilder
        s.Append(printObj.formatLeftText("GRAND TOTAL", 30))
        s.Append(printObj.formatNum(totFace(0) + totFace(1), 13, True) & "   ")
        s.Append(printObj.formatNum(totDisc(0) + totDisc(1), 13, True) & "   ")
        s.Append(printObj.formatNum(totPena(0) + totPena(1), 13, True) & "   ")
        s.Append(printObj.formatNum(totAmt(0) + totAmt(1), 13, True))
        printObj.printTextLine(s.ToString)
    End Sub
#End Region
End Class
