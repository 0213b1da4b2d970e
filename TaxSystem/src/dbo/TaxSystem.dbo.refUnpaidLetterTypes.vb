' Maps rows of the refUnpaidLetterTypes table, keyed by a one-character Letter with a 40-character
' Description, onto a DboTable record and builds the SQL to look up, list, insert, delete and
' create them. Each constructor stores a connection, a connection and transaction, or a connection
' string, then calls Construct, which fills the shared column list and SqlBuilder once per
' process; some constructors then load a record by Letter. Property reads and writes go through
' the base class's current DataRow, and Valid records whether that row came from or was saved to
' the database. The list, insert and create methods catch exceptions and report them through
' LastError.
Imports System.Text
Imports System.Data.OleDb

Namespace dbo
Public Class refUnpaidLetterTypes
    Inherits DboTable

	''' <summary>
	''' Shared by every instance and built lazily in Construct from the first instance's TableName
	''' and column list.
	''' </summary>
	Private Shared _Builder As SqlBuilder
	''' <summary>
	''' Shared by every instance, and also the lock object that serializes its one-time population.
	''' </summary>
	Private Shared _ColInfo As New List(Of ColumnInfo)

	Public Property Letter As String
		Get
			Return GetStringColumn("Letter", "")
		End Get
		Set(ByVal value As String)
			' The width 1 matches the varchar(1) declared for Letter in PopulateColInfo and
			' CreateTable.
			SetColumn("Letter", value, 1)
		End Set
	End Property

	Public Property Description As String
		Get
			Return GetStringColumn("Description", "")
		End Get
		Set(ByVal value As String)
			SetColumn("Description", value, 40)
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

	Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Letter As String)
		Conn = _Conn
		Construct()
		GetRecord(_Letter)
	End Sub

	Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction, ByVal _Letter As String)
		Conn = _Conn
		Trans = _Trans
		Construct()
		GetRecord(_Letter)
	End Sub

	Public Sub New(ByVal _ConnectionString As String, ByVal _Letter As String)
		ConnectionString = _ConnectionString
		Construct()
		GetRecord(_Letter)
	End Sub

	Private Sub Construct()
		TableName = "refUnpaidLetterTypes"
		Clear()
		' Without the lock, two first constructions running at once could add the columns twice or
		' build two builders.
		SyncLock _ColInfo
			PopulateColInfo()
			If _Builder Is Nothing Then
				_Builder = New SqlBuilder(TableName, ColInfo)
			End If
		End SyncLock
	End Sub

	Protected Overrides Sub PopulateColInfo()
		' Every constructor calls this, so the count check keeps the two columns from being added
		' again; the sixth argument is True only for Letter, the primary key.
		If _ColInfo.Count = 0 Then
			_ColInfo.Add(New ColumnInfo("Description", "String", "varchar(40)", 40, "", False, False))
			_ColInfo.Add(New ColumnInfo("Letter", "String", "varchar(1) not null", 1, "", True, False))
		End If
	End Sub

	Public Sub Clear()
		EmptyRow()
		' Any exception from the defaults is swallowed, so Clear always ends with Valid = False.
		Try
			SetColumnDefaults()
		Catch
		End Try
		Valid = False
	End Sub

	Public Sub SetColumnDefaults()
		Letter = ""
		Description = ""
	End Sub

	Public Function GetRecord(ByVal _Letter As String) As Boolean
		Dim dr As DataRow = GetRow(_Letter)
		If dr IsNot Nothing Then
			DataRow = dr
		End If
		' When no row matches, the current record is kept and GetRow has cleared Valid.
		Return Valid
	End Function

	Public Function GetRow(ByVal _Letter As String) As DataRow
		Return GetRow("*", _Letter)
	End Function

	Public Function GetRow(ByVal ColumnList As String, ByVal _Letter As String) As DataRow
		' ColumnList is pasted into the SQL text, while Letter is bound as a parameter; OleDb
		' matches parameters by position, not by the @Letter name.
		Dim sql As New OleDbCommand("select " & ColumnList & " from `refUnpaidLetterTypes` where Letter = @Letter;")
		sql.Parameters.AddWithValue("@Letter", _Letter)
		Return BaseGetRow(sql)
	End Function

	''' <summary>
	''' Joins the names with commas, so {"Letter", "Description"} becomes "Letter, Description"
	''' before the string overload runs.
	''' </summary>
	Public Function GetRow(ByVal ColumnList As String(), ByVal _Letter As String) As DataRow
		Dim sColList As String = ""
		For Each sCol As String In ColumnList
			If Not sColList = "" Then
				sColList &= ", "
			End If
			sColList &= sCol
		Next
		Return GetRow(sColList, _Letter)
	End Function

	''' <summary>
	''' WhereClause is inserted verbatim, for example "Letter = 'A'". When nothing matches, the
	''' result is an empty list and LastError is "No records found".
	''' </summary>
	Public Function GetRecords(ByVal WhereClause As String) As List(Of refUnpaidLetterTypes)
		Dim List As New List(Of refUnpaidLetterTypes)
		Dim sql As OleDbCommand = Nothing
		Dim adapter As OleDbDataAdapter = Nothing
		Dim dt As New DataTable()

		Try
			Connect()
			sql = New OleDbCommand("select * from `refUnpaidLetterTypes` where " & WhereClause & ";", Conn)
			sql.Transaction = Trans
			adapter = New OleDbDataAdapter(sql)
			adapter.Fill(dt)
			If dt.Rows.Count > 0 Then
				For Each dr As DataRow In dt.Rows
					Dim refUnpaidLetterTypes As refUnpaidLetterTypes
					' Each new instance reuses this object's connection string if it has one,
					' otherwise its open connection and transaction.
					If ConnectionString.Equals("") Then
						refUnpaidLetterTypes = New refUnpaidLetterTypes(Conn, Trans)
					Else
						refUnpaidLetterTypes = New refUnpaidLetterTypes(ConnectionString)
					End If
					' Every instance points at its own row of the one shared DataTable and is
					' marked Valid without another query.
					refUnpaidLetterTypes.SetDataTable(dt, dr)
					refUnpaidLetterTypes.Valid = True
					List.Add(refUnpaidLetterTypes)
				Next
			Else
				LastError = "No records found"
			End If
			dt.Dispose()
		Catch ex As OleDbException
			LastError = TranslateException(ex)
		Catch ex As Exception
			LastError = ex.Message
		Finally
			If adapter IsNot Nothing Then
				adapter.Dispose()
			End If
			If sql IsNot Nothing Then
				sql.Dispose()
			End If
			Disconnect()
		End Try
		Return List
	End Function

	Public Function Delete(ByVal _Letter As String) As Boolean
		Dim sql As New OleDbCommand("delete from `refUnpaidLetterTypes` where Letter = @Letter;")
		sql.Parameters.AddWithValue("@Letter", _Letter)
		Return SqlCommandExec(sql)
	End Function

	''' <summary>
	''' Clear runs even when the delete fails, so the current record is dropped and the delete's
	''' result is returned.
	''' </summary>
	Public Function Delete() As Boolean
		If Not Valid Then
			LastError = "A valid current record is needed to delete"
			Return False
		Else
            Dim r As Boolean = Delete(Letter)
            Clear()
            Return r
		End If
	End Function

	Public Function Insert() As Boolean
		Dim sql As OleDbCommand = Nothing
		Try
			Connect()
			' The insert SQL is generated once from the first instance's dataTable, then shared by
			' all later inserts.
			If Builder.InsertCommand Is Nothing Then
				Builder.BuildSql(dataTable)
			End If

			sql = New OleDbCommand(Builder.InsertCommand.ToString(), Conn)
			Builder.SetInsertParameters(DataRow, sql)
			sql.Transaction = Trans
			sql.ExecuteNonQuery()
			' Valid is set only after ExecuteNonQuery succeeds; any exception returns False, and
			' Disconnect still runs in Finally.
			Valid = True
		Catch ex As OleDbException

			LastError = TranslateException(ex)
			Return False
		Catch ex As Exception
			LastError = ex.Message
			Return False
		Finally
			If sql IsNot Nothing Then
				sql.Dispose()
			End If
			Disconnect()
		End Try
		Return True
	End Function

	Public Overrides Function CreateTable() As Boolean
		Dim sql As OleDbCommand = Nothing
		Dim strSql As String
		Dim r As Boolean = True
		Try
			Connect()
			' The column types and the key match the definitions in PopulateColInfo.
			strSql = "create table `refUnpaidLetterTypes` (`Letter` varchar(1) not null, `Description` varchar(40), primary key (`Letter`) );"

			sql = New OleDbCommand(strSql, Conn)
			sql.Transaction = Trans
			sql.ExecuteNonQuery()
			sql.Dispose()
			sql = Nothing
		Catch ex As OleDbException
			LastError = TranslateException(ex)
			r = False
		Catch ex As Exception
			LastError = ex.Message
			r = False
		Finally
			If sql IsNot Nothing Then
				sql.Dispose()
			End If
			Disconnect()
		End Try
		Return r
	End Function

	Public Overrides Function ToString() As String

		Dim s As New StringBuilder()
		' A record with Letter "A" and Description "Overdue" yields "A, Overdue".
		s.Append(Letter & ", ")
		s.Append(Description)
		Return s.ToString()

	End Function

End Class
End Namespace
