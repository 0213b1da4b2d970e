' Maps one row of the TaxRateChangeLog table onto typed properties over an inherited row store,
' and issues that table's select, delete, insert and create statements through OleDb. Every
' constructor runs Construct, which names the table, resets the row to defaults, and fills the
' column list and SQL builder that all instances share, under a lock. Records load either one by
' ID into the current row, or many by a caller's where clause into new instances that reuse this
' object's connection, transaction or connection string. The methods here that run commands
' themselves wrap each one in Connect and Disconnect and report failures through LastError and a
' False or empty result instead of throwing.
Imports System.Data.OleDb
Imports System.Text


Namespace dbo
	Public Class TaxRateChangeLog
		Inherits DboTable
		''' <summary>
		''' Shared by every instance and created once, from the first instance's table name and
		''' column list; Insert later fills in its insert command.
		''' </summary>
		Shared _Builder As SqlBuilder
		''' <summary>
		''' Shared by every instance; it is also the lock object in Construct, so the list is filled
		''' and the builder created once even when several threads construct at the same time.
		''' </summary>
		Shared _ColInfo As New List(Of ColumnInfo)
		Public Property ID() As Integer
			Get
				Return GetIntegerColumn("ID", 0)
			End Get
			Set(ByVal value As Integer)
				SetColumn("ID", value)
			End Set
		End Property
		Public Property ChangeDate() As DateTime
			Get
				' The fallback is read at call time, so an unset date gives a different value on
				' each read.
				Return GetDateTimeColumn("ChangeDate", DateTime.Now)
			End Get
			Set(ByVal value As DateTime)
				SetColumn("ChangeDate", value)
			End Set
		End Property
		Public Property ParcelNo() As String
			Get
				Return GetStringColumn("ParcelNo", "")
			End Get
			Set(ByVal value As String)
				' The 20 matches the varchar(20) width in PopulateColInfo and CreateTable, so a
				' width change has to be made in all three places.
				SetColumn("ParcelNo", value, 20)
			End Set
		End Property
		Public Property ChangeType() As String
			Get
				Return GetStringColumn("ChangeType", "")
			End Get
			Set(ByVal value As String)
				SetColumn("ChangeType", value, 20)
			End Set
		End Property
		Public Property DbTableName() As String
			Get
				Return GetStringColumn("DbTableName", "")
			End Get
			Set(ByVal value As String)
				SetColumn("DbTableName", value, 20)
			End Set
		End Property
		Public Property DbColumnName() As String
			Get
				Return GetStringColumn("DbColumnName", "")
			End Get
			Set(ByVal value As String)
				SetColumn("DbColumnName", value, 20)
			End Set
		End Property
		Public Property OldValue() As String
			Get
				Return GetStringColumn("OldValue", "")
			End Get
			Set(ByVal value As String)
				' 255 matches the varchar(255) width declared for OldValue and NewValue.
				SetColumn("OldValue", value, 255)
			End Set
		End Property
		Public Property NewValue() As String
			Get
				Return GetStringColumn("NewValue", "")
			End Get
			Set(ByVal value As String)
				SetColumn("NewValue", value, 255)
			End Set
		End Property
		Public Overrides ReadOnly Property ColInfo() As List(Of ColumnInfo)
			Get
				Return _ColInfo
			End Get
		End Property
		Protected Overrides ReadOnly Property Builder() As SqlBuilder
			Get
				Return _Builder
			End Get
		End Property
		Public Sub New()
			Construct()
		End Sub
		Public Sub New(ByVal _Conn As OleDbConnection)
			Conn = _Conn
			Construct()
		End Sub
		Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction)
			Conn = _Conn
			Trans = _Trans
			Construct()
		End Sub
		Public Sub New(ByVal _ConnectionString As String)
			ConnectionString = _ConnectionString
			Construct()
		End Sub
		''' <summary>
		''' The ID-taking constructors load the row at once; when no row matches, the object stays
		''' cleared with Valid False.
		''' </summary>
		Public Sub New(ByVal _Conn As OleDbConnection, ByVal _ID As Integer)
			Conn = _Conn
			Construct()
			GetRecord(_ID)
		End Sub
		Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction, ByVal _ID As Integer)
			Conn = _Conn
			Trans = _Trans
			Construct()
			GetRecord(_ID)
		End Sub
		Public Sub New(ByVal _ConnectionString As String, ByVal _ID As Integer)
			ConnectionString = _ConnectionString
			Construct()
			GetRecord(_ID)
		End Sub
		Private Sub Construct()
			' TableName has to be set before the builder is created, because SqlBuilder takes it
			' as an argument.
			TableName = "TaxRateChangeLog"
			Clear()
			SyncLock _ColInfo
				PopulateColInfo()
				If _Builder Is Nothing Then
					_Builder = New SqlBuilder(TableName, ColInfo)
				End If
			End SyncLock
		End Sub
		Protected Overrides Sub PopulateColInfo()
			' The count check keeps repeated calls from adding the columns twice. ID alone has
			' both trailing flags set, and it is the identity primary key in CreateTable.
			If _ColInfo.Count = 0 Then
				_ColInfo.Add(New ColumnInfo("ChangeDate", "DateTime", "datetime", 40, "", False, False))
				_ColInfo.Add(New ColumnInfo("ChangeType", "String", "varchar(20)", 20, "", False, False))
				_ColInfo.Add(New ColumnInfo("DbColumnName", "String", "varchar(20)", 20, "", False, False))
				_ColInfo.Add(New ColumnInfo("DbTableName", "String", "varchar(20)", 20, "", False, False))
				_ColInfo.Add(New ColumnInfo("ID", "Integer", "long not null identity", 11, "", True, True))
				_ColInfo.Add(New ColumnInfo("NewValue", "String", "varchar(255)", 255, "", False, False))
				_ColInfo.Add(New ColumnInfo("OldValue", "String", "varchar(255)", 255, "", False, False))
				_ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(20)", 20, "", False, False))
			End If
		End Sub
		Public Sub Clear()
			EmptyRow()
			' A failure while setting defaults is ignored, so Clear always ends with Valid False.
			Try
				SetColumnDefaults()
			Catch
			End Try
			Valid = False
		End Sub
		Public Sub SetColumnDefaults()
			ID = 0
			ChangeDate = DateTime.Now
			ParcelNo = ""
			ChangeType = ""
			DbTableName = ""
			DbColumnName = ""
			OldValue = ""
			NewValue = ""
		End Sub
		Public Function GetRecord(ByVal _ID As Integer) As Boolean
			Dim row As DataRow = GetRow(_ID)
			' With no row found, the current row is kept, and GetRow has cleared Valid, so the result
			' is False.
			If Not row Is Nothing Then
				DataRow = row
			End If
			Return Valid
		End Function
		Public Function GetRow(ByVal _ID As Integer) As DataRow
			Return GetRow("*", _ID)
		End Function
		Public Function GetRow(ByVal ColumnList As String, ByVal _ID As Integer) As DataRow
			' ColumnList goes into the SQL as given. OleDb binds parameters by position, so the
			' one @ID parameter fills the one placeholder.
			Dim cmd As OleDbCommand = New OleDbCommand("select " & ColumnList & " from `TaxRateChangeLog` where ID = @ID;")
			cmd.Parameters.AddWithValue("@ID", _ID)
			Return BaseGetRow(cmd)
		End Function
		Public Function GetRow(ByVal ColumnList() As String, ByVal _ID As Integer) As DataRow
			Dim cols As String = ""
			' For example, {"ID", "ParcelNo"} becomes "ID, ParcelNo"; an empty array gives an
			' empty column list.
			For Each col As String In ColumnList
				If cols <> "" Then
					cols = cols & ", "
				End If
				cols = cols & col
			Next
			Return GetRow(cols, _ID)
		End Function
		Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxRateChangeLog)
			Dim Records As New List(Of TaxRateChangeLog)
			Dim cmd As OleDbCommand = Nothing
			Dim da As OleDbDataAdapter = Nothing
			Dim dt As DataTable = New DataTable()
			Dim rec As TaxRateChangeLog
			Dim dbrow As DataRow
			Try
				Connect()
				' WhereClause is inserted as written, so it must be a complete condition without
				' the word where.
				cmd = New OleDbCommand("select * from `TaxRateChangeLog` where " & WhereClause & ";", Conn)
				cmd.Transaction = Trans
				da = New OleDbDataAdapter(cmd)
				da.Fill(dt)
				If dt.Rows.Count > 0 Then
					For Each dbrow In dt.Rows
						' With no connection string, each record reuses this connection and
						' transaction, so it stays inside the caller's transaction.
						If ConnectionString.Equals("") Then
							rec = New TaxRateChangeLog(Conn, Trans)
						Else
							rec = New TaxRateChangeLog(ConnectionString)
						End If
						' All records reference the same DataTable, each through its own row.
						rec.SetDataTable(dt, dbrow)
						rec.Valid = True
						Records.Add(rec)
					Next
				Else
					' An empty result returns an empty list with LastError set. Exceptions also
					' return the records collected so far.
					LastError = "No records found"
				End If
				dt.Dispose()
			Catch oleEx As OleDbException
				LastError = TranslateException(oleEx)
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
			Return Records
		End Function
		Public Function Delete(ByVal _ID As Integer) As Boolean
			Dim cmd As OleDbCommand = New OleDbCommand("delete from `TaxRateChangeLog` where ID = @ID;")
			cmd.Parameters.AddWithValue("@ID", _ID)
			Return SqlCommandExec(cmd)
		End Function
		Public Function Delete() As Boolean
			If Not Valid Then
				LastError = "A valid current record is needed to delete"
				Return False
			End If
			' The record is cleared whether or not the delete succeeded, so the outcome is known
			' only from the result.
			Dim res As Boolean = Delete(ID)
			Clear()
			Return res
		End Function
		Public Function Insert() As Boolean
			Dim cmd As OleDbCommand = Nothing
			Try
				Connect()
				' The insert SQL is built once, from the first inserting instance's table, and
				' then reused by every instance through the shared builder.
				If Builder.InsertCommand Is Nothing Then
					Builder.BuildSql(dataTable)
				End If
				cmd = New OleDbCommand(Builder.InsertCommand.ToString, Conn)
				Builder.SetInsertParameters(DataRow, cmd)
				cmd.Transaction = Trans
				cmd.ExecuteNonQuery()
				cmd.Dispose()
				cmd = New OleDbCommand("", Conn)
				cmd.Transaction = Trans
				cmd.Dispose()
				' @@Identity gives the last identity value generated on this connection, so it has
				' to run on the same Conn before Disconnect. For example, a new row numbered 42
				' sets ID to 42 and Valid to True.
				cmd = New OleDbCommand("select @@Identity;", Conn)
				cmd.Transaction = Trans
				ID = CInt(cmd.ExecuteScalar)
				Valid = True
			Catch oleEx As OleDbException
				LastError = TranslateException(oleEx)
				' The Finally block still runs after these Returns, so the connection is released
				' on failure as well.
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
				' Column types and widths here must stay in step with PopulateColInfo and the
				' property setters.
				Dim sql As String = "create table `TaxRateChangeLog` (`ID` long not null identity, `ChangeDate` datetime, `ParcelNo` varchar(20), `ChangeType` varchar(20), `DbTableName` varchar(20), `DbColumnName` varchar(20), `OldValue` varchar(255), `NewValue` varchar(255), primary key (`ID`) );"
				cmd = New OleDbCommand(sql, Conn)
				cmd.Transaction = Trans
				cmd.ExecuteNonQuery()
				cmd.Dispose()
				cmd = Nothing
				' When this index statement fails, the table created above remains, but the method
				' returns False.
				sql = "create index `ID` on `TaxRateChangeLog` (`ID`);"
				cmd = New OleDbCommand(sql, Conn)
				cmd.Transaction = Trans
				cmd.ExecuteNonQuery()
				cmd.Dispose()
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
					cmd.Dispose()
				End If
				Disconnect()
			End Try
		End Function
		Public Overrides Function ToString() As String
			Dim st As StringBuilder = New StringBuilder
			' Values are joined with ", " in declaration order and are not escaped, so a comma
			' inside a value cannot be told apart from a separator.
			st.Append(ID & ", ")
			st.Append(ChangeDate.ToString & ", ")
			st.Append(ParcelNo & ", ")
			st.Append(ChangeType & ", ")
			st.Append(DbTableName & ", ")
			st.Append(DbColumnName & ", ")
			st.Append(OldValue & ", ")
			st.Append(NewValue)
			Return st.ToString
		End Function
	End Class
End Namespace
