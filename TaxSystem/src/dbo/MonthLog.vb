' Maps the MonthLog table, with an identity ID, a load date and three counters, onto the
' single-row model of DboTable. Every constructor stores its connection settings and then calls
' Construct. Construct sets the table name, builds a blank defaulted row, and fills the shared
' column list and SqlBuilder once under a lock. Constructors taking an ID then load that record.
' Properties read and write the current DataRow, GetRecords yields one independent instance per
' row, and Insert reads back the generated ID.
Imports System.Text
Imports System.Data.OleDb

Namespace dbo
Public Class MonthLog
  Inherits DboTable

#Region "Class Instance Variables"

  ''' <summary>
  ''' Shared by all instances and created on first construction from the table name and column list.
  ''' </summary>
  Private Shared _Builder As SqlBuilder
  ''' <summary>
  ''' Shared by all instances, and also used as the lock object in Construct.
  ''' </summary>
  Private Shared _ColInfo As New List(Of ColumnInfo)

#End Region

#Region "Properties"

  Public Property ID As Integer
    Get
      Return GetIntegerColumn("ID", 0)
    End Get
    Set(ByVal Value As Integer)
      SetColumn("ID", Value)
    End Set
  End Property

  Public Property InloadDate As Date
    Get
      ' Date.Now is returned only when no row exists.
      Return GetDateTimeColumn("InloadDate", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("InloadDate", Value)
    End Set
  End Property

  Public Property NumLoaded As Integer
    Get
      Return GetIntegerColumn("NumLoaded", 0)
    End Get
    Set(ByVal Value As Integer)
      SetColumn("NumLoaded", Value)
    End Set
  End Property

  Public Property NumDeleted As Integer
    Get
      Return GetIntegerColumn("NumDeleted", 0)
    End Get
    Set(ByVal Value As Integer)
      SetColumn("NumDeleted", Value)
    End Set
  End Property

  Public Property NumUpdated As Integer
    Get
      Return GetIntegerColumn("NumUpdated", 0)
    End Get
    Set(ByVal Value As Integer)
      SetColumn("NumUpdated", Value)
    End Set
  End Property


  Public Overrides ReadOnly Property ColInfo() As List(Of ColumnInfo)
    Get
      Return _ColInfo
    End Get
  End Property

  Protected Overrides ReadOnly Property Builder As SqlBuilder
    Get
      Return _Builder
    End Get
  End Property

#End Region


#Region "Class Initialization"

  ''' <summary>
  ''' With no connection settings, EmptyRow's query throws "Database not connected", which it
  ''' swallows, leaving no row; the setters in SetColumnDefaults are then ignored.
  ''' </summary>
  Public Sub New()
    Me.Construct()
  End Sub

  Public Sub New(_Conn As OleDbConnection)
    Me.Conn = _Conn
    Me.Construct()
  End Sub

  Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction)
    Me.Conn = _Conn
    Me.Trans = _Trans
    Me.Construct()
  End Sub

  Public Sub New(_ConnectionString As String)
    Me.ConnectionString = _ConnectionString
    Me.Construct()
  End Sub

  ''' <summary>
  ''' Conn must be set before Construct, because Clear queries the table schema through it.
  ''' </summary>
  Public Sub New(_Conn As OleDbConnection, _ID As Integer)
    Me.Conn = _Conn
    Me.Construct()
    Me.GetRecord(_ID)
  End Sub

  Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction, _ID As Integer)
    Me.Conn = _Conn
    Me.Trans = _Trans
    Me.Construct()
    Me.GetRecord(_ID)
  End Sub

  Public Sub New(_ConnectionString As String, _ID As Integer)
    Me.ConnectionString = _ConnectionString
    Me.Construct()
    Me.GetRecord(_ID)
  End Sub

  Private Sub Construct()
    ' TableName must be set before Clear, because EmptyRow builds its query from it.
    Me.TableName = "MonthLog"
    Me.Clear()
    
    ' The lock stops concurrent first constructions from adding the columns twice or building two
    ' builders.
    SyncLock _ColInfo
      Me.PopulateColInfo()
      If _Builder Is Nothing Then
        _Builder = New SqlBuilder(Me.TableName, Me.ColInfo)
      End If
    End SyncLock
    
  End Sub

#End Region


  Protected Overrides Sub PopulateColInfo()
    ' This table's data could be obtained by querying the table's base meta-data, but
    '   that can be a time-consuming SQL-requiring task, so for our speedy and
    '   speed-critical ORM system, we simply "hard code" the column definitions here
    If _ColInfo.Count = 0 Then
      _ColInfo.Add(New ColumnInfo("ID", "Integer", "long not null identity", 11, "", True, True))
      _ColInfo.Add(New ColumnInfo("InloadDate", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("NumDeleted", "Integer", "long", 11, "0", False, False))
      _ColInfo.Add(New ColumnInfo("NumLoaded", "Integer", "long", 11, "0", False, False))
      _ColInfo.Add(New ColumnInfo("NumUpdated", "Integer", "long", 11, "0", False, False))
    End If
  End Sub


#Region "Record-Level Methods"

  ''' <summary>
  ''' Replaces the current row with a blank defaulted one and marks it not Valid; a failure while
  ''' setting defaults is ignored.
  ''' </summary>
  Public Sub Clear()
    Me.EmptyRow()
    Try
      Me.SetColumnDefaults()
    Catch
    End Try
    Me.Valid = False
  End Sub

  Public Sub SetColumnDefaults()
    Me.ID = 0
    Me.InloadDate = Date.Now
    Me.NumLoaded = 0
    Me.NumDeleted = 0
    Me.NumUpdated = 0
  End Sub

  ''' <summary>
  ''' On a miss, the previous DataRow is kept, but Valid is False and LastError reads "No record
  ''' found"; for example, GetRecord(42) with no such ID returns False.
  ''' </summary>
  Public Function GetRecord(_ID As Integer) As Boolean
    Dim row As DataRow = Me.GetRow(_ID)
    If Not row Is Nothing Then
      Me.DataRow = row
    End If
    Return Me.Valid
  End Function

  Public Function GetRow(_ID As Integer) As DataRow
    Return Me.GetRow("*", _ID)
  End Function

  ''' <summary>
  ''' ColumnList is inserted into the SQL as written, while the ID is passed as a parameter. A row
  ''' read with a partial list lacks the omitted columns, so their property getters throw.
  ''' </summary>
  Public Function GetRow(ColumnList As String, _ID As Integer) As DataRow
    Dim Cmd As New OleDbCommand("select " + ColumnList + " from `MonthLog` where ID = @ID;")
    Cmd.Parameters.AddWithValue("@ID", _ID)
    Return Me.BaseGetRow(Cmd)
  End Function

  ''' <summary>
  ''' Joins the names with commas, so {"ID", "NumLoaded"} becomes "ID, NumLoaded".
  ''' </summary>
  Public Function GetRow(ColumnList As String(), _ID As Integer) As DataRow
    Dim cl As String = ""
    For Each s As String In ColumnList
      If Not cl = "" Then cl += ", "
      cl += s
    Next
    Return Me.GetRow(cl, _ID)
  End Function

  ''' <summary>
  ''' WhereClause is inserted after "where" as written. Each row becomes a new MonthLog with the
  ''' same connection settings, whose construction runs EmptyRow's schema query. SetDataTable then
  ''' gives it its own copy of the row, and it is marked Valid. The list is returned even on error
  ''' or no match; in those cases it may be empty and LastError is set.
  ''' </summary>
  Public Function GetRecords(WhereClause As String) As List(Of MonthLog)
    Dim MonthLogList As New List(Of MonthLog)
    Dim Cmd As OleDbCommand = Nothing
    Dim myDA As OleDbDataAdapter = Nothing
    Dim dt As New DataTable
    Dim rec As MonthLog
    Try
      Me.Connect()
      Cmd = New OleDbCommand("select * from `MonthLog` where " + WhereClause + ";", Me.Conn)
      Cmd.Transaction = Me.Trans
      myDA = New OleDbDataAdapter(Cmd)
      myDA.Fill(dt)
      If dt.Rows.Count > 0 Then
        For Each dr As DataRow In dt.Rows
          If Me.ConnectionString.Equals("") Then
            rec = New MonthLog(Me.Conn, Me.Trans)
          Else
            rec = New MonthLog(Me.ConnectionString)
          End If
          rec.SetDataTable(dt, dr)
          rec.Valid = True
          MonthLogList.Add(rec)
        Next
      Else
        Me.LastError = "No records found"
      End If
      dt.Dispose()
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
    Catch ex As Exception
      Me.LastError = ex.Message
    Finally
      If Not myDA Is Nothing Then
        myDA.Dispose()
      End If
      If Not Cmd Is Nothing Then
        Cmd.Dispose()
      End If
      Me.Disconnect()
    End Try
    Return MonthLogList
  End Function

  Public Function Delete(_ID As Integer) As Boolean
    Dim Cmd As New OleDbCommand("delete from `MonthLog` where ID = @ID;")
    Cmd.Parameters.AddWithValue("@ID", _ID)
    Return Me.SqlCommandExec(Cmd)
  End Function

  ''' <summary>
  ''' Clears the current row even when the delete fails, and returns the delete result.
  ''' </summary>
  Public Function Delete() As Boolean
    If Me.Valid Then
      Dim Retval As Boolean = Me.Delete(Me.ID)
      Me.Clear()
      Return Retval
    Else
      Me.LastError = "A valid current record is needed to delete"
      Return False
    End If
  End Function

  Public Function Insert() As Boolean
    Dim Cmd As OleDbCommand = Nothing
    Try
      Me.Connect()
      If Me.Builder.InsertCommand Is Nothing Then
        Me.Builder.BuildSql(Me.dataTable)
      End If
      Cmd = New OleDbCommand(Me.Builder.InsertCommand.ToString, Me.Conn)
      Me.Builder.SetInsertParameters(Me.DataRow, Cmd)
      Cmd.Transaction = Me.Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = New OleDbCommand("", Me.Conn)
      Cmd.Transaction = Me.Trans
      Cmd.Dispose()
      Cmd = New OleDbCommand("select @@Identity;", Me.Conn)
      Cmd.Transaction = Me.Trans
      Me.ID = CInt(Cmd.ExecuteScalar())
      Me.Valid = True
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
      Return False
    Catch ex As Exception
      Me.LastError = ex.Message
      Return False
    Finally
      If Not Cmd Is Nothing Then
        Cmd.Dispose()
      End If
      Me.Disconnect()
    End Try
    Return True
  End Function

#End Region


#Region "Table-Level Methods"

  ''' <summary>
  ''' Creates the table with the columns of PopulateColInfo and then three indexes, each as a
  ''' separate command. An error after the first step leaves the earlier statements applied unless
  ''' the caller's transaction is rolled back.
  ''' </summary>
  Public Overrides Function CreateTable() As Boolean
    Dim Cmd As OleDbCommand = Nothing
    Try
      Me.Connect()
      Dim qry As String = "create table `MonthLog` (`ID` long not null identity, `InloadDate` datetime, `NumLoaded` long, `NumDeleted` long, `NumUpdated` long, primary key (`ID`) );"
      Cmd = New OleDbCommand(qry, Me.Conn)
      Cmd.Transaction = Me.Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      qry = "create index `NumDeleted` on `MonthLog` (`NumDeleted`);"
      Cmd = New OleDbCommand(qry, Me.Conn)
      Cmd.Transaction = Me.Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      qry = "create index `NumLoaded` on `MonthLog` (`NumLoaded`);"
      Cmd = New OleDbCommand(qry, Me.Conn)
      Cmd.Transaction = Me.Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      qry = "create index `NumUpdated` on `MonthLog` (`NumUpdated`);"
      Cmd = New OleDbCommand(qry, Me.Conn)
      Cmd.Transaction = Me.Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      Return True
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
      Return False
    Catch ex As Exception
      Me.LastError = ex.Message
      Return False
    Finally
      If Not Cmd Is Nothing Then
        Cmd.Dispose()
      End If
      Me.Disconnect()
    End Try
  End Function

#End Region


#Region "Miscellaneous"

  ''' <summary>
  ''' Lists the values in the order ID, InloadDate, NumLoaded, NumDeleted, NumUpdated, separated by
  ''' ", ", for example "5, …, 10, 2, 3".
  ''' </summary>
  Public Overrides Function ToString() As String
    Dim sRetVal As New StringBuilder
    sRetVal.Append(Me.ID & ", ")
    sRetVal.Append(Me.InloadDate.ToString + ", ")
    sRetVal.Append(Me.NumLoaded & ", ")
    sRetVal.Append(Me.NumDeleted & ", ")
    sRetVal.Append(CStr(Me.NumUpdated))
    Return sRetVal.ToString
  End Function

#End Region

End Class
End Namespace
