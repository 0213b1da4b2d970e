' Maps one row of the TaxBillHeadings table onto typed properties, keyed by a one-character
' CountySchool code, and reads, inserts, deletes and creates that table through OleDb. Values live
' in the row held by the DboTable base. Each getter and setter passes a column name to
' GetStringColumn, GetDateTimeColumn, GetIntegerColumn or SetColumn, and the indexed properties
' turn a zero-based index into a numbered column suffix. Every constructor runs Construct, which
' names the table, clears the row and, under a lock, fills the column list and SQL builder that
' all instances share. Constructors given a key then call GetRecord; Insert and Delete act on the
' loaded row, while GetRow and GetRecords read without replacing it.
Option Strict On

Imports System.Data.OleDb
Namespace dbo

Public Class TaxBillHeadings
    Inherits DboTable

    ' Class level variables
    Private Shared _Builder As SqlBuilder
    ''' <summary>
    ''' Shared column list for all instances. PopulateColInfo fills it only while it is empty, and
    ''' Construct locks on this object so two first constructions cannot add the columns twice.
    ''' </summary>
    Private Shared _ColInfo As New List(Of ColumnInfo)

    ' Column properties
    Public Property CountySchool() As String
        Get
            ' An empty string is passed to GetStringColumn as the fallback value.
            Return GetStringColumn("CountySchool", "")
        End Get
        Set(ByVal Value As String)
            ' The extra argument 1 matches the one-character width that PopulateColInfo and
            ' CreateTable declare for this key column; no other setter passes such an argument.
            SetColumn("CountySchool", Value, 1)
        End Set
    End Property
    ''' <summary>
    ''' Default property, so an instance can be indexed directly: headings(0) reads column Head1 and
    ''' headings(1) reads Head2.
    ''' </summary>
    Default Public Property Head(I As Integer) As String
        Get
            Dim Ext As String = ""
            ' Any index other than 0 or 1 leaves Ext empty, so the bare name Head is passed on,
            ' and that name is not among the columns listed in PopulateColInfo.
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

            End Select
            Return GetStringColumn("Head" & Ext, "")
        End Get
        Set(ByVal Value As String)
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

            End Select
            SetColumn("Head" & Ext, Value)
        End Set
    End Property
    ''' <summary>
    ''' Zero-based index 0 to 3 selects Address1 to Address4; for example, Address(2) = x writes
    ''' column Address3. Other indexes give the unsuffixed name Address, as in Head.
    ''' </summary>
    Public Property Address(I As Integer) As String
        Get
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

            End Select
            Return GetStringColumn("Address" & Ext, "")
        End Get
        Set(ByVal Value As String)
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

            End Select
            SetColumn("Address" & Ext, Value)
        End Set
    End Property
    ''' <summary>
    ''' Same mapping over four lines: Special(0) is column Special1 and Special(3) is Special4.
    ''' </summary>
    Public Property Special(I As Integer) As String
        Get
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

            End Select
            Return GetStringColumn("Special" & Ext, "")
        End Get
        Set(ByVal Value As String)
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

            End Select
            SetColumn("Special" & Ext, Value)
        End Set
    End Property
    ''' <summary>
    ''' Five lines: index 0 to 4 maps to Hours1 to Hours5, so Hours(4) is column Hours5.
    ''' </summary>
    Public Property Hours(I As Integer) As String
        Get
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

                Case 4
                    Ext = "5"

            End Select
            Return GetStringColumn("Hours" & Ext, "")
        End Get
        Set(ByVal Value As String)
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

                Case 4
                    Ext = "5"

            End Select
            SetColumn("Hours" & Ext, Value)
        End Set
    End Property
    Public Property DiscountDate() As DateTime
        Get
            ' DateTime.Now is passed as the fallback, so a fallback value reflects the moment of
            ' the read rather than a stored date; the same holds for the other date properties.
            Return GetDateTimeColumn("DiscountDate", DateTime.Now)
        End Get
        Set(ByVal Value As DateTime)
            SetColumn("DiscountDate", Value)
        End Set
    End Property
    Public Property FaceDate() As DateTime
        Get
            Return GetDateTimeColumn("FaceDate", DateTime.Now)
        End Get
        Set(ByVal Value As DateTime)
            SetColumn("FaceDate", Value)
        End Set
    End Property
    Public Property PenaltyDate() As DateTime
        Get
            Return GetDateTimeColumn("PenaltyDate", DateTime.Now)
        End Get
        Set(ByVal Value As DateTime)
            SetColumn("PenaltyDate", Value)
        End Set
    End Property
    Public Property NInstallments() As Integer
        Get
            ' Zero is the fallback, and SetColumnDefaults also resets this column to 0.
            Return GetIntegerColumn("NInstallments", 0)
        End Get
        Set(ByVal Value As Integer)
            SetColumn("NInstallments", Value)
        End Set
    End Property
    ''' <summary>
    ''' Six installment slots: index 0 to 5 maps to DueDate1 to DueDate6, so DueDate(5) is DueDate6.
    ''' NInstallments is stored separately and is not checked against the index.
    ''' </summary>
    Public Property DueDate(I As Integer) As DateTime
        Get
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

                Case 4
                    Ext = "5"

                Case 5
                    Ext = "6"

            End Select
            Return GetDateTimeColumn("DueDate" & Ext, DateTime.Now)
        End Get
        Set(ByVal Value As DateTime)
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

                Case 4
                    Ext = "5"

                Case 5
                    Ext = "6"

            End Select
            SetColumn("DueDate" & Ext, Value)
        End Set
    End Property
    ''' <summary>
    ''' Indexed over the same range as DueDate, so AfterDate(0) to AfterDate(5) map to AfterDate1 to
    ''' AfterDate6.
    ''' </summary>
    Public Property AfterDate(I As Integer) As DateTime
        Get
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

                Case 4
                    Ext = "5"

                Case 5
                    Ext = "6"

            End Select
            Return GetDateTimeColumn("AfterDate" & Ext, DateTime.Now)
        End Get
        Set(ByVal Value As DateTime)
            Dim Ext As String = ""
            Select Case I
                Case 0
                    Ext = "1"

                Case 1
                    Ext = "2"

                Case 2
                    Ext = "3"

                Case 3
                    Ext = "4"

                Case 4
                    Ext = "5"

                Case 5
                    Ext = "6"

            End Select
            SetColumn("AfterDate" & Ext, Value)
        End Set
    End Property

    ' Class properties
    Public Overrides ReadOnly Property ColInfo() As List(Of ColumnInfo)
        Get
            ' Returns the shared list, so every instance sees the same column definitions.
            Return _ColInfo
        End Get
    End Property
    Protected Overrides ReadOnly Property Builder() As SqlBuilder
        Get
            Return _Builder
        End Get
    End Property

    ' Constructors
    Public Sub New()
        ' Builds an empty record with no connection, transaction or connection string assigned.
        Construct()
    End Sub

    Public Sub New(ByVal _Conn As OleDbConnection)
        ' The connection is stored before Construct, and each database method here calls Connect
        ' and Disconnect around its own work.
        Conn = _Conn
        Construct()
    End Sub

    Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction)
        Conn = _Conn
        ' Every command built by this instance sets its Transaction to Trans, so its reads and
        ' writes join the caller's transaction.
        Trans = _Trans
        Construct()
    End Sub

    Public Sub New(ByVal _ConnectionString As String)
        ' With a connection string instead of a connection, GetRecords gives each returned record
        ' this same string rather than sharing Conn.
        ConnectionString = _ConnectionString
        Construct()
    End Sub

    Public Sub New(ByVal _Conn As OleDbConnection, ByVal _CountySchool As String)
        Conn = _Conn
        Construct()
        ' Loads the row for the key after Construct has cleared the record. The Boolean from
        ' GetRecord is discarded, so callers check Valid to learn whether the row was found.
        GetRecord(_CountySchool)
    End Sub

    Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction, ByVal _CountySchool As String)
        Conn = _Conn
        Trans = _Trans
        Construct()
        GetRecord(_CountySchool)
    End Sub

    Public Sub New(ByVal _ConnectionString As String, ByVal _CountySchool As String)
        ConnectionString = _ConnectionString
        Construct()
        GetRecord(_CountySchool)
    End Sub

    Private Sub Construct()
        ' Order matters: TableName is set before the shared SqlBuilder is created from it. Clear
        ' runs before PopulateColInfo, so on the very first instance the defaults are set while
        ' the column list is still empty, and Clear catches any exception from that step.
        TableName = "TaxBillHeadings"
        Clear()
        ' Locking the shared list stops two first-time constructions from filling it or creating
        ' the builder at the same time.
        SyncLock _ColInfo
            PopulateColInfo()
            If _Builder Is Nothing Then
                _Builder = New SqlBuilder(TableName, ColInfo)
            End If
        End SyncLock
    End Sub

    ' Overrides that define class properties
    Protected Overrides Sub PopulateColInfo()
        ' This guard means only the first Construct adds columns, so the shared list never holds
        ' duplicates. Entries are in alphabetical order, unlike CreateTable, and the sixth
        ' argument is True only for CountySchool, the table's primary key.
        If _ColInfo.Count = 0 Then
            _ColInfo.Add(New ColumnInfo("Address1", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Address2", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Address3", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Address4", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("AfterDate1", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("AfterDate2", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("AfterDate3", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("AfterDate4", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("AfterDate5", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("AfterDate6", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("CountySchool", "String", "varchar(1) not null", 1, "", True, False))
            _ColInfo.Add(New ColumnInfo("DiscountDate", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("DueDate1", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("DueDate2", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("DueDate3", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("DueDate4", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("DueDate5", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("DueDate6", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("FaceDate", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Head1", "String", "varchar(70)", 70, "", False, False))
            _ColInfo.Add(New ColumnInfo("Head2", "String", "varchar(70)", 70, "", False, False))
            _ColInfo.Add(New ColumnInfo("Hours1", "String", "varchar(70)", 70, "", False, False))
            _ColInfo.Add(New ColumnInfo("Hours2", "String", "varchar(70)", 70, "", False, False))
            _ColInfo.Add(New ColumnInfo("Hours3", "String", "varchar(70)", 70, "", False, False))
            _ColInfo.Add(New ColumnInfo("Hours4", "String", "varchar(70)", 70, "", False, False))
            _ColInfo.Add(New ColumnInfo("Hours5", "String", "varchar(70)", 70, "", False, False))
            ' Declared as Integer for the property and as long for the database column, with
            ' length 11.
            _ColInfo.Add(New ColumnInfo("NInstallments", "Integer", "long", 11, "", False, False))
            _ColInfo.Add(New ColumnInfo("PenaltyDate", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Special1", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Special2", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Special3", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Special4", "String", "varchar(40)", 40, "", False, False))
        End If
    End Sub

    ''' <summary>
    ''' Resets the loaded row to defaults and marks it not valid, so Delete() refuses to run until a
    ''' record is loaded or inserted again.
    ''' </summary>
    Public Sub Clear()
        EmptyRow()
        ' Errors from setting defaults are ignored, so Clear does not throw from that step and
        ' still clears Valid.
        Try
            SetColumnDefaults()
        Catch
        End Try
        Valid = False
    End Sub

    Public Sub SetColumnDefaults()
        ' Every column gets a value: empty strings, zero installments and DateTime.Now for each
        ' date. Each Now is read separately, so the dates can differ by a few ticks. The order
        ' follows CreateTable, including AfterDate5 and AfterDate6 before DueDate5 and DueDate6.
        CountySchool = ""
        Head(0) = ""
        Head(1) = ""
        Address(0) = ""
        Address(1) = ""
        Address(2) = ""
        Address(3) = ""
        Special(0) = ""
        Special(1) = ""
        Special(2) = ""
        Special(3) = ""
        Hours(0) = ""
        Hours(1) = ""
        Hours(2) = ""
        Hours(3) = ""
        Hours(4) = ""
        DiscountDate = DateTime.Now
        FaceDate = DateTime.Now
        PenaltyDate = DateTime.Now
        NInstallments = 0
        DueDate(0) = DateTime.Now
        AfterDate(0) = DateTime.Now
        DueDate(1) = DateTime.Now
        AfterDate(1) = DateTime.Now
        DueDate(2) = DateTime.Now
        AfterDate(2) = DateTime.Now
        DueDate(3) = DateTime.Now
        AfterDate(3) = DateTime.Now
        AfterDate(4) = DateTime.Now
        AfterDate(5) = DateTime.Now
        DueDate(4) = DateTime.Now
        DueDate(5) = DateTime.Now
    End Sub

    ' Public routines
    Public Function GetRecord(ByVal _CountySchool As String) As Boolean
        ' When no row matches, the currently loaded record is kept, but GetRow has cleared Valid,
        ' so False is returned.
        Dim dRow As DataRow = GetRow(_CountySchool)
        If dRow IsNot Nothing Then
            ' Assigning DataRow replaces the loaded record, and Insert later takes its parameter
            ' values from this row.
            DataRow = dRow
        End If
        Return Valid
    End Function

    ' gets record, but does not affect currently loaded record.
    Public Function GetRow(ByVal _CountySchool As String) As DataRow
        Return GetRow("*", _CountySchool)
    End Function

    ' gets record, but does not affect cuerrently loaded record.
    Public Function GetRow(ByVal ColumnList As String, ByVal _CountySchool As String) As DataRow
        ' The column list is pasted into the SQL text as given, while the key goes in as a
        ' parameter. Backticks quote the table name, and the row comes back without touching
        ' DataRow.
        Dim SqlCom As New OleDbCommand("select " & ColumnList & " from `TaxBillHeadings` where CountySchool = @CountySchool;")
        SqlCom.Parameters.AddWithValue("@CountySchool", _CountySchool)
        Return BaseGetRow(SqlCom)
    End Function

    ' gets record, but does not affect cuerrently loaded record.
    Public Function GetRow(ByVal ColumnList() As String, ByVal _CountySchool As String) As DataRow
        ' Joins names with a comma and a space: {"Head1", "Head2"} becomes "Head1, Head2", which
        ' the string overload places after select.
        Dim Fields As String = ""
        For Each Col As String In ColumnList
            If Fields <> "" Then Fields &= ", "
            Fields &= Col
        Next
        Return GetRow(Fields, _CountySchool)
    End Function

    ' WhereClause must contain at least one condition on the table, written in standard SQL.
    '   Fields in the WhereClause must be titled as the aliases, not the actual field name.
    Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxBillHeadings)
        Dim RetVal As New List(Of TaxBillHeadings)
        Dim SqlCom As OleDbCommand = Nothing
        Dim da As OleDbDataAdapter = Nothing
        Dim dt As New DataTable

        Try
            Connect()
            ' WhereClause is concatenated into the SQL text unchanged, so the database receives it
            ' exactly as written.
            SqlCom = New OleDbCommand("select * from `TaxBillHeadings` where " & WhereClause & ";", Conn)
            ' Uses the current transaction, if any, as the other commands of this class do.
            SqlCom.Transaction = Trans
            da = New OleDbDataAdapter(SqlCom)
            da.Fill(dt)

            If dt.Rows.Count > 0 Then
                For Each Row As DataRow In dt.Rows
                    Dim NewRec As TaxBillHeadings
                    ' A record read through a connection-string instance gets the same string;
                    ' otherwise it shares this instance's Conn and Trans.
                    If ConnectionString.Equals("") Then
                        NewRec = New TaxBillHeadings(Conn, Trans)
                    Else
                        NewRec = New TaxBillHeadings(ConnectionString)
                    End If
                    ' Each new record points at the filled table and its own row, and is marked
                    ' valid directly without a further query.
                    NewRec.SetDataTable(dt, Row)
                    NewRec.Valid = True
                    RetVal.Add(NewRec)
                Next
            Else
                ' An empty result takes no exception path: the returned list is empty, and only
                ' LastError records why.
                LastError = "No records found"
            End If
            dt.Dispose()
        Catch oExcept As OleDbException
            ' On failure LastError is set and the list is still returned, holding any records
            ' added before the exception.
            LastError = TranslateException(oExcept)
        Catch ex As Exception
            LastError = ex.Message
        Finally
            If da IsNot Nothing Then da.Dispose()
            If SqlCom IsNot Nothing Then SqlCom.Dispose()
            ' Disconnect runs on every path, including failures.
            Disconnect()
        End Try
        Return RetVal
    End Function

    Public Function Delete(ByVal _CountySchool As String) As Boolean
        Dim SqlCom As New OleDbCommand("delete from `TaxBillHeadings` where CountySchool = @CountySchool;")
        SqlCom.Parameters.AddWithValue("@CountySchool", _CountySchool)
        Return SqlCommandExec(SqlCom)
    End Function

    ''' <summary>
    ''' Removes the loaded record by its key, then clears the instance whether or not the delete
    ''' succeeded. The result of Delete(key) becomes the return value through the function-name
    ''' variable.
    ''' </summary>
    Public Function Delete() As Boolean
        If Not Valid Then
            LastError = "A valid current record is needed to delete"
            Return False
        End If
        Delete = Delete(CountySchool)
        Clear()
    End Function

    Public Function Insert() As Boolean
        Dim SqlCom As OleDbCommand = Nothing

        Try
            Connect()
            ' On the first Insert by any instance, the shared builder generates its SQL from this
            ' instance's dataTable; later calls reuse that InsertCommand.
            If Builder.InsertCommand Is Nothing Then
                Builder.BuildSql(dataTable)
            End If
            SqlCom = New OleDbCommand(Builder.InsertCommand.ToString, Conn)
            ' Parameter values come from the currently loaded DataRow, so set the properties or
            ' load a record before calling.
            Builder.SetInsertParameters(DataRow, SqlCom)
            SqlCom.Transaction = Trans
            SqlCom.ExecuteNonQuery()
            ' Marks the in-memory record valid after a successful insert, which lets Delete() act
            ' on it.
            Valid = True
        Catch oExcept As OleDbException
            LastError = TranslateException(oExcept)
            ' Returning from Catch still runs Finally, so on failure too the command is disposed
            ' and Disconnect is called.
            Return False
        Catch ex As Exception
            LastError = ex.Message
            Return False
        Finally
            If SqlCom IsNot Nothing Then SqlCom.Dispose()
            Disconnect()
        End Try
        Return True
    End Function

    Public Overrides Function CreateTable() As Boolean
        Dim SqlCom As OleDbCommand = Nothing

        Try
            Connect()
            ' Column order here differs from PopulateColInfo and sets the order of a new table.
            ' CountySchool is not null and is the primary key, so a second row with the same code
            ' is rejected.
            Dim SqlStr As String = "create table `TaxBillHeadings` (`CountySchool` varchar(1) not null, `Head1` varchar(70), `Head2` varchar(70), `Address1` varchar(40), `Address2` varchar(40), `Address3` varchar(40), `Address4` varchar(40), `Special1` varchar(40), `Special2` varchar(40), `Special3` varchar(40), `Special4` varchar(40), `Hours1` varchar(70), `Hours2` varchar(70), `Hours3` varchar(70), `Hours4` varchar(70), `Hours5` varchar(70), `DiscountDate` datetime, `FaceDate` datetime, `PenaltyDate` datetime, `NInstallments` long, `DueDate1` datetime, `AfterDate1` datetime, `DueDate2` datetime, `AfterDate2` datetime, `DueDate3` datetime, `AfterDate3` datetime, `DueDate4` datetime, `AfterDate4` datetime, `AfterDate5` datetime, `AfterDate6` datetime, `DueDate5` datetime, `DueDate6` datetime, primary key (`CountySchool`) );"
            SqlCom = New OleDbCommand(SqlStr, Conn)
            SqlCom.Transaction = Trans
            SqlCom.ExecuteNonQuery()
            ' Disposing and clearing SqlCom here leaves nothing for Finally to dispose a second
            ' time.
            SqlCom.Dispose()
            SqlCom = Nothing
        Catch oExcept As OleDbException
            LastError = TranslateException(oExcept)
            Return False
        Catch ex As Exception
            LastError = ex.Message
            Return False
        Finally
            If SqlCom IsNot Nothing Then SqlCom.Dispose()
            Disconnect()
        End Try
        Return True
    End Function

    Public Overrides Function ToString() As String
        ' Builds a comma-separated dump of every column in CreateTable order. Dates use
        ' DateTime.ToString with the current culture, and the last field has no trailing
        ' separator.
        Dim RetVal As New Text.StringBuilder

        RetVal.Append(CountySchool & ", ")
        RetVal.Append(Head(0) & ", ")
        RetVal.Append(Head(1) & ", ")
        RetVal.Append(Address(0) & ", ")
        RetVal.Append(Address(1) & ", ")
        RetVal.Append(Address(2) & ", ")
        RetVal.Append(Address(3) & ", ")
        RetVal.Append(Special(0) & ", ")
        RetVal.Append(Special(1) & ", ")
        RetVal.Append(Special(2) & ", ")
        RetVal.Append(Special(3) & ", ")
        RetVal.Append(Hours(0) & ", ")
        RetVal.Append(Hours(1) & ", ")
        RetVal.Append(Hours(2) & ", ")
        RetVal.Append(Hours(3) & ", ")
        RetVal.Append(Hours(4) & ", ")
        RetVal.Append(DiscountDate.ToString & ", ")
        RetVal.Append(FaceDate.ToString & ", ")
        RetVal.Append(PenaltyDate.ToString & ", ")
        ' The & operator converts the Integer to text, which Option Strict allows for
        ' concatenation.
        RetVal.Append(NInstallments & ", ")
        RetVal.Append(DueDate(0).ToString & ", ")
        RetVal.Append(AfterDate(0).ToString & ", ")
        RetVal.Append(DueDate(1).ToString & ", ")
        RetVal.Append(AfterDate(1).ToString & ", ")
        RetVal.Append(DueDate(2).ToString & ", ")
        RetVal.Append(AfterDate(2).ToString & ", ")
        RetVal.Append(DueDate(3).ToString & ", ")
        RetVal.Append(AfterDate(3).ToString & ", ")
        RetVal.Append(AfterDate(4).ToString & ", ")
        RetVal.Append(AfterDate(5).ToString & ", ")
        RetVal.Append(DueDate(4).ToString & ", ")
        RetVal.Append(DueDate(5).ToString)

        Return RetVal.ToString
    End Function

End Class
End Namespace
