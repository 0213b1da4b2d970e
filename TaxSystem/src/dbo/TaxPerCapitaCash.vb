Imports System.Data.OleDb
Imports System.Text

Namespace dbo
Public Class TaxPerCapitaCash
  Inherits DboTable
  ''' <summary>
  ''' One SqlBuilder is shared by every instance in the process. Construct creates it the first
  ''' time, from TableName and the shared column list, while holding the lock on _ColInfo.
  ''' </summary>
  Private Shared _Builder As SqlBuilder
  ''' <summary>
  ''' Column metadata shared by all instances. PopulateColInfo fills it only while it is empty, so
  ''' it is built once no matter how many records are constructed.
  ''' </summary>
  Private Shared _ColInfo As New List(Of ColumnInfo)
  
  Public Property Id As Integer
    Get
      Return GetIntegerColumn("Id", 0)
    End Get
    Set (Value As Integer )
      SetColumn("Id", Value)
    End Set
  End Property
  
  Public Property RecordNo As Integer
    Get
      Return GetIntegerColumn("RecordNo", 0)
    End Get
    Set (Value As Integer )
      SetColumn("RecordNo", Value)
    End Set
  End Property
  
  Public Property AccountNo As Integer
    Get
      Return GetIntegerColumn("AccountNo", 0)
    End Get
    Set (Value As Integer )
      SetColumn("AccountNo", Value)
    End Set
  End Property
  
  Public Property Type As String
    Get
      Return GetStringColumn("Type", "")
    End Get
    Set (Value As String )
      ' The third argument caps the value at one character, matching the varchar(1) width that
      ' CreateTable declares for Type; CheckNo, Credit and BatchNo below follow the same pattern.
      SetColumn("Type", Value, 1)
    End Set
  End Property
  
  ''' Provides indexed access to 'FaceAmount' fields, 
  ''' with I being 0 to 1  
  Default Public Property FaceAmount( I As Integer)  As Decimal
    Get
      ' Maps the zero-based index to the one-based column suffix, so index 0 reads FaceAmount1 and
      ' index 1 reads FaceAmount2.
      Dim index As String = ""
      Select Case I
        Case 0
          index = "1"
        Case 1
          index = "2"
      End Select
      Return GetDecimalColumn("FaceAmount" + index, 0D)
    End Get
    Set (Value As Decimal )
      Dim index As String = ""
      Select Case I
        Case 0
          index = "1"
        Case 1
          index = "2"
      End Select
      SetColumn("FaceAmount" + index, Value)
    End Set
  End Property
  
  ''' Provides indexed access to 'DiscountAmount' fields, 
  ''' with I being 0 to 1  
  Public Property DiscountAmount( I As Integer)  As Decimal
    Get
      Dim index As String = ""
      Select Case I
        Case 0
          index = "1"
        Case 1
          index = "2"
      End Select
      Return GetDecimalColumn("DiscountAmount" + index, 0D)
    End Get
    Set (Value As Decimal )
      Dim index As String = ""
      Select Case I
        Case 0
          index = "1"
        Case 1
          index = "2"
      End Select
      SetColumn("DiscountAmount" + index, Value)
    End Set
  End Property
  
  ''' Provides indexed access to 'PenaltyAmount' fields, 
  ''' with I being 0 to 1  
  Public Property PenaltyAmount( I As Integer)  As Decimal
    Get
      Dim index As String = ""
      Select Case I
        Case 0
          index = "1"
        Case 1
          index = "2"
      End Select
      Return GetDecimalColumn("PenaltyAmount" + index, 0D)
    End Get
    Set (Value As Decimal )
      Dim index As String = ""
      Select Case I
        Case 0
          index = "1"
        Case 1
          index = "2"
      End Select
      SetColumn("PenaltyAmount" + index, Value)
    End Set
  End Property
  
  Public Property DatePaid As Date
    Get
      ' A missing DatePaid reads back as the current time, not a fixed date, so two reads of an
      ' empty row can differ.
      Return GetDateTimeColumn("DatePaid", DateTime.Now)
    End Get
    Set (Value As Date )
      SetColumn("DatePaid", Value)
    End Set
  End Property
  
  Public Property CheckNo As String
    Get
      Return GetStringColumn("CheckNo", "")
    End Get
    Set (Value As String )
      SetColumn("CheckNo", Value, 10)
    End Set
  End Property
  
  Public Property Credit As String
    Get
      Return GetStringColumn("Credit", "")
    End Get
    Set (Value As String )
      SetColumn("Credit", Value, 1)
    End Set
  End Property
  
  Public Property BatchNo As String
    Get
      Return GetStringColumn("BatchNo", "")
    End Get
    Set (Value As String )
      SetColumn("BatchNo", Value, 10)
    End Set
  End Property
  
  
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
  
  Public Sub New
    ' Each constructor sets its connection state (Conn, Trans or ConnectionString) before calling
    ' Construct. The ones that take an Id then call GetRecord, so the lookup runs against a row
    ' that Construct has already cleared.
    Construct()
  End Sub
  
  Public Sub New( _Conn As OleDbConnection )
    Conn = _Conn
    Construct()
  End Sub
  
  Public Sub New( _Conn As OleDbConnection, _Trans As OleDbTransaction)
    Conn = _Conn
    Trans = _Trans
    Construct()
  End Sub
  
  Public Sub New( _ConnectionString as String )
    ConnectionString = _ConnectionString
    Construct()
  End Sub
  
  Public Sub New( _Conn As OleDbConnection, _Id As Integer )
    Conn = _Conn
    Construct()
    GetRecord(_Id)
  End Sub
  
  Public Sub New( _Conn As OleDbConnection, _Trans As OleDbTransaction, _Id As Integer )
    Conn = _Conn
    Trans = _Trans
    Construct()
    GetRecord(_Id)
  End Sub
  
  
  Public Sub New( _ConnectionString As String, _Id As Integer )
    ConnectionString = _ConnectionString
    Construct()
    GetRecord(_Id)
  End Sub
  Private Sub Construct()
    ' TableName must be set before the lock below, because the shared SqlBuilder is built from it
    ' on first use.
    TableName = "TaxPerCapitaCash"
    Clear()
    ' Locking the shared list keeps two instances constructed at the same time from both filling
    ' the list or both creating the builder.
    SyncLock _ColInfo
      PopulateColInfo()
      if _Builder Is Nothing then
        _Builder = New SqlBuilder(TableName, ColInfo)
      End If
    End SyncLock
  End Sub
  
  Protected Overrides Sub PopulateColInfo()
    If _ColInfo.Count = 0 Then
      ' Entries are in alphabetical column order, unlike the order used by CreateTable and
      ' ToString. Code that matches columns by position across these lists would pair the wrong
      ' fields.
      _ColInfo.Add(New ColumnInfo("AccountNo", "Integer", "long", 11, "", false, false))
      _ColInfo.Add(New ColumnInfo("BatchNo", "String", "varchar(10)", 10, "", false, false))
      _ColInfo.Add(New ColumnInfo("CheckNo", "String", "varchar(10)", 10, "", false, false))
      _ColInfo.Add(New ColumnInfo("Credit", "String", "varchar(1)", 1, "", false, false))
      _ColInfo.Add(New ColumnInfo("DatePaid", "DateTime", "datetime", 40, "", false, false))
      _ColInfo.Add(New ColumnInfo("DiscountAmount1", "Decimal", "currency", 15, "", false, false))
      _ColInfo.Add(New ColumnInfo("DiscountAmount2", "Decimal", "currency", 15, "", false, false))
      _ColInfo.Add(New ColumnInfo("FaceAmount1", "Decimal", "currency", 15, "", false, false))
      _ColInfo.Add(New ColumnInfo("FaceAmount2", "Decimal", "currency", 15, "", false, false))
      ' Id is the only entry passed true for both flags, and it matches the identity primary key
      ' created by CreateTable.
      _ColInfo.Add(New ColumnInfo("Id", "Integer", "long not null identity", 11, "", true, true))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount1", "Decimal", "currency", 15, "", false, false))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount2", "Decimal", "currency", 15, "", false, false))
      _ColInfo.Add(New ColumnInfo("RecordNo", "Integer", "long", 11, "", false, false))
      _ColInfo.Add(New ColumnInfo("Type", "String", "varchar(1)", 1, "", false, false))
    End If
  End Sub
  
  Public Sub Clear()
    ' Any exception from setting defaults is swallowed, so Clear always ends with an emptied row
    ' and Valid set to False.
    EmptyRow()
    Try
      SetColumnDefaults()
    Catch
    End Try
    Valid = False
  End Sub

  Public Sub SetColumnDefaults()
    Id = 0
    RecordNo = 0
    AccountNo = 0
    Type = ""
    ' Both slots of each indexed amount are reset, indexes 0 and 1, which covers all six currency
    ' columns.
    FaceAmount(0) = 0
    DiscountAmount(0) = 0
    PenaltyAmount(0) = 0
    FaceAmount(1) = 0
    DiscountAmount(1) = 0
    PenaltyAmount(1) = 0
    DatePaid = DateTime.Now
    CheckNo = ""
    Credit = ""
    BatchNo = ""
  End Sub
  
  Public Function GetRecord( _Id As Integer) As Boolean
    Dim row As DataRow = GetRow(_Id)
    ' When no row comes back, the current row is left untouched and the method returns the
    ' existing Valid flag as it stands.
    If Not row Is Nothing Then
      DataRow = row
    End If
    Return Valid
  End Function
  
  Public Function GetRow( _Id As Integer) As DataRow
    Return GetRow("*", _Id)
  End Function

  Public Function GetRow( ColumnList As String, _Id As Integer) As DataRow
    ' The column list is spliced into the SQL text, while the Id is passed as a parameter. Callers
    ' choose which columns come back, and the "*" overload returns all of them.
    Dim cmd As New OleDbCommand("select " & ColumnList  & " from `TaxPerCapitaCash` where Id = @Id;")
    cmd.Parameters.AddWithValue("@Id", _Id)
    Return BaseGetRow(cmd)
  End Function

  Public Function GetRow( ColumnList() As String, _Id As Integer) As DataRow 
    ' Joins the names with ", ", so {"Id", "BatchNo"} becomes "Id, BatchNo" before being passed to
    ' the string overload.
    Dim sList As String = ""
    For Each Col As String In ColumnList
      If sList <> "" Then
        sList &= ", "
      End If
      sList &= Col
    Next
    Return GetRow(sList, _Id)
  End Function
  
  Public Function GetRecords( WhereClause As String ) As List(Of TaxPerCapitaCash)
    Dim List As New List(Of TaxPerCapitaCash)
    Dim cmd As OleDbCommand = Nothing
    Dim da As OleDbDataAdapter = Nothing
    Dim dt As New DataTable
    
    Try
      Connect()
      ' WhereClause is inserted after "where" as raw SQL text, so callers pass only the condition,
      ' for example "AccountNo = 5".
      cmd = new OleDbCommand("select * from `TaxPerCapitaCash` where " & WhereClause & ";", Conn)
      cmd.Transaction = Trans
      da = new OleDbDataAdapter(cmd)
      da.Fill(dt)
      If dt.Rows.Count > 0 Then
        For Each row As DataRow In dt.Rows
          Dim rec As TaxPerCapitaCash
          ' Each returned record reuses this object's connection and transaction when no
          ' connection string is set. Otherwise it gets its own connection string, so later saves
          ' on that record open their own connection.
          If Me.ConnectionString.Equals("") Then
            rec = New TaxPerCapitaCash(Me.Conn, Me.Trans)
          Else
            rec = New TaxPerCapitaCash(Me.ConnectionString)
          End If
          rec.SetDataTable(dt, row)
          ' Marking the record valid lets Delete() and other valid-record operations work on it
          ' without another fetch.
          rec.Valid = True
          list.Add(rec)
        Next
      Else
        ' An empty result returns an empty list and sets LastError. Errors also return whatever
        ' was collected so far, so callers must check LastError to tell "none found" from a
        ' failure.
        LastError = "No records found"
      End If
      dt.Dispose
      
    Catch ex As OleDbException
      LastError = TranslateException(ex)
    Catch ex As Exception
      LastError = ex.Message
    Finally
      If Not da Is Nothing Then
        da.Dispose()
      End If
      If Not cmd Is Nothing Then
        cmd.Dispose()
      End If
      Disconnect()
    End Try
    Return List
  End Function
  
  Public Function Delete( _Id As Integer) As Boolean
    Dim cmd As New OleDbCommand("delete from `TaxPerCapitaCash` where Id = @Id;")
    cmd.Parameters.AddWithValue("@Id", _Id)
    Return SqlCommandExec(cmd)
  End Function
  
  Public Function Delete() As Boolean
    ' Deleting by the current Id needs a loaded or inserted record, which Valid indicates.
    If Not Valid Then
      LastError = "A valid current record is needed to delete"
      Return False
    End If
    Dim Result As Boolean = Delete(Id)
    ' The object is cleared whether or not the delete succeeded, so after a failure the caller
    ' must re-fetch before retrying.
    Clear()
    Return Result
  End Function
  
  
  Public Function Insert() As Boolean
    Dim cmd As OleDbCommand = Nothing
    Try 
      Connect()
      ' The insert SQL is built once, from the first row's table, and then reused from the shared
      ' builder for every later insert.
      If Builder.InsertCommand Is Nothing then
        Builder.BuildSql(dataTable)
      End If
      cmd = new OleDbCommand(Builder.InsertCommand.ToString(), Conn)
      Builder.SetInsertParameters(DataRow, cmd)
      cmd.Transaction = Trans
      cmd.ExecuteNonQuery()
      
      cmd.Dispose()
      cmd = new OleDbCommand("", Conn)
      cmd.Transaction = Trans
      cmd.Dispose()
      ' @@Identity is read on the same connection and transaction as the insert, so it returns the
      ' Id just generated. Writing it back to Id lets a following Delete() or lookup target the
      ' new row.
      cmd = new OleDbCommand("select @@Identity;", Conn)
      cmd.Transaction = Trans
      Id = cmd.ExecuteScalar
      Valid = True
      
    Catch ex As OleDbException
      LastError = TranslateException(ex)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If Not cmd Is Nothing Then
        cmd.Dispose()
      End If
      Disconnect()
    End Try
    Return True
  End Function

  Public Overrides Function CreateTable() As Boolean
    Dim cmd As OleDbCommand = Nothing
    Try
      Connect()
      ' The table is created first because both indexes below refer to it. If an index statement
      ' fails, False is returned even though the table already exists.
      Dim sCmd As String = "create table `TaxPerCapitaCash` (`Id` long not null identity, `RecordNo` long, `AccountNo` long, `Type` varchar(1), `FaceAmount1` currency, `DiscountAmount1` currency, `PenaltyAmount1` currency, `FaceAmount2` currency, `DiscountAmount2` currency, `PenaltyAmount2` currency, `DatePaid` datetime, `CheckNo` varchar(10), `Credit` varchar(1), `BatchNo` varchar(10), primary key (`Id`) );"
      cmd = new OleDbCommand(sCmd, Conn)
      cmd.Transaction = Trans
      cmd.ExecuteNonQuery()
      cmd.Dispose
      cmd = Nothing
      ' The composite index covers AccountNo and Type together, in that order.
      sCmd = "create index `TaxPerCapitaCash_AccountNo` on `TaxPerCapitaCash` (`AccountNo`, `Type`);"
      cmd = new OleDbCommand(sCmd, Conn)
      cmd.Transaction = Trans
      cmd.ExecuteNonQuery()
      cmd.Dispose
      cmd = Nothing
      sCmd = "create index `TaxPerCapitaCash_Batch` on `TaxPerCapitaCash` (`BatchNo`);"
      cmd = new OleDbCommand(sCmd, Conn)
      cmd.Transaction = Trans
      cmd.ExecuteNonQuery()
      cmd.Dispose
      cmd = Nothing
      Return True
    Catch ex As OleDbException
      LastError = TranslateException(ex)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If Not cmd Is Nothing Then
        cmd.Dispose
      End If
      Disconnect()
    End Try
  End Function
    
  Public Overrides Function ToString() As String
    Dim s As New StringBuilder
    ' Values are comma-separated in the CreateTable column order. Slot 0 of the face, discount and
    ' penalty amounts comes before slot 1, so a record with FaceAmount(0)=10 starts "Id, RecordNo,
    ' AccountNo, Type, 10, ...".
    s.Append(Id & ", ")
    s.Append(RecordNo & ", ")
    s.Append(AccountNo & ", ")
    s.Append(Type & ", ")
    s.Append(FaceAmount(0) & ", ")
    s.Append(DiscountAmount(0) & ", ")
    s.Append(PenaltyAmount(0) & ", ")
    s.Append(FaceAmount(1) & ", ")
    s.Append(DiscountAmount(1) & ", ")
    s.Append(PenaltyAmount(1) & ", ")
    s.Append(DatePaid.ToString() & ", ")
    s.Append(CheckNo & ", ")
    s.Append(Credit & ", ")
    s.Append(BatchNo)
    Return s.ToString
  End Function

End Class
End Namespace
