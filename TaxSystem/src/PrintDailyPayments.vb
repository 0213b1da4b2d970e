Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text

''' <summary>
''' Lists the payments in TaxDailyCash by date or by batch, with totals for each millage line
''' (PrintPerCapPayments is the per capita copy of this form), and prints a tax certification for
''' the parcel in p3/p4/p5: its unpaid amounts for the cert date ranges, the requestor and dates
''' entered on CertInfo, recorded in TaxCerts. ParcelDataEdit opens it with autoCert set, which goes
''' straight to the certification.
''' </summary>
Public Class PrintDailyPayments
    Public autoCert As Boolean = False

    Private Sub PrintDailyPayments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MyBase.GradientColor1 = TaxMenu.formColor1
        MyBase.GradientColor2 = TaxMenu.formColor2

        ' The three entries must stay in this order, because ok_Click and enableFields test index
        ' 0 for the date listing, 1 for the batch listing and 2 for the certification.
        listing.Items.Add("Select Payments By Date (Parcel # Order)")
        listing.Items.Add("Select Payments By Batch #")
        listing.Items.Add("Print Tax Certification")

        ' Setting the index raises SelectedIndexChanged, which runs enableFields.
        listing.SelectedIndex = If(autoCert, 2, 0)
    End Sub

    ''' <summary>
    ''' Load has already selected index 2, so printCert finds the parcel fields enabled. The form
    ''' closes after printCert returns, whether the cert printed, was cancelled or the parcel number
    ''' was rejected.
    ''' </summary>
    Private Sub PrintDailyPayments_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If autoCert Then
            printCert()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only the range group for the chosen entry is enabled, and totals-only applies to both
    ''' payment listings but not to the cert. Each change also resets the batch bounds to empty and
    ''' the dates to January 1 of this year through today, so values typed for one choice do not
    ''' carry over to another.
    ''' </summary>
    Private Sub enableFields()
        dateRange.Enabled = listing.SelectedIndex = 0
        batchRange.Enabled = listing.SelectedIndex = 1
        parcelRange.Enabled = listing.SelectedIndex = 2
        totalsOnly.Enabled = listing.SelectedIndex <> 2

        fromBatch.Text = ""
        tobatch.Text = ""
        fromDate.Value = New DateTime(Now.Year, 1, 1)
        toDate.Value = Now.Date
    End Sub

#Region "Print Payments Listing"
    ''' <summary>
    ''' Print_Order selects both the query in selectPayments and whether pd_PrintDailyCashPayments
    ''' breaks on batch changes.
    ''' </summary>
    Private Enum Print_Order
        Parcel
        Batch
    End Enum
    Private printOrder As Print_Order
    Private printObj As PrintObject
    Private printToFile As Boolean
    Private printToFileName As String

    ''' <summary>
    ''' These fields carry state between PrintPage calls. rowIdx is the next row to print, so each
    ''' page resumes where the last one stopped. curBatch and atBatchBreak track the batch being
    ''' printed and whether the next row starts another one. totParcels is a net count of parcels.
    ''' </summary>
    Private dt As DataTable
    Private rowIdx As Integer
    Private curBatch As String
    Private atBatchBreak As Boolean
    Private totParcels As Integer
    ''' <summary>
    ''' One slot per column group of TaxDailyCash: 0-7 county/boro/twp millage lines, 8-10 fixed
    ''' charges, 11 twp per capita, 12-17 school millage lines, 18 school per capita.
    ''' </summary>
    Friend totFace(18), totDisc(18), totPena(18) As Decimal

    ''' <summary>
    ''' Each change of selection re-runs enableFields, including the one made in Load.
    ''' </summary>
    Private Sub listing_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listing.SelectedIndexChanged
        enableFields()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' The certification skips the printer dialog here because printCert asks for its own.
        If listing.SelectedIndex = 2 Then
            printCert()
            Return
        End If

        Dim selPrinter As New SelectPrinter("DailyPayments.txt")
        selPrinter.ShowDialog(Me)
        ' Cancelling the printer dialog prints nothing. The file flag and name are copied to
        ' fields before Dispose, because printPayments reads them from the fields.
        If selPrinter.okClicked = False Then
            selPrinter.Dispose()
            Return
        End If
        printToFile = selPrinter.printToFile.Checked
        printToFileName = selPrinter.printToFileName.Text
        selPrinter.Dispose()

        ' Any index reaching this line other than 1 is 0, so the listing uses date order.
        printOrder = If(listing.SelectedIndex = 1, Print_Order.Batch, Print_Order.Parcel)
        If Not printPayments() Then Return
        ' With preview on and no output file, no message is shown.
        If TaxMenu.printPreview = False Or printToFile Then
            MsgBox("Done.")
        End If
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The payments to list, with the owner's first name line from TaxMaster.
    ''' </summary>
    Friend Function selectPayments() As DataTable
        Dim sql As String
        Dim adp As OleDbDataAdapter
        ' The left join keeps payment rows whose parcel has no TaxMaster record. OwnerName1 is
        ' then DBNull and prints as an empty string through ToString.
        sql = "select TaxDailyCash.*, TaxMaster.OwnerName1 from TaxDailyCash left join TaxMaster on TaxMaster.ParcelNo = TaxDailyCash.ParcelNo where "
        If printOrder = Print_Order.Batch Then
            ' OleDb binds parameters by position, so the from/to order of the values must match
            ' the two placeholders. Ordering by batch and then Id keeps each batch's rows
            ' together, which the batch-break check depends on.
            adp = New OleDbDataAdapter(sql & "TaxDailyCash.BatchNo>=? and TaxDailyCash.BatchNo<=? order by TaxDailyCash.BatchNo, TaxDailyCash.Id;", TaxMenu.conn)
            adp.SelectCommand.Parameters.AddWithValue("?", fromBatch.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", tobatch.Text)
        Else
            ' The end date runs to the last second of the day, so later payments that day count.
            adp = New OleDbDataAdapter(sql & "TaxDailyCash.DatePaid>=? and TaxDailyCash.DatePaid<=? order by TaxDailyCash.ParcelNo, TaxDailyCash.Id;", TaxMenu.conn)
            ' For example, 3/1 to 3/5 binds 3/1 00:00:00 through 3/5 23:59:59.
            adp.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = fromDate.Value.Date
            adp.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = toDate.Value.Date.AddDays(1).AddSeconds(-1)
        End If
        Dim table As New DataTable()
        adp.Fill(table)
        adp.Dispose()
        Return table
    End Function

    ''' <summary>
    ''' Returns False only when no rows match, so ok_Click skips its message. Otherwise the handlers
    ''' below do the paging. The zoom is read back after Print so the next report opens at the zoom
    ''' last used.
    ''' </summary>
    Private Function printPayments() As Boolean
        dt = selectPayments()
        If dt.Rows.Count = 0 Then
            MsgBox("There are no matching records to print.")
            Return False
        End If

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Daily Cash Receipts"

        ' A new PrintObject is created on each run, so handlers from an earlier run are not
        ' attached to it.
        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintDailyCashPayments
        AddHandler printObj.PrintPage, AddressOf pd_PrintDailyCashPayments

        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
        Return True
    End Function

    Private Sub horizontalBreak()
        printObj.setCursor(2, -1)
        printObj.printTextLine("=======================================================================")
    End Sub

    ''' <summary>
    ''' Zeroes all 19 slots and the parcel count. Runs at the start of every print pass and after
    ''' each batch's totals, so batch totals cover only that batch.
    ''' </summary>
    Private Sub clearTotals()
        For i = 0 To 18
            totFace(i) = 0
            totDisc(i) = 0
            totPena(i) = 0
        Next
        totParcels = 0
        ' "~~~" marks that no batch has been seen yet, so the first row never triggers a break.
        curBatch = "~~~"
    End Sub

    ''' <summary>
    ''' Adds one cash row to the totals and returns its face, discount and penalty sums. True means the
    ''' row pays school tax (slots 12-18).
    ''' </summary>
    Friend Function addToTotals(dr As DataRow, ByRef face As Decimal, ByRef disc As Decimal, ByRef pena As Decimal) As Boolean
        ' Each entry is a prefix and suffix split on "|", and column names are built as prefix +
        ' Face/Discount/Penalty + suffix. For example, slot 9 is "Fixed|2", which reads
        ' FixedFace2, FixedDiscount2 and FixedPenalty2. Slot 11, "TwpPerCap|", splits into
        ' "TwpPerCap" and "", giving TwpPerCapFace.
        Dim cols(18) As String
        For i = 0 To 7
            cols(i) = "Cty|" & (i + 1)
        Next
        For i = 0 To 2
            cols(8 + i) = "Fixed|" & (i + 1)
        Next
        cols(11) = "TwpPerCap|"
        For i = 0 To 5
            cols(12 + i) = "Sch|" & (i + 1)
        Next
        cols(18) = "SchPerCap|"

        Dim school As Boolean = False
        ' The ByRef outputs are reset so they hold only this row's sums, while the arrays keep
        ' adding up across rows. CDec throws on a DBNull value, so each of the 57 columns read
        ' must hold a number.
        face = 0 : disc = 0 : pena = 0
        For i = 0 To 18
            Dim p() As String = cols(i).Split("|"c)
            Dim f As Decimal = CDec(dr(p(0) & "Face" & p(1)))
            Dim d As Decimal = CDec(dr(p(0) & "Discount" & p(1)))
            Dim n As Decimal = CDec(dr(p(0) & "Penalty" & p(1)))
            totFace(i) += f : totDisc(i) += d : totPena(i) += n
            face += f : disc += d : pena += n
            ' A row counts as school when any school slot has a nonzero amount, negatives from
            ' credits included. A row with county and school amounts together is marked school.
            If i >= 12 AndAlso (f <> 0 Or d <> 0 Or n <> 0) Then school = True
        Next
        Return school
    End Function

    Private Sub pd_BeginPrintDailyCashPayments(sender As Object, ev As PrintEventArgs)
        ' BeginPrint runs for each print pass, so printing after a preview starts again from the
        ' first row with zeroed totals.
        printObj.pageNo = 1
        atBatchBreak = False
        rowIdx = 0

        clearTotals()
    End Sub

    ''' <summary>
    ''' Prints the heading, then rows until the page bottom, a batch change or the end of the data,
    ''' and then decides whether the totals fit on this page.
    ''' </summary>
    Private Sub pd_PrintDailyCashPayments(sender As Object, ev As Printing.PrintPageEventArgs)
        Dim printedSomething As Boolean = False

        printObj.newPage(ev.Graphics, ev.MarginBounds)

        printObj.printFont = TaxMenu.getRegularFont(7.2)
        printObj.printTextCenteredLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCenteredLine("DAILY CASH RECEIPTS")
        printObj.printTextCentered("-------------------")
        printObj.setCursor(7)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextLine("")

        ' The heading shows the batch of the next row to print. On a page that holds only totals
        ' after the last row, batchNo stays empty.
        If printOrder = Print_Order.Batch Then
            Dim batchNo As String = ""
            If rowIdx < dt.Rows.Count Then
                batchNo = dt.Rows(rowIdx).Item("BatchNo").ToString
            End If
            printObj.printTextCenteredLine("BY BATCH (" & batchNo & ")")
        Else
            printObj.printTextCenteredLine("DATES: " & Format(fromDate.Value, "MM/dd/yy") & " TO " & Format(toDate.Value, "MM/dd/yy"))
        End If
        printObj.printTextLine("")

        Dim face, disc, pena As Decimal
        Dim s As StringBuilder

        If totalsOnly.Checked = False Then
            printObj.printTextLine("PARCEL #    NAME                            DATE PAID      FACE       DISCOUNT     PENALTY     TOT. PAID  CK.#   T  Batch  Bill")
            printObj.printTextLine("--------    ----                            ---------      ----       --------     -------     ---------  ----   -  -----  ----")
        End If

        While rowIdx < dt.Rows.Count And atBatchBreak = False
            ' The row that does not fit is left unconsumed, because rowIdx is not advanced, so it
            ' prints first on the next page.
            If printObj.atBottom(8) Then
                Exit While
            End If

            Dim dr As DataRow = dt.Rows(rowIdx)

            If printOrder = Print_Order.Batch Then
                ' On a batch change the row is not consumed: the loop stops, the finished batch's
                ' totals print, and clearTotals resets curBatch so the next page adopts the new
                ' batch. For batches A, A, B, rows 0-1 print, row 2 stops the loop, A's totals
                ' print, and B starts the next page.
                If curBatch <> "~~~" AndAlso dr.Item("BatchNo").ToString <> curBatch Then
                    atBatchBreak = True
                    Exit While
                Else
                    curBatch = dr.Item("BatchNo").ToString
                End If
            End If

            printedSomething = True
            ' The code is S or C, then D if there is a discount, P if there is a penalty and no
            ' discount, or a blank, followed by the Credit value. A school row with a discount
            ' gives "SD".
            Dim type As String = If(addToTotals(dr, face, disc, pena), "S", "C")

            If totalsOnly.Checked = False Then
                If disc <> 0 Then
                    type &= "D"
                ElseIf pena <> 0 Then
                    type &= "P"
                Else
                    type &= " "
                End If
                ' The fixed widths keep each field under its heading. The total paid is face minus
                ' discount plus penalty.
                s = New StringBuilder
                s.Append(printObj.formatLeftText(dr.Item("ParcelNo").ToString, 12))
                s.Append(printObj.formatLeftText(dr.Item("OwnerName1").ToString, 30) & "  ")
                s.Append(Format(dr.Item("DatePaid"), "MM/dd/yy") & "  ")
                s.Append(printObj.formatNum(face, 10) & "   ")
                s.Append(printObj.formatNum(disc, 10) & "   ")
                s.Append(printObj.formatNum(pena, 10) & "   ")
                s.Append(printObj.formatNum(face - disc + pena, 10) & "  ")
                s.Append(printObj.formatLeftText(dr.Item("CheckNo").ToString, 5) & " ")
                s.Append(" " & type & dr.Item("Credit").ToString & " ")
                s.Append(printObj.formatLeftText(dr.Item("BatchNo").ToString, 6) & " ")
                s.Append(dr.Item("BillNo").ToString)
                printObj.printTextLine(s.ToString)
            End If

            ' A payment counts a parcel and its credit takes it away again.
            If face > 0 Then totParcels += 1
            If face < 0 Then totParcels -= 1

            rowIdx += 1
        End While

        printObj.printFont = TaxMenu.getRegularFont(10)
        ' This branch runs only at the end of the data or at a batch break. Otherwise the page is
        ' full and another one is requested, with the totals still adding up.
        If rowIdx >= dt.Rows.Count OrElse (printOrder = Print_Order.Batch And atBatchBreak) Then
            ' On a page reached only because the totals did not fit, no rows print, so the parcel
            ' count is not repeated there.
            If printedSomething Then
                printObj.printTextLine("")
                printObj.printTextLine(" TOTAL NUMBER OF PARCELS LISTED   " & totParcels)
                printObj.printTextLine("")
            End If

            ' The totals take one line per millage line and charge, at most 26 with the headings.
            If printObj.atBottom(26) Then
                ev.HasMorePages = True
            Else
                printTotals()
                ' Rows remain here only at a batch break, since date order reaches this branch
                ' only after the last row.
                If rowIdx < dt.Rows.Count Then
                    clearTotals()
                    atBatchBreak = False
                    ' Each batch starts on a fresh page.
                    ev.HasMorePages = True
                End If
            End If
        Else
            ev.HasMorePages = True
        End If

        ' pageNo counts up each page and is reset to 1 by BeginPrint.
        printObj.pageNo += 1
    End Sub

    Private Sub printTotalLine(label As String, face As Decimal, disc As Decimal, pena As Decimal)
        Dim s As New StringBuilder
        s.Append(printObj.formatLeftText(label, 30))
        s.Append(printObj.formatNum(face, 13, True) & "   ")
        s.Append(printObj.formatNum(disc, 13, True) & "   ")
        s.Append(printObj.formatNum(pena, 13, True) & "   ")
        ' Net paid is face minus discount plus penalty, for example 100.00 - 2.00 + 0 = 98.00.
        s.Append(printObj.formatNum(face - disc + pena, 13, True))
        printObj.printTextLine(s.ToString)
    End Sub

    Private Sub printTotals()
        Dim td As dbo.TaxDates = TaxMenu.taxDates
        Dim labels(18) As String

        ' Slots 0-7 take their labels from the TaxDates default indexer, 8-10 from the
        ' fixed-charge names, and 12-15 from the school descriptions. Slots 16 and 17 stay blank,
        ' so their amounts count only in the grand total.
        For i = 0 To 7
            labels(i) = td(i)
        Next
        For i = 0 To 2
            labels(8 + i) = td.Fix(i)
        Next
        labels(11) = "PER CAPITA"
        For i = 0 To 3
            labels(12 + i) = td.SchDesc(i)
        Next
        labels(16) = ""
        labels(17) = ""
        labels(18) = "SCHOOL PER CAPITA"

        printObj.printTextLine("                                    FACE          DISCOUNT        PENALTY          TOTAL")
        printObj.printTextLine("                                    ----          --------        -------          -----")

        ' A line with a blank label, or a per capita line with nothing on it, is not printed, but
        ' its amounts still go into the grand total.
        Dim gFace, gDisc, gPena As Decimal
        For i = 0 To 18
            gFace += totFace(i) : gDisc += totDisc(i) : gPena += totPena(i)
            ' Trim makes a label of only spaces count as blank.
            If labels(i).Trim.Equals("") Then Continue For
            If (i = 11 Or i = 18) AndAlso totFace(i) = 0 AndAlso totDisc(i) = 0 AndAlso totPena(i) = 0 Then Continue For
            printTotalLine(labels(i), totFace(i), totDisc(i), totPena(i))
        Next
        horizontalBreak()
        printTotalLine("GRAND TOTAL", gFace, gDisc, gPena)
    End Sub
#End Region

#Region "Tax Certification"
    ''' <summary>
    ''' printCert sets these before printing, and pd_PrintCert reads them. certLines is built once,
    ''' so a preview followed by a print walks the same lines.
    ''' </summary>
    Private cert As dbo.TaxCerts
    Private certParcel As dbo.TaxMaster
    Private certLines As List(Of String)

    ''' <summary>
    ''' Asks CertInfo for the requestor and dates, records the certification in TaxCerts and
    ''' prints it.
    ''' </summary>
    Private Sub printCert()
        ' The parcel number joins three text boxes with hyphens: "12", "034" and "5" give
        ' "12-034-5". An invalid number stops before any dialog opens.
        Dim tm As New dbo.TaxMaster(TaxMenu.conn, p3.Text & "-" & p4.Text & "-" & p5.Text)
        If Not tm.Valid Then
            MsgBox("Invalid parcel no.")
            Return
        End If

        ' Cancelling CertInfo or the printer dialog returns before anything is saved, so an
        ' abandoned cert leaves no TaxCerts record.
        Dim info As New CertInfo
        If info.ShowDialog(Me) <> DialogResult.OK Then
            info.Dispose()
            Return
        End If
        Dim c As New dbo.TaxCerts(TaxMenu.conn)
        c.ParcelNo = tm.ParcelNo
        c.ReqDate = info.dtReq.Value.Date
        c.CertDate = info.dtCert.Value.Date
        c.ReqName = info.reqName.Text
        c.ReqCompany = info.reqCompany.Text
        c.ReqPhone = info.reqPhone.Text
        c.ReqEmail = info.reqEmail.Text
        c.CertFileNo = info.certFileNo.Text
        info.Dispose()

        Dim selPrinter As New SelectPrinter("TaxCert.txt")
        selPrinter.ShowDialog(Me)
        If selPrinter.okClicked = False Then
            selPrinter.Dispose()
            Return
        End If
        printToFile = selPrinter.printToFile.Checked
        printToFileName = selPrinter.printToFileName.Text
        selPrinter.Dispose()

        ' The cert is saved only when the database is writable; in read-only mode it prints
        ' without a record and CertNo is never assigned. Saving comes before certText so that the
        ' new number appears on the first line.
        If Not TaxMenu.readOnlyDatabase AndAlso Not recordCert(c, tm) Then
            MsgBox("Error saving the certification: " & c.LastError)
            Return
        End If
        certParcel = tm
        cert = c
        certLines = certText(c, tm)

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Tax Certification"
        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintCert
        AddHandler printObj.PrintPage, AddressOf pd_PrintCert
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
        If TaxMenu.printPreview = False Or printToFile Then
            MsgBox("Done.")
        End If
    End Sub

    ''' <summary>
    ''' Inserts the certification; its number is the new record's ID. The school text is kept
    ''' with it when the school taxes are left off the cert.
    ''' </summary>
    Friend Function recordCert(c As dbo.TaxCerts, tm As dbo.TaxMaster) As Boolean
        ' Equals is case-sensitive, so only "Y" stores the school text.
        If TaxMenu.getTaxDates().OmitCertSchoolTaxes.Equals("Y") Then
            c.CertSchoolText = TaxMenu.getFirstTaxCollectorInfo().CertSchoolText
        End If
        ' The ID exists only after Insert, so the number takes a second write. For example, ID 57
        ' becomes CertNo "57", saved by Update. A failed Insert returns False without calling
        ' Update.
        If Not c.Insert() Then Return False
        c.CertNo = CStr(c.ID)
        Return c.Update()
    End Function

    ''' <summary>
    ''' The amounts still owed for one part: the three period amounts less what was already paid on
    ''' it, or the payment when the part is paid.
    ''' </summary>
    Private Sub certPart(lines As List(Of String), title As String, paid As Boolean, datePaid As Date, totPaid As Decimal,
                         disc As Decimal, face As Decimal, pena As Decimal, discRange As String, faceRange As String, penaRange As String)
        ' po is used only for formatting. When the part is unpaid, each of the three amounts is
        ' reduced by totPaid: discount 98, face 100 and penalty 110 with 20 paid give 78, 80 and
        ' 90.
        Dim po As New PrintObject(False, "")
        lines.Add(title)
        If paid Then
            lines.Add("    PAID " & Format(datePaid, "MM/dd/yyyy") & "   AMOUNT PAID " & po.formatNum(totPaid, 13, True))
        Else
            If totPaid <> 0 Then
                lines.Add("    PAID TO DATE " & po.formatNum(totPaid, 13, True))
            End If
            lines.Add("    " & po.formatLeftText("DISCOUNT " & discRange, 45) & po.formatNum(disc - totPaid, 13, True))
            lines.Add("    " & po.formatLeftText("FACE     " & faceRange, 45) & po.formatNum(face - totPaid, 13, True))
            lines.Add("    " & po.formatLeftText("PENALTY  " & penaRange, 45) & po.formatNum(pena - totPaid, 13, True))
        End If
        lines.Add("")
    End Sub

    ''' <summary>
    ''' The body of the certification, one printed line each.
    ''' </summary>
    Friend Function certText(c As dbo.TaxCerts, tm As dbo.TaxMaster) As List(Of String)
        ' calcRates fills index 0 with the county/boro/twp amounts and index 1 with the school
        ' amounts. These feed the two certPart calls below.
        Dim lines As New List(Of String)
        Dim po As New PrintObject(False, "")
        ' ParcelDataEdit chooses the county of a dual county through currentCounty.
        Dim td As dbo.TaxDates = TaxMenu.getTaxDates()
        Dim tc As dbo.TaxCollectorInfo = TaxMenu.getFirstTaxCollectorInfo()
        Dim disc(1), face(1), pena(1) As Decimal

        TaxMenu.calcRates(tm, disc, face, pena, Nothing)

        lines.Add("CERT. NO: " & c.CertNo & "     CERT. DATE: " & Format(c.CertDate, "MM/dd/yyyy") &
                  "     REQUEST DATE: " & Format(c.ReqDate, "MM/dd/yyyy") & "     FILE NO: " & c.CertFileNo)
        lines.Add("")
        lines.Add("REQUESTED BY: " & c.ReqName)
        ' The company line, and the phone/email line, are added only when they have text.
        If Not c.ReqCompany.Equals("") Then lines.Add("              " & c.ReqCompany)
        If Not (c.ReqPhone & c.ReqEmail).Equals("") Then lines.Add("              " & c.ReqPhone & "  " & c.ReqEmail)
        lines.Add("")
        lines.Add("PARCEL: " & td.CountyNo & "-" & tm.ParcelNo & "     BILL NO: " & tm.BillNo)
        ' Up to three owner lines and three address lines are printed, and empty ones are skipped.
        For i = 0 To 2
            If Not tm(i).Equals("") Then lines.Add("OWNER:    " & tm(i))
        Next
        For i = 0 To 2
            If Not tm.Address(i).Equals("") Then lines.Add("ADDRESS:  " & tm.Address(i))
        Next
        lines.Add("LOCATION: " & tm.PropDesc(0))
        lines.Add("ASSESSMENT: COUNTY/BORO/TWP " & po.formatInt(tm.BoroAssessment(0), 13, True) &
                  "   SCHOOL " & po.formatInt(tm.SchoolAssessment, 13, True))
        lines.Add("")
        lines.Add("THE TAXES ON THIS PARCEL ARE CERTIFIED AS FOLLOWS:")
        lines.Add("")

        ' A part counts as paid only when its flag is exactly "X".
        certPart(lines, td.TwpName & " COUNTY/BORO/TWP TAXES", tm.PaidBoro.Equals("X"), tm.DatePaidBoro, tm.TotPaidBoro,
                 disc(0), face(0), pena(0), td.CertDiscountRange, td.CertFaceRange, td.CertPenaltyRange)
        ' With school taxes omitted, the school part is replaced by the collector's text, which is
        ' the same text recordCert stores with the cert.
        If td.OmitCertSchoolTaxes.Equals("Y") Then
            lines.Add("SCHOOL TAXES")
            lines.Add("    " & tc.CertSchoolText)
            lines.Add("")
        Else
            certPart(lines, "SCHOOL TAXES", tm.PaidSchool.Equals("X"), tm.DatePaidSchool, tm.TotPaidSchool,
                     disc(1), face(1), pena(1), td.SchCertDiscountRange, td.SchCertFaceRange, td.SchCertPenaltyRange)
        End If

        ' Trim removes the number's padding so the fee follows the label directly.
        lines.Add("CERTIFICATION FEE: " & po.formatNum(tc.CertFee, 13, True).Trim)
        lines.Add("")
        ' The footer file chosen on CertInfo is printed as text; an HTML file loses its tags.
        If Not tc.CertTextFile.Equals("") AndAlso IO.File.Exists(tc.CertTextFile) Then
            For Each l As String In IO.File.ReadAllLines(tc.CertTextFile)
                ' The pattern removes everything from "<" to the next ">" on the same line, so a
                ' tag split across two lines stays in the text.
                lines.Add(System.Text.RegularExpressions.Regex.Replace(l, "<[^>]*>", ""))
            Next
        End If
        Return lines
    End Function

    ''' <summary>
    ''' rowIdx is reused here as the index into certLines and is reset on each print pass.
    ''' </summary>
    Private Sub pd_BeginPrintCert(sender As Object, ev As PrintEventArgs)
        printObj.pageNo = 1
        rowIdx = 0
    End Sub

    ''' <summary>
    ''' Every page repeats the collector's heading and the title, then prints cert lines until
    ''' atBottom(3) stops it, asking for another page while lines remain.
    ''' </summary>
    Private Sub pd_PrintCert(sender As Object, ev As PrintPageEventArgs)
        Dim tc As dbo.TaxCollectorInfo = TaxMenu.getFirstTaxCollectorInfo()

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printTextCenteredLine(tc.CollectorName)
        printObj.printFont = TaxMenu.getRegularFont(10)
        printObj.printTextCenteredLine(tc(0))
        ' The second indexed collector line is printed only when it is not empty.
        If Not tc(1).Equals("") Then printObj.printTextCenteredLine(tc(1))
        printObj.printTextCenteredLine(tc.CityStateZip)
        printObj.printTextCenteredLine(tc.Phone & "  " & tc.Email & "  " & tc.Website)
        printObj.printTextLine("")
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printText("DATE: " & Format(cert.CertDate, "MM/dd/yyyy"))
        printObj.printTextCentered("TAX CERTIFICATION")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("=================")
        printObj.printTextLine("")
        printObj.printFont = TaxMenu.getRegularFont(10)

        While rowIdx < certLines.Count
            If printObj.atBottom(3) Then Exit While
            printObj.printTextLine(certLines(rowIdx))
            rowIdx += 1
        End While
        ev.HasMorePages = rowIdx < certLines.Count
        printObj.pageNo += 1
    End Sub
#End Region
End Class
