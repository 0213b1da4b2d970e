''' <summary>
''' The cash-menu jobs (due dates for school, crediting a payment, the mortgage-company file, the
''' daily payments listing and certification, the tax bills) on a fresh database opened the way
''' TaxMenu opens it. County rate 0.005 and school rate 0.02 on assessments of 10000 give county
''' 50.00 face (49.00 at 2% discount, 55.00 at 10% penalty) and school 200.00 (196.00, 220.00).
''' </summary>
Public Class CashFormsTests
    Implements IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "CashForms" & Guid.NewGuid().ToString("N"))
    Private Const Parcel As String = "12345-67-8"

    Public Sub New()
        Assert.Equal("", TaxMenu.openDatabase(Folder))
        ' One TaxDates record for county 1234; rates are stored times 10000, so millage 50 is the
        ' rate 0.005 and 200 is 0.02, as the school test below shows when a typed 0.0015 comes
        ' back stored as 15.
        Dim td As New dbo.TaxDates(TaxMenu.conn)
        td.CountyNo = "1234"
        td.TwpName = "TEST TWP"
        td.CtyDesc(0) = "COUNTY"
        td.CtyMillage(0) = 50
        td.CtyDiscountPercent = 2
        td.CtyPenaltyPercent = 10
        td.SchDesc(0) = "SCHOOL RE"
        td.SchMillage(0) = 200
        td.DiscountPercent = 2
        td.PenaltyPercent = 10
        td.NInstallments = 3
        Assert.True(td.Insert(), td.LastError)
        ' loadTaxDates runs after the insert so that TaxMenu.taxDates holds this record before any
        ' form or job reads it.
        TaxMenu.loadTaxDates()
        AddParcel(Parcel, "SMITH JOHN")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The shared connection is closed first so the database file is no longer held open when
        ' the folder tree is deleted.
        TaxMenu.conn.Close()
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Assessments of 10000 give county face 50.00 and school face 200.00; the bill number 100 is
    ''' later copied onto posted cash rows.
    ''' </summary>
    Private Sub AddParcel(parcelNo As String, name As String)
        Dim tm As New dbo.TaxMaster(TaxMenu.conn)
        tm.ParcelNo = parcelNo
        tm.OwnerName(0) = name
        tm.PropDesc(0) = "1 MAIN ST"
        tm.BoroAssessment(0) = 10000
        tm.SchoolAssessment = 10000
        tm.BillNo = "100"
        tm.CountyNo = "1234"
        Assert.True(tm.Insert(), tm.LastError)
    End Sub

    Private Function CashRows() As List(Of dbo.TaxDailyCash)
        ' GetRecords takes a where text, so the always-true 1 = 1 returns every row, and ordering
        ' by Id keeps insert order so the newest row is last.
        Return New dbo.TaxDailyCash(TaxMenu.conn).GetRecords("1 = 1 order by Id")
    End Function

    <Fact>
    Public Sub DueDatesSchoolSavesTheSchoolFieldsToBothDualCountyRecordsAndReloadsThem()
        ' Loading 1234 and inserting it again under 2202 and then 2201 copies its settings, and
        ' deleting 1234 leaves only the two dual-county records for loadTaxDates to pick up.
        Dim second As New dbo.TaxDates(TaxMenu.conn, "1234")
        second.CountyNo = "2202"
        Assert.True(second.Insert(), second.LastError)
        Dim first As New dbo.TaxDates(TaxMenu.conn, "1234")
        first.CountyNo = "2201"
        Assert.True(first.Insert(), first.LastError)
        Assert.True(first.Delete("1234"))
        TaxMenu.loadTaxDates()
        Assert.True(TaxMenu.isDualCounty())

        Dim f As New DueDatesSchool
        f.Show()
        ' Row 1 of the grid is the second school line: cell 0 is its description, cell 1 its rate
        ' and cell 2 its rounding flag.
        f.dgvMillage.Rows(1).Cells(0).Value = "SCHOOL DEBT"
        f.dgvMillage.Rows(1).Cells(1).Value = "0.0015"
        f.dgvMillage.Rows(1).Cells(2).Value = True
        ' The factor typed as 1.25 is stored times 10000 as 12500, and the checked disc98 box is
        ' stored as SchPercent "X".
        f.factor1.Text = "1.25"
        f.exclusion.Text = "500"
        f.disc98.Checked = True
        f.disDateRange.Text = "07/01 - 08/31"
        f.faceDate.Value = #10/31/2025#
        ' updateData returns True once the school fields are written; the checks below expect them
        ' on both dual-county records.
        Assert.True(f.updateData())
        f.Dispose()

        TaxMenu.loadTaxDates()
        For Each td In {TaxMenu.taxDates, TaxMenu.taxDates2}
            Assert.Equal("SCHOOL RE", td.SchDesc(0))
            Assert.Equal(200D, td.SchMillage(0))
            Assert.Equal("SCHOOL DEBT", td.SchDesc(1))
            Assert.Equal(15D, td.SchMillage(1))
            Assert.Equal("R", td.SRound(1))
            Assert.Equal(12500D, td.Factor(0))
            Assert.Equal(500D, td.ExclusionAmount)
            Assert.Equal("X", td.SchPercent)
            Assert.Equal("07/01 - 08/31", td.SchCertDiscountRange)
            Assert.Equal(#10/31/2025#, td.SchFaceDate.Date)
        Next
        ' A new form reads the saved values back, turning stored 15 into 0.0015 and 12500 into
        ' 1.25.
        f = New DueDatesSchool
        f.Show()
        Assert.Equal(0.0015D, CDec(f.dgvMillage.Rows(1).Cells(1).Value))
        Assert.Equal("1.25", f.factor1.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub DueDatesBoroTakesAFractionalMillageBeforeAnyCountyIsSetUp()
        ' An unsaved TaxDates record in place of the loaded one stands for a township with no
        ' county set up yet.
        TaxMenu.taxDates = New dbo.TaxDates(TaxMenu.conn)
        Dim f As New DueDatesBoro
        f.Show()
        Dim cell = f.dgvMillage.Rows(0).Cells(2)
        ' ParseFormattedValue runs the cell's own parsing with its inherited style, the route a
        ' typed value takes; the test expects all four decimals to survive it.
        Assert.Equal(0.0055D, CDec(cell.ParseFormattedValue("0.0055", cell.InheritedStyle, Nothing, Nothing)))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CreditReversesTheCountyPaymentAndIsNotOfferedTwice()
        ' A county payment of face 50 less discount 1, the 49.00 due in the discount period; the
        ' master is marked paid with that total and batch B1 so the credit has something to
        ' reverse.
        Dim pay As New dbo.TaxDailyCash(TaxMenu.conn)
        pay.ParcelNo = Parcel
        pay.CtyFace(0) = 50
        pay.CtyDiscount(0) = 1
        pay.CheckNo = "501"
        pay.DatePaid = #4/10/2025#
        Assert.True(pay.Insert(), pay.LastError)
        Dim tm As New dbo.TaxMaster(TaxMenu.conn, Parcel)
        tm.PaidBoro = "X"
        tm.TotPaidBoro = 49
        tm.DatePaidBoro = #4/10/2025#
        tm.CountyBatchNo = "B1"
        Assert.True(tm.Update(), tm.LastError)

        Dim f As New CreditPaidTaxBill
        f.Show()
        f.p3.Text = "12345" : f.p4.Text = "67" : f.p5.Text = "8"
        f.loadParcel()
        ' Cell 6 holds the amount paid: row 0 is the county payment at 49, and row 1, the unpaid
        ' school line, shows an empty string.
        Assert.Equal(49D, CDec(f.dgvUnpay.Rows(0).Cells(6).Value))
        Assert.Equal("", f.dgvUnpay.Rows(1).Cells(6).Value)
        ' Ticking cell 0 picks the payment to credit, and the batch box supplies the batch written
        ' on the credit row.
        f.dgvUnpay.Rows(0).Cells(0).Value = True
        f.batchNo.Text = "CR1"
        f.ok.PerformClick()

        Dim rows = CashRows()
        ' The credit is a second cash row, not a change to the first: it carries Credit "X", batch
        ' CR1 and the original payment date, and cashTotal is the negated 50 - 1.
        Assert.Equal(2, rows.Count)
        Assert.Equal("X", rows(1).Credit)
        Assert.Equal("CR1", rows(1).BatchNo)
        Assert.Equal(#4/10/2025#, rows(1).DatePaid.Date)
        Assert.Equal(-49D, CreditPaidTaxBill.cashTotal(rows(1)))
        ' The master's county paid flag, total and batch are cleared, and DatePaidBoro goes back
        ' to TaxMenu.minDate rather than to null.
        tm = New dbo.TaxMaster(TaxMenu.conn, Parcel)
        Assert.Equal("", tm.PaidBoro)
        Assert.Equal(0D, tm.TotPaidBoro)
        Assert.Equal("", tm.CountyBatchNo)
        Assert.Equal(TaxMenu.minDate, tm.DatePaidBoro)
        ' With the payment reversed, openPayments returns nothing for the parcel, so the same
        ' payment cannot be credited a second time.
        Assert.Empty(CreditPaidTaxBill.openPayments(Parcel))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CreditOfASchoolInstallmentKeepsTheEarlierInstallment()
        ' Two paid school installments of 70 and 65, recorded three ways: coupon flags and
        ' amounts, one cash row per installment number, and a master total of 135.
        Dim coupons As New dbo.TaxCoupons(TaxMenu.conn)
        coupons.ParcelNo = Parcel
        coupons.PaidCdf(0) = "X"
        coupons.PaidCdf(1) = "X"
        coupons.AmountPaid(0) = 70
        coupons.AmountPaid(1) = 65
        Assert.True(coupons.Insert(), coupons.LastError)
        For n = 1 To 2
            Dim pay As New dbo.TaxDailyCash(TaxMenu.conn)
            pay.ParcelNo = Parcel
            pay.SchFace(0) = If(n = 1, 70D, 65D)
            pay.InstallmentNo = n
            pay.InstallmentCode = "I"
            Assert.True(pay.Insert(), pay.LastError)
        Next
        Dim tm As New dbo.TaxMaster(TaxMenu.conn, Parcel)
        tm.PaidCoupon(0) = "X"
        tm.PaidCoupon(1) = "X"
        tm.TotPaidSchool = 135
        Assert.True(tm.Update(), tm.LastError)

        Dim f As New CreditPaidTaxBill
        f.Show()
        f.p3.Text = "12345" : f.p4.Text = "67" : f.p5.Text = "8"
        f.loadParcel()
        ' Row 1 of the grid is installment 2's cash row at 65.
        Assert.Equal(65D, CDec(f.dgvUnpay.Rows(1).Cells(6).Value))
        f.dgvUnpay.Rows(1).Cells(0).Value = True
        f.ok.PerformClick()
        f.Dispose()

        tm = New dbo.TaxMaster(TaxMenu.conn, Parcel)
        ' Crediting installment 2 leaves 135 - 65 = 70 paid and clears only the second coupon's
        ' flags and amount.
        Assert.Equal(70D, tm.TotPaidSchool)
        Assert.Equal("X", tm.PaidCoupon(0))
        Assert.Equal("", tm.PaidCoupon(1))
        coupons = New dbo.TaxCoupons(TaxMenu.conn, Parcel)
        Assert.Equal("X", coupons.PaidCdf(0))
        Assert.Equal("", coupons.PaidCdf(1))
        Assert.Equal(0D, coupons.AmountPaid(1))
        ' The open payment left is installment 1, so a second credit reverses that one.
        Dim open = CreditPaidTaxBill.openPayments(Parcel)
        Assert.Single(open)
        Assert.Equal(1, open(0).InstallmentNo)
    End Sub
    ''' <summary>
    ''' Builds one fixed-width record: parcel padded to 19, five spaces, a one-letter code, five
    ''' spaces, then the amount in cents right-aligned in 9, so 4900 is 49.00.
    ''' </summary>
    Private Shared Function Rec(parcelNo As String, code As String, cents As Integer) As String
        Return parcelNo.PadRight(19) & Space(5) & code & Space(5) & cents.ToString.PadLeft(9)
    End Function

    <Fact>
    Public Sub MortgageFilePostsTheRecordsThatMatchAndListsWhyTheOthersWereNot()
        AddParcel("22222-33-4", "JONES MARY")
        Dim file As String = IO.Path.Combine(Folder, "SpCash.dat")
        ' Five lines give four statuses: D at 49.00 matches the discount amount, F at 40.00
        ' differs from the 50.00 face, the third parcel does not exist, the blank line yields no
        ' record and the truncated line is unreadable.
        IO.File.WriteAllLines(file, {Rec(Parcel, "D", 4900), Rec("22222-33-4", "F", 4000), Rec("99999-99-9", "F", 5000), "", "12345-67-8  F"})
        Dim f As New SpCashUpdate
        ' The False flag posts county amounts and True, used below, posts school; the two dates
        ' land on the master's paid date and the cash row's posted date, followed by check number
        ' and batch.
        Dim recs = f.postFile(file, False, #4/1/2025#, #4/2/2025#, "9001", "M1")
        Assert.Equal({"POSTED", "AMOUNT DIFFERS FROM AMOUNT DUE", "PARCEL NOT FOUND", "UNREADABLE RECORD"}, recs.Select(Function(r) r.Status))
        ' Due is the amount the record's code called for, here the full face of 50.00 for code F.
        Assert.Equal(50D, recs(1).Due)

        Dim tm As New dbo.TaxMaster(TaxMenu.conn, Parcel)
        Assert.Equal("X", tm.PaidBoro)
        Assert.Equal(49D, tm.TotPaidBoro)
        Assert.Equal("9001", tm.CountyCheckNo)
        Assert.Equal(#4/1/2025#, tm.DatePaidBoro.Date)
        ' The matched D record stores face 50 and discount 1 rather than the 49 received.
        Dim cash = CashRows().Single()
        Assert.Equal(50D, cash.CtyFace(0))
        Assert.Equal(1D, cash.CtyDiscount(0))
        Assert.Equal("M1", cash.BatchNo)
        Assert.Equal(#4/2/2025#, cash.DatePosted.Date)

        ' Posting the same file again finds the county already paid and posts nothing for that
        ' record.
        Assert.Equal("ALREADY PAID", f.postFile(file, False, #4/1/2025#, #4/2/2025#, "9001", "M1")(0).Status)
        ' Code P at 220.00 matches the school face 200 plus the 10% penalty of 20.
        IO.File.WriteAllLines(file, {Rec(Parcel, "P", 22000)})
        Assert.True(f.postFile(file, True, #4/1/2025#, #4/2/2025#, "9002", "M2")(0).Posted)
        tm = New dbo.TaxMaster(TaxMenu.conn, Parcel)
        Assert.Equal(220D, tm.TotPaidSchool)
        cash = CashRows().Last()
        Assert.Equal(200D, cash.SchFace(0))
        Assert.Equal(20D, cash.SchPenalty(0))
        Assert.Equal("100", cash.BillNo)
    End Sub

    <Fact>
    Public Sub DailyPaymentsTotalEachLineAndTheCertShowsWhatIsStillOwed()
        AddParcel("22222-33-4", "JONES MARY")
        Dim file As String = IO.Path.Combine(Folder, "SpCash.dat")
        Dim sp As New SpCashUpdate
        IO.File.WriteAllLines(file, {Rec(Parcel, "D", 4900)})
        sp.postFile(file, False, #4/1/2025#, #4/1/2025#, "1", "A")
        IO.File.WriteAllLines(file, {Rec("22222-33-4", "F", 20000)})
        sp.postFile(file, True, #4/1/2025#, #4/1/2025#, "2", "A")
        IO.File.WriteAllLines(file, {Rec(Parcel, "F", 20000)})
        sp.postFile(file, True, #4/3/2025#, #4/3/2025#, "3", "B")
        Dim credit As New CreditPaidTaxBill
        Assert.True(credit.creditPayment(New dbo.TaxMaster(TaxMenu.conn, Parcel), CashRows()(0), "A"))

        Dim f As New PrintDailyPayments
        f.Show()
        f.fromDate.Value = #4/1/2025#
        f.toDate.Value = #4/1/2025#
        Dim dt As DataTable = f.selectPayments()
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal("SMITH JOHN", dt.Rows(0)("OwnerName1"))
        Dim face, disc, pena As Decimal
        For Each r As DataRow In dt.Rows
            f.addToTotals(r, face, disc, pena)
        Next
        Assert.Equal(0D, f.totFace(0))
        Assert.Equal(0D, f.totDisc(0))
        Assert.Equal(200D, f.totFace(12))

        Dim tm As New dbo.TaxMaster(TaxMenu.conn, "22222-33-4")
        Dim c As New dbo.TaxCerts(TaxMenu.conn)
        c.ParcelNo = tm.ParcelNo
        c.ReqName = "TITLE CO"
        Assert.True(f.recordCert(c, tm), c.LastError)
        Assert.Equal(CStr(c.ID), New dbo.TaxCerts(TaxMenu.conn, c.ID).CertNo)
        Dim lines = f.certText(c, tm)
        Assert.Contains(lines, Function(l) l.StartsWith("    DISCOUNT") AndAlso l.EndsWith("49.00"))
        Assert.Contains(lines, Function(l) l.StartsWith("    PENALTY") AndAlso l.EndsWith("55.00"))
        Assert.Contains(lines, Function(l) l.StartsWith("    PAID 04/01/2025") AndAlso l.EndsWith("200.00"))

        TaxMenu.taxDates.OmitCertSchoolTaxes = "Y"
        Dim tc As dbo.TaxCollectorInfo = TaxMenu.getFirstTaxCollectorInfo()
        tc.CertSchoolText = "SCHOOL TAXES ARE CERTIFIED BY THE DISTRICT"
        Assert.True(tc.Insert(), tc.LastError)
        c = New dbo.TaxCerts(TaxMenu.conn)
        Assert.True(f.recordCert(c, tm), c.LastError)
        Assert.Equal(tc.CertSchoolText, New dbo.TaxCerts(TaxMenu.conn, c.ID).CertSchoolText)
        lines = f.certText(c, tm)
        Assert.Contains(tc.CertSchoolText, String.Join("|", lines))
        Assert.DoesNotContain(lines, Function(l) l.Contains("200.00"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub BillShowsEachMillageLineTheTotalAndTheCoupons()
        Dim bh As New dbo.TaxBillHeadings(TaxMenu.conn)
        bh.CountySchool = "S"
        bh.Address(0) = "PO BOX 1"
        bh.DueDate(1) = #9/30/2025#
        bh.AfterDate(1) = #10/1/2025#
        Assert.True(bh.Insert(), bh.LastError)
        Dim tm As New dbo.TaxMaster(TaxMenu.conn, Parcel)
        tm.PayInstallments = "X"
        Assert.True(tm.Update(), tm.LastError)
        Dim coupons As New dbo.TaxCoupons(TaxMenu.conn)
        coupons.ParcelNo = Parcel
        coupons.FaceAmount2_(0) = 60
        coupons.FaceAmount2_(1) = 5
        coupons.PenaltyAmount2_(0) = 6.5D
        Assert.True(coupons.Insert(), coupons.LastError)

        Dim f As New PrintTaxBills(Parcel)
        f.Show()
        Assert.Equal("8", f.pt5.Text)
        Dim lines = f.billText(tm, True)
        Assert.Contains(lines, Function(l) l.StartsWith("SCHOOL RE") AndAlso l.Contains("20.0000") AndAlso l.EndsWith("196.00       200.00       220.00"))
        Assert.Contains(lines, Function(l) l.StartsWith("TOTAL DUE") AndAlso l.EndsWith("196.00       200.00       220.00"))
        Assert.Contains(lines, Function(l) l.StartsWith("PO BOX 1"))
        Assert.Contains(lines, Function(l) l.StartsWith("  2 ") AndAlso l.Contains("09/30/25") AndAlso l.Contains("65.00") AndAlso l.EndsWith("71.50"))
        lines = f.billText(tm, False)
        Assert.Contains(lines, Function(l) l.StartsWith("COUNTY") AndAlso l.Contains("5.0000") AndAlso l.EndsWith("49.00        50.00        55.00"))
        f.Dispose()
    End Sub
End Class
