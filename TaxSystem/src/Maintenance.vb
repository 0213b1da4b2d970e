Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Imports a data file the user picks: the county's new-year tax data (yearBeginning) or the
''' school tax data (yearMid) into TaxMaster, the tax coupon data (yearMidCoupons) into TaxCoupons.
''' The file is delimited text, commas or, when its first line holds a tab, tabs; the first line
''' names the table's columns (ParcelNo is required) and each further line is one parcel. A parcel
''' already in the table has the named columns updated, any other is inserted; the counts are
''' logged in MonthLog.
''' </summary>
Public Class Maintenance
    Public yearBeginning As Boolean = False
    Public yearMid As Boolean = False
    Public yearMidCoupons As Boolean = False

    Private Sub Maintenance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        If yearMidCoupons Then
            Me.Text = "Import Tax Coupon Data"
        ElseIf yearMid Then
            Me.Text = "Import School Tax Data"
        Else
            Me.Text = "Import New Year Tax Data"
        End If
        import.Enabled = Not TaxMenu.readOnlyDatabase
        showLog()
    End Sub

    ''' <summary>
    ''' The latest loads and deletions from MonthLog.
    ''' </summary>
    Private Sub showLog()
        dgvLog.DataSource = TaxMenu.SqlSelect("select top 10 InloadDate, NumLoaded, NumUpdated, NumDeleted from MonthLog order by ID desc;", Nothing)
    End Sub

    Private Sub browse_Click(sender As Object, e As EventArgs) Handles browse.Click
        Dim dlg As New OpenFileDialog
        dlg.InitialDirectory = TaxMenu.myDocsPath
        dlg.Filter = "Text files (*.txt;*.csv)|*.txt;*.csv|All files (*.*)|*.*"
        dlg.CheckFileExists = True
        If dlg.ShowDialog(Me) = DialogResult.OK Then fileName.Text = dlg.FileName
        dlg.Dispose()
    End Sub

    Private Sub import_Click(sender As Object, e As EventArgs) Handles import.Click
        Dim log As dbo.MonthLog
        If Not IO.File.Exists(fileName.Text) Then
            MsgBox("Please choose the file to import")
            Return
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            import.Enabled = False
            log = importFile(fileName.Text)
            MsgBox(log.NumLoaded & " records loaded, " & log.NumUpdated & " updated.")
        Catch ex As Exception
            MsgBox("Unable to import " & fileName.Text & ": " & ex.Message)
        Finally
            import.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
        stat.Text = ""
        showLog()
    End Sub

    ''' <summary>
    ''' The record of the table this import fills, loaded by parcel number when it exists.
    ''' </summary>
    Private Function getRecord(tr As OleDbTransaction, parcelNo As String) As dbo.DboTable
        If yearMidCoupons Then Return New dbo.TaxCoupons(TaxMenu.conn, tr, parcelNo)
        Return New dbo.TaxMaster(TaxMenu.conn, tr, parcelNo)
    End Function

    ''' <summary>
    ''' Loads the file in one transaction, so a bad line leaves the data as it was, and returns the
    ''' MonthLog row written with the counts.
    ''' </summary>
    Friend Function importFile(path As String) As dbo.MonthLog
        Dim parser As TextFieldParser = Nothing
        Dim tr As OleDbTransaction = Nothing
        Dim columns As New List(Of dbo.ColumnInfo)
        Dim fields As String(), keyIdx As Integer = -1, lineNo As Integer = 1
        Dim rec As dbo.DboTable, ok As Boolean
        Dim log As dbo.MonthLog
        Dim firstLine As String = IO.File.ReadLines(path).FirstOrDefault()

        If firstLine Is Nothing Then Throw New Exception("The file is empty")
        Try
            parser = New TextFieldParser(path)
            parser.TextFieldType = FieldType.Delimited
            parser.SetDelimiters(If(firstLine.Contains(vbTab), vbTab, ","))
            parser.HasFieldsEnclosedInQuotes = True
            parser.TrimWhiteSpace = True
            rec = getRecord(Nothing, "")
            For Each name As String In parser.ReadFields()
                Dim ci As dbo.ColumnInfo = rec.ColInfo.Find(Function(c) c.ColumnName.Equals(name, StringComparison.OrdinalIgnoreCase))
                If ci Is Nothing Then Throw New Exception("Column " & name & " is not in " & rec.TableName)
                If ci.IsKeyColumn Then keyIdx = columns.Count
                columns.Add(ci)
            Next
            If keyIdx < 0 Then Throw New Exception("The first line must name the ParcelNo column")

            log = New dbo.MonthLog(TaxMenu.conn)
            tr = TaxMenu.conn.BeginTransaction
            While Not parser.EndOfData
                fields = parser.ReadFields()
                lineNo += 1
                If fields.Length <> columns.Count Then Throw New Exception("Line " & lineNo & " has " & fields.Length & " fields, the first line names " & columns.Count)
                stat.Text = fields(keyIdx)
                Application.DoEvents()
                rec = getRecord(tr, fields(keyIdx))
                ' A new parcel, or its coupons, starts never paid, as ParcelDataEdit adds one, until the file names the dates.
                If Not rec.Valid AndAlso Not yearMidCoupons Then rec.DataRow("DatePaidBoro") = TaxMenu.minDate : rec.DataRow("DatePaidSchool") = TaxMenu.minDate
                If Not rec.Valid AndAlso yearMidCoupons Then
                    For i = 1 To 6
                        rec.DataRow("DatePaid" & i) = TaxMenu.minDate : rec.DataRow("DatePosted" & i) = TaxMenu.minDate
                    Next
                End If
                For i = 0 To columns.Count - 1
                    rec.DataRow(columns(i).ColumnName) = columnValue(columns(i), fields(i))
                Next
                If rec.Valid Then
                    ok = rec.Update()
                    log.NumUpdated += 1
                Else
                    ok = CObj(rec).Insert()
                    log.NumLoaded += 1
                End If
                If Not ok Then Throw New Exception("Line " & lineNo & ", parcel " & fields(keyIdx) & ": " & rec.LastError)
            End While
            log.Trans = tr
            log.InloadDate = Now
            If Not log.Insert() Then Throw New Exception("Error inserting MonthLog: " & log.LastError)
            tr.Commit()
            Return log
        Catch ex As MalformedLineException
            If tr IsNot Nothing Then tr.Rollback()
            Throw New Exception("Line " & ex.LineNumber & " cannot be read")
        Catch
            If tr IsNot Nothing Then tr.Rollback()
            Throw
        Finally
            If tr IsNot Nothing Then tr.Dispose()
            If parser IsNot Nothing Then parser.Close()
        End Try
    End Function

    ''' <summary>
    ''' A field as the column's type. Empty numbers are 0 and an empty date is TaxMenu.minDate (never
    ''' paid); amounts keep the four decimal places of Access's currency type; text is cut to the
    ''' column's length; True, Yes, Y, X and non-zero numbers are True for a bit column.
    ''' </summary>
    Private Shared Function columnValue(ci As dbo.ColumnInfo, text As String) As Object
        Select Case ci.DataType
            Case "Decimal"
                Return If(text.Equals(""), 0D, CDec(Avb.AVBround(CDbl(text), 4)))
            Case "Integer"
                Return If(text.Equals(""), 0, CInt(text))
            Case "DateTime"
                Return If(text.Equals(""), TaxMenu.minDate, CDate(text))
            Case "Boolean"
                Return If(IsNumeric(text), Val(text) <> 0, {"TRUE", "YES", "Y", "X"}.Contains(text.ToUpper()))
            Case Else
                Return If(text.Length > ci.Length, text.Substring(0, ci.Length), text)
        End Select
    End Function

    ''' <summary>
    ''' Deletes every row of tableName (F8 on the mid-year menu empties TaxMaster before a fresh
    ''' load) and logs the count in MonthLog as NumDeleted.
    ''' </summary>
    Public Shared Sub deleteFromTable(tableName As String)
        Dim tr As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand
        Dim log As dbo.MonthLog
        Try
            tr = TaxMenu.conn.BeginTransaction
            cmd = New OleDbCommand("delete from `" & tableName & "`;", TaxMenu.conn)
            cmd.Transaction = tr
            log = New dbo.MonthLog(TaxMenu.conn, tr)
            log.NumDeleted = cmd.ExecuteNonQuery()
            cmd.Dispose()
            log.InloadDate = Now
            If Not log.Insert() Then Throw New Exception("Error inserting MonthLog: " & log.LastError)
            tr.Commit()
            MsgBox(log.NumDeleted & " records deleted from " & tableName & ".")
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox("Unable to delete from " & tableName & ": " & ex.Message)
        Finally
            If tr IsNot Nothing Then tr.Dispose()
        End Try
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
