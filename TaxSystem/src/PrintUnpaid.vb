Imports System.Drawing.Printing

''' <summary>
''' Lists the parcels whose county/boro/twp or school tax is still unpaid, with the discount, face
''' and penalty amounts from TaxMenu.calcRates and their totals. PrintUnpaidLetters uses the same
''' selection for its letters.
''' </summary>
Public Class PrintUnpaid
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    Dim tmList As List(Of dbo.TaxMaster)
    ''' <summary>
    ''' Holds the position in tmList across PrintPage calls, so each page resumes where the last
    ''' one stopped.
    ''' </summary>
    Dim rowIdx As Integer
    Dim totParcels As Integer
    ''' <summary>
    ''' Index 0 county/boro/twp, 1 school, as in calcRates.
    ''' </summary>
    Dim totDiscount(1) As Decimal
    Dim totFace(1) As Decimal
    Dim totPenalty(1) As Decimal

    Private Sub PrintUnpaid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub

    ''' <summary>
    ''' Parcels with an unpaid, not exonerated county tax on a non-zero assessment or fixed charge,
    ''' or an unpaid, not exonerated, not exempt school tax (the selection LienFile uses), by parcel
    ''' or by owner name.
    ''' </summary>
    Friend Shared Function unpaidParcels(county As Boolean, school As Boolean, byName As Boolean) As List(Of dbo.TaxMaster)
        Dim selCounty As String = "(PaidBoro <> 'X' and (not BoroExonerated) and (BoroAssessment>0 or BoroAssessment2>0 or FixedBillAmount>0 or FixedBillAmount2>0 or FixedBillAmount3>0))"
        Dim selSchool As String = "(PaidSchool <> 'X' and (not SchoolExonerated) and ExemptSchool <> 'E')"
        Dim sel As String
        If county And school Then
            sel = selCounty & " or " & selSchool
        ElseIf county Then
            sel = selCounty
        Else
            sel = selSchool
        End If
        Return New dbo.TaxMaster(TaxMenu.conn).GetRecords("(" & sel & ") order by " & IIf(byName, "OwnerName1, ParcelNo", "ParcelNo").ToString)
    End Function

    ''' <summary>
    ''' Fills the amounts still owed on the parcel (index 0 county/boro/twp, 1 school): the calcRates
    ''' amounts for a district not paid, less what was already paid on the school tax; 0 for a
    ''' district paid or not asked for. True when something is owed.
    ''' </summary>
    Friend Shared Function unpaidAmounts(tm As dbo.TaxMaster, county As Boolean, school As Boolean, discount As Decimal(), face As Decimal(), penalty As Decimal()) As Boolean
        TaxMenu.calcRates(tm, discount, face, penalty, Nothing)
        If Not county OrElse tm.PaidBoro.Equals("X") Then
            discount(0) = 0 : face(0) = 0 : penalty(0) = 0
        End If
        If Not school OrElse tm.PaidSchool.Equals("X") Then
            discount(1) = 0 : face(1) = 0 : penalty(1) = 0
        Else
            ' Installments and partial payments add up in TotPaidSchool.
            discount(1) -= tm.TotPaidSchool
            face(1) -= tm.TotPaidSchool
            penalty(1) -= tm.TotPaidSchool
        End If
        Return face(0) > 0 OrElse face(1) > 0
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If Not cbt.Checked And Not school.Checked Then
            MsgBox("Please select County, School, or Both")
            Exit Sub
        End If
        Dim selPrt As New SelectPrinter("Unpaid.txt")
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        If printReport(printToFile, printToFileName) = 0 Then
            MsgBox("There are no matching records to print.")
        ElseIf TaxMenu.printPreview = False Or printToFile = True Then
            MsgBox("Done.")
        End If
    End Sub

    ''' <summary>
    ''' Selects the parcels and prints them; returns how many were selected.
    ''' </summary>
    Friend Function printReport(toFile As Boolean, fileName As String) As Integer
        tmList = unpaidParcels(cbt.Checked, school.Checked, orderName.Checked)
        If tmList.Count = 0 Then Return 0

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Unpaid Taxes Listing"

        printObj = New PrintObject(toFile, fileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintUnpaid
        AddHandler printObj.PrintPage, AddressOf pd_PrintUnpaid
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        ' The zoom chosen in preview is kept for the next report.
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
        Return tmList.Count
    End Function

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub pd_BeginPrintUnpaid(ByVal sender As Object, ByVal ev As PrintEventArgs)
        ' Resets all running state here, so a preview followed by a real print starts again from
        ' the first row.
        printObj.pageNo = 1
        rowIdx = 0
        totParcels = 0
        For i As Integer = 0 To 1
            totDiscount(i) = 0 : totFace(i) = 0 : totPenalty(i) = 0
        Next
    End Sub

    Private Function amountLine(title As String, discount As Decimal, face As Decimal, penalty As Decimal) As String
        Return printObj.formatLeftText(title, 50) & printObj.formatNum(discount, 13, True) & " " &
            printObj.formatNum(face, 13, True) & " " & printObj.formatNum(penalty, 13, True)
    End Function

    Private Sub pd_PrintUnpaid(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim discount(1), face(1), penalty(1) As Decimal

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(7.2F)
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered("UNPAID TAXES")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("============")
        printObj.printTextLine("")
        printObj.printTextLine("PARCEL#     OWNER NAME                       TAX       DISCOUNT          FACE       PENALTY")
        printObj.printTextLine("-------     ----------                       ---       --------          ----       -------")
        printObj.printFont = TaxMenu.getRegularFont(7.2F)

        Do While rowIdx < tmList.Count
            ' The row is not consumed here, so it prints at the top of the next page.
            If printObj.atBottom(8) Then Exit Do
            Dim tm As dbo.TaxMaster = tmList(rowIdx)
            rowIdx += 1
            stat.Text = tm.ParcelNo
            Application.DoEvents()
            If Not unpaidAmounts(tm, cbt.Checked, school.Checked, discount, face, penalty) Then Continue Do

            Dim first As Boolean = True
            For i As Integer = 0 To 1
                If face(i) <= 0 Then Continue For
                Dim lead As String = Space(45)
                If first Then lead = printObj.formatLeftText(tm.ParcelNo, 12) & printObj.formatLeftText(tm(0), 33)
                first = False
                printObj.printTextLine(amountLine(lead & IIf(i = 0, "CTY", "SCH").ToString, discount(i), face(i), penalty(i)))
                totDiscount(i) += discount(i)
                totFace(i) += face(i)
                totPenalty(i) += penalty(i)
            Next
            totParcels += 1
        Loop

        If rowIdx < tmList.Count Then
            ev.HasMorePages = True
        ElseIf printObj.atBottom(8) Then
            ' The totals need 8 lines; they go on a page of their own when they do not fit.
            ev.HasMorePages = True
        Else
            printObj.printTextLine(Space(50) & "------------- ------------- -------------")
            printObj.printTextLine(amountLine("COUNTY/BORO/TWP", totDiscount(0), totFace(0), totPenalty(0)))
            printObj.printTextLine(amountLine("SCHOOL", totDiscount(1), totFace(1), totPenalty(1)))
            printObj.printTextLine(amountLine("TOTAL", totDiscount(0) + totDiscount(1), totFace(0) + totFace(1), totPenalty(0) + totPenalty(1)))
            printObj.printTextLine("")
            printObj.printTextLine("UNPAID PARCELS LISTED  " & totParcels)
            ev.HasMorePages = False
        End If

        stat.Text = ""
        Application.DoEvents()
        printObj.pageNo += 1
    End Sub

End Class
