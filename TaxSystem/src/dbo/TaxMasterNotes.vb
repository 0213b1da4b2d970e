Namespace dbo
Public Class TaxMasterNotes
	Inherits DboTable
	Private Shared _Builder As SqlBuilder ' One builder shared by all instances

	Private Shared _ColInfo As New List(Of ColumnInfo)

	Public Property Id() As Integer
		Get
			Return GetIntegerColumn("Id", 0)
		End Get
		Set(ByVal Value As Integer)
			SetColumn("Id", Value)
		End Set
	End Property

	Public Property ParcelNo() As String
		Get
			Return GetStringColumn("ParcelNo", "")
		End Get
		Set(ByVal Value As String)
			SetColumn("ParcelNo", Value, 10)
		End Set
	End Property

	Public Property Notes() As String
		Get
			Return GetStringColumn("Notes", "")
		End Get
		Set(ByVal Value As String)
			SetColumn("Notes", Value, 536870910)
		End Set
	End Property

	Public Property DateCreated() As Date
		Get
			Return GetDateTimeColumn("DateCreated", Date.Now)
		End Get
		Set(ByVal Value As Date)
			SetColumn("DateCreated", Value)
		End Set
	End Property

	Public Property NoteType() As String
		Get
			Return GetStringColumn("NoteType", "")
		End Get
		Set(ByVal Value As String)
			SetColumn("NoteType", Value, 1)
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

	Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _Id As Integer)
		Conn = _Conn
		Construct()

		GetRecord(_Id)
	End Sub

	Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _Trans As OleDb.OleDbTransaction, ByVal _Id As Integer)
		Conn = _Conn
		Trans = _Trans
		Construct()

		GetRecord(_Id)
	End Sub

	Public Sub New(ByVal _ConnectionString As String, ByVal _Id As Integer)
		ConnectionString = _ConnectionString
		Construct()

		GetRecord(_Id)
	End Sub

	Private Sub Construct()
		' Set the TableName so that the base class methods know
		' what table we are working with.
		TableName = "TaxMasterNotes"

		' This empties our columns and sets the state to invalid
		' since we have no actual data loaded into this instance
		Clear()

		' Statements in this SyncLock block will 
		' be synchronized with other threads
		SyncLock _ColInfo
			PopulateColInfo()

			If _Builder Is Nothing Then
				_Builder = New SqlBuilder(TableName, ColInfo)
			End If
		End SyncLock

	End Sub


	Protected Overrides Sub PopulateColInfo()
		If _ColInfo.Count = 0 Then ' We only want to add the column info to _ColInfo once
			_ColInfo.Add(New ColumnInfo("DateCreated", "DateTime", "datetime", 40, "", False, False))
			_ColInfo.Add(New ColumnInfo("Id", "Integer", "long not null identity", 11, "", True, True))
			_ColInfo.Add(New ColumnInfo("Notes", "String", "memo", 536870910, "", False, False))
			_ColInfo.Add(New ColumnInfo("NoteType", "String", "varchar(1)", 1, "", False, False))
			_ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(10)", 10, "", False, False))
		End If
	End Sub


	Public Overloads Sub Clear()
		' Because if this instance is associated with a particular row in our base class 
		' we need to clear them out so that our state is no longer VALID
		EmptyRow()
		Try
			SetColumnDefaults()
		Catch ex As Exception
			' we need to trap exceptions here in the event that someone has not created a table yet.
			' otherwise the class will not successfully create a table when first run at a new location.
		End Try
		Valid = False
	End Sub

	Public Sub SetColumnDefaults()
		Id = 0
		ParcelNo = ""
		Notes = ""
		DateCreated = Date.Now
		NoteType = ""
	End Sub

	Public Function GetRecord(ByVal _Id As Integer) As Boolean
		Dim Row As DataRow = GetRow(_Id)
		If Row IsNot Nothing Then
			DataRow = Row
		End If

		Return Valid
	End Function

	Public Overloads Function GetRow(ByVal _Id As Integer) As DataRow
		Return GetRow("*", _Id)
	End Function

	Public Overloads Function GetRow(ByVal ColumnList As String, ByVal _Id As Integer) As DataRow
		Dim Cmd As New OleDb.OleDbCommand("select " & ColumnList & " from `TaxMasterNotes` where Id = @Id;")
		Cmd.Parameters.AddWithValue("@Id", _Id)

		Return BaseGetRow(Cmd)
	End Function

	Public Overloads Function GetRow(ByVal ColumnList() As String, ByVal _Id As Integer) As DataRow
		Dim ColumnListStr As String = ""
		For Each Str As String In ColumnList
			If ColumnListStr <> "" Then
				ColumnListStr &= ", "
			End If
			ColumnListStr &= Str
		Next

		Return GetRow(ColumnListStr, _Id)
	End Function

	Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxMasterNotes)
		Dim Recs As New List(Of TaxMasterNotes)
		Dim Cmd As OleDb.OleDbCommand = Nothing
		Dim Adapter As OleDb.OleDbDataAdapter = Nothing
		Dim Tbl As New DataTable

		Try
			Connect()

			Cmd = New OleDb.OleDbCommand("select * from `TaxMasterNotes` where " & WhereClause & ";", Conn)
			Cmd.Transaction = Trans
			Adapter = New OleDb.OleDbDataAdapter(Cmd)
			Adapter.Fill(Tbl)

			If Tbl.Rows.Count > 0 Then
				Dim Tmp As TaxMasterNotes

				For Each R As DataRow In Tbl.Rows
					If ConnectionString.Equals("") Then
						Tmp = New TaxMasterNotes(Conn, Trans)
					Else
						Tmp = New TaxMasterNotes(ConnectionString)
					End If

					Tmp.SetDataTable(Tbl, R)
					Tmp.Valid = True

					Recs.Add(Tmp)
				Next
			Else
				LastError = "No records found"
			End If
			Tbl.Dispose()
		Catch ex As OleDb.OleDbException
			LastError = TranslateException(ex)
		Catch ex As Exception
			LastError = ex.Message
		Finally
			If Adapter IsNot Nothing Then
				Adapter.Dispose()
			End If
			If Cmd IsNot Nothing Then
				Cmd.Dispose()
			End If
			Disconnect()
		End Try

		Return Recs
	End Function


	Public Overloads Function Delete(ByVal _Id As Integer) As Boolean
		Dim Cmd As New OleDb.OleDbCommand("delete from `TaxMasterNotes` where Id = @Id;")
		Cmd.Parameters.AddWithValue("@Id", _Id)

		Return SqlCommandExec(Cmd)
	End Function


	Public Overloads Function Delete() As Boolean
		If Not Valid Then
			LastError = "A valid current record is needed to delete"
			Return False
		Else
			Dim deleted As Boolean = Delete(Id)
			Clear()
			Return deleted
		End If
	End Function


	Public Function Insert() As Boolean
		Dim Cmd As OleDb.OleDbCommand = Nothing

		Try
			Connect()

			If Builder.InsertCommand Is Nothing Then
				Builder.BuildSql(dataTable)
			End If
			Cmd = New OleDb.OleDbCommand(Builder.InsertCommand.ToString, Conn)
			Builder.SetInsertParameters(DataRow, Cmd)

			Cmd.Transaction = Trans
			Cmd.ExecuteNonQuery()
			Cmd.Dispose()

			' We try to set the identity on the row just inserted, if available.
			' Now if there were more than 1 row inserted as a result of a function call/ trigger we would get the
			' first row inserted, NOT the last. So for example if we inserted the parent row in
			' A table that fired a trigger to insert a row in a child table and that child table
			' had an identity, we would get the IDENTITY column value for the child row, not the 
			' parent row.
			Cmd = New OleDb.OleDbCommand("", Conn)
			Cmd.Transaction = Trans
			Cmd.Dispose()
			Cmd = New OleDb.OleDbCommand("select @@Identity;", Conn)
			Cmd.Transaction = Trans
			Id = Cmd.ExecuteScalar

			Valid = True		' should now have a valid record
		Catch ex As OleDb.OleDbException
			LastError = TranslateException(ex)
			Return False
		Catch ex As Exception
			LastError = ex.Message
			Return False
		Finally
			' Cleaup and release the Db resources immediately
			If Cmd IsNot Nothing Then
				Cmd.Dispose()
			End If
			Disconnect()
		End Try

		Return True
	End Function

	Public Overrides Function CreateTable() As Boolean
		Dim Cmd As OleDb.OleDbCommand = Nothing

		Try
			Connect()

			Dim CmdString As String = "create table `TaxMasterNotes` (`Id` long not null identity, `ParcelNo` varchar(10), `Notes` memo, `DateCreated` datetime, `NoteType` varchar(1), primary key (`Id`) );"
			Cmd = New OleDb.OleDbCommand(CmdString, Conn)
			Cmd.Transaction = Trans
			Cmd.ExecuteNonQuery()
			Cmd.Dispose()
			Cmd = Nothing
			Return True
		Catch ex As OleDb.OleDbException
			LastError = TranslateException(ex)
			Return False
		Catch ex As Exception
			LastError = ex.Message
			Return False
		Finally
			If Cmd IsNot Nothing Then
				Cmd.Dispose()
			End If
			Disconnect()
		End Try
	End Function


	Public Overrides Function ToString() As String
		Dim Sb As New Text.StringBuilder
		Sb.Append(CStr(Id) & ", ")
		Sb.Append(ParcelNo & ", ")
		Sb.Append(Notes & ", ")
		Sb.Append(DateCreated.ToString & ", ")
		Sb.Append(NoteType)
		Return Sb.ToString
	End Function

End Class
End Namespace
