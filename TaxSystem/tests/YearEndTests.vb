''' <summary>
''' The lien, year-begin and mid-year jobs on a fresh database opened the way TaxMenu opens it:
''' the lien millage file and the lien file, saving last year's payments, the data imports and
''' their MonthLog counts, the backup and restore, and AVBround through Avb.
''' </summary>
Public Class YearEndTests
    Implements IDisposable
    ''' <summary>
    ''' Each test instance gets its own temporary folder (a GUID without hyphens), so the database
    ''' file openDatabase creates there never meets another run's; Dispose deletes the folder with
    ''' everything in it.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "YearEnd" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' The test treats an empty result from openDatabase as success; anything else fails the
        ' constructor and so every test in the class.
        Assert.Equal("", TaxMenu.openDatabase(Folder))
        Dim td As New dbo.TaxDates(TaxMenu.conn)
        td.CountyNo = "1234"
        td.TwpName = "TEST TWP"
        ' These due-date values are the ones the lien millage test later expects copied: county
        ' millage 50 (raised to 55 there), school millage 200, fixed charge 1 named FIRE with Fire
        ' type A, the round flag at index 9 and factor 12500.
        td.CtyDesc(0) = "COUNTY" : td.CtyMillage(0) = 50 : td.County(0) = "Y" : td.Round(0) = "R"
        td.SchDesc(0) = "SCHOOL RE" : td.SchMillage(0) = 200 : td.SRound(0) = "R"
        td.Fix(1) = "FIRE" : td.Fire = "A" : td.Round(9) = "R" : td.Factor(0) = 12500
        Assert.True(td.Insert(), td.LastError)
        ' loadTaxDates must follow the insert so TaxMenu.taxDates holds this record; several tests
        ' read, update or delete TaxMenu.taxDates directly.
        TaxMenu.loadTaxDates()
        ' This parcel, assessed 10000 county and 12000 school, exists before every test; later
        ' counts such as one TaxMaster row after a failed import or two rows deleted start from
        ' it.
        AddParcel("12345-67-8", "SMITH JOHN")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The folder holds the database file this connection opened, so the connection is closed
        ' before the folder is deleted.
        TaxMenu.conn.Close()
        IO.Directory.Delete(Folder, True)
    End Sub

    Private Sub AddParcel(parcelNo As String, name As String)
        Dim tm As New dbo.TaxMaster(TaxMenu.conn)
        tm.ParcelNo = parcelNo
        tm.OwnerName(0) = name
        tm.BoroAssessment(0) = 10000
        tm.SchoolAssessment = 12000
        Assert.True(tm.Insert(), tm.LastError)
    End Sub

    ''' <summary>
    ''' Writes the text to import.txt and runs Maintenance.importFile with exactly one flag set:
    ''' year-beginning by default, mid-year coupons when coupons is True. The Finally disposes the
    ''' form even when importFile throws, as the error test expects it to.
    ''' </summary>
    Private Function ImportFile(text As String, Optional coupons As Boolean = False) As dbo.MonthLog
        Dim path As String = IO.Path.Combine(Folder, "import.txt")
        IO.File.WriteAllText(path, text)
        Dim m As New Maintenance With {.yearBeginning = Not coupons, .yearMidCoupons = coupons}
        Try
            Return m.importFile(path)
        Finally
            m.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' CInt converts whatever numeric type the scalar count comes back as; the table name is placed
    ''' straight into the SQL text.
    ''' </summary>
    Private Function Count(table As String) As Integer
        Return CInt(TaxMenu.SqlSelectScalar("select count(*) from " & table & ";", Nothing))
    End Function

    ''' <summary>
    ''' Runs a menu step's Click handler, answering its message boxes with the first button (Yes/OK),
    ''' the descriptor dialog and the county choice (its first county) with OK, the printer choice
    ''' with reportFile and the save dialog with saveAs.
    ''' </summary>
    Private Sub ClickAnswering(f As Windows.Forms.Form, handler As String, Optional e As EventArgs = Nothing, Optional reportFile As String = "", Optional saveAs As String = "")
        ' The 50 ms timer answers forms while the handler below runs; its Tick is only handled
        ' when messages are pumped, as they are inside the modal dialogs the handler opens.
        Dim t As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                ' ToList takes a snapshot because clicking a button closes a form and would change
                ' OpenForms during the loop.
                For Each open As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToList()
                    If TypeOf open Is YearBeginDescriptor Then
                        DirectCast(open, YearBeginDescriptor).descriptor.Text = "2025 TAXES"
                        DirectCast(open, YearBeginDescriptor).ok.PerformClick()
                    ElseIf TypeOf open Is YearEndCountySelect Then
                        DirectCast(open, YearEndCountySelect).ok.PerformClick()
                    ElseIf TypeOf open Is SelectPrinter Then
                        DirectCast(open, SelectPrinter).printToFile.Checked = True
                        DirectCast(open, SelectPrinter).printToFileName.Text = reportFile
                        DirectCast(open, SelectPrinter).ok.PerformClick()
                    ElseIf open.GetType().Name.Contains("MessageBox") Then
                        ' Message boxes are recognised by type name, and the leftmost button is
                        ' taken as the first one, Yes or OK.
                        open.Controls.OfType(Of Windows.Forms.Button)().OrderBy(Function(b) b.Left).First().PerformClick()
                    Else
                        ' Every other form, including the one under test, goes to
                        ' AnswerSaveDialog, which does nothing unless its type is named
                        ' DialogForm.
                        AnswerSaveDialog(open, saveAs)
                    End If
                Next
            End Sub
        t.Start()
        ' The handler is private, so it is found by reflection and called with the form as sender
        ' and EventArgs.Empty when no args are given; Invoke returns only after the handler and
        ' its dialogs finish.
        f.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
        ' Disposing the timer stops it answering forms that later tests open.
        t.Dispose()
    End Sub

    <Fact>
    Public Sub ImportUpdatesKnownParcelsInsertsNewOnesAndLogsTheCounts()
        Dim tm As New dbo.TaxMaster(TaxMenu.conn, "12345-67-8")
        ' Marked paid so the test can show that columns the file does not name keep their values.
        tm.PaidBoro = "X"
        Assert.True(tm.Update(), tm.LastError)

        ' Header names match the columns in any case; a quoted field keeps its comma.
        Dim log = ImportFile("parcelno,OwnerName1,BoroAssessment,SchoolHeadCount,BoroExonerated,PropDesc1" & vbCrLf &
                             "12345-67-8,SMITH JANE,11000.12345,2,Y,1 MAIN ST" & vbCrLf &
                             "22222-33-4,""DOE, JOHN"",8000,,0,A VERY LONG PROPERTY DESCRIPTION FOR LOTS 12" & vbCrLf)
        ' The first data line matches the existing parcel and counts as updated; the second is new
        ' and counts as loaded.
        Assert.Equal(1, log.NumLoaded)
        Assert.Equal(1, log.NumUpdated)
        ' The import writes one MonthLog row carrying the same counts as the log it returns.
        Dim logged = New dbo.MonthLog(TaxMenu.conn).GetRecords("1 = 1")
        Assert.Single(logged)
        Assert.Equal(1, logged(0).NumLoaded)
        Assert.Equal(1, logged(0).NumUpdated)
        Assert.Equal(0, logged(0).NumDeleted)

        tm = New dbo.TaxMaster(TaxMenu.conn, "12345-67-8")
        Assert.Equal("SMITH JANE", tm.OwnerName(0))
        ' 11000.12345 comes back as 11000.1235: four decimal places, the final 5 rounded up.
        Assert.Equal(11000.1235D, tm.BoroAssessment(0))
        Assert.Equal(2, tm.SchoolHeadCount)
        Assert.True(tm.BoroExonerated)
        ' Columns the file does not name keep their values.
        Assert.Equal("X", tm.PaidBoro)
        Assert.Equal(12000D, tm.SchoolAssessment)
        tm = New dbo.TaxMaster(TaxMenu.conn, "22222-33-4")
        Assert.True(tm.Valid)
        Assert.Equal("DOE, JOHN", tm.OwnerName(0))
        ' The empty SchoolHeadCount field becomes 0, and BoroExonerated "0" reads False where "Y"
        ' read True.
        Assert.Equal(0, tm.SchoolHeadCount)
        Assert.False(tm.BoroExonerated)
        ' A parcel the file adds is not paid on the load date.
        Assert.Equal(TaxMenu.minDate, tm.DatePaidBoro)
        Assert.Equal(TaxMenu.minDate, tm.DatePaidSchool)
        ' Text longer than the column (varchar(40)) is cut.
        Assert.Equal("A VERY LONG PROPERTY DESCRIPTION FOR LOT", tm.PropDesc(0))
    End Sub

    <Fact>
    Public Sub CouponImportReadsTabsIntoTaxCoupons()
        ' Tab separated, mid-year coupons: column FaceAmount1_1 lands in c(0) and PenaltyAmount2_1
        ' in PenaltyAmount2_(0), so the trailing _1 is index 0.
        Dim log = ImportFile("ParcelNo" & vbTab & "FaceAmount1_1" & vbTab & "PenaltyAmount2_1" & vbCrLf &
                             "12345-67-8" & vbTab & "70.5" & vbTab & "3.25" & vbCrLf, coupons:=True)
        Assert.Equal(1, log.NumLoaded)
        Dim c As New dbo.TaxCoupons(TaxMenu.conn, "12345-67-8")
        Assert.True(c.Valid)
        Assert.Equal(70.5D, c(0))
        Assert.Equal(3.25D, c.PenaltyAmount2_(0))
        ' The coupons the file adds are not paid or posted on the load date.
        For i = 0 To 5
            Assert.Equal(TaxMenu.minDate, c.DatePaid(i))
            Assert.Equal(TaxMenu.minDate, c.DatePosted(i))
        Next
    End Sub

    <Fact>
    Public Sub ImportErrorsChangeNothing()
        ' An unknown column fails with a message naming it; a file without ParcelNo fails with a
        ' message naming ParcelNo.
        Dim ex = Assert.ThrowsAny(Of Exception)(Function() ImportFile("ParcelNo,Colour" & vbCrLf & "1,RED" & vbCrLf))
        Assert.Contains("Colour", ex.Message)
        ex = Assert.ThrowsAny(Of Exception)(Function() ImportFile("OwnerName1" & vbCrLf & "NOBODY" & vbCrLf))
        Assert.Contains("ParcelNo", ex.Message)
        ' The second line is short: the first line's parcel is rolled back and nothing is logged.
        ex = Assert.ThrowsAny(Of Exception)(Function() ImportFile("ParcelNo,OwnerName1" & vbCrLf & "33333-44-5,NEW" & vbCrLf & "44444-55-6" & vbCrLf))
        Assert.Contains("Line 3", ex.Message)
        Assert.Equal(1, Count("TaxMaster"))
        Assert.Equal(0, Count("MonthLog"))
    End Sub

    <Fact>
    Public Sub DeleteFromTableEmptiesTheTableAndLogsTheCount()
        AddParcel("22222-33-4", "DOE JOHN")
        Dim f As New YearMid
        ' F8 on YearMid runs the delete step; the timer confirms it. NumDeleted 2 is the
        ' constructor's parcel plus this one.
        ClickAnswering(f, "YearMid_KeyUp", New Windows.Forms.KeyEventArgs(Windows.Forms.Keys.F8))
        f.Dispose()
        Assert.Equal(0, Count("TaxMaster"))
        Dim logged = New dbo.MonthLog(TaxMenu.conn).GetRecords("1 = 1")
        Assert.Equal(2, logged(0).NumDeleted)
        Assert.Equal(0, logged(0).NumLoaded)
    End Sub

    <Fact>
    Public Sub LienMillageFileCopiesTheDueDateMillagesAndReplacesTheLastOne()
        Assert.Equal("", LienMillageFile.createLienMillages())
        TaxMenu.taxDates.CtyMillage(0) = 55
        Assert.True(TaxMenu.taxDates.Update(), TaxMenu.taxDates.LastError)
        ' Run twice with the millage changed in between: one row holding 55 shows the second run
        ' replaced the row instead of adding one.
        Assert.Equal("", LienMillageFile.createLienMillages())

        Assert.Equal(1, Count("TaxLienMillages"))
        Dim lm = TaxMenu.getFirstLienHead()
        Assert.Equal("1234", lm.CountyNo)
        Assert.Equal("TEST TWP", lm.TwpName)
        Assert.Equal("COUNTY", lm.CtyDesc(0))
        Assert.Equal(55D, lm.CtyMillage(0))
        Assert.Equal("Y", lm.County(0))
        Assert.Equal("R", lm.Round(0))
        Assert.Equal("SCHOOL RE", lm.SchDesc(0))
        Assert.Equal(200D, lm.SchMillage(0))
        Assert.Equal("R", lm.SRound(0))
        Assert.Equal("FIRE", lm.Fix(1))
        Assert.Equal("A", lm.Fire)
        Assert.Equal("R", lm.Round(9))
        Assert.Equal(12500D, lm.Factor(0))
    End Sub

    <Fact>
    Public Sub DualCountyLienFileTakesTheChosenCountysUnpaidParcelsIntoTheFileSaved()
        ' The dual county: 2201 and 2202, each with a county millage.
        Assert.True(TaxMenu.taxDates.Delete(), TaxMenu.taxDates.LastError)
        For Each county In {"2201", "2202"}
            Dim td As New dbo.TaxDates(TaxMenu.conn)
            td.CountyNo = county
            td.CtyDesc(0) = "COUNTY" : td.CtyMillage(0) = 50 : td.County(0) = "Y"
            td.SchMillage(0) = 200
            Assert.True(td.Insert(), td.LastError)
        Next
        TaxMenu.loadTaxDates()
        Assert.Equal("", LienMillageFile.createLienMillages())
        For Each county In {"2201", "2202"}
            Dim tm As New dbo.TaxMaster(TaxMenu.conn, "12345-67-8")
            ' The loaded parcel is inserted again under a new number, e.g. county "2201" gives
            ' Substring(3) "1" and parcel "00001-00-0"; the original 12345-67-8 stays with no
            ' county.
            tm.ParcelNo = "0000" & county.Substring(3) & "-00-0"
            tm.CountyNo = county
            Assert.True(tm.Insert(), tm.LastError)
        Next

        Dim report As String = IO.Path.Combine(Folder, "ParcelsToLien.txt"), lienFile As String = IO.Path.Combine(Folder, "liens.txt")
        Dim f As New LienFile
        f.Show()
        ' Both options are checked before OK is clicked.
        f.cbt.Checked = True
        f.school.Checked = True
        ' The county choice lists 2201 first.
        ClickAnswering(f, "ok_Click", reportFile:=report, saveAs:=lienFile)
        f.Dispose()

        ' County 2201's parcel and the one without a county (taken as the first county), not 2202's.
        Dim listed = IO.File.ReadAllLines(report).Where(Function(l) l.StartsWith("22-0")).Select(Function(l) l.Substring(0, 16)).ToArray()
        Assert.Equal({"22-01-00001-00-0", "22-01-12345-67-8"}, listed)
        ' Saved under a name without TxLiens, the file stays where it was saved.
        Assert.Equal(2, IO.File.ReadAllLines(lienFile).Length)
    End Sub

    <Fact>
    Public Sub SavingLastYearsPaymentsArchivesEachParcelAndClearsThePayments()
        Dim tm As New dbo.TaxMaster(TaxMenu.conn, "12345-67-8")
        tm.PaidBoro = "X" : tm.TotPaidBoro = 49 : tm.DatePaidBoro = #4/10/2025#
        tm.PaidSchool = "X" : tm.TotPaidSchool = 196 : tm.PaidCoupon(0) = "X" : tm.CountyBatchNo = "B1"
        ' With no school payment date the archived school date comes from the coupons instead.
        tm.DatePaidSchool = TaxMenu.minDate
        Assert.True(tm.Update(), tm.LastError)
        ' Without a school payment date (minDate, never paid) the last of the four coupon dates
        ' paid is kept.
        Dim c As New dbo.TaxCoupons(TaxMenu.conn)
        c.ParcelNo = "12345-67-8"
        c.DatePaid(0) = #8/1/2025#
        c.DatePaid(1) = #9/1/2025#
        c.DatePaid(2) = TaxMenu.minDate
        c.DatePaid(3) = TaxMenu.minDate
        Assert.True(c.Insert(), c.LastError)
        Dim cash As New dbo.TaxDailyCash(TaxMenu.conn)
        cash.ParcelNo = "12345-67-8"
        cash.CtyFace(0) = 49
        Assert.True(cash.Insert(), cash.LastError)

        Dim f As New YearBegin
        ' The timer answers the descriptor dialog with "2025 TAXES", which the archived year
        ' record then carries.
        ClickAnswering(f, "ybArchiveCash_Click")
        Assert.True(f.ybArchiveCash.Checked)
        f.Dispose()

        Dim years = New dbo.TaxYears(TaxMenu.conn).GetRecords("1 = 1")
        Assert.Single(years)
        ' YearPaid is the current year's last two digits, e.g. 2025 gives "25".
        Assert.Equal(Format(Now.Year - 2000, "00"), years(0).YearPaid)
        Assert.Equal("2025 TAXES", years(0).Descriptor)
        Assert.Equal(49D, years(0).CtyAmountPaid)
        Assert.Equal(196D, years(0).SchAmountPaid)
        Assert.Equal(10000D, years(0).CtyAssessment)
        Assert.Equal(12000D, years(0).SchAssessment)
        Assert.Equal(#4/10/2025#, years(0).CtyDatePaid.Date)
        ' 9/1 is the later of the two coupon dates paid; the two minDate slots count as unpaid.
        Assert.Equal(#9/1/2025#, years(0).SchDatePaid.Date)
        Assert.Equal("X", years(0).CtyPaid)
        Assert.Equal("Y", years(0).Coupon)
        tm = New dbo.TaxMaster(TaxMenu.conn, "12345-67-8")
        Assert.Equal("", tm.PaidBoro)
        Assert.Equal(0D, tm.TotPaidSchool)
        Assert.Equal("", tm.PaidCoupon(0))
        Assert.Equal(TaxMenu.minDate, tm.DatePaidBoro)
        Assert.Equal(0, Count("TaxDailyCash"))
    End Sub

    <Fact>
    Public Sub BackupIsRestoredOverLaterChanges()
        ' backupDatabase returns the path of the copy it made, which restoreDatabase then takes.
        Dim copy As String = Backup.backupDatabase(IO.Path.Combine(Folder, "saved"))
        Assert.True(IO.File.Exists(copy))
        AddParcel("22222-33-4", "DOE JOHN")
        Assert.Equal("", Backup.restoreDatabase(copy))
        ' Restoring the copy drops the parcel added after the backup, leaving the constructor's
        ' one.
        Assert.Equal(1, Count("TaxMaster"))
        Assert.Equal("1234", TaxMenu.taxDates.CountyNo)
    End Sub

    <Fact>
    Public Sub AvbRoundSendsTheEngineThePlainDecimalText()
        ' 1.005 is 1.00499... as a Double; the text AVBstr sends rounds up.
        Assert.Equal(1.01, Avb.AVBround(1.005, 2))
        ' Exponent forms reach the engine as plain digits.
        Assert.Equal("0.000015", Avb.AVBstr(0.000015))
        ' 0.000015 sent as plain text rounds at five places to 0.00002.
        Assert.Equal(0.00002, Avb.AVBround(0.000015, 5))
        ' A whole number this large has no fraction, so rounding to two places returns it
        ' unchanged.
        Assert.Equal(1.23E+15, Avb.AVBround(1.23E+15, 2))
    End Sub
End Class
