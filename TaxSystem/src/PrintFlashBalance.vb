Imports System.Drawing.Printing

''' <summary>
''' A one-page balance of the year's collection as of a date, for the county/boro/twp tax and the
''' school tax: the face of the duplicate (TaxMenu.calcRates over every parcel), less exonerations
''' and the face collected (TaxDailyCash), gives the face still to collect; the discounts and
''' penalties on the collections give the amount collected. PrintMonthlyReport uses the same sums.
''' </summary>
Public Class PrintFlashBalance
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    ''' <summary>
    ''' Index 0 county/boro/twp, 1 school, as in calcRates.
    ''' </summary>
    Dim dupFace(1), exonerated(1), colFace(1), colDiscount(1), colPenalty(1) As Decimal

    Private Sub PrintFlashBalance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        asOfDate.Value = TaxMenu.taxDates.CashDate
    End Sub

    ''' <summary>
    ''' Adds the face of every parcel's bill to face, and the face of the bills exonerated from
    ''' fromDate to toDate to exonerated.
    ''' </summary>
    Friend Shared Sub duplicateFace(fromDate As Date, toDate As Date, face As Decimal(), exonerated As Decimal())
        Dim discount(1), bFace(1), penalty(1) As Decimal
        For Each tm As dbo.TaxMaster In New dbo.TaxMaster(TaxMenu.conn).GetRecords("ParcelNo is not null order by ParcelNo")
            TaxMenu.calcRates(tm, discount, bFace, penalty, Nothing)
            face(0) += bFace(0)
            face(1) += bFace(1)
            If tm.BoroExonerated AndAlso tm.BoroExonerationDate.Date >= fromDate.Date AndAlso tm.BoroExonerationDate.Date <= toDate.Date Then exonerated(0) += bFace(0)
            If tm.SchoolExonerated AndAlso tm.SchoolExonerationDate.Date >= fromDate.Date AndAlso tm.SchoolExonerationDate.Date <= toDate.Date Then exonerated(1) += bFace(1)
        Next
    End Sub

    ''' <summary>
    ''' Adds the payments dated fromDate to toDate (credits are negative rows): the face, the
    ''' discount allowed and the penalty of the millage lines, fixed charges and per capita.
    ''' </summary>
    Friend Shared Sub collections(fromDate As Date, toDate As Date, face As Decimal(), discount As Decimal(), penalty As Decimal())
        ' The end date runs to the last second of the day, so later payments that day count.
        Dim adp As New OleDb.OleDbDataAdapter("select Id from TaxDailyCash where DatePaid >= ? and DatePaid <= ?;", TaxMenu.conn)
        adp.SelectCommand.Parameters.Add("?", OleDb.OleDbType.Date).Value = fromDate.Date
        adp.SelectCommand.Parameters.Add("?", OleDb.OleDbType.Date).Value = toDate.Date.AddDays(1).AddSeconds(-1)
        Dim ids As New DataTable
        adp.Fill(ids)
        adp.Dispose()
        For Each row As DataRow In ids.Rows
            Dim dc As New dbo.TaxDailyCash(TaxMenu.conn, CInt(row("Id")))
            For i As Integer = 0 To 7
                face(0) += dc.CtyFace(i) : discount(0) += dc.CtyDiscount(i) : penalty(0) += dc.CtyPenalty(i)
            Next
            For i As Integer = 0 To 2
                face(0) += dc.FixedFace(i) : discount(0) += dc.FixedDiscount(i) : penalty(0) += dc.FixedPenalty(i)
            Next
            face(0) += dc.TwpPerCapFace : discount(0) += dc.TwpPerCapDiscount : penalty(0) += dc.TwpPerCapPenalty
            For i As Integer = 0 To 5
                face(1) += dc.SchFace(i) : discount(1) += dc.SchDiscount(i) : penalty(1) += dc.SchPenalty(i)
            Next
            face(1) += dc.SchPerCapFace : discount(1) += dc.SchPerCapDiscount : penalty(1) += dc.SchPerCapPenalty
        Next
    End Sub

    ''' <summary>
    ''' A report line: title, county/boro/twp, school and their total.
    ''' </summary>
    Friend Shared Function balanceLine(po As PrintObject, title As String, amounts As Decimal()) As String
        Return po.formatLeftText(title, 40) & po.formatNum(amounts(0), 13, True) & " " & po.formatNum(amounts(1), 13, True) & " " &
            po.formatNum(amounts(0) + amounts(1), 13, True)
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim selPrt As New SelectPrinter("FlashBalance.txt")
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        printReport(printToFile, printToFileName)
        If TaxMenu.printPreview = False Or printToFile = True Then MsgBox("Done.")
    End Sub

    Friend Sub printReport(toFile As Boolean, fileName As String)
        Cursor = Cursors.WaitCursor
        stat.Text = "Adding up the duplicate and the payments"
        Application.DoEvents()
        For i As Integer = 0 To 1
            dupFace(i) = 0 : exonerated(i) = 0 : colFace(i) = 0 : colDiscount(i) = 0 : colPenalty(i) = 0
        Next
        duplicateFace(TaxMenu.minDate, asOfDate.Value, dupFace, exonerated)
        collections(TaxMenu.minDate, asOfDate.Value, colFace, colDiscount, colPenalty)
        stat.Text = ""
        Cursor = Cursors.Default

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Flash Balance"

        printObj = New PrintObject(toFile, fileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintFlash
        AddHandler printObj.PrintPage, AddressOf pd_PrintFlash
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub pd_BeginPrintFlash(ByVal sender As Object, ByVal ev As PrintEventArgs)
        printObj.pageNo = 1
    End Sub

    Private Sub pd_PrintFlash(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim balance(1), collected(1) As Decimal
        For i As Integer = 0 To 1
            balance(i) = dupFace(i) - exonerated(i) - colFace(i)
            collected(i) = colFace(i) - colDiscount(i) + colPenalty(i)
        Next

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("AS OF: " & Format(asOfDate.Value, "MM/dd/yyyy"))
        printObj.printTextCentered("FLASH BALANCE")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("=============")
        printObj.printTextLine("")
        printObj.printTextLine(Space(40) & " CTY/BORO/TWP        SCHOOL         TOTAL")
        printObj.printFont = TaxMenu.getRegularFont(10)
        printObj.printTextLine("")
        printObj.printTextLine(balanceLine(printObj, "FACE OF DUPLICATE", dupFace))
        printObj.printTextLine(balanceLine(printObj, "LESS EXONERATIONS", exonerated))
        printObj.printTextLine(balanceLine(printObj, "LESS FACE COLLECTED", colFace))
        printObj.printTextLine(Space(40) & "------------- ------------- -------------")
        printObj.printTextLine(balanceLine(printObj, "BALANCE TO COLLECT AT FACE", balance))
        printObj.printTextLine("")
        printObj.printTextLine(balanceLine(printObj, "FACE COLLECTED", colFace))
        printObj.printTextLine(balanceLine(printObj, "LESS DISCOUNTS ALLOWED", colDiscount))
        printObj.printTextLine(balanceLine(printObj, "PLUS PENALTIES", colPenalty))
        printObj.printTextLine(Space(40) & "------------- ------------- -------------")
        printObj.printTextLine(balanceLine(printObj, "TOTAL COLLECTED", collected))
        ev.HasMorePages = False
        printObj.pageNo += 1
    End Sub

End Class
