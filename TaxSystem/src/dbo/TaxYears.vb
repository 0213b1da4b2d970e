Option Strict On

Imports TaxSystem.dbo
Imports System.Data.OleDb
Imports System.Linq

Namespace dbo
''' <summary>
''' Maps one row of the TaxYears table, keyed by YearPaid plus ParcelNo, onto typed properties that
''' read and write column values held by the DboTable base. Every constructor sets the connection,
''' transaction or connection string and then calls Construct, which fills the column metadata and
''' SqlBuilder shared by all instances, once, under a lock. Key lookups run from GetRecord through
''' the GetRow overloads to BaseGetRow, while GetRecords returns a separate instance per matching
''' row, each carrying this instance's connection details. Insert uses the shared builder's
''' generated command, while Delete and CreateTable issue their SQL directly.
''' </summary>
Public Class TaxYears
  Inherits DboTable

  ' Persistent member variables.
  Private Shared _Builder As SqlBuilder
  ''' <summary>
  ''' Shared by every instance and also used as the lock object in Construct, so the list is filled
  ''' once and reused by all later instances.
  ''' </summary>
  Private Shared _ColInfo As New List(Of ColumnInfo) ' Shared, populated for one instance, shared by all.

  ' Public properties, one per column.
  Public Property YearPaid As String
    Get
      ' String getters fall back to an empty string when the column holds no value.
      Return GetStringColumn("YearPaid", "")
    End Get
    Set(ByVal value As String)
      ' The length argument 4 matches the varchar(4) width declared for YearPaid in
      ' PopulateColInfo and CreateTable, as do the lengths in the other string setters.
      SetColumn("YearPaid", value, 4)
    End Set
  End Property

  Public Property ParcelNo As String
    Get
      Return GetStringColumn("ParcelNo", "")
    End Get
    Set(ByVal value As String)
      SetColumn("ParcelNo", value, 10)
    End Set
  End Property

  Public Property CtyPaid As String
    Get
      Return GetStringColumn("CtyPaid", "")
    End Get
    Set(ByVal value As String)
      SetColumn("CtyPaid", value, 1)
    End Set
  End Property

  Public Property SchPaid As String
    Get
      Return GetStringColumn("SchPaid", "")
    End Get
    Set(ByVal value As String)
      SetColumn("SchPaid", value, 1)
    End Set
  End Property

  Public Property CtyAmountPaid As Decimal
    Get
      Return GetDecimalColumn("CtyAmountPaid", 0D)
    End Get
    Set(ByVal value As Decimal)
      SetColumn("CtyAmountPaid", value)
    End Set
  End Property

  Public Property SchAmountPaid As Decimal
    Get
      Return GetDecimalColumn("SchAmountPaid", 0D)
    End Get
    Set(ByVal value As Decimal)
      SetColumn("SchAmountPaid", value)
    End Set
  End Property

  Public Property CtyDatePaid As Date
    Get
      ' The fallback is evaluated on each read, so an unset date reports the current time at that
      ' moment rather than a fixed value.
      Return GetDateTimeColumn("CtyDatePaid", DateTime.Now)
    End Get
    Set(ByVal value As Date)
      SetColumn("CtyDatePaid", value)
    End Set
  End Property

  Public Property SchDatePaid As Date
    Get
      Return GetDateTimeColumn("SchDatePaid", DateTime.Now)
    End Get
    Set(ByVal value As Date)
      SetColumn("SchDatePaid", value)
    End Set
  End Property

  Public Property CtyAssessment As Decimal
    Get
      Return GetDecimalColumn("CtyAssessment", 0D)
    End Get
    Set(ByVal value As Decimal)
      SetColumn("CtyAssessment", value)
    End Set
  End Property

  Public Property SchAssessment As Decimal
    Get
      Return GetDecimalColumn("SchAssessment", 0D)
    End Get
    Set(ByVal value As Decimal)
      SetColumn("SchAssessment", value)
    End Set
  End Property

  Public Property Descriptor As String
    Get
      Return GetStringColumn("Descriptor", "")
    End Get
    Set(ByVal value As String)
      SetColumn("Descriptor", value, 20)
    End Set
  End Property

  Public Property Coupon As String
    Get
      Return GetStringColumn("Coupon", "")
    End Get
    Set(ByVal value As String)
      SetColumn("Coupon", value, 1)
    End Set
  End Property

  ' Public read-only properties.
  Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
    Get
      ' Returns the shared list, so every instance sees the same metadata.
      Return _ColInfo
    End Get
  End Property

  Protected Overrides ReadOnly Property Builder As SqlBuilder
    Get
      ' Returns the shared builder, so a command built by one instance is reused by all.
      Return _Builder
    End Get
  End Property

  ' Constructors.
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
  ''' Calls GetRecord only after Construct has set up metadata and defaults; the lookup result is
  ''' discarded, so callers check Valid afterward.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection, ByVal _YearPaid As String, ByVal _ParcelNo As String)
    Conn = _Conn
    Construct()
    GetRecord(_YearPaid, _ParcelNo)
  End Sub

  Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction, ByVal _YearPaid As String,
                 ByVal _ParcelNo As String)
    Conn = _Conn
    Trans = _Trans
    Construct()
    GetRecord(_YearPaid, _ParcelNo)
  End Sub

  Public Sub New(ByVal _ConnectionString As String, ByVal _YearPaid As String, ByVal _ParcelNo As String)
    ConnectionString = _ConnectionString
    Construct()
    GetRecord(_YearPaid, _ParcelNo)
  End Sub

  ' Routine to be called by each constructor.
  Private Sub Construct()
    ' TableName must be set before the SqlBuilder below is created, because the builder is
    ' constructed from it.
    TableName = "TaxYears"
    Clear()

    ' The lock keeps two instances constructed at once from both filling the list or both creating
    ' _Builder.
    SyncLock _ColInfo
      PopulateColInfo()
      If _Builder Is Nothing Then _Builder = New SqlBuilder(TableName, ColInfo)
    End SyncLock
  End Sub

  ' Populate collection of column metadata for this table, if necessary.
  Protected Overrides Sub PopulateColInfo()
    ' The empty-list guard makes later calls do nothing; the sixth argument is True only for
    ' YearPaid and ParcelNo, the two primary key columns in CreateTable.
    If _ColInfo.Count = 0 Then
      _ColInfo.Add(New ColumnInfo("Coupon", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyAmountPaid", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyAssessment", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDatePaid", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPaid", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("Descriptor", "String", "varchar(20)", 20, "", False, False))
      _ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(10) not null", 10, "", True, False))
      _ColInfo.Add(New ColumnInfo("SchAmountPaid", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchAssessment", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDatePaid", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPaid", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("YearPaid", "String", "varchar(4) not null", 4, "", True, False))
    End If
  End Sub

  ' Clear fields, set defaults.
  Public Sub Clear()
    ' Any exception raised while applying defaults is discarded, so Clear still ends with Valid
    ' set to False.
    EmptyRow()

    Try
      SetColumnDefaults()

    Catch
    End Try

    Valid = False
  End Sub

  Public Sub SetColumnDefaults()
    YearPaid = ""
    ParcelNo = ""
    CtyPaid = ""
    SchPaid = ""
    CtyAmountPaid = 0
    SchAmountPaid = 0
    CtyDatePaid = DateTime.Now
    SchDatePaid = DateTime.Now
    CtyAssessment = 0
    SchAssessment = 0
    Descriptor = ""
    Coupon = ""

  End Sub

  ' Get a single record.
  Public Function GetRecord(ByVal _YearPaid As String, ByVal _ParcelNo As String) As Boolean
    ' When no row comes back, the current DataRow is left untouched and the result is whatever
    ' Valid already held.
    Dim dr = GetRow(_YearPaid, _ParcelNo)
    If dr IsNot Nothing Then DataRow = dr
    Return Valid
  End Function

  ' Get a specific requested row, all columns.
  Public Function GetRow(ByVal _YearPaid As String, ByVal _ParcelNo As String) As DataRow
    Return GetRow("*", _YearPaid, _ParcelNo)
  End Function

  ' Get a specific requested row, specified columns.
  Public Function GetRow(ByVal ColumnList As String, ByVal _YearPaid As String, ByVal _ParcelNo As String) As DataRow
    ' The column list is spliced into the text as given, while the two key values travel as
    ' parameters.
    Dim Cmd As New OleDbCommand("select " & ColumnList & " from `TaxYears` where YearPaid = @YearPaid and ParcelNo = @ParcelNo;")

    ' OleDb binds parameters by position, not by name, so they must be added in the same order as
    ' the placeholders: YearPaid first, then ParcelNo.
    Cmd.Parameters.AddWithValue("@YearPaid", _YearPaid)
    Cmd.Parameters.AddWithValue("@ParcelNo", _ParcelNo)

    Return BaseGetRow(Cmd)
  End Function

  Public Function GetRow(ByVal ColumnList As String(), ByVal _YearPaid As String, ByVal _ParcelNo As String) As DataRow
    Dim ColList As String = ""

    ' Joins names with a comma and space, for example {"CtyPaid", "SchPaid"} becomes "CtyPaid,
    ' SchPaid".
    For Each Col As String In ColumnList
      If ColList <> "" Then ColList &= ", "
      ColList &= Col
    Next
    Return GetRow(ColList, _YearPaid, _ParcelNo)
  End Function

  ' Get array of records from the table given a where clause
  Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxYears)
    Dim Recs As New List(Of TaxYears)
    Dim Cmd As OleDbCommand = Nothing
    Dim DA As OleDbDataAdapter = Nothing
    Dim DT As New DataTable

    Try
      Connect()
      ' WhereClause is appended verbatim after "where", and the command is bound to the current
      ' transaction, if any.
      Cmd = New OleDbCommand("select * from `TaxYears` where " & WhereClause & ";", Conn)
      Cmd.Transaction = Trans

      DA = New OleDbDataAdapter(Cmd)

      DA.Fill(DT)
      If DT.Rows.Count > 0 Then
        For Each dr As DataRow In DT.Rows
          Dim rec As TaxYears
          ' With no connection string, each record reuses this instance's connection and
          ' transaction; otherwise each record is given the connection string.
          If ConnectionString.Equals("") Then
            rec = New TaxYears(Conn, Trans)
          Else
            rec = New TaxYears(ConnectionString)
          End If
          ' Each record is marked valid directly, because its row came straight from the query.
          rec.SetDataTable(DT, dr)
          rec.Valid = True
          Recs.Add(rec)
        Next
      Else
        ' With zero rows the returned list is empty; if an exception occurs partway through, the
        ' list holds the records added before it.
        LastError = "No records found"
      End If
      DT.Dispose()

    Catch ex As OleDbException
      LastError = TranslateException(ex)
    Catch ex As Exception
      LastError = ex.Message
    Finally
      If Not DA Is Nothing Then DA.Dispose()
      If Not Cmd Is Nothing Then Cmd.Dispose()
      Disconnect()
    End Try

    Return Recs
  End Function

  ' Delete a specific row.
  Public Function Delete(ByVal _YearPaid As String, ByVal _ParcelNo As String) As Boolean
    Dim Cmd As New OleDbCommand("delete from `TaxYears` where YearPaid = @YearPaid and ParcelNo = @ParcelNo;")

    Cmd.Parameters.AddWithValue("@YearPaid", _YearPaid)
    Cmd.Parameters.AddWithValue("@ParcelNo", _ParcelNo)
    Return SqlCommandExec(Cmd)
  End Function

  ' Delete an existing record.
  Public Function Delete() As Boolean
    ' Deleting needs a loaded record, because the key is taken from the current YearPaid and
    ' ParcelNo.
    If Not Valid Then
      LastError = "A valid current record is needed to delete"
      Return False
    End If

    Dim Status As Boolean = Delete(YearPaid, ParcelNo)
    ' Clear runs whether or not the delete succeeded, so the instance is always invalid afterward.
    Clear()
    Return Status
  End Function

  ' Save a new record.
  Public Function Insert() As Boolean
    ' The insert command is built from the current data table the first time any instance inserts,
    ' then reused through the shared builder.
    Dim Cmd As OleDbCommand = Nothing

    Try
      Connect()

      ' Build the SQL command if we haven't yet.
      If Builder.InsertCommand Is Nothing Then Builder.BuildSql(dataTable)

      ' Instantiate command object.
      Cmd = New OleDbCommand(Builder.InsertCommand.ToString(), Conn)

      ' Assign parameters.
      Builder.SetInsertParameters(DataRow, Cmd)

      ' Assign transaction if necessary.
      Cmd.Transaction = Trans

      ' Execute the command.
      Cmd.ExecuteNonQuery()
      ' Marking the instance valid after a successful insert lets Delete() then remove the same
      ' row by its key.
      Valid = True
      Return True

    Catch ex As OleDbException
      LastError = TranslateException(ex)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If Cmd IsNot Nothing Then Cmd.Dispose()
      Disconnect()
    End Try
  End Function

  ' Create table, indices and keys.
  Public Overrides Function CreateTable() As Boolean
    Dim Cmd As OleDbCommand = Nothing

    Try
      Connect()

      ' Create table.
      Dim Sql As String = "create table `TaxYears` (" & "`YearPaid` varchar(4) not null, " &
                          "`ParcelNo` varchar(10) not null, " & "`CtyPaid` varchar(1), " & "`SchPaid` varchar(1), " &
                          "`CtyAmountPaid` currency, " & "`SchAmountPaid` currency, " & "`CtyDatePaid` datetime, " &
                          "`SchDatePaid` datetime, " & "`CtyAssessment` currency, " & "`SchAssessment` currency, " &
                          "`Descriptor` varchar(20), " & "`Coupon` varchar(1), " &
                          "primary key (`YearPaid`, `ParcelNo`) );"

      ' The table's primary key is the composite of YearPaid and ParcelNo, the same pair used by
      ' GetRow and Delete.
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      ' Disposing the command and setting it to Nothing after each step means the Finally block
      ' disposes only a command left behind by a failure.
      Cmd.Dispose()
      Cmd = Nothing

      ' Create index on ParcelNo.
      Sql = "create index `TaxYears_ParcelNo` on `TaxYears` (`ParcelNo`);"
      ' A separate index on ParcelNo lets lookups by parcel alone be served by an index.
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing

      ' Returns True only if both statements ran; if the index step fails, False is returned
      ' though the table was already created.
      Return True

    Catch ex As OleDbException
      LastError = TranslateException(ex)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If Cmd IsNot Nothing Then Cmd.Dispose()
      Disconnect()
    End Try
  End Function

  ' ToString for diagnostic purposes.
  Public Overrides Function ToString() As String
    ' Lists every column in the property declaration order, separated by commas, with dates and
    ' decimals formatted in the current culture.
    Dim s As New Text.StringBuilder

    s.Append(YearPaid & ", ")
    s.Append(ParcelNo & ", ")
    s.Append(CtyPaid & ", ")
    s.Append(SchPaid & ", ")
    s.Append(CtyAmountPaid & ", ")
    s.Append(SchAmountPaid & ", ")
    s.Append(CtyDatePaid.ToString & ", ")
    s.Append(SchDatePaid.ToString & ", ")
    s.Append(CtyAssessment & ", ")
    s.Append(SchAssessment & ", ")
    s.Append(Descriptor & ", ")
    s.Append(Coupon)

    Return s.ToString
  End Function

End Class
End Namespace
