Imports System.Drawing.Printing

''' <summary>
''' The collector's report for one month, for the county/boro/twp tax and the school tax: the face
''' balance at the start of the month, less the month's exonerations and collections at face, gives
''' the balance at its end; the month's collections with their discounts and penalties give the
''' amount to remit. The sums are PrintFlashBalance's.
''' </summary>
Public Class PrintMonthlyReport
    ''' <summary>
    ''' Created anew on each printReport call.
    ''' </summary>
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    ''' <summary>
    ''' Index 0 county/boro/twp, 1 school, as in calcRates.
    ''' </summary>
    Dim dupFace(1), exoBefore(1), exoMonth(1), faceBefore(1), discBefore(1), penaBefore(1) As Decimal
    ''' <summary>
    ''' The month's collections at face, discount and penalty, for the same two indexes.
    ''' </summary>
    Dim colFace(1), colDiscount(1), colPenalty(1) As Decimal
    ''' <summary>
    ''' Set by printReport; pd_PrintMonthly uses firstDay for the month heading.
    ''' </summary>
    Dim firstDay, lastDay As Date

    Private Sub PrintMonthlyReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        ' The month defaults to the month of the cash date.
        reportMonth.Value = TaxMenu.taxDates.CashDate
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim selPrt As New SelectPrinter("MonthlyReport.txt")
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        ' printReport takes the file choice as arguments, so it can run without the printer
        ' dialog.
        printReport(printToFile, printToFileName)
        If TaxMenu.printPreview = False Or printToFile = True Then MsgBox("Done.")
    End Sub

    Friend Sub printReport(toFile As Boolean, fileName As String)
        firstDay = New Date(reportMonth.Value.Year, reportMonth.Value.Month, 1)
        ' Going forward one month and back one day gives the month's true last day, whether the
        ' month has 28, 29, 30 or 31 days.
        lastDay = firstDay.AddMonths(1).AddDays(-1)

        Cursor = Cursors.WaitCursor
        stat.Text = "Adding up the duplicate and the payments"
        ' DoEvents lets the status text and wait cursor appear before the long sums start.
        Application.DoEvents()
        For i As Integer = 0 To 1
            ' Every figure is zeroed before the sums are gathered, so a second run on the same
            ' form starts from nothing.
            dupFace(i) = 0 : exoBefore(i) = 0 : exoMonth(i) = 0 : faceBefore(i) = 0 : discBefore(i) = 0 : penaBefore(i) = 0
            colFace(i) = 0 : colDiscount(i) = 0 : colPenalty(i) = 0
        Next
        ' Everything before the month runs from minDate to the day before firstDay.
        PrintFlashBalance.duplicateFace(TaxMenu.minDate, firstDay.AddDays(-1), dupFace, exoBefore)
        ' For the month itself, only the exonerations are kept; the face total goes into a
        ' throwaway array.
        PrintFlashBalance.duplicateFace(firstDay, lastDay, New Decimal(1) {}, exoMonth)
        PrintFlashBalance.collections(TaxMenu.minDate, firstDay.AddDays(-1), faceBefore, discBefore, penaBefore)
        PrintFlashBalance.collections(firstDay, lastDay, colFace, colDiscount, colPenalty)
        stat.Text = ""
        Cursor = Cursors.Default

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Monthly Report"

        printObj = New PrintObject(toFile, fileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintMonthly
        AddHandler printObj.PrintPage, AddressOf pd_PrintMonthly
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub pd_BeginPrintMonthly(ByVal sender As Object, ByVal ev As PrintEventArgs)
        ' All sums are gathered before printing, so a preview followed by a print shows the same
        ' figures and only the page number needs resetting.
        printObj.pageNo = 1
    End Sub

    Private Sub pd_PrintMonthly(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim beginBal(1), endBal(1), remit(1) As Decimal
        For i As Integer = 0 To 1
            ' For example, a duplicate of 100,000, 2,000 exonerated before and 60,000 collected
            ' before gives 38,000; then 500 exonerated and 7,500 collected in the month leave
            ' 30,000.
            beginBal(i) = dupFace(i) - exoBefore(i) - faceBefore(i)
            endBal(i) = beginBal(i) - exoMonth(i) - colFace(i)
            ' Collections of 7,500 with 100 discount and 50 penalty give 7,450 to remit.
            remit(i) = colFace(i) - colDiscount(i) + colPenalty(i)
        Next

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("MONTH: " & Format(firstDay, "MMMM yyyy").ToUpper)
        printObj.printTextCentered("TAX COLLECTOR'S MONTHLY REPORT")
        ' This keeps the title line and moves to 7 inches for the page number.
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("==============================")
        printObj.printTextLine("")
        ' The column heads sit after 40 spaces, the same indent as the underline rows.
        printObj.printTextLine(Space(40) & " CTY/BORO/TWP        SCHOOL         TOTAL")
        printObj.printFont = TaxMenu.getRegularFont(10)
        printObj.printTextLine("")
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "BALANCE AT BEGINNING OF MONTH", beginBal))
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "LESS EXONERATIONS", exoMonth))
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "LESS COLLECTIONS AT FACE", colFace))
        printObj.printTextLine(Space(40) & "------------- ------------- -------------")
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "BALANCE AT END OF MONTH", endBal))
        printObj.printTextLine("")
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "COLLECTIONS AT FACE", colFace))
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "LESS DISCOUNTS", colDiscount))
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "PLUS PENALTIES", colPenalty))
        printObj.printTextLine(Space(40) & "------------- ------------- -------------")
        printObj.printTextLine(PrintFlashBalance.balanceLine(printObj, "TOTAL AMOUNT TO REMIT", remit))
        ' The report always fits on one page.
        ev.HasMorePages = False
        printObj.pageNo += 1
    End Sub

End Class
