Imports System.Data.OleDb

''' <summary>
''' The main menu. It opens the database at start-up and holds the Shared state every other form
''' reads as TaxMenu.x: the connection, the due-date records, the rates calcRates leaves behind,
''' colours, fonts and print settings.
''' </summary>
Public Class TaxMenu
    Public Shared conn As OleDbConnection
    Public Shared taxDates As dbo.TaxDates = New dbo.TaxDates()
    Public Shared taxDates2 As dbo.TaxDates = New dbo.TaxDates()
    ''' <summary>
    ''' 0 for the first county, 1 for the second county of a dual county. getTaxDates() with no
    ''' county number returns the record it selects.
    ''' </summary>
    Public Shared currentCounty As Integer = 0
    Public Shared readOnlyDatabase As Boolean = False
#If DEBUG Then
    Public Shared devel As Boolean = True
#Else
    Public Shared devel As Boolean = False
#End If

    ''' <summary>
    ''' Rates left by calcRates. The 8 millage lines and 3 fixed charges are for the county, boro
    ''' and township; the s-arrays hold the school lines (4 used, 6 kept for the cash columns).
    ''' discRate is the amount payable in the discount period and penaRate face plus penalty.
    ''' </summary>
    Public Shared faceRate(7), discRate(7), penaRate(7) As Decimal
    Public Shared faceFixed(2), discFixed(2), penaFixed(2) As Decimal
    Public Shared facePerCapita, discPerCapita, penaPerCapita As Decimal
    Public Shared sFaceRate(5), sDiscRate(5), sPenaRate(5) As Decimal
    Public Shared sFacePerCapita, sDiscPerCapita, sPenaPerCapita As Decimal

    Public Shared menuColor1 As Color = Color.LightSteelBlue
    Public Shared menuColor2 As Color = Color.SteelBlue
    Public Shared formColor1 As Color = Color.LightBlue
    Public Shared formColor2 As Color = Color.DarkBlue
    Public Shared mainColor1 As Color = Color.Honeydew
    Public Shared mainColor2 As Color = Color.DarkSeaGreen

    ''' <summary>
    ''' SelectPrinter sets these for each print; the preview keeps its zoom for the next one. A
    ''' printerName of Nothing prints to the default printer.
    ''' </summary>
    Public Shared printerName As String
    Public Shared printAdjX As Integer = 0
    Public Shared printPreview As Boolean = True
    Public Shared printZoom As Double = 1.0

    ''' <summary>
    ''' Marks a date as never paid. It must stay within the DateTimePicker range and before 1970,
    ''' the limit InterimData tests for.
    ''' </summary>
    Public Shared minDate As Date = #1/1/1900#
    Public Shared myDocsPath As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    ''' <summary>
    ''' The database file openDatabase opened; Backup copies it and restores over it.
    ''' </summary>
    Public Shared dbPath As String

    Private Sub TaxMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = menuColor1
        GradientColor2 = menuColor2
        Dim folder As String = My.Settings.DataFolder
        If folder.Trim.Equals("") Then folder = IO.Path.Combine(myDocsPath, "TaxSystem")
        Try
            Dim errors As String = openDatabase(folder)
            If Not errors.Equals("") Then MsgBox("The database could not be brought up to date:" & vbCrLf & errors)
        Catch ex As Exception
            MsgBox("Unable to open the database in " & folder & ": " & ex.Message)
            Me.Close()
            Return
        End Try
        dbName.Text = IO.Path.Combine(folder, "TaxSystem.mdb") & IIf(readOnlyDatabase, " (read only)", "").ToString()
    End Sub

    ''' <summary>
    ''' Opens (and on first run creates) TaxSystem.mdb in folder, brings every table in line with
    ''' its dbo class and loads the due dates. Returns the schema errors, "" when there were none.
    ''' A database file marked read-only is opened without changing anything.
    ''' </summary>
    Public Shared Function openDatabase(folder As String) As String
        IO.Directory.CreateDirectory(folder)
        dbPath = IO.Path.Combine(folder, "TaxSystem.mdb")
        Dim connStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath
        readOnlyDatabase = IO.File.Exists(dbPath) AndAlso (IO.File.GetAttributes(dbPath) And IO.FileAttributes.ReadOnly) <> 0
        If Not IO.File.Exists(dbPath) Then
            ' Jet cannot open a missing file, so an empty one is made through ADOX where it exists.
            Try
                CreateObject("ADOX.Catalog").Create(connStr)
            Catch
            End Try
        End If
        If conn IsNot Nothing Then conn.Close()
        conn = New OleDbConnection(connStr)
        conn.Open()
        Dim errors As String = ""
        If Not readOnlyDatabase Then
            Dim tables As dbo.DboTable() = {New dbo.MonthLog(conn), New dbo.TaxBillHeadings(conn), New dbo.TaxCollectorInfo(conn),
                New dbo.TaxCoupons(conn), New dbo.TaxDailyCash(conn), New dbo.TaxDates(conn), New dbo.TaxInterim(conn),
                New dbo.TaxInterimAmount(conn), New dbo.TaxInterimHead(conn), New dbo.TaxLienMillages(conn),
                New dbo.TaxMasterChangeLog(conn), New dbo.TaxMasterNotes(conn), New dbo.TaxPerCapita(conn),
                New dbo.TaxPerCapitaCash(conn), New dbo.TaxPerCapitaHead(conn), New dbo.TaxRateChangeLog(conn),
                New dbo.TaxMaster(conn), New dbo.refUnpaidLetterTypes(conn), New dbo.TaxUnpaidLetters(conn),
                New dbo.TaxYears(conn), New dbo.TaxCertRequestor(conn), New dbo.TaxCerts(conn)}
            For Each t As dbo.DboTable In tables
                Dim ok As Boolean = If(t.TableExists(), t.AddMissingColumns(), t.CreateTable())
                If Not ok Then errors &= t.TableName & ": " & t.LastError.Trim & vbCrLf
            Next
        End If
        loadTaxDates()
        Return errors
    End Function

    ''' <summary>
    ''' Reads the due-date record(s). TaxDates holds one row, or 2201 and 2202 for the dual county.
    ''' Without a row an empty, not Valid record is kept, so neither field is ever Nothing.
    ''' </summary>
    Public Shared Sub loadTaxDates()
        Dim rows As List(Of dbo.TaxDates) = New dbo.TaxDates(conn).GetRecords("1 = 1 order by CountyNo")
        taxDates = If(rows.Count > 0, rows(0), New dbo.TaxDates(conn))
        taxDates2 = If(rows.Count > 1 AndAlso isDualCounty(), rows(1), New dbo.TaxDates(conn))
        If Not taxDates.Valid Then taxDates.CashDate = Now.Date
        If Not taxDates2.Valid Then taxDates2.CashDate = taxDates.CashDate
    End Sub

    Public Shared Function isDualCounty() As Boolean
        Return taxDates.CountyNo.Equals("2201") OrElse taxDates.CountyNo.Equals("2202")
    End Function

    ''' <summary>
    ''' The record for countyNo: taxDates2 when it is the second county of the dual county, else
    ''' taxDates. Without a county number, currentCounty chooses.
    ''' </summary>
    Public Shared Function getTaxDates(Optional countyNo As String = Nothing) As dbo.TaxDates
        If Not isDualCounty() Then Return taxDates
        If countyNo Is Nothing Then Return If(currentCounty = 1, taxDates2, taxDates)
        Return If(countyNo.Equals(taxDates2.CountyNo), taxDates2, taxDates)
    End Function

    ''' <summary>
    ''' The interim head of the current county, latest year first; a new, not Valid head when there
    ''' is none yet (DueDatesIntBoro inserts it).
    ''' </summary>
    Public Shared Function getFirstInterimHead() As dbo.TaxInterimHead
        Dim da As New OleDbDataAdapter("select CurYear from TaxInterimHead where CountyNo = ? order by CurYear desc;", conn)
        da.SelectCommand.Parameters.AddWithValue("?", taxDates.CountyNo)
        Dim dt As New DataTable
        da.Fill(dt)
        da.Dispose()
        If dt.Rows.Count = 0 Then Return New dbo.TaxInterimHead(conn)
        Return New dbo.TaxInterimHead(conn, taxDates.CountyNo, CInt(dt.Rows(0)(0)))
    End Function

    ''' <summary>
    ''' The prior-year millages are kept in the row with an empty county number and year 0.
    ''' </summary>
    Public Shared Function getPriorYearInterimHead() As dbo.TaxInterimHead
        Return New dbo.TaxInterimHead(conn, "", 0)
    End Function

    Public Shared Function getFirstLienHead() As dbo.TaxLienMillages
        Dim heads As List(Of dbo.TaxLienMillages) = New dbo.TaxLienMillages(conn).GetRecords("1 = 1 order by CountyNo")
        Return If(heads.Count > 0, heads(0), New dbo.TaxLienMillages(conn))
    End Function

    ''' <summary>
    ''' The per capita header holds the next account numbers and the rates. On a new database it
    ''' is inserted for the current county with both account counters at 1.
    ''' </summary>
    Public Shared Function getFirstPerCapitaHead() As dbo.TaxPerCapitaHead
        Dim heads As List(Of dbo.TaxPerCapitaHead) = New dbo.TaxPerCapitaHead(conn).GetRecords("1 = 1 order by CountyNo")
        If heads.Count > 0 Then Return heads(0)
        Dim head As New dbo.TaxPerCapitaHead(conn)
        head.CountyNo = taxDates.CountyNo
        head.CtyAccountNo = 1
        head.SchAccountNo = 1
        If Not readOnlyDatabase Then head.Insert()
        Return head
    End Function

    Public Shared Function getFirstTaxCollectorInfo() As dbo.TaxCollectorInfo
        Dim infos As List(Of dbo.TaxCollectorInfo) = New dbo.TaxCollectorInfo(conn).GetRecords("1 = 1 order by Id")
        Return If(infos.Count > 0, infos(0), New dbo.TaxCollectorInfo(conn))
    End Function

    ''' <summary>
    ''' The rows of a select on the shared connection; parameters bind to the ? marks in order.
    ''' </summary>
    Public Shared Function SqlSelect(sql As String, parameters As OleDbParameterCollection) As DataTable
        Dim da As New OleDbDataAdapter(sql, conn)
        If parameters IsNot Nothing Then
            For Each p As OleDbParameter In parameters
                da.SelectCommand.Parameters.AddWithValue(p.ParameterName, p.Value)
            Next
        End If
        Dim dt As New DataTable
        da.Fill(dt)
        da.Dispose()
        Return dt
    End Function

    ''' <summary>
    ''' The first column of the first row; Nothing when no row comes back.
    ''' </summary>
    Public Shared Function SqlSelectScalar(sql As String, parameters As OleDbParameterCollection) As Object
        Dim dt As DataTable = SqlSelect(sql, parameters)
        Return If(dt.Rows.Count > 0, dt.Rows(0)(0), Nothing)
    End Function

    ''' <summary>
    ''' "R" rounds to whole dollars, anything else to cents; halves go away from zero. Example:
    ''' 12.345 gives 12.35 with "" and 12.00 with "R".
    ''' </summary>
    Public Shared Function roundIt(amount As Decimal, roundCode As String) As Decimal
        Return Math.Round(amount, If("R".Equals(roundCode), 0, 2), MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Logs a changed value of a parcel to TaxRateChangeLog. Equal values (numbers compared as
    ''' numbers, so 1000 and "1000.00" are equal) write nothing, nor does a read-only database.
    ''' </summary>
    Public Shared Sub DoChangeLog(parcelNo As String, oldValue As Object, newValue As Object, tableName As String, columnName As String)
        Dim oldText As String = If(oldValue Is Nothing, "", oldValue.ToString())
        Dim newText As String = If(newValue Is Nothing, "", newValue.ToString())
        If IsNumeric(oldText) AndAlso IsNumeric(newText) Then
            If CDec(oldText) = CDec(newText) Then Return
        ElseIf oldText.Equals(newText) Then
            Return
        End If
        If readOnlyDatabase Then Return
        Dim log As New dbo.TaxRateChangeLog(conn)
        log.ParcelNo = parcelNo
        log.ChangeDate = Now
        log.ChangeType = "Update"
        log.DbTableName = tableName
        log.DbColumnName = columnName
        log.OldValue = oldText
        log.NewValue = newText
        log.Insert()
    End Sub

    ''' <summary>
    ''' A parcel without a county number belongs to the current county.
    ''' </summary>
    Public Shared Sub fillMasterCountyNo(tm As dbo.TaxMaster)
        If tm.CountyNo.Trim.Equals("") Then tm.CountyNo = taxDates.CountyNo
    End Sub

    ''' <summary>
    ''' Reports line their columns up with spaces, so the fonts are fixed pitch.
    ''' </summary>
    Public Shared Function getRegularFont(size As Single) As Font
        Return New Font(FontFamily.GenericMonospace, size, FontStyle.Regular)
    End Function

    Public Shared Function getBoldFont(size As Single) As Font
        Return New Font(FontFamily.GenericMonospace, size, FontStyle.Bold)
    End Function

    ''' <summary>
    ''' Fills the rate arrays above for one parcel and returns the totals: index 0 county/boro/twp,
    ''' 1 school; discount is the amount payable in the discount period, penalty face plus penalty.
    ''' The due-date record of the parcel's county gives the percentages, homestead and per capita
    ''' rates; the millages, round flags, factors and fixed charges come from lienHead when one is
    ''' given. Each line's tax is assessment * millage / 10000 (millage is stored x10000, as in
    ''' InterimMenu.calcRates), rounded by the line's Round flag; an exempt part ("E") has no
    ''' millage tax.
    ''' </summary>
    Public Shared Sub calcRates(tm As dbo.TaxMaster, discount As Decimal(), face As Decimal(), penalty As Decimal(), lienHead As dbo.TaxLienMillages)
        Dim td As dbo.TaxDates = getTaxDates(tm.CountyNo)
        Dim useLien As Boolean = lienHead IsNot Nothing
        Dim discPct As Decimal = td.CtyDiscountPercent, penPct As Decimal = td.CtyPenaltyPercent
        Dim base, extend, millage As Decimal, roundCode, billType As String

        Array.Clear(faceRate, 0, 8) : Array.Clear(discRate, 0, 8) : Array.Clear(penaRate, 0, 8)
        Array.Clear(faceFixed, 0, 3) : Array.Clear(discFixed, 0, 3) : Array.Clear(penaFixed, 0, 3)
        Array.Clear(sFaceRate, 0, 6) : Array.Clear(sDiscRate, 0, 6) : Array.Clear(sPenaRate, 0, 6)

        ' County, boro and township lines. The second county of the dual county is assessed in its
        ' own column (BoroAssessment2).
        base = tm.BoroAssessment(If(isDualCounty() AndAlso td Is taxDates2, 1, 0))
        extend = base
        If tm.Homestead.Equals("X") OrElse tm.Homestead.Equals("Y") Then extend = Math.Max(0D, base - td.Homestead)
        If Not tm.ExemptCounty.Equals("E") Then
            For j = 0 To 7
                millage = If(useLien, lienHead.CtyMillage(j), td.CtyMillage(j))
                roundCode = If(useLien, lienHead.Round(j), td.Round(j))
                If td.HomesteadCalc(j).Equals("H") OrElse td.HomesteadCalc(j).Equals("X") Then
                    faceRate(j) = roundIt(extend * (millage / 10000D), roundCode)
                Else
                    faceRate(j) = roundIt(base * (millage / 10000D), roundCode)
                End If
                discRate(j) = faceRate(j) - roundIt(faceRate(j) * discPct / 100, roundCode)
                penaRate(j) = faceRate(j) + roundIt(faceRate(j) * penPct / 100, roundCode)
            Next
        End If

        ' Fixed charges: bill type "" not billed, A discount and penalty, B discount only, C
        ' penalty only, D neither (the choices of DueDatesBoro).
        Dim billTypes As String() = If(useLien, New String() {lienHead.Strt, lienHead.Fire, lienHead.RefCode}, New String() {td.Strt, td.Fire, td.RefCode})
        For i = 0 To 2
            billType = billTypes(i)
            roundCode = If(useLien, lienHead.Round(8 + i), td.Round(8 + i))
            If Not billType.Equals("") Then
                faceFixed(i) = tm.FixedBillAmount(i)
                discFixed(i) = faceFixed(i) - If(billType.Equals("A") OrElse billType.Equals("B"), roundIt(faceFixed(i) * discPct / 100, roundCode), 0D)
                penaFixed(i) = faceFixed(i) + If(billType.Equals("A") OrElse billType.Equals("C"), roundIt(faceFixed(i) * penPct / 100, roundCode), 0D)
            End If
        Next

        ' Township per capita: head count times the rate; the discount (98%) only with TwpPercent.
        facePerCapita = roundIt(tm.TownshipHeadCount * td.TwpPerCapita, "")
        discPerCapita = facePerCapita - If(td.TwpPercent.Equals("X"), roundIt(facePerCapita * 2 / 100, ""), 0D)
        penaPerCapita = facePerCapita + roundIt(facePerCapita * penPct / 100, "")

        face(0) = facePerCapita : discount(0) = discPerCapita : penalty(0) = penaPerCapita
        For j = 0 To 7
            face(0) += faceRate(j) : discount(0) += discRate(j) : penalty(0) += penaRate(j)
        Next
        For i = 0 To 2
            face(0) += faceFixed(i) : discount(0) += discFixed(i) : penalty(0) += penaFixed(i)
        Next

        ' School lines: the assessment is rescaled by the factor pair as in InterimMenu.calcRates.
        discPct = td.DiscountPercent : penPct = td.PenaltyPercent
        base = tm.SchoolAssessment
        Dim f0 As Decimal = If(useLien, lienHead.Factor(0), td.Factor(0)), f1 As Decimal = If(useLien, lienHead.Factor(1), td.Factor(1))
        If f0 <> 0 AndAlso f1 <> 0 Then base = roundIt(roundIt(base / (f0 / 10000D), "R") * (f1 / 10000D), "R")
        extend = base
        If tm.SchoolHomestead.Equals("X") Then extend = Math.Max(0D, base - td.SHomestead)
        If Not tm.ExemptSchool.Equals("E") Then
            For k = 0 To 3
                millage = If(useLien, lienHead.SchMillage(k), td.SchMillage(k))
                roundCode = If(useLien, lienHead.SRound(k), td.SRound(k))
                If td.SchHomesteadCalc(k).Equals("H") OrElse td.SchHomesteadCalc(k).Equals("X") Then
                    sFaceRate(k) = roundIt(extend * (millage / 10000D), roundCode)
                Else
                    sFaceRate(k) = roundIt(base * (millage / 10000D), roundCode)
                End If
                sDiscRate(k) = sFaceRate(k) - roundIt(sFaceRate(k) * discPct / 100, roundCode)
                sPenaRate(k) = sFaceRate(k) + roundIt(sFaceRate(k) * penPct / 100, roundCode)
            Next
        End If
        sFacePerCapita = roundIt(tm.SchoolHeadCount * td.SchPerCapita, "")
        sDiscPerCapita = sFacePerCapita - If(td.SchPercent.Equals("X"), roundIt(sFacePerCapita * 2 / 100, ""), 0D)
        sPenaPerCapita = sFacePerCapita + roundIt(sFacePerCapita * penPct / 100, "")

        face(1) = sFacePerCapita : discount(1) = sDiscPerCapita : penalty(1) = sPenaPerCapita
        For k = 0 To 5
            face(1) += sFaceRate(k) : discount(1) += sDiscRate(k) : penalty(1) += sPenaRate(k)
        Next
    End Sub

    ''' <summary>
    ''' CashMenu's Interim Menu button closes it with gotoInterimMenu set; the interim button then
    ''' takes over.
    ''' </summary>
    Private Sub menuCash_Click(sender As Object, e As EventArgs) Handles menuCash.Click
        Dim dlg As New CashMenu
        dlg.ShowDialog(Me)
        Dim toInterim As Boolean = dlg.gotoInterimMenu
        dlg.Dispose()
        If toInterim Then menuInterim.PerformClick()
    End Sub

    ''' <summary>
    ''' InterimMenu's Cash Menu button closes it with gotoCashMenu set; the cash button then takes
    ''' over.
    ''' </summary>
    Private Sub menuInterim_Click(sender As Object, e As EventArgs) Handles menuInterim.Click
        Dim dlg As New InterimMenu
        dlg.ShowDialog(Me)
        Dim toCash As Boolean = dlg.gotoCashMenu
        dlg.Dispose()
        If toCash Then menuCash.PerformClick()
    End Sub

    Private Sub menuLien_Click(sender As Object, e As EventArgs) Handles menuLien.Click
        Dim dlg As New LienMenu
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuYearBegin_Click(sender As Object, e As EventArgs) Handles menuYearBegin.Click
        Dim dlg As New YearBegin
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuYearMid_Click(sender As Object, e As EventArgs) Handles menuYearMid.Click
        Dim dlg As New YearMid
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuTaxBillHeadings_Click(sender As Object, e As EventArgs) Handles menuTaxBillHeadings.Click
        Dim dlg As New TaxBillHeadings
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuCertInfo_Click(sender As Object, e As EventArgs) Handles menuCertInfo.Click
        Dim dlg As New CertInfo
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuPerCapita_Click(sender As Object, e As EventArgs) Handles menuPerCapita.Click
        Dim dlg As New PerCapitaMenu
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuAbout_Click(sender As Object, e As EventArgs) Handles menuAbout.Click
        Dim dlg As New About
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuExit_Click(sender As Object, e As EventArgs) Handles menuExit.Click
        Me.Close()
    End Sub
End Class
