' Maps one row of the TaxPerCapita table, keyed by AccountNo plus Type, onto typed properties on
' top of the DboTable base, and runs its SQL through OLE DB with backtick-quoted names. The column
' metadata and the SqlBuilder are shared statics that the first instance fills under a lock, and
' every later instance reuses them. Constructors take a connection, a connection with a
' transaction, or a connection string. The keyed forms then load a row through GetRecord, GetRow
' and BaseGetRow. Insert, CreateTable and GetRecords wrap their work in Connect and Disconnect and
' record failures in LastError instead of throwing.
Namespace dbo
Public Class TaxPerCapita
    Inherits DboTable

    ''' <summary>
    ''' Shared by every instance and created lazily in Construct, so the insert SQL it caches is
    ''' built only once per process.
    ''' </summary>
    Private Shared _Builder As SqlBuilder
    ''' <summary>
    ''' Shared column metadata, also used as the lock object in Construct.
    ''' </summary>
    Private Shared _ColInfo As New List(Of ColumnInfo)

    ' Table constructors
    Public Sub New()
        Construct()
    End Sub
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection)
        Conn = _Conn
        Construct()
    End Sub
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _Trans As OleDb.OleDbTransaction)
        Conn = _Conn
        Trans = _Trans
        Construct()
    End Sub
    Public Sub New(ByVal _ConnectionString As String)
        ConnectionString = _ConnectionString
        Construct()
    End Sub

    ' Table constructors with keys
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _AccountNo As Integer, ByVal _Type As String)
        Conn = _Conn
        Construct()
        GetRecord(_AccountNo, _Type)
    End Sub
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _Trans As OleDb.OleDbTransaction, ByVal _AccountNo As Integer, ByVal _Type As String)
        Conn = _Conn
        Trans = _Trans
        Construct()
        GetRecord(_AccountNo, _Type)
    End Sub
    Public Sub New(ByVal _ConnectionString As String, ByVal _AccountNo As Integer, ByVal _Type As String)
        ConnectionString = _ConnectionString
        Construct()
        GetRecord(_AccountNo, _Type)
    End Sub

    ''' <summary>
    ''' TableName must be set before the builder is created, because SqlBuilder receives it together
    ''' with the column list.
    ''' </summary>
    Private Sub Construct()
        TableName = "TaxPerCapita"
        Clear()
        ' The lock makes the empty-check in PopulateColInfo and the Nothing-check on _Builder
        ' atomic, so two threads building their first instances cannot add the columns twice or
        ' create two builders.
        SyncLock _ColInfo
            PopulateColInfo()
            If (_Builder Is Nothing) Then _Builder = New SqlBuilder(TableName, ColInfo)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Fills the list only while it is empty. The sixth argument is True only for AccountNo and
    ''' Type, the two columns that form the primary key in CreateTable.
    ''' </summary>
    Protected Overrides Sub PopulateColInfo()
        If _ColInfo.Count = 0 Then
            _ColInfo.Add(New ColumnInfo("AccountNo", "Integer", "long not null", 11, "", True, False))
            _ColInfo.Add(New ColumnInfo("Address1", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Address2", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Address3", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("AmountPaid", "Decimal", "currency", 15, "", False, False))
            _ColInfo.Add(New ColumnInfo("BillNo", "String", "varchar(10)", 10, "", False, False))
            _ColInfo.Add(New ColumnInfo("BucksCode", "String", "varchar(1)", 1, "", False, False))
            _ColInfo.Add(New ColumnInfo("DatePaid", "DateTime", "datetime", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("HeadCount", "Integer", "long", 11, "", False, False))
            _ColInfo.Add(New ColumnInfo("LutheranCode", "String", "varchar(1)", 1, "", False, False))
            _ColInfo.Add(New ColumnInfo("Name", "String", "varchar(40)", 40, "", False, False))
            _ColInfo.Add(New ColumnInfo("Paid", "String", "varchar(1)", 1, "", False, False))
            _ColInfo.Add(New ColumnInfo("SpecialCode", "String", "varchar(2)", 2, "", False, False))
            _ColInfo.Add(New ColumnInfo("Type", "String", "varchar(1) not null", 1, "", True, False))
        End If
    End Sub

    ''' <summary>
    ''' Any exception from SetColumnDefaults is swallowed. Valid ends up False whatever happens, so
    ''' a cleared object cannot be passed to Delete().
    ''' </summary>
    Public Sub Clear()
        EmptyRow()
        Try
            SetColumnDefaults()
        Catch
            'the _new event may put the dummy data into columns the user has been adding so just
            '   leave them as they are set. The setting was to trigger an assignement and the data type
        End Try
        Valid = False
    End Sub

    ''' <summary>
    ''' DatePaid defaults to the current time rather than to an empty date, so a fresh record
    ''' already carries a timestamp.
    ''' </summary>
    Public Sub SetColumnDefaults()
        AccountNo = 0
        Type = ""
        Name = ""
        Address(0) = ""
        Address(1) = ""
        Address(2) = ""
        HeadCount = 0
        SpecialCode = ""
        Paid = ""
        AmountPaid = 0D
        DatePaid = Date.Now
        BucksCode = ""
        LutheranCode = ""
        BillNo = ""
    End Sub

    Public Property AccountNo As Integer
    Get
        Return GetIntegerColumn("AccountNo", 0)
    End Get
    Set(ByVal value As Integer)
        SetColumn("AccountNo", value)
    End Set
    End Property
    Public Property Type As String
    Get
        Return GetStringColumn("Type", "")
    End Get
    Set(ByVal value As String)
        SetColumn("Type", value, 1)
    End Set
    End Property
    Public Property Name As String
    Get
        Return GetStringColumn("Name", "")
    End Get
    Set(ByVal value As String)
        SetColumn("Name", value, 40)
    End Set
End Property
    ''' <summary>
    ''' Default indexed property that maps index 0, 1 and 2 to Address1, Address2 and Address3; for
    ''' example, Address(1) reads the Address2 column. Any other index leaves J empty, so the column
    ''' name becomes "Address" with no digit.
    ''' </summary>
    Default Public Property Address(ByVal I As Integer) As String
        Get
            Dim J As String = ""
            Select Case I
                Case 0
                    J = "1"
                Case 1
                    J = "2"
                Case 2
                    J = "3"
            End Select
            Return GetStringColumn("Address" & J, "")
        End Get
        Set(ByVal value As String)
            Dim J As String = ""
            Select Case I
                Case 0
                    J = "1"
                Case 1
                    J = "2"
                Case 2
                    J = "3"
            End Select
            SetColumn("Address" & J, value)
        End Set
    End Property
    Public Property HeadCount As Integer
    Get
        Return GetIntegerColumn("HeadCount", 0)
    End Get
    Set(ByVal value As Integer)
        SetColumn("HeadCount", value)
    End Set
    End Property
    Public Property SpecialCode As String
    Get
        Return GetStringColumn("SpecialCode", "")
    End Get
    Set(ByVal value As String)
        SetColumn("SpecialCode", value, 2)
    End Set
    End Property
    Public Property Paid As String
    Get
        Return GetStringColumn("Paid", "")
    End Get
    Set(ByVal value As String)
        SetColumn("Paid", value, 1)
    End Set
    End Property
    Public Property AmountPaid As Decimal
    Get
        Return GetDecimalColumn("AmountPaid", 0D)
    End Get
    Set(ByVal value As Decimal)
        SetColumn("AmountPaid", value)
    End Set
    End Property
    ''' <summary>
    ''' When the column is empty, the getter falls back to Date.Now, so each read can return a
    ''' different time.
    ''' </summary>
    Public Property DatePaid As Date
    Get
        Return GetDateTimeColumn("DatePaid", Date.Now)
    End Get
    Set(ByVal value As Date)
        SetColumn("DatePaid", value)
    End Set
    End Property
    Public Property BucksCode As String
    Get
        Return GetStringColumn("BucksCode", "")
    End Get
    Set(ByVal value As String)
        SetColumn("BucksCode", value, 1)
    End Set
    End Property
    Public Property LutheranCode As String
    Get
        Return GetStringColumn("LutheranCode", "")
    End Get
    Set(ByVal value As String)
        SetColumn("LutheranCode", value, 1)
    End Set
    End Property
    Public Property BillNo As String
    Get
        Return GetStringColumn("BillNo", "")
    End Get
    Set(ByVal value As String)
        SetColumn("BillNo", value, 10)
    End Set
End Property

    ''' <summary>
    ''' Exposes the shared list so that base-class code works against the same metadata as every
    ''' other instance.
    ''' </summary>
    Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
    Get
        Return _ColInfo
    End Get
End Property
    Protected Overrides ReadOnly Property Builder As SqlBuilder
    Get
        Return _Builder
    End Get
End Property

    ''' <summary>
    ''' DataRow is replaced only when a row comes back, so a failed lookup keeps the previous
    ''' contents. The method returns the Valid flag as it stands afterwards.
    ''' </summary>
    Public Function GetRecord(ByVal _AccountNo As Integer, ByVal _Type As String) As Boolean
        Dim Row As DataRow = GetRow(_AccountNo, _Type)
        If (Not Row Is Nothing) Then DataRow = Row
        Return Valid
    End Function

    Public Function GetRow(ByVal _AccountNo As Integer, ByVal _Type As String) As DataRow
        Return GetRow("*", _AccountNo, _Type)
    End Function

    ''' <summary>
    ''' ColumnList goes into the SQL text verbatim, but the key values are passed as parameters. OLE
    ''' DB matches parameters by position, not by name, so they must be added in placeholder order:
    ''' AccountNo first, then Type.
    ''' </summary>
    Public Function GetRow(ByVal ColumnList As String, ByVal _AccountNo As Integer, ByVal _Type As String) As DataRow
        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("select " & ColumnList & " from `" & "TaxPerCapita" & "` where AccountNo = @AccountNo and Type = @Type;")
        Cmd.Parameters.AddWithValue("@AccountNo", _AccountNo)
        Cmd.Parameters.AddWithValue("@Type", _Type)
        Return BaseGetRow(Cmd)
    End Function

    ''' <summary>
    ''' Joins the names with ", "; for example, {"Name", "Paid"} becomes "Name, Paid" before it is
    ''' handed to the string overload.
    ''' </summary>
    Public Function GetRow(ByVal ColumnList() As String, ByVal _AccountNo As Integer, ByVal _Type As String) As DataRow
        Dim TmpColumnList As String = ""
        For Each Column As String In ColumnList
            If TmpColumnList <> "" Then
                TmpColumnList = TmpColumnList & ", "
            End If
            TmpColumnList = TmpColumnList & Column
        Next
        Return GetRow(TmpColumnList, _AccountNo, _Type)
    End Function

    ''' <summary>
    ''' WhereClause is inserted verbatim after "where", so the caller supplies valid SQL without the
    ''' keyword or a trailing semicolon. With no matches, the method returns an empty list and sets
    ''' LastError. On an exception it returns whatever was collected before the failure.
    ''' </summary>
    Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxPerCapita)
        Dim Records As New List(Of TaxPerCapita)
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Dim Adapter As OleDb.OleDbDataAdapter = Nothing
        Dim dt As New DataTable
        Try
            Connect()
            Cmd = New OleDb.OleDbCommand("select * from `" & "TaxPerCapita" & "` where " & WhereClause & ";", Conn)
            ' A command run on a connection that has a pending OLE DB transaction must carry that
            ' transaction, or execution fails.
            Cmd.Transaction = Trans
            Adapter = New OleDb.OleDbDataAdapter(Cmd)
            Adapter.Fill(dt)
            If dt.Rows.Count > 0 Then
                For Each Row As DataRow In dt.Rows
                    Dim Tmp As TaxPerCapita
                    ' The child objects inherit this object's way of connecting: either the same
                    ' connection and transaction, or the same connection string.
                    If ConnectionString.Equals("") Then
                        Tmp = New TaxPerCapita(Me.Conn, Me.Trans)
                    Else
                        Tmp = New TaxPerCapita(ConnectionString)
                    End If
                    ' Each child points at its own row of the one shared DataTable and is marked
                    ' valid without reading the database again.
                    Tmp.SetDataTable(dt, Row)
                    Tmp.Valid = True
                    Records.Add(Tmp)
                Next
            Else
                LastError = "No records found"
            End If
            dt.Dispose()
        Catch Except As OleDb.OleDbException
            LastError = TranslateException(Except)
        Catch Except As Exception
            LastError = Except.Message
        Finally
            If Not Adapter Is Nothing Then Adapter.Dispose()
            If Not Cmd Is Nothing Then Cmd.Dispose()
            ' Pairs with Connect above, so the connection is released on success and on error
            ' alike.
            Disconnect()
        End Try
        Return Records
    End Function

    Public Function Delete(ByVal _AccountNo As Integer, ByVal _Type As String) As Boolean
        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("delete from `" & "TaxPerCapita" & "` where AccountNo = @AccountNo and Type = @Type;")
        Cmd.Parameters.AddWithValue("@AccountNo", _AccountNo)
        Cmd.Parameters.AddWithValue("@Type", _Type)
        Return SqlCommandExec(Cmd)
    End Function

    ''' <summary>
    ''' Deletes by the current key values and then clears the object even if the delete failed, so
    ''' afterwards it no longer represents the row.
    ''' </summary>
    Public Function Delete() As Boolean
        If Not Valid Then
            LastError = "A valid current record is needed to delete"
            Return False
        End If

        Dim Result As Boolean = Delete(AccountNo, Type)
        Clear()
        Return Result
    End Function

    ''' <summary>
    ''' Builds the insert SQL from the current dataTable on the first call and caches it in the
    ''' shared builder, so all instances reuse that text. The parameters come from the current
    ''' DataRow. Valid becomes True only after ExecuteNonQuery succeeds.
    ''' </summary>
    Public Function Insert() As Boolean
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Try
            Connect()
            If (Builder.InsertCommand Is Nothing) Then Builder.BuildSql(dataTable)
            Cmd = New OleDb.OleDbCommand(Builder.InsertCommand.ToString(), Conn)
            Builder.SetInsertParameters(DataRow, Cmd)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            Valid = True
        Catch ex As OleDb.OleDbException
            LastError = TranslateException(ex)
            Return False
        Catch ex As Exception
            LastError = ex.Message
            Return False
        Finally
            If Not Cmd Is Nothing Then Cmd.Dispose()
            Disconnect()
        End Try
        ' Reached only when no exception occurred, because both Catch blocks return False first.
        Return True
    End Function

    ''' <summary>
    ''' Runs two separate statements: the table with a composite primary key on AccountNo and Type,
    ''' then an index on Name. If the index step fails, the table still exists but the method
    ''' returns False.
    ''' </summary>
    Public Overrides Function CreateTable() As Boolean
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Try
            Connect()
            Dim sql As String = "create table `" & "TaxPerCapita" & "` (`AccountNo` long not null, `Type` varchar(1) not null, `Name` varchar(40), `Address1` varchar(40), `Address2` varchar(40), `Address3` varchar(40), `HeadCount` long, `SpecialCode` varchar(2), `Paid` varchar(1), `AmountPaid` currency, `DatePaid` datetime, `BucksCode` varchar(1), `LutheranCode` varchar(1), `BillNo` varchar(10), primary key (`AccountNo`, `Type`) );"
            Cmd = New OleDb.OleDbCommand(sql, Conn)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            ' Clearing the variable after each Dispose means the Finally block disposes only a
            ' command that is still live when an exception interrupts the sequence.
            Cmd = Nothing

            ' The index is named OwnerPerKey and covers only the Name column.
            sql = "create index `OwnerPerKey` on `TaxPerCapita` (`Name`);"
            Cmd = New OleDb.OleDbCommand(sql, Conn)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            Cmd = Nothing

        Catch Except As OleDb.OleDbException
            LastError = TranslateException(Except)
            Return False
        Catch Except As Exception
            LastError = Except.Message
            Return False
        Finally
            If Not Cmd Is Nothing Then Cmd.Dispose()
            Disconnect()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns every column as comma-separated text: the two key fields first, then the rest. The
    ''' DatePaid and AmountPaid text follows the current culture's formatting.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim Result As New Text.StringBuilder
        Result.Append(CType(AccountNo, String) & ", ") ' Key
        Result.Append(Type & ", ") ' Key
        Result.Append(Name & ", ")
        Result.Append(Address(0) & ", ")
        Result.Append(Address(1) & ", ")
        Result.Append(Address(2) & ", ")
        Result.Append(CType(HeadCount, String) & ", ")
        Result.Append(SpecialCode & ", ")
        Result.Append(Paid & ", ")
        Result.Append(CType(AmountPaid, String) & ", ")
        Result.Append(DatePaid.ToString() & ", ")
        Result.Append(BucksCode & ", ")
        Result.Append(LutheranCode & ", ")
        Result.Append(BillNo)
        Return Result.ToString()
    End Function
End Class
End Namespace
