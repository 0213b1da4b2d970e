''' <summary>
''' The Interim-menu jobs on a fresh database opened as the program opens it (TaxMenu.openDatabase):
''' paying a bill, the unpaid and bill-range selections and the school millage header.
''' </summary>
Public Class InterimTests
    Implements IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "TaxInterim" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Assert.Equal("", TaxMenu.openDatabase(Folder))
        Dim td As New dbo.TaxDates(TaxMenu.conn)
        td.CountyNo = "0101"
        td.TwpName = "TEST TWP"
        ' The county record carries only the county number and township; the interim header below
        ' holds the rates.
        Assert.True(td.Insert(), td.LastError)
        TaxMenu.loadTaxDates()
        ' One county line of 25 mills (stored x10000 as 250) and one school line of 50 mills.
        Dim head As New dbo.TaxInterimHead(TaxMenu.conn)
        head.CountyNo = "0101"
        head.CurYear = 2024
        ' The add-bill test expects NextBillNo to go from 1 to 2 once a bill takes it.
        head.NextBillNo = 1
        ' The default indexed property is the first county line's description, read back by
        ' head(0) later.
        head(0) = "COUNTY"
        head.County(0) = "Y"
        head.CtyMillage(0) = 250
        head.SchDesc(0) = "SCHOOL"
        head.SchMillage(0) = 500
        Assert.True(head.Insert(), head.LastError)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TaxMenu.conn.Close()
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' A bill of the given type for an assessment change of diff, billed 15 Jan 2024 for a full
    ''' year: from January for a township bill, from July for a school bill (the school year ends
    ''' in June).
    ''' </summary>
    Private Function AddBill(billNo As Integer, type As String, diff As Decimal, Optional fire As Decimal = 0) As dbo.TaxInterim
        Dim ti As New dbo.TaxInterim(TaxMenu.conn)
        ti.BillNo = billNo
        ti.Year = 24
        ti.Type = type
        ti.CurPrev = "C"
        ' The parcel number ends in the bill number, so bill 3 is on parcel 12345-67-3.
        ti.ParcelNo = "12345-67-" & billNo
        ti.OwnerName = "OWNER " & billNo
        ti.AssessmentDiff = diff
        ti.FireFace = fire
        ti.EffectiveDate = If(type = "S", #7/1/2023#, #1/1/2024#)
        ti.BillDate = #1/15/2024#
        ti.DiscountDate = #3/15/2024#
        ti.FaceDate = #5/15/2024#
        ' The discount period runs to DiscountDate, face to FaceDate, and penalty from
        ' PenaltyDate.
        ti.PenaltyDate = #5/16/2024#
        ti.DatePaid = TaxMenu.minDate
        ti.SingleRound = "X"
        Assert.True(ti.Insert(), ti.LastError)
        ' Returns the bill reloaded by number, so callers see what was stored rather than ti.
        Return New dbo.TaxInterim(TaxMenu.conn, billNo)
    End Function

    <Fact>
    Public Sub PayingABillStoresThePeriodAndTheAmountsTheReceiptsRegisterReads()
        ' Township: 10000 * 0.025 = 250.00 face, 245.00 in the discount period, 275.00 with
        ' penalty; the fire charge 10.00 gives 0.20 discount.
        Dim ti As dbo.TaxInterim = AddBill(1, "T", 10000, 10)
        ' Arguments are the bill, the paid period, date paid, date posted and check number; period
        ' 2 is the discount period.
        Assert.True(EnterPaidInterims.postPayment(ti, "2", #3/1/2024#, #3/2/2024#, "101"), ti.LastError)
        ti = New dbo.TaxInterim(TaxMenu.conn, 1)
        Assert.Equal("X", ti.Paid)
        Assert.Equal("2", ti.PaidPeriod)
        Assert.Equal(#3/1/2024#, ti.DatePaid)
        Assert.Equal(#3/2/2024#, ti.DatePosted)
        Assert.Equal("101", ti.CheckNo)
        ' 250 - 5 discount + 10 fire - 0.20 fire discount = 254.80.
        Assert.Equal(254.8D, ti.TotalPaid)
        Assert.Equal(250D, ti.CtyFace(0))
        Assert.Equal(5D, ti.CtyDiscount(0))
        Assert.Equal(0D, ti.CtyPenalty(0))
        Assert.Equal(10D, ti.FireFace)
        Assert.Equal(0.2D, ti.FireDiscount)

        ' School, paid late: 10000 * 0.05 = 500.00 face and 50.00 penalty, no discount.
        ti = AddBill(2, "S", 10000)
        ' Period 3 is the penalty period: 500 + 50 = 550.
        Assert.True(EnterPaidInterims.postPayment(ti, "3", #6/1/2024#, #6/1/2024#, ""), ti.LastError)
        ti = New dbo.TaxInterim(TaxMenu.conn, 2)
        Assert.Equal("3", ti.PaidPeriod)
        Assert.Equal(550D, ti.TotalPaid)
        Assert.Equal(500D, ti.SchFace(0))
        Assert.Equal(0D, ti.SchDiscount(0))
        Assert.Equal(50D, ti.SchPenalty(0))
    End Sub

    ''' <summary>
    ''' Runs a report form's Print button with SelectPrinter answered "print to file" and the message
    ''' boxes with OK; returns the printed lines.
    ''' </summary>
    Private Function PrintToFile(f As Form) As String()
        Dim file As String = IO.Path.Combine(Folder, "report.txt")
        ' The timer ticks while the report's modal dialogs run, choosing print to file with this
        ' path in SelectPrinter and pressing the first button of each message box.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf open Is SelectPrinter Then
                        DirectCast(open, SelectPrinter).printToFile.Checked = True
                        DirectCast(open, SelectPrinter).printToFileName.Text = file
                        DirectCast(open, SelectPrinter).ok.PerformClick()
                    ElseIf open.GetType().Name.Contains("MessageBox") Then
                        open.Controls.OfType(Of Button)().First().PerformClick()
                    End If
                Next
            End Sub
        t.Start()
        f.Show()
        ' Controls.Find with searchAllChildren True finds the button named ok however deeply it is
        ' nested.
        CType(f.Controls.Find("ok", True)(0), Button).PerformClick()
        t.Dispose()
        f.Dispose()
        Return IO.File.ReadAllLines(file)
    End Function

    <Fact>
    Public Sub TheReceiptsRegisterTotalsEachFixedChargeUnderItsOwnName()
        ' Fix(0) names the charge kept in FireFace, Fix(1) the one in StreetFace (InterimDataEdit,
        ' InterimDataEditAmounts): fire 10.00 and street 4.00 paid in the discount period.
        TaxMenu.taxDates.Fix(0) = "FIRE"
        TaxMenu.taxDates.Fix(1) = "STREET"
        Dim ti As dbo.TaxInterim = AddBill(1, "T", 10000, 10)
        ' StreetFace is set only on the object in memory; the register's 4.00 shows postPayment
        ' saves it with the payment.
        ti.StreetFace = 4
        EnterPaidInterims.postPayment(ti, "2", #3/1/2024#, #3/1/2024#, "")
        ' A bill with stored amounts (250.00 county, fire 20.00) keeps the amounts due in the
        ' discount period (245.00, 19.60), as the county lines do: 5.40 discount, 264.60 paid.
        ti = AddBill(2, "T", 10000, 20)
        ' Pressing update on the amounts form stores bill 2's amounts before it is paid.
        Dim ea As New InterimDataEditAmounts(ti)
        ea.Show()
        ea.btUpdate.PerformClick()
        EnterPaidInterims.postPayment(ti, "2", #3/1/2024#, #3/1/2024#, "")

        Dim f As New PrintInterimReceipts
        f.beginDate.Value = #3/1/2024#
        f.endDate.Value = #3/1/2024#
        Dim lines = PrintToFile(f)
        ' Drops each line's first word and keeps the columns after it.
        Dim amounts = Function(start As String) lines.First(Function(l) l.StartsWith(start)).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).ToArray()
        ' Fire face is 10 + 20 = 30 with 2% discount 0.20 + 0.40 = 0.60, so 29.40 paid; street is
        ' 4.00 less 0.08, which is 3.92.
        Assert.Equal({"30.00", "0.60", "0.00", "29.40"}, amounts("FIRE"))
        Assert.Equal({"4.00", "0.08", "0.00", "3.92"}, amounts("STREET"))
        ' On bill 2's line the four amounts after the first four words are face 250 + 20 = 270,
        ' discount 5.40, penalty 0 and paid 264.60.
        Assert.Equal({"270.00", "5.40", "0.00", "264.60"}, amounts("2400002").Skip(4).Take(4).ToArray())
    End Sub

    ''' <summary>Runs a step that shows message boxes, answering each with its first button.</summary>
    Private Sub AnsweringMessageBoxes(run As Action)
        ' The timer presses the first button of each message box that run opens, so modal prompts
        ' do not stop the test.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If open.GetType().Name.Contains("MessageBox") Then open.Controls.OfType(Of Button)().First().PerformClick()
                Next
            End Sub
        t.Start()
        run()
        t.Dispose()
    End Sub

    <Fact>
    Public Sub AddingABillTakesTheNextNumberAndLogsTheParcelsNewAssessment()
        Dim tm As New dbo.TaxMaster(TaxMenu.conn)
        tm.ParcelNo = "12345-67-8"
        tm.OwnerName(0) = "OWNER"
        tm.CurrentAssessment = 10000
        Assert.True(tm.Insert(), tm.LastError)

        ' As the Interim menu opens it: no parcel filter.
        Dim f As New InterimDataEdit("", "0") With {.adding = True}
        f.Show()
        f.p3.Text = "12345" : f.p4.Text = "67" : f.p5.Text = "8"
        ' p5_Leave is private; calling it acts as leaving the last parcel box, which loads the
        ' parcel so its owner reaches the bill.
        GetType(InterimDataEdit).GetMethod("p5_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        f.assessNew.Text = "15000"
        AnsweringMessageBoxes(AddressOf f.ok.PerformClick)
        f.Dispose()

        Dim ti As New dbo.TaxInterim(TaxMenu.conn, 1)
        Assert.Equal("12345-67-8", ti.ParcelNo)
        Assert.Equal("OWNER", ti.OwnerName)
        ' Adding the bill took number 1 and moved NextBillNo to 2.
        Assert.Equal(2, TaxMenu.getFirstInterimHead().NextBillNo)
        Assert.Equal(15000D, New dbo.TaxMaster(TaxMenu.conn, "12345-67-8").CurrentAssessment)
        ' The parcel's assessment change is logged once with old value 10000 and new value 15000.
        Dim log As DataTable = TaxMenu.SqlSelect("select ParcelNo, OldValue, NewValue from TaxRateChangeLog;", Nothing)
        Assert.Equal(1, log.Rows.Count)
        Assert.Equal({"12345-67-8", "10000", "15000"}, log.Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub EditingABillKeepsWhatIsTypedWhenTheAmountsAreEdited()
        ' A bill saved without the last digit of its parcel number.
        Dim ti As dbo.TaxInterim = AddBill(1, "T", 10000)
        ' The parcel number loses its last digit, so the form opens a bill whose parcel does not
        ' quite match.
        ti.ParcelNo = "12345-67-"
        Assert.True(ti.Update(), ti.LastError)
        Dim f As New InterimDataEdit("", "1")
        f.Show()
        f.name1.Text = "NEW OWNER"
        ' btEditValues opens the amounts form modally; the timer presses its update button.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf open Is InterimDataEditAmounts Then DirectCast(open, InterimDataEditAmounts).btUpdate.PerformClick()
                Next
            End Sub
        t.Start()
        f.btEditValues.PerformClick()
        t.Dispose()
        ' The typed name survives the amounts edit, and face 250 is 10000 × 0.025.
        Assert.Equal("NEW OWNER", f.name1.Text)
        Assert.Equal("250", f.faceAmt.Text)
        f.Dispose()
        ' The amounts editor saved an amounts record for bill 1.
        Assert.True(New dbo.TaxInterimAmount(TaxMenu.conn).GetRecord(1))
    End Sub

    <Fact>
    Public Sub ASchoolSplitInJulyBillsTheSchoolYearOnce()
        Dim tm As New dbo.TaxMaster(TaxMenu.conn)
        tm.ParcelNo = "12345-67-8"
        tm.SchoolAssessment = 10000
        Assert.True(tm.Insert(), tm.LastError)
        Dim f As New ParcelDataEdit("12345-67-8")
        AnsweringMessageBoxes(
            Sub()
                f.Show()
                ' splitIntoInterims is private and is called directly with the split date, the new
                ' assessment and False.
                GetType(ParcelDataEdit).GetMethod("splitIntoInterims", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {#7/15/2024#, 12000D, False})
            End Sub)
        f.Dispose()

        ' July 2024 opens the 2024-25 school year: nothing before the split, twelve months after.
        Dim first As New dbo.TaxInterim(TaxMenu.conn, 1), second As New dbo.TaxInterim(TaxMenu.conn, 2)
        ' The first bill runs from July 1 to the split date and bills no months; the second runs
        ' from the next day to June 30 and bills 12.
        Assert.Equal({#7/1/2024#, #7/15/2024#}, {first.EffectiveDate, first.EffectiveDateEnd})
        Assert.Equal(0, first.MonthsToBill)
        Assert.Equal({#7/16/2024#, #6/30/2025#}, {second.EffectiveDate, second.EffectiveDateEnd})
        Assert.Equal(12, second.MonthsToBill)
        ' The parcel's school entry is marked deleted once the split bills exist.
        Assert.Equal("X", New dbo.TaxMaster(TaxMenu.conn, "12345-67-8").SchoolDeleted)
    End Sub

    <Fact>
    Public Sub ThePaymentDateChoosesThePeriodByTheBillsDates()
        Dim ti As dbo.TaxInterim = AddBill(1, "T", 10000)
        ' Up to the discount date, even late that day, is period 2; after it through the face date
        ' is 1; from the penalty date it is 3.
        Assert.Equal("2", EnterPaidInterims.periodFor(ti, #3/15/2024 4:00:00 PM#))
        Assert.Equal("1", EnterPaidInterims.periodFor(ti, #3/16/2024#))
        Assert.Equal("1", EnterPaidInterims.periodFor(ti, #5/15/2024#))
        Assert.Equal("3", EnterPaidInterims.periodFor(ti, #5/16/2024#))
    End Sub

    <Fact>
    Public Sub UnpaidLettersGoToBillsOwingOnTheRunDateAndAPaymentTakesABillOff()
        AddBill(1, "T", 10000)                     ' unpaid
        Dim paidEarly = AddBill(2, "T", 10000)
        EnterPaidInterims.postPayment(paidEarly, "2", #2/1/2024#, #2/1/2024#, "")
        Dim paidLate = AddBill(3, "S", 10000)       ' unpaid on the run date, paid after it
        EnterPaidInterims.postPayment(paidLate, "3", #7/1/2024#, #7/1/2024#, "")
        Dim liened = AddBill(4, "T", 10000)
        liened.LienCode = "L"
        liened.Update()
        Dim later = AddBill(5, "T", 10000)
        later.BillDate = #7/1/2024#
        later.Update()
        AddBill(6, "T", -10000)                    ' a credit gets no letter
        AddBill(7, "T", 0)                         ' no assessment change

        ' On the run date bill 1 is unpaid and bill 3 is not yet paid; bill 2 was paid before it,
        ' 4 is liened, 5 is billed after it, and 6 and 7 have no positive change.
        Dim billNos = PrintUnpaidInterimLetters.selectUnpaid(#6/1/2024#, False).Select(Function(b) b.BillNo).ToArray()
        Assert.Equal(New Integer() {1, 3}, billNos)

        ' Paying bill 1 before the run date takes it off the next selection.
        EnterPaidInterims.postPayment(New dbo.TaxInterim(TaxMenu.conn, 1), "1", #5/1/2024#, #5/1/2024#, "")
        billNos = PrintUnpaidInterimLetters.selectUnpaid(#6/1/2024#, False).Select(Function(b) b.BillNo).ToArray()
        Assert.Equal(New Integer() {3}, billNos)
    End Sub

    <Fact>
    Public Sub BillsArePickedFromBillNumberToBillNumber()
        For n = 1 To 4
            AddBill(n, "T", 1000)
        Next
        ' Column 0 of each selected row is the bill number.
        Dim nos = Function(t As DataTable) t.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
        ' Both ends are inclusive, and an empty end number runs to the last bill.
        Assert.Equal(New Integer() {2, 3}, nos(PrintInterimBills.selectBills("2", "3")))
        Assert.Equal(New Integer() {3, 4}, nos(PrintInterimBills.selectBills("3", "")))
        Assert.Equal(New Integer() {4}, nos(PrintInterimBills.selectBills("4", "4")))
    End Sub

    <Fact>
    Public Sub SchoolMillagesSavedOnTheFormAreTheOnesCalcRatesUses()
        Dim f As New DueDatesIntSchool
        f.Show()
        Dim grid = CType(f.Controls.Find("dgvMillage", True)(0), DataGridView)
        Assert.Equal("SCHOOL", grid.Rows(0).Cells(0).Value)
        ' The stored 500 shows on the form as the rate 0.05.
        Assert.Equal(0.05D, CDec(grid.Rows(0).Cells(1).Value))
        f.Controls.Find("curYear", True)(0).Text = "2025"
        f.Controls.Find("priorYear", True)(0).Text = "2022"
        ' Cell 1 is the current rate, cell 2 rounds to whole dollars, cell 3 is saved as this
        ' header's previous-year rate and cell 5 as the prior-year header's.
        grid.Rows(0).Cells(1).Value = 0.0501D         ' 10000 * 0.0501 = 501.00
        grid.Rows(0).Cells(2).Value = True            ' round the current year to whole dollars
        grid.Rows(0).Cells(3).Value = 0.04D
        grid.Rows(0).Cells(5).Value = 0.03D
        ' Factors are stored times 10000, so 0.5 is saved as 5000.
        f.Controls.Find("factor1", True)(0).Text = "0.5"
        f.Controls.Find("factor2", True)(0).Text = "1"
        CType(f.Controls.Find("ok", True)(0), Button).PerformClick()
        f.Dispose()

        Dim head = TaxMenu.getFirstInterimHead()
        Dim prior = TaxMenu.getPriorYearInterimHead()
        Assert.True(prior.Valid)
        Assert.Equal(2025, head.SchCurrentYear)
        Assert.Equal(2022, prior.SchPrevYear)
        Assert.Equal(501D, head.SchMillage(0))
        Assert.Equal(400D, head.SchPrevMillage(0))
        Assert.Equal(300D, prior.SchPrevMillage(0))
        Assert.Equal(5000D, head.Factor(0))
        Assert.Equal("COUNTY", head(0))

        ' 1234 / 0.5 * 1 = 2468 at 0.0501 is 123.65, rounded to 124; the previous year has no
        ' factors of its own, so 1234 * 0.04 = 49.36, not rounded.
        Dim ti = AddBill(1, "S", 1234)
        Dim disc, face, pen As Decimal
        ' SingleRound is cleared so the bill is worked out with the rounding set on the form.
        ti.SingleRound = ""
        InterimMenu.calcRates(ti, disc, face, pen)
        Assert.Equal(124D, face)
        ' "P" switches to the previous-year rate, whose bill the comment above says is not
        ' rounded.
        ti.CurPrev = "P"
        InterimMenu.calcRates(ti, disc, face, pen)
        Assert.Equal(49.36D, face)
    End Sub
End Class
