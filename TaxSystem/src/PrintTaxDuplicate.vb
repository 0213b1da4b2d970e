Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text

''' <summary>
''' The tax duplicate: every parcel of TaxMaster in the range with its owner, location, assessment
''' and the discount, face and penalty amounts calcRates gives for the county/boro/twp or the school
''' part, then the totals for the whole duplicate and for each millage line.
''' </summary>
Public Class PrintTaxDuplicate
    ''' <summary>
    ''' Built in ok_Click; the print handlers write through it and keep the page number on it.
    ''' </summary>
    Private printObj As PrintObject
    Private printToFile As Boolean
    Private printToFileName As String
    ''' <summary>
    ''' Parcel numbers from ok_Click's range query, in ParcelNo order. rowIdx is the next one to
    ''' print and carries over between pages.
    ''' </summary>
    Private parcels As List(Of String)
    Private rowIdx As Integer
    ''' <summary>
    ''' Running totals over every parcel read. They are kept across pages, zeroed in
    ''' pd_BeginPrintDuplicate and printed once at the end.
    ''' </summary>
    Private totParcels As Integer
    Private totAssess, totDisc, totFace, totPena As Decimal
    ''' <summary>
    ''' Totals per millage line: county/boro/twp 0-7, fixed charges 8-10, per capita 11; school uses
    ''' 0-3 and 11.
    ''' </summary>
    Private lineDisc(11), lineFace(11), linePena(11) As Decimal

    Private Sub PrintTaxDuplicate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' Both bounds are inclusive and compared as text, so each end is joined with dashes to
        ' match the stored number. A from-value above the to-value gives no rows and no printer
        ' dialog.
        Dim adp As New OleDbDataAdapter("select ParcelNo from TaxMaster where ParcelNo>=? and ParcelNo<=? order by ParcelNo;", TaxMenu.conn)
        adp.SelectCommand.Parameters.AddWithValue("?", p3.Text & "-" & p4.Text & "-" & p5.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", pt3.Text & "-" & pt4.Text & "-" & pt5.Text)
        Dim dt As New DataTable
        adp.Fill(dt)
        adp.Dispose()
        parcels = New List(Of String)
        For Each r As DataRow In dt.Rows
            parcels.Add(r("ParcelNo").ToString)
        Next
        If parcels.Count = 0 Then
            MsgBox("No parcels were in range.")
            Return
        End If

        Dim selPrinter As New SelectPrinter("TaxDuplicate.txt")
        selPrinter.ShowDialog(Me)
        If Not selPrinter.okClicked Then
            selPrinter.Dispose()
            Return
        End If
        printToFile = selPrinter.printToFile.Checked
        printToFileName = selPrinter.printToFileName.Text
        selPrinter.Dispose()

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        ' Margins are in hundredths of an inch: the left is shifted by printAdjX, the right and
        ' bottom are a quarter inch and the top is half an inch.
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        ' Besides leaving out the parcel rows, totalsOnly adds " (Totals)" to the job name.
        pd.DocumentName = "Tax Duplicate" & IIf(totalsOnly.Checked, " (Totals)", "").ToString()
        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintDuplicate
        AddHandler printObj.PrintPage, AddressOf pd_PrintDuplicate
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        ' The zoom picked in preview is kept for the next report.
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()

        ' A preview to screen ends without the message; a real print or a file shows it.
        If TaxMenu.printPreview = False Or printToFile Then
            MsgBox("Done.")
        End If
    End Sub

    Private Sub pd_BeginPrintDuplicate(sender As Object, ev As PrintEventArgs)
        ' Runs for each print pass, so a print after a preview starts again with zeroed totals.
        printObj.pageNo = 1
        rowIdx = 0
        totParcels = 0
        totAssess = 0 : totDisc = 0 : totFace = 0 : totPena = 0
        For i = 0 To 11
            lineDisc(i) = 0 : lineFace(i) = 0 : linePena(i) = 0
        Next
    End Sub

    Private Sub addLines(school As Boolean)
        If school Then
            For i = 0 To 3
                lineDisc(i) += TaxMenu.sDiscRate(i) : lineFace(i) += TaxMenu.sFaceRate(i) : linePena(i) += TaxMenu.sPenaRate(i)
            Next
            lineDisc(11) += TaxMenu.sDiscPerCapita : lineFace(11) += TaxMenu.sFacePerCapita : linePena(11) += TaxMenu.sPenaPerCapita
        Else
            For i = 0 To 7
                lineDisc(i) += TaxMenu.discRate(i) : lineFace(i) += TaxMenu.faceRate(i) : linePena(i) += TaxMenu.penaRate(i)
            Next
            For i = 0 To 2
                ' Fixed charge i goes to slot 8 + i, so fixed charge 1 lands in slot 9.
                lineDisc(8 + i) += TaxMenu.discFixed(i) : lineFace(8 + i) += TaxMenu.faceFixed(i) : linePena(8 + i) += TaxMenu.penaFixed(i)
            Next
            lineDisc(11) += TaxMenu.discPerCapita : lineFace(11) += TaxMenu.facePerCapita : linePena(11) += TaxMenu.penaPerCapita
        End If
    End Sub

    Private Function amounts(label As String, disc As Decimal, face As Decimal, pena As Decimal) As String
        ' The label is padded to 114 characters: the PARCEL, NAME, LOCATION and ASSESSMENT columns
        ' plus one gap (23 + 40 + 36 + 13 + 2). That puts the three amounts under DISCOUNT, FACE
        ' and PENALTY.
        Return printObj.formatLeftText(label, 114) & printObj.formatNum(disc, 13, True) & "  " &
               printObj.formatNum(face, 13, True) & "  " & printObj.formatNum(pena, 13, True)
    End Function

    Private Sub pd_PrintDuplicate(sender As Object, ev As PrintPageEventArgs)
        ' This local hides the checkbox of the same name, so Me.school is used to reach the
        ' control.
        Dim school As Boolean = Me.school.Checked
        Dim disc(1), face(1), pena(1) As Decimal
        Dim p As Integer = If(school, 1, 0)
        Dim line As StringBuilder

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        ' The heading repeats on every page, including a page that holds only the totals.
        printObj.printFont = TaxMenu.getBoldFont(6.0F)
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered(If(school, "SCHOOL", "COUNTY/BORO/TWP") & " TAX DUPLICATE")
        printObj.setCursor(7.0R, -1.0R)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("=============")
        printObj.printTextLine("")
        printObj.printTextLine(printObj.formatLeftText("PARCEL", 23) & printObj.formatLeftText("NAME & ADDRESS", 40) &
                               printObj.formatLeftText("LOCATION", 36) & "ASSESSMENT".PadLeft(13) & "  " & "DISCOUNT".PadLeft(13) & "  " &
                               "FACE".PadLeft(13) & "  " & "PENALTY".PadLeft(13))
        printObj.printFont = TaxMenu.getRegularFont(6.0F)

        While rowIdx < parcels.Count
            ' The loop stops before a parcel when atBottom(4) reports too little room for its two
            ' lines; that parcel then starts the next page.
            If printObj.atBottom(4) Then Exit While
            Dim tm As New dbo.TaxMaster(TaxMenu.conn, parcels(rowIdx))
            ' This is called before calcRates and before CountyNo is printed in the parcel column.
            TaxMenu.fillMasterCountyNo(tm)
            TaxMenu.calcRates(tm, disc, face, pena, Nothing)
            Dim assess As Decimal = If(school, tm.SchoolAssessment, tm.BoroAssessment(0))
            ' Totals and line sums grow even with totalsOnly checked, so the closing figures are
            ' the same either way. Only the two detail lines are skipped, and then every parcel is
            ' read on the first page.
            totParcels += 1
            totAssess += assess
            totDisc += disc(p) : totFace += face(p) : totPena += pena(p)
            addLines(school)
            If Not totalsOnly.Checked Then
                line = New StringBuilder
                line.Append(printObj.formatLeftText(tm.CountyNo & "-" & tm.ParcelNo, 23))
                line.Append(printObj.formatLeftText(tm(0), 40))
                line.Append(printObj.formatLeftText(tm.PropDesc(0), 36))
                line.Append(printObj.formatInt(assess, 13, True) & "  ")
                line.Append(printObj.formatNum(disc(p), 13, True) & "  ")
                line.Append(printObj.formatNum(face(p), 13, True) & "  ")
                line.Append(printObj.formatNum(pena(p), 13, True))
                printObj.printTextLine(line.ToString)
                printObj.printTextLine(printObj.formatLeftText("", 23) & printObj.formatLeftText(tm.Address(0), 40) & tm.PropDesc(1))
            End If
            rowIdx += 1
        End While

        If rowIdx < parcels.Count Then
            ' Parcels are left, so the next page resumes at rowIdx and the totals wait.
            ev.HasMorePages = True
        ElseIf printObj.atBottom(20) Then
            ' The totals take up to 20 lines; they go on a page of their own.
            ev.HasMorePages = True
        Else
            ' This may run on a later page than the last parcel, when the totals did not fit. The
            ' loop then reads nothing, so no parcel is added twice.
            Dim td As dbo.TaxDates = TaxMenu.taxDates
            printObj.printTextLine("")
            ' The label is padded to 99 characters so the total assessment lines up under
            ' ASSESSMENT.
            printObj.printTextLine(printObj.formatLeftText("TOTAL NUMBER OF PARCELS LISTED    " & totParcels, 99) &
                                   printObj.formatInt(totAssess, 13, True) & "  " & printObj.formatNum(totDisc, 13, True) & "  " &
                                   printObj.formatNum(totFace, 13, True) & "  " & printObj.formatNum(totPena, 13, True))
            printObj.printTextLine("")
            ' One total line per described millage line; a line without a description is only in
            ' the total above.
            If school Then
                For i = 0 To 3
                    If Not td.SchDesc(i).Trim.Equals("") Then printObj.printTextLine(amounts(td.SchDesc(i), lineDisc(i), lineFace(i), linePena(i)))
                Next
            Else
                For i = 0 To 7
                    ' td(i) serves as the label of county/boro/twp line i, as on the bills.
                    If Not td(i).Trim.Equals("") Then printObj.printTextLine(amounts(td(i), lineDisc(i), lineFace(i), linePena(i)))
                Next
                For i = 0 To 2
                    If Not td.Fix(i).Trim.Equals("") Then printObj.printTextLine(amounts(td.Fix(i), lineDisc(8 + i), lineFace(8 + i), linePena(8 + i)))
                Next
            End If
            ' Per capita has no description in TaxDates; its total shows whenever its face sum is
            ' not 0, for either part.
            If lineFace(11) <> 0 Then printObj.printTextLine(amounts("PER CAPITA", lineDisc(11), lineFace(11), linePena(11)))
        End If
        ' The page number grows on every page, the last one included.
        printObj.pageNo += 1
    End Sub
End Class
