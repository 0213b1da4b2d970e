Imports System.Drawing.Printing
Imports StringBuilder = System.Text.StringBuilder

''' <summary>
''' A form that picks a range of interim bills and prints either the register or the bills. ok_Click
''' reads the bill numbers into dt, and PrintObject then calls pd_BeginPrintBills once per pass and
''' pd_PrintRegister or pd_PrintBill once per page.
''' </summary>
Public Class PrintInterimBills
    ''' <summary>
    ''' A new PrintObject is made on each OK click, and the page handlers reach its cursor and page
    ''' number through this field.
    ''' </summary>
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    ''' <summary>
    ''' True prints the interim register, a listing of the bills in the range; False prints the
    ''' bills themselves, one to a page.
    ''' </summary>
    Private register As Boolean

    ''' <summary>
    ''' Holds only the BillNo column, filled by selectBills in ok_Click before printing starts; each
    ''' page loads its full bills from these numbers.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Holds the position in dt across PrintPage calls, so each page resumes where the last one
    ''' stopped.
    ''' </summary>
    Dim rowIdx As Integer
    ''' <summary>
    ''' These running register totals build up across pages and print only under the last row;
    ''' pd_BeginPrintBills clears them for each pass.
    ''' </summary>
    Dim totBills As Integer
    Dim totAssessment As Decimal
    Dim totFace As Decimal
    Dim totDiscount As Decimal
    Dim totPenalty As Decimal

    ''' <summary>
    ''' When billNo is Nothing, the range boxes keep whatever the designer gave them.
    ''' </summary>
    Public Sub New(ByVal register As Boolean, ByVal billNo As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.register = register
        If register Then Me.Text = "Print Interim Register"
        ' A bill number from InterimDataEdit prints that one bill.
        If billNo IsNot Nothing Then
            fromBill.Text = billNo
            toBill.Text = billNo
        End If
    End Sub

    Private Sub PrintInterimBills_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub

    ''' <summary>
    ''' The bill numbers from fromNo to toNo, in bill order. A blank "to" box means no upper
    ''' bound.
    ''' </summary>
    Public Shared Function selectBills(fromNo As String, toNo As String) As DataTable
        ' OleDb matches "?" parameters by position, not by name, so the first value added is the
        ' lower bound and the second is the upper bound.
        Dim da As New OleDb.OleDbDataAdapter("select BillNo from TaxInterim where BillNo >= ? and BillNo <= ? order by BillNo;", TaxMenu.conn)
        ' Val reads only the leading number, so a blank or non-numeric "from" box becomes 0 and
        ' the range starts at the lowest bill; for example, "120" to "" selects bills 120 through
        ' Integer.MaxValue.
        da.SelectCommand.Parameters.AddWithValue("?", CInt(Val(fromNo)))
        da.SelectCommand.Parameters.AddWithValue("?", If(toNo.Trim.Equals(""), Integer.MaxValue, CInt(Val(toNo))))
        Dim bills As New DataTable
        da.Fill(bills)
        da.Dispose()
        Return bills
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' The file name suggested in the printer dialog depends on which report this form prints.
        Dim selPrt As New SelectPrinter(IIf(register, "InterimRegister.txt", "InterimBills.txt").ToString)
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        ' The bills are selected only after a printer is chosen. An empty range shows a message
        ' and prints nothing.
        dt = selectBills(fromBill.Text, toBill.Text)
        If dt.Rows.Count = 0 Then
            MsgBox("There are no matching records to print.")
            Return
        End If

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        ' Margins are in hundredths of an inch: the left one is moved by the configured
        ' adjustment, with 0.25 in on the right and bottom and 0.5 in on the top.
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = IIf(register, "Interim Register", "Interim Bills").ToString

        ' The handlers are attached to the new PrintObject, which raises them for the preview, for
        ' a print made from the preview, or for the file.
        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintBills
        If register Then
            AddHandler printObj.PrintPage, AddressOf pd_PrintRegister
        Else
            AddHandler printObj.PrintPage, AddressOf pd_PrintBill
        End If
        printObj.zoom = TaxMenu.printZoom
        ' Returns only when the preview is closed, the print is sent or the file is written, so
        ' the zoom can be read back on the next line.
        printObj.Print(pd, TaxMenu.printPreview, Me)
        ' The zoom chosen in preview is kept for the next report.
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()

        ' The message shows after printing or writing to a file, not after an on-screen preview.
        If TaxMenu.printPreview = False Or printToFile = True Then MsgBox("Done.")
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets all running state, so a preview followed by a real print starts again from the
    ''' first bill.
    ''' </summary>
    Private Sub pd_BeginPrintBills(ByVal sender As Object, ByVal ev As PrintEventArgs)
        printObj.pageNo = 1
        rowIdx = 0
        totBills = 0
        totAssessment = 0
        totFace = 0
        totDiscount = 0
        totPenalty = 0
    End Sub

    Private Sub pd_PrintRegister(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim head As dbo.TaxInterimHead = TaxMenu.getFirstInterimHead()
        Dim disc, face, pen As Decimal

        ' newPage must run first: it gives PrintObject this page's Graphics and margins and puts
        ' the cursor at the top left.
        printObj.newPage(ev.Graphics, ev.MarginBounds)
        ' The font is set before the loop because atBottom measures lines in printFont's height.
        printObj.printFont = TaxMenu.getRegularFont(7.2F)

        printObj.printTextLine(head.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered("INTERIM REGISTER")
        ' printText leaves the cursor on the title line, so the page number goes to 7 inches on
        ' that same line.
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextLine("")
        printObj.printTextLine("T  BILL #  OWNER NAME                      PARCEL#       ASSESSMENT          FACE      DISCOUNT       PENALTY")
        printObj.printTextLine("-  ------  ----------                      -------       ----------          ----      --------       -------")

        Do While rowIdx < dt.Rows.Count
            ' The row is not consumed here, so it prints at the top of the next page.
            If printObj.atBottom(10) Then Exit Do
            Dim ti As New dbo.TaxInterim(TaxMenu.conn, CInt(dt.Rows(rowIdx).Item("BillNo")))
            ' disc, face and pen are read after this call as this bill's discount, face and
            ' penalty amounts.
            InterimMenu.calcRates(ti, disc, face, pen)

            Dim ln As New StringBuilder
            ' The bill number is the two-digit year followed by the five-digit bill number; for
            ' example, year 5 and bill 123 give "0500123".
            ln.Append(ti.Type & "  " & Format(ti.Year, "00") & Format(ti.BillNo, "00000") & " ")
            ln.Append(printObj.formatLeftText(ti.OwnerName, 30) & "  ")
            ln.Append(printObj.formatLeftText(ti.ParcelNo, 10) & " ")
            ln.Append(printObj.formatInt(ti.AssessmentDiff, 13, True) & " ")
            ln.Append(printObj.formatNum(face, 13, True) & " ")
            ln.Append(printObj.formatNum(disc, 13, True) & " ")
            ln.Append(printObj.formatNum(pen, 13, True))
            printObj.printTextLine(ln.ToString())

            totBills += 1
            totAssessment += ti.AssessmentDiff
            totFace += face
            totDiscount += disc
            totPenalty += pen
            ' rowIdx moves on only after the row is printed and totalled, so a page break never
            ' skips or double-counts a bill.
            rowIdx += 1
        Loop

        If rowIdx < dt.Rows.Count Then
            ev.HasMorePages = True
        Else
            printObj.printTextLine("")
            Dim ln As New StringBuilder
            ' The count label is padded to 56 characters so the totals follow it in the 13-wide
            ' amount columns.
            ln.Append(printObj.formatLeftText("INTERIMS LISTED  " & totBills, 56))
            ln.Append(printObj.formatInt(totAssessment, 13, True) & " ")
            ln.Append(printObj.formatNum(totFace, 13, True) & " ")
            ln.Append(printObj.formatNum(totDiscount, 13, True) & " ")
            ln.Append(printObj.formatNum(totPenalty, 13, True))
            printObj.printTextLine(ln.ToString())
        End If
        ' Counts every page, so a continued register shows 1, 2, 3 and so on.
        printObj.pageNo += 1
    End Sub

    ''' <summary>
    ''' One bill to a page: the heading kept in the interim header (CtyMessage for township bills,
    ''' SchMessage for school bills), the owner and parcel, the assessment change and a line per
    ''' tax from InterimMenu.calcRates, then the amount due in each period by the bill's dates.
    ''' </summary>
    Private Sub pd_PrintBill(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim head As dbo.TaxInterimHead = TaxMenu.getFirstInterimHead()
        Dim prior As dbo.TaxInterimHead = TaxMenu.getPriorYearInterimHead()
        ' dt always has at least one row here, because ok_Click does not print an empty selection.
        Dim ti As New dbo.TaxInterim(TaxMenu.conn, CInt(dt.Rows(rowIdx).Item("BillNo")))
        ' Only type "S" is a school bill; any other type prints as a county/twp/boro bill.
        Dim school As Boolean = ti.Type.Equals("S")
        Dim disc, face, pen As Decimal
        Dim i As Integer
        Dim taxYear As Integer

        ' This runs before the tax lines so the InterimMenu rate arrays read below are this
        ' bill's.
        InterimMenu.calcRates(ti, disc, face, pen)
        ' The tax year follows CurPrev as calcRates does: C the current year, P the previous
        ' year, X the prior-year header's previous year.
        Select Case ti.CurPrev
            Case "P"
                taxYear = If(school, head.SchPrevYear, head.PrevYear)
            Case "X"
                taxYear = If(school, prior.SchPrevYear, prior.PrevYear)
            Case Else
                taxYear = If(school, head.SchCurrentYear, head.CurYear)
        End Select

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(10)
        ' When the interim header has no name, the name from taxDates is used.
        printObj.printTextCenteredLine(IIf(head.TwpName.Equals(""), TaxMenu.taxDates.TwpName, head.TwpName).ToString)
        ' The message is split on line feeds and any trailing carriage return is trimmed, so CR LF
        ' text prints cleanly; blank lines are dropped.
        For Each hl As String In If(school, head.SchMessage, head.CtyMessage).Split(Chr(10))
            If Not hl.Trim.Equals("") Then printObj.printTextCenteredLine(hl.TrimEnd(Chr(13)))
        Next
        printObj.printTextCenteredLine(IIf(school, "SCHOOL", "COUNTY/TWP/BORO").ToString & " INTERIM TAX BILL " & taxYear)
        printObj.printTextLine("")

        printObj.printFont = TaxMenu.getRegularFont(10)
        ' Padding to 40 characters starts the date column at the same place on both header lines.
        printObj.printTextLine(printObj.formatLeftText("BILL #: " & Format(ti.Year, "00") & Format(ti.BillNo, "00000"), 40) &
            "BILL DATE: " & Format(ti.BillDate, "MM/dd/yyyy"))
        printObj.printTextLine(printObj.formatLeftText("PARCEL #: " & ti.ParcelNo, 40) &
            "EFFECTIVE: " & Format(ti.EffectiveDate, "MM/dd/yyyy") &
            IIf(ti.PartialYear, " TO " & Format(ti.EffectiveDateEnd, "MM/dd/yyyy"), "").ToString)
        printObj.printTextLine("")
        printObj.printTextLine(ti.OwnerName)
        For i = 0 To 4
            ' Blank lines are skipped, so the mailing block has no gaps.
            If Not ti(i).Trim.Equals("") Then printObj.printTextLine(ti(i))
        Next
        printObj.printTextLine("")
        For i = 0 To 3
            ' Lines after the first are indented by ten spaces, the width of "PROPERTY: ", so they
            ' line up under the first.
            If Not ti.PropDesc(i).Trim.Equals("") Then printObj.printTextLine(IIf(i = 0, "PROPERTY: ", "          ").ToString & ti.PropDesc(i))
        Next
        printObj.printTextLine("")
        printObj.printTextLine("OLD ASSESSMENT  " & printObj.formatInt(ti.OldAssessment, 13, True) &
            "     NEW ASSESSMENT  " & printObj.formatInt(ti.NewAssessment, 13, True))
        printObj.printTextLine("CHANGE          " & printObj.formatInt(ti.AssessmentDiff, 13, True) &
            "     HOMESTEAD       " & printObj.formatNum(ti.Homestead, 13, True))
        printObj.printTextLine("")

        printObj.printTextLine(printObj.formatLeftText("TAX", 30) & "     DISCOUNT          FACE       PENALTY")
        printObj.printTextLine(printObj.formatLeftText("---", 30) & "     --------          ----       -------")
        ' School bills have four tax slots (0 to 3) named from the header; other bills have eight
        ' (0 to 7) named by InterimMenu.intName.
        For i = 0 To If(school, 3, 7)
            Dim taxName As String = If(school, head.SchDesc(i), InterimMenu.intName(i))
            ' A slot prints when it has a name or a nonzero face amount, so an unnamed tax that
            ' carries an amount still appears.
            If Not taxName.Trim.Equals("") OrElse InterimMenu.faceRate(i) <> 0 Then
                printObj.printTextLine(printObj.formatLeftText(taxName, 30) &
                    printObj.formatNum(InterimMenu.discRate(i), 13, True) & " " &
                    printObj.formatNum(InterimMenu.faceRate(i), 13, True) & " " &
                    printObj.formatNum(InterimMenu.penaRate(i), 13, True))
            End If
        Next
        If Not school Then
            For i = 0 To 2
                ' The up to three fixed charges print only on non-school bills and only when their
                ' face amount is nonzero.
                If InterimMenu.fixedFace(i) <> 0 Then
                    printObj.printTextLine(printObj.formatLeftText(TaxMenu.taxDates.Fix(i), 30) &
                        printObj.formatNum(InterimMenu.fixedDisc(i), 13, True) & " " &
                        printObj.formatNum(InterimMenu.fixedFace(i), 13, True) & " " &
                        printObj.formatNum(InterimMenu.fixedPena(i), 13, True))
                End If
            Next
        End If
        printObj.printTextLine(printObj.formatLeftText("", 30) & "  -----------   -----------   -----------")
        printObj.printTextLine(printObj.formatLeftText("TOTAL", 30) &
            printObj.formatNum(disc, 13, True) & " " & printObj.formatNum(face, 13, True) & " " &
            printObj.formatNum(pen, 13, True))
        printObj.printTextLine("")
        printObj.printTextLine(printObj.formatLeftText("PAY ON OR BEFORE " & Format(ti.DiscountDate, "MM/dd/yyyy") & " (DISCOUNT)", 44) & printObj.formatNum(disc, 13, True))
        printObj.printTextLine(printObj.formatLeftText("PAY ON OR BEFORE " & Format(ti.FaceDate, "MM/dd/yyyy") & " (FACE)", 44) & printObj.formatNum(face, 13, True))
        ' Anything paid after the face date is due at the penalty amount.
        printObj.printTextLine(printObj.formatLeftText("PAY AFTER " & Format(ti.FaceDate, "MM/dd/yyyy") & " (PENALTY)", 44) & printObj.formatNum(pen, 13, True))

        rowIdx += 1
        ' Each bill takes exactly one page; the pass ends after the last row.
        ev.HasMorePages = rowIdx < dt.Rows.Count
        printObj.pageNo += 1
    End Sub

End Class
