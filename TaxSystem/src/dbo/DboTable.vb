' Wraps a single table row, held in an in-memory DataTable, over an OLE DB connection, and gives
' it typed column getters and setters, record fetch, update, raw command execution and schema
' helpers. Each database method brackets its work with Connect and Disconnect. When
' ConnectionString is set, a fresh connection is opened and closed per call; otherwise the
' caller's Conn and Trans are reused and left open. Failures are caught and stored in LastError
' rather than thrown, and the caller sees a False or Nothing result. Subclasses supply TableName,
' ColInfo and Builder, which Update and AddMissingColumns depend on.
Imports System.Data.OleDb

Namespace dbo
Public Class DboTable
  Inherits DBobj

  ' This is the base class which all of the other classes will extend.
  '   It provides base-level methods to the class.

#Region "Class Public Variables"

  ''' <summary>
  ''' Either supplied by the caller and kept open across calls, or created and discarded inside each
  ''' call when ConnectionString is non-empty.
  ''' </summary>
  Public Conn As OleDbConnection = Nothing
  Public ConnectionString As String = ""
  Public TableName As String
  Public LastError As String = ""
  ''' <summary>
  ''' Attached to every command built here, so the work joins the caller's transaction when one is
  ''' given.
  ''' </summary>
  Public Trans As OleDbTransaction = Nothing

#End Region

#Region "Class Internal Variables"

  ''' <summary>
  ''' Holds the schema and the current row; Update builds its SQL from this table's columns and
  ''' accepts its changes after success.
  ''' </summary>
  Friend dataTable As DataTable
  Public DataRow As DataRow
  ''' <summary>
  ''' Set True only when a row was actually loaded (or, in subclasses, inserted); Update refuses to
  ''' run while it is False.
  ''' </summary>
  Public Valid As Boolean = False

#End Region

#Region "Class Overrides"

  ''' <summary>
  ''' Returns Nothing here; AddMissingColumns iterates this list, so a subclass must override it
  ''' before that method can succeed.
  ''' </summary>
  Public Overridable ReadOnly Property ColInfo As List(Of ColumnInfo)
    Get
      Return Nothing
    End Get
  End Property

  ''' <summary>
  ''' Returns Nothing here; Update dereferences it, so without an override the resulting exception
  ''' ends up in LastError and Update returns False.
  ''' </summary>
  Protected Overridable ReadOnly Property Builder() As SqlBuilder
    Get
      Return Nothing
    End Get
  End Property

#End Region

#Region "Get/Set DataRow Column Value Routines"

  ''' <summary>
  ''' The "where 1 = 0" query returns no rows but still fills the column schema, so NewRow gets
  ''' every column and the added row gives the setters a target. The empty Catch means that if the
  ''' query fails, dataTable and DataRow keep their previous values (possibly Nothing).
  ''' </summary>
  Protected Sub EmptyRow()
    Dim Cmd As OleDbCommand = Nothing
    Dim myDA As OleDbDataAdapter = Nothing
    Try
      Me.Connect()
      Cmd = New OleDbCommand("select * from `" + Me.TableName + "` where 1 = 0;", Me.Conn)
      Cmd.Transaction = Me.Trans
      myDA = New OleDbDataAdapter(Cmd)
      Me.dataTable = New DataTable
      myDA.Fill(Me.dataTable)
      Me.DataRow = Me.dataTable.NewRow()
      Me.dataTable.Rows.Add(Me.DataRow)
    Catch
    Finally
      If Not myDA Is Nothing Then
        myDA.Dispose()
      End If
      If Not Cmd Is Nothing Then
        Cmd.Dispose()
      End If
      Me.Disconnect()
    End Try
  End Sub

  ''' <summary>
  ''' Each typed getter returns the default when there is no current row; otherwise the conversion,
  ''' including the handling of DBNull, is left to the matching Cvt routine.
  ''' </summary>
  Protected Function GetBooleanColumn(columnName As String, defaultValue As Boolean) As Boolean
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtBool(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetByteColumn(columnName As String, defaultValue As Byte) As Byte
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtByte(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetShortColumn(columnName As String, defaultValue As Short) As Short
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtShort(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetIntegerColumn(columnName As String, Optional defaultValue As Integer = 0) As Integer
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtInt(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetLongColumn(columnName As String, defaultValue As Long) As Long
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtLong(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetDoubleColumn(columnName As String, defaultValue As Double) As Double
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtDbl(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetDecimalColumn(columnName As String, Optional defaultValue As Decimal = 0) As Decimal
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtDec(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetStringColumn(columnName As String, defaultValue As String) As String
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    ' No conversion is done here; a DBNull value becomes an empty string through ToString, so the
    ' default is used only when no row exists.
    Return Me.DataRow(columnName).ToString
  End Function

  Protected Function GetDateTimeColumn(columnName As String, defaultValue As Date) As Date
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtDateTime(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetTimeSpanColumn(columnName As String, defaultValue As TimeSpan) As TimeSpan
    If Me.DataRow Is Nothing Then
      Return defaultValue
    End If
    Return CvtTimeSpan(Me.DataRow(columnName), defaultValue)
  End Function

  Protected Function GetByteArrayColumn(columnName As String, defaultValue As Byte()) As Byte()
    ' The DBNull check is needed because casting DBNull to Byte() would throw.
    If Me.DataRow Is Nothing OrElse IsDBNull(Me.DataRow(columnName)) Then
      Return defaultValue
    End If
    Return CType(Me.DataRow(columnName), Byte())
  End Function

  ''' <summary>
  ''' Silently does nothing when no row exists.
  ''' </summary>
  Protected Sub SetColumn(columnName As String, value As Object)
    If Not Me.DataRow Is Nothing Then
      Me.DataRow(columnName) = value
    End If
  End Sub

  Protected Sub SetColumn(columnName As String, value As String, length As Integer)
    If Not Me.DataRow Is Nothing Then
      ' Truncates to the given length: with length 5, "abcdefg" is stored as "abcde" and "abc"
      ' as-is; a Nothing value throws on Length.
      If value.Length < length Then
        Me.DataRow(columnName) = value
      Else
        Me.DataRow(columnName) = value.Substring(0, length)
      End If
    End If
  End Sub

  Protected Sub SetDataTable(dt As DataTable, dr As DataRow)

    ' Clone copies only the schema, and ItemArray copies the values into a new row, so this object
    ' owns its row instead of sharing the caller's table.
    Me.dataTable = dt.Clone()
    Me.dataTable.Rows.Add(dr.ItemArray)
    ' Marks the copied row Unchanged, as if freshly loaded.
    Me.dataTable.AcceptChanges()
    Me.DataRow = Me.dataTable.Rows(0)

  End Sub

#End Region

#Region "Connect/Disconnect Routines"

  ''' <summary>
  ''' With no ConnectionString an existing Conn is required and is used as given, not opened here.
  ''' </summary>
  Protected Sub Connect()
    If Me.ConnectionString.Equals("") Then
      If Me.Conn Is Nothing Then
        Throw New Exception("Database not connected")
      End If
    Else
      Me.Conn = New OleDbConnection(Me.ConnectionString)
      Me.Conn.Open()
    End If
  End Sub

  Protected Sub Disconnect()
    ' Closes only connections this object opened from ConnectionString; a caller-supplied Conn
    ' stays open.
    If Not Me.ConnectionString.Equals("") And Not Me.Conn Is Nothing Then
      Try
        Me.Conn.Close()
        Me.Conn.Dispose()
        Me.Conn = Nothing
      Catch
      End Try
    End If
  End Sub

#End Region

#Region "Handle Null Column Values"

  ''' <summary>
  ''' Unlike SetColumn, this assumes a current row exists.
  ''' </summary>
  Sub SetColumnToNull(ColumnName As String)
    Me.DataRow(ColumnName) = DBNull.Value
  End Sub

#End Region

#Region "Record-Level Methods"

  ''' <summary>
  ''' Gives the caller's command this object's connection and transaction, and returns only the
  ''' first row. On success, dataTable is replaced by the result table. Return inside Try still runs
  ''' Finally, and every other path falls through to clear Valid.
  ''' </summary>
  Protected Function BaseGetRow(cmd As OleDbCommand) As DataRow
    Dim myDA As OleDbDataAdapter = Nothing
    Dim dt As New DataTable
    Try
      Me.Connect()
      cmd.Connection = Me.Conn
      cmd.Transaction = Me.Trans
      myDA = New OleDbDataAdapter(cmd)
      myDA.Fill(dt)
      Me.Valid = True
      If dt.Rows.Count > 0 Then
        Me.dataTable = dt
        Return dt.Rows(0)
      Else
        Me.LastError = "No record found"
      End If
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
    Catch ex As Exception
      Me.LastError = ex.Message
    Finally
      If Not myDA Is Nothing Then
        myDA.Dispose()
      End If
      Me.Disconnect()
    End Try
    Me.Valid = False
    Return Nothing
  End Function

  ''' <summary>
  ''' The update SQL is built once from dataTable's schema and reused by the shared builder;
  ''' AcceptChanges runs only after the command succeeds.
  ''' </summary>
  Public Function Update() As Boolean
    If Not Me.Valid Then
      Me.LastError = "A valid current record is needed to update"
      Return False
    End If
    Try
      Me.Connect()
      If Me.Builder.UpdateCommand Is Nothing Then
        Me.Builder.BuildSql(Me.dataTable)
      End If
      Using Cmd As New OleDbCommand(Me.Builder.UpdateCommand.ToString, Me.Conn)
        Me.Builder.SetUpdateParameters(Me.DataRow, Cmd)
        Cmd.Transaction = Me.Trans
        Cmd.ExecuteNonQuery()
      End Using
      Me.dataTable.AcceptChanges()
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
      Return False
    Catch ex As Exception
      Me.LastError = ex.Message
      Return False
    Finally
      Me.Disconnect()
    End Try
    Return True
  End Function

  Function SqlCommandExec(ByVal cmd As OleDbCommand) As Boolean
    Try
      Me.Connect()
      cmd.Connection = Me.Conn
      cmd.Transaction = Me.Trans
      cmd.ExecuteNonQuery()
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
      Return False
    Catch ex As Exception
      Me.LastError = ex.Message
      Return False
    Finally
      ' The command is disposed on every path, so callers must not reuse it.
      cmd.Dispose()
      Me.Disconnect()
    End Try
    Return True
  End Function

#End Region

#Region "Table Routines"

  Public Overridable Function CreateTable() As Boolean
    Return False
  End Function

  Protected Overridable Sub PopulateColInfo()
  End Sub

  Public Function TableExists() As Boolean
    Dim TableCount As Integer = 0
    Try
      Me.Connect()
      ' Reads the provider's "Tables" schema collection and counts the rows whose Table_Name
      ' equals TableName.
      TableCount = Me.Conn.GetSchema("Tables").Select("Table_Name = '" + Me.TableName + "'").Length
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
    Catch ex As Exception
      Me.LastError = ex.Message
    Finally
      Try
        ' Reopens Conn if it was closed, so a caller-supplied connection is left open; for an
        ' owned connection, Disconnect then closes it.
        If Not Me.Conn Is Nothing AndAlso Me.Conn.State = ConnectionState.Closed Then
          Me.Conn.Open()
        End If
      Catch
      End Try
      Me.Disconnect()
    End Try
    Return TableCount > 0
  End Function

  ''' <summary>
  ''' PopulateColInfo fills ColInfo before the comparison. Columns come from an empty "where 1=0"
  ''' read, and each listed column missing from it is added with its SqlDataType. An error stops the
  ''' loop, leaving earlier additions in place, and these commands do not use Trans.
  ''' </summary>
  Public Function AddMissingColumns() As Boolean
    ' For Access, this routne does not add indexes, only columns

    Me.PopulateColInfo()

    Dim da As OleDbDataAdapter = Nothing
    Dim dt As DataTable = Nothing
    Dim cmd As OleDbCommand = Nothing
    Try
      Me.Connect()
      da = New OleDbDataAdapter("select * from `" + Me.TableName + "` where 1=0;", Me.Conn)
      dt = New DataTable
      da.Fill(dt)
      For Each ci As ColumnInfo In Me.ColInfo
        If dt.Columns.Contains(ci.ColumnName) = False Then
          cmd = New OleDbCommand("alter table `" + Me.TableName + "` add `" + ci.ColumnName + "` " + ci.SqlDataType + ";", Me.Conn)
          cmd.ExecuteNonQuery()
          cmd.Dispose()
          cmd = Nothing
        End If
      Next
      Return True
    Catch e As OleDbException
      Me.LastError = Me.TranslateException(e)
    Catch ex As Exception
      Me.LastError = ex.Message
    Finally
      If Not cmd Is Nothing Then
        cmd.Dispose()
      End If
      If Not dt Is Nothing Then
        dt.Dispose()
      End If
      If Not da Is Nothing Then
        da.Dispose()
      End If
      Me.Disconnect()
    End Try
    Return False
  End Function

#End Region


#Region "Translate OleDb Exception"

  ''' <summary>
  ''' Concatenates every provider error message, each followed by CRLF; an empty Errors collection
  ''' gives "".
  ''' </summary>
  Protected Function TranslateException(ByVal ex As OleDbException) As String
    Dim S As String = ""
    For Each myErr As OleDbError In ex.Errors
      S += myErr.Message + vbCrLf
    Next
    Return S
  End Function

#End Region


#Region "Miscellaneous"

  ''' <summary>
  ''' Releases only the DataTable; the connection is left to Disconnect or the caller.
  ''' </summary>
  Public Sub Dispose()
    If Not Me.dataTable Is Nothing Then
      Me.dataTable.Dispose()
      Me.dataTable = Nothing
    End If
  End Sub

#End Region

End Class
End Namespace
