''' <summary>
''' TaxMenu's start-up over a fresh database folder, and the rate rules every payment, export and
''' lien run reads through calcRates/roundIt.
''' </summary>
Public Class TaxMenuTests
    Implements IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "TaxMenu" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        TaxMenu.openDatabase(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TaxMenu.conn.Close()
        IO.Directory.Delete(Folder, True)
    End Sub

    Private Sub Exec(sql As String)
        Dim cmdType As Type = TaxMenu.conn.GetType().Assembly.GetType(TaxMenu.conn.GetType().Namespace & ".OleDbCommand")
        Dim cmd As Object = Activator.CreateInstance(cmdType, sql, TaxMenu.conn)
        cmd.ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub StartUpCreatesTheDatabaseAndEveryTableThenAddsMissingColumns()
        Assert.True(IO.File.Exists(IO.Path.Combine(Folder, "TaxSystem.mdb")))
        For Each t As DboTable In {New dbo.TaxMaster(TaxMenu.conn), New dbo.TaxDates(TaxMenu.conn), New dbo.TaxInterimHead(TaxMenu.conn),
                New dbo.TaxPerCapitaHead(TaxMenu.conn), New dbo.TaxRateChangeLog(TaxMenu.conn), New dbo.TaxCerts(TaxMenu.conn)}
            Assert.True(t.TableExists(), t.TableName)
        Next
        ' No due dates yet: both records exist but are not Valid.
        Assert.False(TaxMenu.taxDates.Valid)
        Assert.False(TaxMenu.taxDates2.Valid)

        ' An older file whose change log lacks a column gets it on the next start. (The columns it has
        ' stand in CreateTable's order, as the insert that is built once per process expects.)
        Exec("drop table TaxRateChangeLog;")
        Exec("create table TaxRateChangeLog (ID integer primary key autoincrement, ChangeDate datetime, ParcelNo varchar(20), ChangeType varchar(20), DbTableName varchar(20), DbColumnName varchar(20), OldValue varchar(255));")
        Assert.Equal("", TaxMenu.openDatabase(Folder))
        TaxMenu.DoChangeLog("12345-67-890", 1000D, "1000.00", "TaxMaster", "BoroAssessment")
        TaxMenu.DoChangeLog("12345-67-890", "X", "X", "TaxMaster", "Homestead")
        TaxMenu.DoChangeLog("12345-67-890", 1000D, "1250", "TaxMaster", "BoroAssessment")
        Dim log As DataTable = TaxMenu.SqlSelect("select ParcelNo, DbColumnName, OldValue, NewValue from TaxRateChangeLog;", Nothing)
        Assert.Equal(1, log.Rows.Count)
        Assert.Equal("1250", log.Rows(0)("NewValue"))
    End Sub

    <Fact>
    Public Sub DualCountyLoadsBothRecordsAndPicksOneByCountyNumber()
        For Each county In {"2202", "2201"}
            Dim td As New dbo.TaxDates(TaxMenu.conn)
            td.CountyNo = county
            Assert.True(td.Insert(), td.LastError)
        Next
        TaxMenu.loadTaxDates()
        Assert.True(TaxMenu.isDualCounty())
        Assert.Equal("2201", TaxMenu.taxDates.CountyNo)
        Assert.Equal("2202", TaxMenu.taxDates2.CountyNo)
        Assert.Same(TaxMenu.taxDates2, TaxMenu.getTaxDates("2202"))
        Assert.Same(TaxMenu.taxDates, TaxMenu.getTaxDates(""))
        TaxMenu.currentCounty = 1
        Assert.Same(TaxMenu.taxDates2, TaxMenu.getTaxDates())
        TaxMenu.currentCounty = 0
        ' The per capita header is made on first use, with both account counters at 1.
        Assert.Equal(1, TaxMenu.getFirstPerCapitaHead().CtyAccountNo)
        Assert.True(New dbo.TaxPerCapitaHead(TaxMenu.conn, "2201").Valid)
    End Sub

    <Fact>
    Public Sub CertInfoUpdatesTheCollectorRecordItInserted()
        Dim f As New CertInfo
        Dim update = GetType(CertInfo).GetMethod("update_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        f.retName.Text = "JANE DOE"
        update.Invoke(f, {f, EventArgs.Empty})
        f.retName.Text = "JANE ROE"
        update.Invoke(f, {f, EventArgs.Empty})
        f.Dispose()
        Assert.Equal(1, CInt(TaxMenu.SqlSelectScalar("select count(*) from TaxCollectorInfo;", Nothing)))
        Assert.Equal("JANE ROE", TaxMenu.getFirstTaxCollectorInfo().CollectorName)
    End Sub

    <Fact>
    Public Sub RoundItRoundsHalvesAwayFromZeroToCentsOrDollars()
        Assert.Equal(2.35D, TaxMenu.roundIt(2.345D, ""))
        Assert.Equal(-2.35D, TaxMenu.roundIt(-2.345D, ""))
        Assert.Equal(3D, TaxMenu.roundIt(2.5D, "R"))
        Assert.Equal(12D, TaxMenu.roundIt(12.49D, "R"))
    End Sub

    <Fact>
    Public Sub CalcRatesAppliesMillageHomesteadFixedChargesPerCapitaAndSchool()
        Dim td As New dbo.TaxDates(TaxMenu.conn)
        td.CountyNo = "1234" : td.CtyDiscountPercent = 2 : td.CtyPenaltyPercent = 10
        td.DiscountPercent = 2 : td.PenaltyPercent = 10
        td.CtyMillage(0) = 25 : td.CtyMillage(1) = 125 : td.Round(1) = "R" : td.HomesteadCalc(1) = "H" : td.Homestead = 2345
        td.Strt = "A" : td.Fire = "" : td.TwpPerCapita = 5 : td.SchMillage(0) = 200
        TaxMenu.taxDates = td
        Dim tm As New dbo.TaxMaster(TaxMenu.conn)
        tm.CountyNo = "1234" : tm.BoroAssessment(0) = 12345 : tm.Homestead = "X"
        tm.FixedBillAmount(0) = 50 : tm.FixedBillAmount(1) = 20 : tm.TownshipHeadCount = 2
        tm.SchoolAssessment = 10000
        Dim discount(1), face(1), penalty(1) As Decimal

        TaxMenu.calcRates(tm, discount, face, penalty, Nothing)
        ' 12345 * 0.0025 = 30.8625 -> 30.86, less 2% (0.62), plus 10% (3.09).
        Assert.Equal({30.86D, 30.24D, 33.95D}, {TaxMenu.faceRate(0), TaxMenu.discRate(0), TaxMenu.penaRate(0)})
        ' Homestead line, whole dollars: (12345 - 2345) * 0.0125 = 125, 2% = 2.50 -> 3, 10% = 12.50 -> 13.
        Assert.Equal({125D, 122D, 138D}, {TaxMenu.faceRate(1), TaxMenu.discRate(1), TaxMenu.penaRate(1)})
        ' Fixed charge of type A takes discount and penalty; a blank type is not billed.
        Assert.Equal({50D, 49D, 55D, 0D}, {TaxMenu.faceFixed(0), TaxMenu.discFixed(0), TaxMenu.penaFixed(0), TaxMenu.faceFixed(1)})
        ' Per capita 2 x 5.00 without the 98% flag has no discount.
        Assert.Equal({10D, 10D, 11D}, {TaxMenu.facePerCapita, TaxMenu.discPerCapita, TaxMenu.penaPerCapita})
        Assert.Equal({211.24D, 215.86D, 237.95D}, {discount(0), face(0), penalty(0)})
        Assert.Equal({196D, 200D, 220D}, {discount(1), face(1), penalty(1)})

        ' The lien millages replace the due-date millages; an exempt school part has no tax.
        Dim lien As New dbo.TaxLienMillages(TaxMenu.conn)
        lien.CtyMillage(0) = 50 : lien.Strt = "A"
        tm.ExemptSchool = "E"
        TaxMenu.calcRates(tm, discount, face, penalty, lien)
        Assert.Equal(61.73D, TaxMenu.faceRate(0))
        Assert.Equal(0D, TaxMenu.faceRate(1))
        Assert.Equal(0D, face(1))
    End Sub
End Class
