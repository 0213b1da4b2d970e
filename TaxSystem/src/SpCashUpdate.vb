Imports System.Drawing.Printing
Imports System.Text

''' <summary>
''' Posts the mortgage-company payments file that "Inload Mortg Co File" on the cash menu copies to
''' SpCash.dat under myDocsPath. Each payment is posted to the county/boro/twp or the school part,
''' as chosen on the form, the way EnterPaidTaxes posts one, and a listing of every record with
''' what was done with it is printed.
''' The record is the per capita cash file's (pccash.dat) fixed-width layout with the parcel number
''' in the account field:
'''   cols  1-19  parcel number as stored in TaxMaster, e.g. "12345-67-8", left-aligned
'''   col  25     D, F or P: the amount pays the discount, face or penalty amount
'''   cols 31-39  amount paid in cents, right-aligned, e.g. "    12350" for 123.50
''' The other columns are blank.
''' </summary>
Public Class SpCashUpdate

    ''' <summary>
    ''' One result per non-blank line of the file, in file order; Status is the text printed on the
    ''' listing, and Posted is True only after both the master and the daily cash writes succeed.
    ''' </summary>
    Friend Class SpCashRecord
        Public ParcelNo As String = ""
        Public Name As String = ""
        Public Code As String = ""
        Public Amount As Decimal
        ''' <summary>
        ''' Stays 0 when the parcel is not found or the code is not D, F or P.
        ''' </summary>
        Public Due As Decimal
        Public Posted As Boolean
        Public Status As String = ""
    End Class

    Private printObj As PrintObject
    Private printToFile As Boolean
    Private printToFileName As String
    ''' <summary>
    ''' Filled by postFile before printing starts; the page handler lists them from rowIdx on, and
    ''' BeginPrint resets rowIdx.
    ''' </summary>
    Private records As List(Of SpCashRecord)
    Private rowIdx As Integer

    Private Sub SpCashUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        fileName.Text = Valvolio.Funcs.AssembleFileName(TaxMenu.myDocsPath, "SpCash", "dat")
        paymentDate.Value = TaxMenu.taxDates.CashDate
        postDate.Value = TaxMenu.taxDates.CashDate
        ' On a read-only database OK stays disabled, so nothing can be posted.
        ok.Enabled = Not TaxMenu.readOnlyDatabase
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' The file is checked before the printer is asked for, so a missing file leaves nothing
        ' half done.
        If Not IO.File.Exists(fileName.Text) Then
            MsgBox("The mortgage company file " & fileName.Text & " was not found. Inload it from the Cash Menu first.")
            Return
        End If

        ' The printer is chosen before anything is posted, so cancelling posts nothing.
        Dim selPrinter As New SelectPrinter("SpCashUpdate.txt")
        selPrinter.ShowDialog(Me)
        If Not selPrinter.okClicked Then
            selPrinter.Dispose()
            Return
        End If
        ' Read before Dispose, which releases the dialog's controls.
        printToFile = selPrinter.printToFile.Checked
        printToFileName = selPrinter.printToFileName.Text
        selPrinter.Dispose()

        Me.Cursor = Cursors.WaitCursor
        ' Every record is posted before printing begins, so the listing shows final results, and a
        ' preview shown more than once never posts twice.
        records = postFile(fileName.Text, school.Checked, paymentDate.Value, postDate.Value, checkNo.Text, batchNo.Text)
        Me.Cursor = Cursors.Default

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Special Cash Update"
        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintSpCash
        AddHandler printObj.PrintPage, AddressOf pd_PrintSpCash
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()

        If TaxMenu.printPreview = False Or printToFile Then
            MsgBox("Done.")
        End If
    End Sub

    ''' <summary>
    ''' Posts every non-blank record of the file and returns what happened to each one.
    ''' </summary>
    Friend Function postFile(file As String, toSchool As Boolean, payDate As Date, postedDate As Date,
                             check As String, batch As String) As List(Of SpCashRecord)
        Dim list As New List(Of SpCashRecord)
        ' The whole file is read at once; blank lines are skipped and are not counted in RECORDS
        ' READ.
        For Each line As String In IO.File.ReadAllLines(file)
            If line.Trim.Equals("") Then Continue For
            list.Add(postRecord(line, toSchool, payDate, postedDate, check, batch))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Posts one record when the part is unpaid and the amount equals what the parcel owes for the
    ''' period in the code. Writes the master, then the daily cash row, as EnterPaidTaxes does.
    ''' School taxes already partly paid or paid by installment are left for entry by hand.
    ''' </summary>
    Friend Function postRecord(line As String, toSchool As Boolean, payDate As Date, postedDate As Date,
                               check As String, batch As String) As SpCashRecord
        Dim rec As New SpCashRecord
        ' A line shorter than 39 characters cannot hold the amount field (cols 31-39), so the
        ' whole trimmed line is listed in place of a parcel number.
        If line.Length < 39 Then
            rec.ParcelNo = line.Trim
            rec.Status = "UNREADABLE RECORD"
            Return rec
        End If
        rec.ParcelNo = line.Substring(0, 19).Trim
        rec.Code = line.Substring(24, 1)
        ' Val skips spaces and stops at the first non-numeric character, so "    12350" gives
        ' 12350, then 123.50, and an unreadable amount becomes 0.
        rec.Amount = CDec(Val(line.Substring(30, 9))) / 100

        Dim tm As New dbo.TaxMaster(TaxMenu.conn, rec.ParcelNo)
        If Not tm.Valid Then
            rec.Status = "PARCEL NOT FOUND"
            Return rec
        End If
        rec.Name = tm(0)

        Dim disc(1), face(1), pena(1) As Decimal
        ' Besides the totals, calcRates leaves this parcel's line rates in TaxMenu's shared
        ' arrays, which the daily cash row copies below; no other calcRates call may come in
        ' between.
        TaxMenu.calcRates(tm, disc, face, pena, Nothing)
        ' Index 1 picks the school totals, 0 the county/boro/twp ones.
        Dim p As Integer = If(toSchool, 1, 0)
        Select Case rec.Code
            Case "D"
                rec.Due = disc(p)
            Case "F"
                rec.Due = face(p)
            Case "P"
                rec.Due = pena(p)
            Case Else
                rec.Status = "UNKNOWN PAYMENT CODE"
                Return rec
        End Select

        ' The checks run in order and the first one that fails decides the status, so an already
        ' paid part is never compared on its amount.
        If (toSchool AndAlso tm.PaidSchool.Equals("X")) OrElse (Not toSchool AndAlso tm.PaidBoro.Equals("X")) Then
            rec.Status = "ALREADY PAID"
            Return rec
        End If
        If toSchool AndAlso (tm.TotPaidSchool <> 0 OrElse tm.PaidCoupon(0).Equals("X")) Then
            rec.Status = "PARTLY PAID - ENTER BY HAND"
            Return rec
        End If
        ' The amounts must match exactly: 123.50 paid against 123.49 due is not posted.
        If rec.Amount <> rec.Due Then
            rec.Status = "AMOUNT DIFFERS FROM AMOUNT DUE"
            Return rec
        End If

        Dim taxDaily As New dbo.TaxDailyCash(TaxMenu.conn)
        taxDaily.ParcelNo = tm.ParcelNo
        If toSchool Then
            tm.PaidSchool = "X"
            tm.TotPaidSchool += rec.Amount
            tm.DatePaidSchool = payDate
            tm.DatePostedSchool = postedDate
            tm.SchoolCheckNo = check
            tm.SchoolBatchNo = batch
            ' As in EnterPaidTaxes, the discount column holds face minus discount and the penalty
            ' column penalty minus face.
            For i = 0 To 5
                ' Face columns are always filled; discount and penalty columns only for a D or P
                ' payment, so an F payment leaves them at their defaults. Example: face 100.00 and
                ' discount 98.00 put 2.00 in SchDiscount.
                taxDaily.SchFace(i) = TaxMenu.sFaceRate(i)
                If rec.Code = "D" Then taxDaily.SchDiscount(i) = TaxMenu.sFaceRate(i) - TaxMenu.sDiscRate(i)
                If rec.Code = "P" Then taxDaily.SchPenalty(i) = TaxMenu.sPenaRate(i) - TaxMenu.sFaceRate(i)
            Next
            taxDaily.SchPerCapFace = TaxMenu.sFacePerCapita
            If rec.Code = "D" Then taxDaily.SchPerCapDiscount = TaxMenu.sFacePerCapita - TaxMenu.sDiscPerCapita
            If rec.Code = "P" Then taxDaily.SchPerCapPenalty = TaxMenu.sPenaPerCapita - TaxMenu.sFacePerCapita
            taxDaily.BillNo = tm.BillNo
        Else
            tm.PaidBoro = "X"
            tm.TotPaidBoro += rec.Amount
            tm.DatePaidBoro = payDate
            tm.DatePostedBoro = postedDate
            tm.CountyCheckNo = check
            tm.CountyBatchNo = batch
            ' The eight millage lines, then the three fixed charges and the per capita, are copied
            ' from the shared rates.
            For i = 0 To 7
                taxDaily.CtyFace(i) = TaxMenu.faceRate(i)
                If rec.Code = "D" Then taxDaily.CtyDiscount(i) = TaxMenu.faceRate(i) - TaxMenu.discRate(i)
                If rec.Code = "P" Then taxDaily.CtyPenalty(i) = TaxMenu.penaRate(i) - TaxMenu.faceRate(i)
            Next
            For i = 0 To 2
                taxDaily.FixedFace(i) = TaxMenu.faceFixed(i)
                If rec.Code = "D" Then taxDaily.FixedDiscount(i) = TaxMenu.faceFixed(i) - TaxMenu.discFixed(i)
                If rec.Code = "P" Then taxDaily.FixedPenalty(i) = TaxMenu.penaFixed(i) - TaxMenu.faceFixed(i)
            Next
            taxDaily.TwpPerCapFace = TaxMenu.facePerCapita
            If rec.Code = "D" Then taxDaily.TwpPerCapDiscount = TaxMenu.facePerCapita - TaxMenu.discPerCapita
            If rec.Code = "P" Then taxDaily.TwpPerCapPenalty = TaxMenu.penaPerCapita - TaxMenu.facePerCapita
        End If
        taxDaily.DatePaid = payDate
        taxDaily.DatePosted = postedDate
        taxDaily.CheckNo = check
        taxDaily.BatchNo = batch

        ' The master is written first; if that fails no daily cash row is inserted, while a failed
        ' insert returns with the master already updated.
        If Not tm.Update() Then
            rec.Status = "ERROR (TAX MASTER): " & tm.LastError
            Return rec
        End If
        If Not taxDaily.Insert() Then
            rec.Status = "ERROR (DAILY CASH): " & taxDaily.LastError
            Return rec
        End If
        ' Counted as posted only after both writes succeed; the totals on the listing depend on
        ' this flag.
        rec.Posted = True
        rec.Status = "POSTED"
        Return rec
    End Function

    Private Sub pd_BeginPrintSpCash(sender As Object, ev As PrintEventArgs)
        ' Reset on every pass, so printing after a preview lists from the first record again.
        printObj.pageNo = 1
        rowIdx = 0
    End Sub

    Private Sub pd_PrintSpCash(sender As Object, ev As PrintPageEventArgs)
        Dim s As StringBuilder

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered("SPECIAL CASH UPDATE - " & If(school.Checked, "SCHOOL", "COUNTY/BORO/TWP"))
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("==========================================")
        printObj.printTextLine("")
        printObj.printFont = TaxMenu.getRegularFont(7.2)
        ' The column widths match the rows: parcel 20 plus 1, name 30 plus 3, code 4 plus 1, and
        ' two amounts of 13 followed by 2 and 3 spaces.
        printObj.printTextLine(printObj.formatLeftText("PARCEL", 21) & printObj.formatLeftText("NAME", 33) & "CODE " &
                               "AMOUNT".PadLeft(13) & "  " & "AMOUNT DUE".PadLeft(13) & "   STATUS")

        While rowIdx < records.Count
            ' Rows stop when the page is near its bottom; the rest continue on the next page under
            ' a new heading.
            If printObj.atBottom(8) Then Exit While
            Dim rec As SpCashRecord = records(rowIdx)
            s = New StringBuilder
            s.Append(printObj.formatLeftText(rec.ParcelNo, 20) & " ")
            s.Append(printObj.formatLeftText(rec.Name, 30) & "   ")
            s.Append(printObj.formatLeftText(rec.Code, 4) & " ")
            s.Append(printObj.formatNum(rec.Amount, 13, True) & "  ")
            s.Append(printObj.formatNum(rec.Due, 13, True) & "   ")
            s.Append(rec.Status)
            printObj.printTextLine(s.ToString)
            rowIdx += 1
        End While

        ' The totals go only on the last page, after every row: when the rows end too near the
        ' bottom, one more page is printed just for them.
        If rowIdx < records.Count Then
            ev.HasMorePages = True
        ElseIf printObj.atBottom(8) Then
            ev.HasMorePages = True
        Else
            ' Records that were not posted, including unreadable ones at 0, count toward amtOther.
            ' Example: 100.00 and 50.00 posted and 20.00 refused give 2 posted, 150.00, and 1 not
            ' posted, 20.00.
            Dim nPosted As Integer = 0, amtPosted As Decimal = 0, amtOther As Decimal = 0
            For Each rec In records
                If rec.Posted Then
                    nPosted += 1
                    amtPosted += rec.Amount
                Else
                    amtOther += rec.Amount
                End If
            Next
            printObj.printFont = TaxMenu.getRegularFont(10)
            printObj.printTextLine("")
            printObj.printTextLine(printObj.formatLeftText("RECORDS READ", 30) & printObj.formatInt(records.Count, 10))
            printObj.printTextLine(printObj.formatLeftText("RECORDS POSTED", 30) & printObj.formatInt(nPosted, 10) &
                                   printObj.formatNum(amtPosted, 13, True))
            printObj.printTextLine(printObj.formatLeftText("RECORDS NOT POSTED", 30) & printObj.formatInt(records.Count - nPosted, 10) &
                                   printObj.formatNum(amtOther, 13, True))
        End If
        ' Incremented after each page so the next page's PAGE heading shows the next number.
        printObj.pageNo += 1
    End Sub
End Class
