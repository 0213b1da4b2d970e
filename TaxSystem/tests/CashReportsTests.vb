''' <summary>
''' The rules under the cash-menu reports and the parcel forms of part 2, on a fresh database opened
''' the way TaxMenu opens it. County millage 50 and school 200 on assessments of 10000 give county
''' 50.00 face (49.00 discount, 55.00 penalty) and school 200.00 (196.00, 220.00).
''' </summary>
Public Class CashReportsTests
    Implements IDisposable
    ''' <summary>
    ''' Each test instance gets its own temporary folder, so the database opened there starts empty
    ''' and Dispose can delete all of it.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "CashReports" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Assert.Equal("", TaxMenu.openDatabase(Folder))
        Dim td As New dbo.TaxDates(TaxMenu.conn)
        td.CountyNo = "1234"
        td.TwpName = "TEST TWP"
        td.CtyMillage(0) = 50
        td.CtyDiscountPercent = 2
        td.CtyPenaltyPercent = 10
        td.SchMillage(0) = 200
        td.DiscountPercent = 2
        td.PenaltyPercent = 10
        ' CashDate comes out as the second field of every export row.
        td.CashDate = #5/20/2025#
        Assert.True(td.Insert(), td.LastError)
        TaxMenu.loadTaxDates()
    End Sub

    ''' <summary>
    ''' The print tests write here; it lies inside Folder, so Dispose removes it.
    ''' </summary>
    Private ReadOnly Property File As String
        Get
            Return IO.Path.Combine(Folder, "report.txt")
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        TaxMenu.conn.Close()
        IO.Directory.Delete(Folder, True)
    End Sub

    Private Function AddParcel(parcelNo As String, name As String) As dbo.TaxMaster
        Dim tm As New dbo.TaxMaster(TaxMenu.conn)
        tm.ParcelNo = parcelNo
        tm.OwnerName(0) = name
        tm.BoroAssessment(0) = 10000
        tm.SchoolAssessment = 10000
        tm.CountyNo = "1234"
        Assert.True(tm.Insert(), tm.LastError)
        Return tm
    End Function

    Private Sub AddNote(parcelNo As String, type As String, text As String, created As Date)
        Dim n As New dbo.TaxMasterNotes(TaxMenu.conn)
        n.ParcelNo = parcelNo
        n.NoteType = type
        n.Notes = text
        n.DateCreated = created
        Assert.True(n.Insert(), n.LastError)
    End Sub

    Private Sub AddChange(parcelNo As String, oldName As String, processed As Boolean)
        Dim c As New dbo.TaxMasterChangeLog(TaxMenu.conn)
        c.ParcelNo = parcelNo
        ' The default indexed property holds the old name, which loadChanges().Single()(0) reads
        ' back later.
        c(0) = oldName
        c.Processed = processed
        Assert.True(c.Insert(), c.LastError)
    End Sub

    Private Sub AddCash(paid As Date, ctyFace As Decimal, ctyDiscount As Decimal, schFace As Decimal, schPenalty As Decimal, credit As String)
        Dim dc As New dbo.TaxDailyCash(TaxMenu.conn)
        ' Every cash row goes on one parcel; credits are entered as negative amounts flagged "X",
        ' as the monthly test needs.
        dc.ParcelNo = "00001-00-0"
        dc.DatePaid = paid
        dc.CtyFace(0) = ctyFace
        dc.CtyDiscount(0) = ctyDiscount
        dc.SchFace(0) = schFace
        dc.SchPenalty(0) = schPenalty
        dc.Credit = credit
        Assert.True(dc.Insert(), dc.LastError)
    End Sub

    ''' <summary>The last three amounts on the report line that starts with start.</summary>
    Private Function Amounts(lines As String(), start As String) As String()
        ' First throws if no line starts with start; splitting with empty entries removed turns
        ' the padded columns into words.
        Dim words = lines.First(Function(l) l.StartsWith(start)).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Return words.Skip(words.Length - 3).ToArray
    End Function

    <Fact>
    Public Sub ExportQuotesANameWithACommaAndDoublesItsQuotes()
        ' The name holds both quotes and a comma, so its CSV field must be wrapped in quotes with
        ' each inner quote doubled.
        Dim tm As dbo.TaxMaster = AddParcel("00001-00-0", "SMITH ""JACK"", JOHN")
        tm.PropDesc(0) = "LOT 1"
        Assert.True(tm.Update(), tm.LastError)
        Dim csvFile As String = IO.Path.Combine(Folder, "TxExport.csv")
        Dim f As New ExportFile
        ' The export shows its dialogs modally; the timer still ticks inside their message loops,
        ' pressing the first button of each message box and handing other forms to
        ' AnswerSaveDialog with the csv path.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If open.GetType().Name.Contains("MessageBox") Then
                        open.Controls.OfType(Of Button)().First().PerformClick()
                    Else
                        AnswerSaveDialog(open, csvFile)
                    End If
                Next
            End Sub
        t.Start()
        f.Show()
        f.ok.PerformClick()
        t.Dispose()
        f.Dispose()
        Dim row As String = IO.File.ReadAllLines(csvFile)(1)
        ' Row 0 is the heading; the expected row begins with township, cash date, the parcel with
        ' a 12- prefix, the quoted name, three empty fields, the property description and the paid
        ' status.
        Assert.StartsWith("TEST TWP,05/20/2025,12-00001-00-0,""SMITH """"JACK"""", JOHN"",,,,LOT 1,NOT PAID,", row)
    End Sub

    <Fact>
    Public Sub NewParcelNumberIsPaddedAndMustNotExist()
        ' Part one is zero-padded to five digits and part two to two, and an empty third part
        ' becomes 0: "123", "6", "" gives 00123-06-0.
        Assert.Equal("00123-06-0", ParcelNew.formatParcelNo("123", "6", ""))
        Assert.Equal("12345-67-8", ParcelNew.formatParcelNo("12345", "67", "8"))
        AddParcel("12345-67-8", "SMITH JOHN")
        ' checkParcelNo returns an empty string for an acceptable number and a message otherwise;
        ' an existing number and an empty first part are both refused.
        Assert.Contains("already exists", ParcelNew.checkParcelNo("12345", "12345-67-8"))
        Assert.NotEqual("", ParcelNew.checkParcelNo("", "00000-00-0"))
        Assert.Equal("", ParcelNew.checkParcelNo("12345", "12345-67-9"))
    End Sub

    <Fact>
    Public Sub ParcelListKeepsTheAddressWhenALineIsEmpty()
        Dim tm = AddParcel("12345-67-8", "SMITH JOHN")
        tm.OwnerName(1) = "SMITH MARY"
        tm.Address(0) = "1 MAIN ST"
        ' OwnerName3 is null rather than empty; the test expects it to become an empty line
        ' between the second name and the address, not to blank the whole Address cell.
        tm.SetColumnToNull("OwnerName3")
        Assert.True(tm.Update(), tm.LastError)
        Using f As New ParcelData(False)
            ' showGrid is private, so reflection calls it to fill the grid without a search click.
            f.GetType().GetMethod("showGrid", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Assert.Equal("SMITH MARY" & vbCrLf & vbCrLf & "1 MAIN ST", CType(f.dgvParcel.DataSource, DataTable).Rows(0)("Address"))
        End Using
    End Sub

    <Fact>
    Public Sub NotesAreListedForTheParcelAndTypeNewestFirst()
        AddNote("12345-67-8", "P", "first", #1/2/2025#)
        AddNote("12345-67-8", "P", "second", #3/4/2025#)
        AddNote("12345-67-8", "I", "interim", #2/2/2025#)
        AddNote("12345-67-9", "P", "other parcel", #2/2/2025#)
        Dim f As New ParcelDataAllNotes With {.parcelNo = "12345-67-8"}
        Dim dt As DataTable = f.loadNotes()
        Assert.Equal({"second", "first"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Notes").ToString).ToArray)
        f.noteType = "I"
        Assert.Equal("interim", f.loadNotes().Rows(0)("Notes"))
        Assert.Equal(1, f.loadNotes().Rows.Count)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub ClearingTheChangeLogMarksOnlyTheListedChangesProcessed()
        AddChange("22222-00-0", "JONES", False)
        AddChange("11111-00-0", "BROWN", False)
        AddChange("33333-00-0", "DONE", True)
        Dim f As New PrintChanges
        ' loadChanges lists only unprocessed entries, sorted by parcel number; the processed one
        ' is left out.
        Dim listed = f.loadChanges()
        Assert.Equal({"11111-00-0", "22222-00-0"}, listed.Select(Function(c) c.ParcelNo).ToArray)
        AddChange("44444-00-0", "LATER", False)
        ' clearChanges marks only the entries loadChanges listed and returns their count, so the
        ' later entry stays unprocessed.
        Assert.Equal(2, f.clearChanges())
        Dim all = New dbo.TaxMasterChangeLog(TaxMenu.conn).GetRecords("1 = 1 order by ParcelNo")
        ' In parcel order the three earlier entries are now processed and the later one is not.
        Assert.Equal({True, True, True, False}, all.Select(Function(c) c.Processed).ToArray)
        Assert.Equal("LATER", f.loadChanges().Single()(0))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub UnpaidSelectionLeavesOutPaidExoneratedAndExemptAndDeductsPartialSchoolPayments()
        AddParcel("00001-00-0", "UNPAID BOTH")
        Dim tm = AddParcel("00002-00-0", "COUNTY PAID")
        tm.PaidBoro = "X"
        tm.TotPaidSchool = 50
        tm.Update()
        tm = AddParcel("00003-00-0", "EXONERATED")
        tm.BoroExonerated = True
        tm.ExemptSchool = "E"
        tm.Update()
        tm = AddParcel("00004-00-0", "ALL PAID")
        tm.PaidBoro = "X"
        tm.PaidSchool = "X"
        tm.Update()

        ' The flags pick county and school: both together take the fully unpaid parcel and the one
        ' still owing school, while the exonerated-and-exempt and fully paid parcels drop out.
        Dim both = PrintUnpaid.unpaidParcels(True, True, False)
        Assert.Equal({"00001-00-0", "00002-00-0"}, both.Select(Function(x) x.ParcelNo).ToArray)
        Assert.Equal({"00001-00-0"}, PrintUnpaid.unpaidParcels(True, False, False).Select(Function(x) x.ParcelNo).ToArray)
        ' The third argument changes the order, returning the same school-only set with 00002-00-0
        ' before 00001-00-0.
        Assert.Equal({"00002-00-0", "00001-00-0"}, PrintUnpaid.unpaidParcels(False, True, True).Select(Function(x) x.ParcelNo).ToArray)

        ' Index 0 of each array is county and index 1 school; unpaidAmounts fills discount, face
        ' and penalty amounts.
        Dim d(1), f(1), p(1) As Decimal
        Assert.True(PrintUnpaid.unpaidAmounts(both(0), True, True, d, f, p))
        Assert.Equal({49D, 196D}, d)
        Assert.Equal({50D, 200D}, f)
        Assert.Equal({55D, 220D}, p)
        Assert.True(PrintUnpaid.unpaidAmounts(both(1), True, True, d, f, p))
        ' The partial school payment of 50 comes off every column, 196 - 50 = 146, 200 - 50 = 150
        ' and 220 - 50 = 170, and the paid county is zero.
        Assert.Equal({0D, 146D}, d)
        Assert.Equal({0D, 150D}, f)
        Assert.Equal({0D, 170D}, p)
        ' Asked for county only, the second parcel owes nothing, so the result is False.
        Assert.False(PrintUnpaid.unpaidAmounts(both(1), True, False, d, f, p))

        Dim report As New PrintUnpaid
        ' printReport returns the number of parcels listed.
        Assert.Equal(2, report.printReport(True, File))
        Dim lines = IO.File.ReadAllLines(File)
        Assert.Equal({"49.00", "50.00", "55.00"}, Amounts(lines, "00001-00-0"))
        Assert.Equal({"146.00", "150.00", "170.00"}, Amounts(lines, "00002-00-0"))
        ' School totals are 196 + 146 = 342, 200 + 150 = 350 and 220 + 170 = 390, and adding
        ' county 49, 50 and 55 gives 391, 400 and 445.
        Assert.Equal({"342.00", "350.00", "390.00"}, Amounts(lines, "SCHOOL"))
        Assert.Equal({"391.00", "400.00", "445.00"}, Amounts(lines, "TOTAL"))
        Assert.Contains("UNPAID PARCELS LISTED  2", lines)
        report.Dispose()
    End Sub

    <Fact>
    Public Sub MonthlyReportCarriesTheBalanceForwardAndNetsCreditsAndExonerations()
        AddParcel("00001-00-0", "PAYS")
        Dim tm = AddParcel("00002-00-0", "EXONERATED IN MAY")
        ' Double the assessment doubles the face: county 100.00 and school 400.00.
        tm.BoroAssessment(0) = 20000
        tm.SchoolAssessment = 20000
        tm.BoroExonerated = True
        tm.BoroExonerationDate = #5/10/2025#
        tm.Update()
        ' A county payment before the report month, then a school payment of 200 plus 20 penalty,
        ' its full credit, and the same payment again.
        AddCash(#4/15/2025#, 50, 1, 0, 0, "")
        AddCash(#5/12/2025#, 0, 0, 200, 20, "")
        AddCash(#5/13/2025#, 0, 0, -200, -20, "X")
        AddCash(#5/14/2025#, 0, 0, 200, 20, "")

        Dim f As New PrintMonthlyReport
        f.reportMonth.Value = #5/1/2025#
        f.printReport(True, File)
        Dim lines = IO.File.ReadAllLines(File)
        ' At the start of the month county owes 50 + 100 - 50 paid = 100 and school 200 + 400 =
        ' 600, so 700 in all.
        Assert.Equal({"100.00", "600.00", "700.00"}, Amounts(lines, "BALANCE AT BEGINNING OF MONTH"))
        ' Exoneration inside the month takes off the second parcel's county face of 100; its
        ' school is not exonerated.
        Assert.Equal({"100.00", "0.00", "100.00"}, Amounts(lines, "LESS EXONERATIONS"))
        ' County ends at 100 - 100 = 0; school ends at 600 less the net face paid, 200 - 200 + 200
        ' = 200, giving 400.
        Assert.Equal({"0.00", "400.00", "400.00"}, Amounts(lines, "BALANCE AT END OF MONTH"))
        ' Penalty counts in the remittance: 220 - 220 + 220 = 220.
        Assert.Equal({"0.00", "220.00", "220.00"}, Amounts(lines, "TOTAL AMOUNT TO REMIT"))
        f.Dispose()
    End Sub
End Class
