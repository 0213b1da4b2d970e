Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text

''' <summary>
''' Prints the county/boro/twp or the school tax bills, one parcel to a page: the headings,
''' collector's address, hours and special messages from TaxBillHeadings, the owner and parcel
''' from TaxMaster, each millage line with its discount, face and penalty amount (calcRates) under
''' the due dates, and for school installment payers the coupons from TaxCoupons. New() bills a
''' parcel range; New(parcelNo), from ParcelDataEdit, bills that one parcel.
''' </summary>
Public Class PrintTaxBills
    ''' <summary>
    ''' Empty means the form bills the range typed in; a parcel number passed to New(parcelNo) makes
    ''' Load fill in and lock the range so it covers just that parcel.
    ''' </summary>
    Private oneParcel As String = ""

    ''' <summary>
    ''' Built in ok_Click and used by the print handlers, which write through it and keep the page
    ''' number on it.
    ''' </summary>
    Private printObj As PrintObject
    Private printToFile As Boolean
    Private printToFileName As String
    ''' <summary>
    ''' Parcel numbers in the range, in ParcelNo order. ok_Click fills it before the printer is
    ''' chosen, and parcelIdx walks it one bill at a time.
    ''' </summary>
    Private parcels As List(Of String)
    Private parcelIdx As Integer
    ''' <summary>
    ''' Lines of the bill being printed, or Nothing when the next page must start a new bill.
    ''' lineIdx is the next line to print, so a long bill picks up where it stopped on the following
    ''' page.
    ''' </summary>
    Private lines As List(Of String)
    Private lineIdx As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(parcelNo As String)
        InitializeComponent()
        oneParcel = parcelNo
    End Sub

    Private Sub PrintTaxBills_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' A single parcel fills both ends of the range and locks it, e.g. "12345-67-8".
        If Not oneParcel.Equals("") Then
            ' The number must be at least 9 characters or Substring throws. For example,
            ' "12345-67-8" gives "12345", "67" and "8", skipping the dashes at positions 5 and 8.
            p3.Text = oneParcel.Substring(0, 5)
            p4.Text = oneParcel.Substring(6, 2)
            p5.Text = oneParcel.Substring(9)
            pt3.Text = p3.Text
            pt4.Text = p4.Text
            pt5.Text = p5.Text
            ' With the range locked, ok_Click queries from and to the same number, so only that
            ' parcel is billed, if it is in TaxMaster.
            parcelRange.Enabled = False
        End If
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' Both bounds are inclusive and compared as text, so each end is joined with dashes to
        ' match the stored number. A from-value above the to-value returns no rows.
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
        ' This check comes before the printer dialog, so an empty range never opens it.
        If parcels.Count = 0 Then
            MsgBox("No parcels were in range.")
            Return
        End If

        Dim selPrinter As New SelectPrinter("TaxBills.txt")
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
        pd.DocumentName = "Tax Bills"
        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintBills
        AddHandler printObj.PrintPage, AddressOf pd_PrintBills
        printObj.zoom = TaxMenu.printZoom
        ' The two handlers are hooked to printObj before this call, because the preview or print
        ' raises BeginPrint and PrintPage through it.
        printObj.Print(pd, TaxMenu.printPreview, Me)
        ' This keeps the zoom the user chose in preview, so the next report opens with it.
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()

        ' A preview to screen ends without the message; a real print or a file shows it.
        If TaxMenu.printPreview = False Or printToFile Then
            MsgBox("Done.")
        End If
    End Sub

    ''' <summary>
    ''' Face and penalty of installment n (1-6), as EnterPaidTaxes takes them: the four face slots of
    ''' the coupon, plus the school per capita on the first, and the penalty as that face plus the
    ''' four penalty slots.
    ''' </summary>
    Friend Shared Sub couponAmounts(coup As dbo.TaxCoupons, n As Integer, ByRef face As Decimal, ByRef pena As Decimal)
        ' An n outside 1 to 6 matches no case, so both results stay 0.
        face = 0
        pena = 0
        For j = 0 To 3
            Select Case n
                Case 1 : face += coup.FaceAmount1_(j) : pena += coup.PenaltyAmount1_(j)
                Case 2 : face += coup.FaceAmount2_(j) : pena += coup.PenaltyAmount2_(j)
                Case 3 : face += coup.FaceAmount3_(j) : pena += coup.PenaltyAmount3_(j)
                Case 4 : face += coup.FaceAmount4_(j) : pena += coup.PenaltyAmount4_(j)
                Case 5 : face += coup.FaceAmount5_(j) : pena += coup.PenaltyAmount5_(j)
                Case 6 : face += coup.FaceAmount6_(j) : pena += coup.PenaltyAmount6_(j)
            End Select
        Next
        ' Example: face slots of 10, 20, 30 and 40 plus a per capita of 5 give installment 1 a
        ' face of 105. Penalty slots of 1 each then make its penalty 4 + 105 = 109. Later
        ' installments get no per capita.
        If n = 1 Then face += coup.SchPerCapFace
        ' The penalty slots hold only the amount above face, so the face, including any per
        ' capita, is added in last.
        pena += face
    End Sub

    ''' <summary>
    ''' The columns are 24, 10 and three of 13 characters, 73 in all. The date row and the dash row
    ''' in billText pad 34 characters so their 13-character pieces sit over the three amounts.
    ''' </summary>
    Private Function amountLine(po As PrintObject, label As String, mills As String, disc As Decimal, face As Decimal, pena As Decimal) As String
        Return po.formatLeftText(label, 24) & po.formatLeftText(mills, 10) &
               po.formatNum(disc, 13, True) & po.formatNum(face, 13, True) & po.formatNum(pena, 13, True)
    End Function

    ''' <summary>
    ''' The printed lines of one bill. Lines without a description are left off; their amounts are
    ''' still in the total, which is what calcRates gives for the part.
    ''' </summary>
    Friend Function billText(tm As dbo.TaxMaster, school As Boolean) As List(Of String)
        Dim b As New List(Of String)
        ' po only formats text here; nothing is printed through it.
        Dim po As New PrintObject(False, "")
        Dim td As dbo.TaxDates = TaxMenu.getTaxDates(tm.CountyNo)
        ' The key is "S" for school headings and "C" for county/boro/twp, the same key
        ' pd_PrintBills uses for the two title lines.
        Dim bh As New dbo.TaxBillHeadings(TaxMenu.conn, If(school, "S", "C"))
        Dim disc(1), face(1), pena(1) As Decimal
        ' This indexes calcRates' arrays: 0 is county/boro/twp and 1 is school.
        Dim p As Integer = If(school, 1, 0)

        ' This call must come before any amount line. The TaxMenu per-line figures below are read
        ' after it for this parcel, and its arrays give the TOTAL DUE.
        TaxMenu.calcRates(tm, disc, face, pena, Nothing)

        b.Add(If(school, "SCHOOL", "COUNTY / BORO / TWP") & " REAL ESTATE TAX NOTICE")
        b.Add("")
        b.Add(po.formatLeftText("MAKE CHECKS PAYABLE TO:", 40) & "HOURS:")
        For i = 0 To 4
            b.Add(po.formatLeftText(If(i < 4, bh.Address(i), ""), 40) & bh.Hours(i))
        Next
        b.Add("")
        b.Add(po.formatLeftText("PARCEL: " & td.CountyNo & "-" & tm.ParcelNo, 40) & "BILL NO: " & tm.BillNo)
        For i = 0 To 2
            ' The left column is tm(0) to tm(2) and the right column is the three property
            ' description lines, each row padded to 40.
            b.Add(po.formatLeftText(tm(i), 40) & tm.PropDesc(i))
        Next
        For i = 0 To 2
            ' Blank address lines and a blank zip are dropped so the mailing block has no gaps.
            If Not tm.Address(i).Equals("") Then b.Add(tm.Address(i))
        Next
        If Not tm.ZipCode.Equals("") Then b.Add(tm.ZipCode)
        ' School bills show SchoolAssessment; the others show only BoroAssessment(0).
        b.Add("ASSESSMENT: " & po.formatInt(If(school, tm.SchoolAssessment, tm.BoroAssessment(0)), 13, True).Trim)
        b.Add("")
        b.Add(po.formatLeftText("DESCRIPTION", 24) & po.formatLeftText("MILLS", 10) &
              "     DISCOUNT         FACE      PENALTY")
        ' Millages are kept as the rate per dollar times 10000, so a tenth of them is the mills.
        If school Then
            ' Each "  BY " plus an 8-character date makes 13 characters, so the three dates sit
            ' over the discount, face and penalty columns.
            b.Add(po.formatLeftText("", 34) & "  BY " & Format(td.SchDiscountDate, "MM/dd/yy") &
                  "  BY " & Format(td.SchFaceDate, "MM/dd/yy") & "  BY " & Format(td.SchPenaltyDate, "MM/dd/yy"))
            For i = 0 To 3
                If Not td.SchDesc(i).Trim.Equals("") Then
                    ' For example, a stored millage of 185 prints as "18.5000".
                    b.Add(amountLine(po, td.SchDesc(i), Format(td.SchMillage(i) / 10, "0.0000"), TaxMenu.sDiscRate(i), TaxMenu.sFaceRate(i), TaxMenu.sPenaRate(i)))
                End If
            Next
            If TaxMenu.sFacePerCapita <> 0 Then
                b.Add(amountLine(po, "PER CAPITA", "", TaxMenu.sDiscPerCapita, TaxMenu.sFacePerCapita, TaxMenu.sPenaPerCapita))
            End If
        Else
            b.Add(po.formatLeftText("", 34) & "  BY " & Format(td.ReDiscountDate, "MM/dd/yy") &
                  "  BY " & Format(td.ReFaceDate, "MM/dd/yy") & "  BY " & Format(td.RePenaltyDate, "MM/dd/yy"))
            For i = 0 To 7
                If Not td(i).Trim.Equals("") Then
                    ' There are eight county/boro/twp millage lines, and td(i) serves as the label
                    ' of line i.
                    b.Add(amountLine(po, td(i), Format(td.CtyMillage(i) / 10, "0.0000"), TaxMenu.discRate(i), TaxMenu.faceRate(i), TaxMenu.penaRate(i)))
                End If
            Next
            For i = 0 To 2
                If Not td.Fix(i).Trim.Equals("") Then
                    ' Fixed charges carry no millage, so the mills column is left blank.
                    b.Add(amountLine(po, td.Fix(i), "", TaxMenu.discFixed(i), TaxMenu.faceFixed(i), TaxMenu.penaFixed(i)))
                End If
            Next
            If TaxMenu.facePerCapita <> 0 Then
                b.Add(amountLine(po, "PER CAPITA", "", TaxMenu.discPerCapita, TaxMenu.facePerCapita, TaxMenu.penaPerCapita))
            End If
        End If
        b.Add(po.formatLeftText("", 34) & "  -----------  -----------  -----------")
        b.Add(amountLine(po, "TOTAL DUE", "", disc(p), face(p), pena(p)))
        b.Add("")

        ' Coupons are shown only on school bills of parcels marked "X" for installments, and only
        ' when the tax dates set a count above zero.
        If school AndAlso tm.PayInstallments.Equals("X") AndAlso td.NInstallments > 0 Then
            Dim coup As New dbo.TaxCoupons(TaxMenu.conn, tm.ParcelNo)
            ' A parcel without a TaxCoupons row gets no installment block.
            If coup.Valid Then
                b.Add("OR PAY IN INSTALLMENTS:")
                b.Add("  INSTALLMENT    DUE BY          AMOUNT      AFTER          AMOUNT")
                ' The count is capped at 6, the most couponAmounts handles. bh.DueDate and
                ' bh.AfterDate are read at n - 1.
                For n = 1 To Math.Min(td.NInstallments, 6)
                    Dim cFace, cPena As Decimal
                    couponAmounts(coup, n, cFace, cPena)
                    b.Add("  " & po.formatLeftText(CStr(n), 13) & Format(bh.DueDate(n - 1), "MM/dd/yy") & po.formatNum(cFace, 15, True) &
                          "      " & Format(bh.AfterDate(n - 1), "MM/dd/yy") & po.formatNum(cPena, 15, True))
                Next
                b.Add("")
            End If
        End If

        ' A paid parcel still gets its full bill; this line adds the date and amount paid below
        ' it.
        If school AndAlso tm.PaidSchool.Equals("X") Then
            b.Add("*** PAID " & Format(tm.DatePaidSchool, "MM/dd/yyyy") & "  AMOUNT " & po.formatNum(tm.TotPaidSchool, 13, True).Trim & " ***")
        ElseIf Not school AndAlso tm.PaidBoro.Equals("X") Then
            b.Add("*** PAID " & Format(tm.DatePaidBoro, "MM/dd/yyyy") & "  AMOUNT " & po.formatNum(tm.TotPaidBoro, 13, True).Trim & " ***")
        End If
        For i = 0 To 3
            ' There are up to four special messages, and empty ones are skipped.
            If Not bh.Special(i).Equals("") Then b.Add(bh.Special(i))
        Next
        Return b
    End Function

    Private Sub pd_BeginPrintBills(sender As Object, ev As PrintEventArgs)
        printObj.pageNo = 1
        parcelIdx = 0
        ' Nothing makes the first page build the first bill. Together with parcelIdx = 0, this
        ' restarts the run on each pass, so a print after a preview begins again.
        lines = Nothing
    End Sub

    Private Sub pd_PrintBills(sender As Object, ev As PrintPageEventArgs)
        printObj.newPage(ev.Graphics, ev.MarginBounds)

        If lines Is Nothing Then
            ' school.Checked is read as each bill is built.
            lines = billText(New dbo.TaxMaster(TaxMenu.conn, parcels(parcelIdx)), school.Checked)
            lineIdx = 0
        End If

        ' The two title lines are read and printed on every page, so a bill's continuation page
        ' repeats them.
        Dim bh As New dbo.TaxBillHeadings(TaxMenu.conn, If(school.Checked, "S", "C"))
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printTextCenteredLine(bh(0))
        printObj.printTextCenteredLine(bh(1))
        printObj.printTextLine("")
        printObj.printFont = TaxMenu.getRegularFont(10)

        ' A bill longer than a page goes on over the next one.
        While lineIdx < lines.Count
            ' The loop stops when atBottom(2) reports the page full; the line not printed becomes
            ' the first line of the next page.
            If printObj.atBottom(2) Then Exit While
            printObj.printTextLine(lines(lineIdx))
            lineIdx += 1
        End While
        ' Only a finished bill moves on to the next parcel; otherwise lines and lineIdx carry
        ' over.
        If lineIdx >= lines.Count Then
            lines = Nothing
            parcelIdx += 1
        End If
        ' Example with three parcels, the second running over a page: the second page ends with
        ' parcelIdx 1 and lines still set. A third page then finishes that bill and a fourth
        ' prints the last parcel.
        ev.HasMorePages = parcelIdx < parcels.Count
        printObj.pageNo += 1
    End Sub
End Class
