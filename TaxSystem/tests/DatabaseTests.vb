Imports System.Globalization
Imports System.Threading

''' <summary>
''' The dbo classes over a fresh database file, as the program uses them. The connection and
''' adapter types are reached through DboTable's members so that no OleDb type is named here.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable
    ''' <summary>
    ''' A new database file path for each instance, deleted by Dispose.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.Combine(IO.Path.GetTempPath(), "TaxSystem" & Guid.NewGuid().ToString("N") & ".mdb")
    Private ReadOnly Cs As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & File
    ''' <summary>
    ''' The connection type is read from DboTable's Conn field, so the OleDb types are found at run
    ''' time and held in Object variables with late-bound calls.
    ''' </summary>
    Private Shared ReadOnly ConnType As Type = GetType(DboTable).GetField("Conn").FieldType

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(File)
    End Sub

    Private Function OpenConn() As Object
        Dim conn As Object = Activator.CreateInstance(ConnType, Cs)
        conn.Open()
        Return conn
    End Function

    ''' <summary>Runs SQL as the forms do: New OleDbDataAdapter(sql, conn), positional "?" values, Fill.</summary>
    Private Function FormQuery(sql As String, ParamArray values() As Object) As DataTable
        Dim conn = OpenConn()
        Try
            ' The adapter type comes from the same assembly and namespace as the connection type
            ' and is built from (sql, connection), as the forms build theirs.
            Dim da As Object = Activator.CreateInstance(ConnType.Assembly.GetType(ConnType.Namespace & ".OleDbDataAdapter"), sql, conn)
            For Each v In values
                ' OleDb parameters bind by position, so every name is "?" and values must be given
                ' in the order of the "?" marks.
                da.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        Finally
            conn.Close()
        End Try
    End Function

    Private Function AllTables() As DboTable()
        ' One instance of each dbo class; CreateAll and the create test go through them in this
        ' order.
        Return New DboTable() {New dbo.TaxMaster(Cs), New dbo.TaxCoupons(Cs), New dbo.TaxDailyCash(Cs), New dbo.TaxDates(Cs),
            New dbo.TaxYears(Cs), New dbo.TaxInterim(Cs), New dbo.TaxInterimAmount(Cs), New dbo.TaxInterimHead(Cs),
            New dbo.TaxLienMillages(Cs), New dbo.TaxMasterChangeLog(Cs), New dbo.TaxMasterNotes(Cs), New dbo.TaxPerCapita(Cs),
            New dbo.TaxPerCapitaCash(Cs), New dbo.TaxPerCapitaHead(Cs), New dbo.TaxBillHeadings(Cs), New dbo.TaxCollectorInfo(Cs),
            New dbo.TaxCertRequestor(Cs), New dbo.TaxCerts(Cs), New dbo.MonthLog(Cs), New dbo.TaxRateChangeLog(Cs),
            New dbo.refUnpaidLetterTypes(Cs), New dbo.TaxUnpaidLetters(Cs)}
    End Function

    Private Sub CreateAll()
        For Each t In AllTables()
            Assert.True(t.CreateTable(), t.TableName & ": " & t.LastError)
        Next
    End Sub

    <Fact>
    Public Sub CreateTableMakesEveryTableOnceAndTableExistsSeesIt()
        For Each t In AllTables()
            Assert.False(t.TableExists(), t.TableName)
            Assert.True(t.CreateTable(), t.TableName & ": " & t.LastError)
            Assert.True(t.TableExists(), t.TableName)
            ' A second CreateTable on an existing table fails and leaves a message in LastError.
            Assert.False(t.CreateTable(), t.TableName)
            Assert.NotEqual("", t.LastError)
        Next
    End Sub

    <Fact>
    Public Sub TaxMasterInsertLoadUpdateDelete()
        CreateAll()
        Dim tm As New dbo.TaxMaster(Cs)
        tm.ParcelNo = "01-001"
        tm.OwnerName(0) = "Smith"
        ' Values chosen to check round trips of two decimal places, a time of day and a Boolean.
        tm.BoroAssessment(0) = 12345.67D
        tm.DatePaidBoro = #3/5/2024 2:30:00 PM#
        tm.BoroExonerated = True
        Assert.True(tm.Insert(), tm.LastError)
        Dim twice As New dbo.TaxMaster(Cs) With {.ParcelNo = "01-001"}
        ' Inserting the same parcel number again must fail.
        Assert.False(twice.Insert())
        Assert.NotEqual("", twice.LastError)

        tm = New dbo.TaxMaster(Cs, "01-001")
        Assert.True(tm.Valid, tm.LastError)
        Assert.Equal("Smith", tm.OwnerName(0))
        Assert.Equal(12345.67D, tm.BoroAssessment(0))
        Assert.Equal(#3/5/2024 2:30:00 PM#, tm.DatePaidBoro)
        Assert.True(tm.BoroExonerated)
        Assert.False(tm.SchoolExonerated)

        tm.OwnerName(0) = "Jones"
        tm.BoroExonerated = False
        Assert.True(tm.Update(), tm.LastError)
        tm = New dbo.TaxMaster(Cs, "01-001")
        Assert.Equal("Jones", tm.OwnerName(0))
        Assert.False(tm.BoroExonerated)
        ' The where text compares with 'JONES' while "Jones" is stored; Jet compares text without
        ' regard to case, so one row is found.
        Assert.Single(tm.GetRecords("(not BoroExonerated) and OwnerName1 = 'JONES'"))

        Assert.True(tm.Delete(), tm.LastError)
        Assert.False(New dbo.TaxMaster(Cs, "01-001").Valid)
    End Sub

    <Fact>
    Public Sub TaxDailyCashGetsItsIdentityAndDatesCompareInDateOrder()
        CreateAll()
        Dim saved = Thread.CurrentThread.CurrentCulture
        ' A day-first culture is set while inserting, so the stored dates must not depend on how
        ' the culture writes them; the query's ISO literal then finds only the second date.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Try
            For Each d In {#12/31/2023 4:00:00 PM#, #1/2/2024 9:15:00 AM#}
                Dim dc As New dbo.TaxDailyCash(Cs)
                dc.ParcelNo = "01-001"
                dc.DatePaid = d
                dc.CtyFace(0) = 10.25D
                Assert.True(dc.Insert(), dc.LastError)
            Next
        Finally
            Thread.CurrentThread.CurrentCulture = saved
        End Try
        Dim found = New dbo.TaxDailyCash(Cs).GetRecords("DatePaid >= #2024-01-01# order by DatePaid")
        Assert.Single(found)
        ' Identity numbers start at 1 in insert order, and the constructor taking an Id loads that
        ' row.
        Assert.Equal(2, found(0).Id)
        Assert.Equal(#1/2/2024 9:15:00 AM#, found(0).DatePaid)
        Assert.Equal(10.25D, New dbo.TaxDailyCash(Cs, 1).CtyFace(0))
    End Sub

    <Fact>
    Public Sub FormSqlWithTopIifChrAndLikeRuns()
        CreateAll()
        For Each y In {"21", "22", "23", "24"}
            Dim ty As New dbo.TaxYears(Cs)
            ty.YearPaid = y
            ty.ParcelNo = "01-001"
            ty.CtyPaid = If(y = "23", "", "X")
            ty.CtyDatePaid = #4/1/2024#
            Assert.True(ty.Insert(), ty.LastError)
        Next
        ' ParcelDataPriorYears.showGrid
        Dim dt = FormQuery("select top 3 YearPaid, CtyAssessment, iif(CtyPaid = 'X', 1, 0) as CountyPaid, CtyDatePaid, CtyAmountPaid, SchAssessment, iif(SchPaid = 'X', 1, 0) as SchoolPaid, SchDatePaid, SchAmountPaid from TaxYears where ParcelNo=? order by YearPaid desc;", "01-001")
        ' Top 3 with descending order keeps years 24, 23 and 22; iif gives 1 where CtyPaid is "X"
        ' and 0 for year 23's empty value.
        Assert.Equal(3, dt.Rows.Count)
        Assert.Equal("24", dt.Rows(0)("YearPaid"))
        Assert.Equal("22", dt.Rows(2)("YearPaid"))
        Assert.True(CBool(dt.Rows(0)("CountyPaid")))
        Assert.False(CBool(dt.Rows(1)("CountyPaid")))
        Assert.Equal(#4/1/2024#, dt.Rows(0)("CtyDatePaid"))

        Dim tm As New dbo.TaxMaster(Cs)
        tm.ParcelNo = "01-001"
        tm.OwnerName(1) = "A"
        tm.OwnerName(2) = "B"
        tm.Address(0) = "C"
        Assert.True(tm.Insert(), tm.LastError)
        ' ParcelData.search_Click
        dt = FormQuery("select ParcelNo, OwnerName1, OwnerName2 & chr(13) & chr(10) & OwnerName3 & chr(13) & chr(10) & Address1 as Address from TaxMaster where ParcelNo like ? order by ParcelNo;", "01%")
        ' chr(13) & chr(10) is the CR LF pair that vbCrLf stands for.
        Assert.Equal("A" & vbCrLf & "B" & vbCrLf & "C", dt.Rows(0)("Address"))
    End Sub

    <Fact>
    Public Sub AddMissingColumnsAddsTheColumnAnOldTableLacks()
        Dim conn = OpenConn()
        ' The command type is taken from SqlCommandExec's first parameter, and the statement
        ' builds MonthLog without NumUpdated.
        Dim cmd As Object = Activator.CreateInstance(GetType(DboTable).GetMethod("SqlCommandExec").GetParameters()(0).ParameterType,
            "create table `MonthLog` (`ID` long not null identity, `InloadDate` datetime, `NumLoaded` long, `NumDeleted` long, primary key (`ID`) );", conn)
        cmd.ExecuteNonQuery()
        conn.Close()

        ' Writing and reading back NumUpdated shows AddMissingColumns added the column.
        Assert.True(New dbo.MonthLog(Cs).AddMissingColumns())
        Dim ml As New dbo.MonthLog(Cs)
        ml.NumUpdated = 7
        Assert.True(ml.Insert(), ml.LastError)
        Assert.Equal(7, New dbo.MonthLog(Cs, ml.ID).NumUpdated)
    End Sub

    <Fact>
    Public Sub RolledBackTransactionLeavesNoRow()
        CreateAll()
        Dim conn = OpenConn()
        Dim tx = conn.BeginTransaction()
        ' Activator picks the TaxMaster constructor taking the connection and transaction, so
        ' Insert runs inside tx and the rollback undoes it.
        Dim tm = CType(Activator.CreateInstance(GetType(dbo.TaxMaster), conn, tx), dbo.TaxMaster)
        tm.ParcelNo = "01-002"
        Assert.True(tm.Insert(), tm.LastError)
        tx.Rollback()
        conn.Close()
        Assert.False(New dbo.TaxMaster(Cs, "01-002").Valid)
    End Sub
End Class
