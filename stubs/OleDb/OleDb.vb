' Stand-in for the Access (Jet/ACE) OLE DB provider behind System.Data.OleDb, which Mono lacks (every member
' throws there). TaxSystem.vbproj compiles it in only when not building on Windows; Windows keeps the real provider.
' One SQLite file (through Mono.Data.Sqlite) stands for the Access file named by "Data Source=" in the connection
' string, e.g. "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=/home/me/TaxSystem.mdb". The Jet SQL TaxSystem sends
' is turned into SQLite by a few rewrites (JetSql.Translate). Only the members TaxSystem calls are here.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

  Public Enum OleDbType
    [Date] = 7
  End Enum

  Public Class OleDbConnection
    Implements IDisposable

    Public Property ConnectionString As String = ""
    Friend Db As SqliteConnection
    Friend Pending As OleDbTransaction

    Public Sub New()
    End Sub

    Public Sub New(connectionString As String)
      Me.ConnectionString = connectionString
    End Sub

    Public ReadOnly Property State As ConnectionState
      Get
        Return If(Db Is Nothing, ConnectionState.Closed, ConnectionState.Open)
      End Get
    End Property

    ''' <summary>
    ''' Opens the SQLite file named by Data Source (backslashes read as slashes); a missing file is
    ''' created empty, where Jet would need the .mdb to exist.
    ''' </summary>
    Public Sub Open()
      If Db IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
      Dim path As String = Nothing
      For Each part As String In ConnectionString.Split(";"c)
        Dim kv() As String = part.Split(New Char() {"="c}, 2)
        If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then path = kv(1).Trim().Trim(""""c)
      Next
      If String.IsNullOrEmpty(path) Then Throw New OleDbException("No Data Source given in the connection string.")
      Dim c As New SqliteConnection("Data Source=" & path.Replace("\"c, "/"c) & ";Version=3")
      Try
        c.Open()
      Catch ex As SqliteException
        Throw New OleDbException(ex.Message)
      End Try
      Db = c
    End Sub

    Public Sub Close()
      If Pending IsNot Nothing Then Pending.Connection = Nothing
      Pending = Nothing
      If Db IsNot Nothing Then Db.Dispose()
      Db = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
      Close()
    End Sub

    Friend Function Live(what As String) As SqliteConnection
      If Db Is Nothing Then Throw New InvalidOperationException(what & " requires an open and available Connection. The connection's current state is closed.")
      Return Db
    End Function

    Public Function BeginTransaction() As OleDbTransaction
      Dim tx As SqliteTransaction = Live("BeginTransaction").BeginTransaction()
      Pending = New OleDbTransaction(Me, tx)
      Return Pending
    End Function

    ''' <summary>
    ''' The "Tables" collection: one row per user table, with TABLE_NAME and TABLE_TYPE.
    ''' </summary>
    Public Function GetSchema(collectionName As String) As DataTable
      Dim dt As New DataTable(collectionName)
      dt.Columns.Add("TABLE_NAME", GetType(String))
      dt.Columns.Add("TABLE_TYPE", GetType(String))
      Using c As New SqliteCommand("select name from sqlite_master where type = 'table' and name not like 'sqlite%';", Live("GetSchema"))
        Using r As SqliteDataReader = c.ExecuteReader()
          While r.Read()
            dt.Rows.Add(r.GetString(0), "TABLE")
          End While
        End Using
      End Using
      Return dt
    End Function
  End Class

  Public Class OleDbTransaction
    Implements IDisposable

    Private ReadOnly Tx As SqliteTransaction
    ''' <summary>Nothing once committed or rolled back.</summary>
    Public Property Connection As OleDbConnection

    Friend Sub New(conn As OleDbConnection, tx As SqliteTransaction)
      Connection = conn
      Me.Tx = tx
    End Sub

    Public Sub Commit()
      Finish(True)
    End Sub

    Public Sub Rollback()
      Finish(False)
    End Sub

    Private Sub Finish(commit As Boolean)
      If Connection Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
      Try
        If commit Then Tx.Commit() Else Tx.Rollback()
      Catch ex As SqliteException
        Throw New OleDbException(ex.Message)
      Finally
        Connection.Pending = Nothing
        Connection = Nothing
      End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
      If Connection IsNot Nothing Then Rollback()
    End Sub
  End Class

  Public Class OleDbParameter
    Public Property ParameterName As String
    Public Property OleDbType As OleDbType
    Public Property Value As Object
  End Class

  ''' <summary>
  ''' Bound by position, as OLE DB does: the names are not matched against the SQL.
  ''' </summary>
  Public Class OleDbParameterCollection
    Inherits List(Of OleDbParameter)

    Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
      Dim p As New OleDbParameter With {.ParameterName = parameterName, .Value = value}
      Add(p)
      Return p
    End Function

    Public Overloads Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
      Dim p As New OleDbParameter With {.ParameterName = parameterName, .OleDbType = oleDbType}
      Add(p)
      Return p
    End Function
  End Class

  Public Class OleDbCommand
    Implements IDisposable

    Public Property CommandText As String = ""
    Public Property Connection As OleDbConnection
    Public Property Transaction As OleDbTransaction
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Sub New()
    End Sub

    Public Sub New(cmdText As String)
      CommandText = cmdText
    End Sub

    Public Sub New(cmdText As String, connection As OleDbConnection)
      CommandText = cmdText
      Me.Connection = connection
    End Sub

    Public Function ExecuteNonQuery() As Integer
      Return Run("ExecuteNonQuery", Function(c) c.ExecuteNonQuery())
    End Function

    Public Function ExecuteScalar() As Object
      Return Run("ExecuteScalar",
        Function(c)
          Using r As SqliteDataReader = c.ExecuteReader()
            Return If(r.Read(), JetSql.ReadValue(r, 0), Nothing)
          End Using
        End Function)
    End Function

    ''' <summary>
    ''' Checks the connection and transaction as OleDb does, translates the text and binds the
    ''' parameters in order; SQLite's errors come back as OleDbException, as Jet's do.
    ''' </summary>
    Friend Function Run(Of T)(what As String, work As Func(Of SqliteCommand, T)) As T
      Dim db As SqliteConnection = If(Connection Is Nothing, Nothing, Connection.Db)
      If db Is Nothing Then Throw New InvalidOperationException(what & " requires an open and available Connection. The connection's current state is closed.")
      Dim p As OleDbTransaction = Connection.Pending
      If p IsNot Nothing AndAlso Transaction Is Nothing Then Throw New InvalidOperationException(what & " requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized.")
      If Transaction IsNot p AndAlso Transaction IsNot Nothing AndAlso (p IsNot Nothing OrElse Transaction.Connection IsNot Nothing) Then Throw New InvalidOperationException("The transaction is either not associated with the current connection or has been completed.")
      Dim slots As Integer
      Dim sql As String = JetSql.Translate(CommandText, slots)
      If slots > Parameters.Count Then Throw New OleDbException("No value given for one or more required parameters.")
      Using c As New SqliteCommand(sql, db)
        For i As Integer = 0 To slots - 1
          c.Parameters.Add(New SqliteParameter("@p" & (i + 1), JetSql.ToDb(Parameters(i).Value)))
        Next
        Try
          Return work(c)
        Catch ex As SqliteException
          Throw New OleDbException(ex.Message)
        End Try
      End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
      Connection = Nothing
      Transaction = Nothing
    End Sub
  End Class

  Public Class OleDbDataAdapter
    Implements IDisposable

    Public Property SelectCommand As OleDbCommand

    Public Sub New(selectCommand As OleDbCommand)
      Me.SelectCommand = selectCommand
    End Sub

    Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
      SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
    End Sub

    ''' <summary>
    ''' Adds the result's columns (typed from their declared types) and rows to dataTable. A closed
    ''' connection is opened for the call and closed again, as DbDataAdapter does.
    ''' </summary>
    Public Function Fill(dataTable As DataTable) As Integer
      Dim conn As OleDbConnection = SelectCommand.Connection
      Dim opened As Boolean = conn IsNot Nothing AndAlso conn.State = ConnectionState.Closed
      If opened Then conn.Open()
      Try
        Return SelectCommand.Run("Fill", Function(c) JetSql.Load(c, dataTable))
      Finally
        If opened Then conn.Close()
      End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
      SelectCommand = Nothing
    End Sub
  End Class

  Public Class OleDbException
    Inherits DbException

    Public ReadOnly Property Errors As New List(Of OleDbError)

    Friend Sub New(message As String)
      MyBase.New(message)
      Errors.Add(New OleDbError(message))
    End Sub
  End Class

  Public Class OleDbError
    Public ReadOnly Property Message As String

    Friend Sub New(message As String)
      Me.Message = message
    End Sub
  End Class

  ''' <summary>
  ''' Jet SQL to SQLite, and values both ways. Dates are kept as "yyyy-MM-dd HH:mm:ss" text, which
  ''' sorts and compares in date order and reads back as DateTime through the column's declared type.
  ''' </summary>
  Friend NotInheritable Class JetSql
    Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
    Private Const I As RegexOptions = RegexOptions.IgnoreCase

    ''' <summary>
    ''' Rewrites outside string literals and `names`: @@Identity, #date#, ISNULL(x), chr(), text
    ''' joined with &, Yes/No/True/False, and the DDL types; TOP n becomes LIMIT n. Every ? and every
    ''' distinct @name (a name used twice is one parameter) becomes @p1, @p2… in order of first
    ''' appearance; slots is their count.
    ''' </summary>
    Friend Shared Function Translate(jet As String, ByRef slots As Integer) As String
      Dim names As New List(Of String)
      Dim ddl As Boolean = Regex.IsMatch(jet, "^\s*(create|alter)\s+table\b", I)
      Dim parts() As String = Regex.Split(jet, "('(?:[^']|'')*'|`[^`]*`)")
      For k As Integer = 0 To parts.Length - 1 Step 2
        Dim s As String = Regex.Replace(parts(k), "@@identity\b", "last_insert_rowid()", I)
        s = Regex.Replace(s, "#([^#]*)#", Function(m) "'" & Date.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture).ToString(DateFormat, CultureInfo.InvariantCulture) & "'")
        s = Regex.Replace(s, "\bisnull\s*\(\s*([@?]\w*)\s*\)", "($1 is null)", I)
        s = Regex.Replace(s, "\bchr\s*\(", "char(", I)
        ' Jet's & joins text and reads Null as empty text; SQLite's || would give Null.
        s = Regex.Replace(s, "[\w.]+(\(\s*\d+\s*\))?(\s*&\s*[\w.]+(\(\s*\d+\s*\))?)+",
          Function(m) String.Join(" || ", m.Value.Split("&"c).Select(Function(x) "ifnull(" & x.Trim() & ", '')")))
        s = Regex.Replace(s, "(?<![@\w.])(yes|true|no|false)\b", Function(m) If("yes true".Contains(m.Value.ToLower()), "1", "0"), I)
        s = Regex.Replace(s, "\?|@\w+",
          Function(m)
            Dim n As Integer = If(m.Value = "?", -1, names.FindIndex(Function(x) m.Value.Equals(x, StringComparison.OrdinalIgnoreCase)))
            If n < 0 Then
              names.Add(If(m.Value = "?", Nothing, m.Value))
              n = names.Count - 1
            End If
            Return "@p" & (n + 1)
          End Function)
        If ddl Then
          ' Jet compares text without regard to case; memo holds text.
          s = Regex.Replace(s, "\bvarchar\s*\(\s*\d+\s*\)", "$0 collate nocase", I)
          s = Regex.Replace(s, "\bmemo\b", "text collate nocase", I)
        End If
        parts(k) = s
      Next
      slots = names.Count
      Dim sql As String = String.Concat(parts)
      If ddl AndAlso Regex.IsMatch(sql, "\blong\s+not\s+null\s+identity\b", I) Then
        ' An AutoNumber key: SQLite numbers only an "integer primary key" column by itself.
        sql = Regex.Replace(sql, "\blong\s+not\s+null\s+identity\b", "integer primary key autoincrement", I)
        sql = Regex.Replace(sql, ",\s*primary\s+key\s*\(\s*`[^`]*`\s*\)", "", I)
      End If
      Dim top As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s+", I)
      If top.Success Then sql = "select " & sql.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " limit " & top.Groups(1).Value & ";"
      Return sql
    End Function

    ''' <summary>
    ''' Dates, and text exactly as Date.ToString writes it in the current culture (SqlBuilder sends
    ''' dates so), are stored as DateFormat text; Nothing as NULL.
    ''' </summary>
    Friend Shared Function ToDb(v As Object) As Object
      Dim d As Date
      If v Is Nothing Then Return DBNull.Value
      If TypeOf v Is String AndAlso Date.TryParseExact(CStr(v), CultureInfo.CurrentCulture.DateTimeFormat.GetAllDateTimePatterns("G"c), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then v = d
      If TypeOf v Is Date Then Return CDate(v).ToString(DateFormat, CultureInfo.InvariantCulture)
      Return v
    End Function

    ''' <summary>
    ''' Jet's long is 32 bits, as is its AutoNumber (declared "integer" here).
    ''' </summary>
    Private Shared Function IsLong(r As SqliteDataReader, col As Integer) As Boolean
      Dim decl As String = r.GetDataTypeName(col).ToLowerInvariant()
      Return decl.StartsWith("long") OrElse decl = "integer"
    End Function

    Friend Shared Function ReadValue(r As SqliteDataReader, col As Integer) As Object
      If r.IsDBNull(col) Then Return DBNull.Value
      Return If(IsLong(r, col), CInt(r.GetValue(col)), r.GetValue(col))
    End Function

    ''' <summary>
    ''' Columns come typed by their declared type (currency Decimal, datetime DateTime, bit Boolean,
    ''' long Integer, varchar/memo String). A name that two joined tables share becomes
    ''' "Table.Column", as Access names it.
    ''' </summary>
    Friend Shared Function Load(c As SqliteCommand, dt As DataTable) As Integer
      Dim count As Integer = 0
      Using r As SqliteDataReader = c.ExecuteReader()
        Dim given(r.FieldCount - 1) As String, names(r.FieldCount - 1) As String
        Dim schema As DataTable = Nothing
        For col As Integer = 0 To r.FieldCount - 1
          given(col) = r.GetName(col)
        Next
        For col As Integer = 0 To r.FieldCount - 1
          Dim name As String = given(col)
          names(col) = name
          If Array.FindAll(given, Function(x) x.Equals(name, StringComparison.OrdinalIgnoreCase)).Length > 1 Then
            If schema Is Nothing Then schema = r.GetSchemaTable()
            names(col) = schema.Rows(col)("BaseTableName").ToString() & "." & name
          End If
          If Not dt.Columns.Contains(names(col)) Then dt.Columns.Add(names(col), If(IsLong(r, col), GetType(Integer), r.GetFieldType(col)))
        Next
        While r.Read()
          Dim row As DataRow = dt.NewRow()
          For col As Integer = 0 To r.FieldCount - 1
            row(names(col)) = ReadValue(r, col)
          Next
          dt.Rows.Add(row)
          row.AcceptChanges()
          count += 1
        End While
      End Using
      Return count
    End Function
  End Class

End Namespace
