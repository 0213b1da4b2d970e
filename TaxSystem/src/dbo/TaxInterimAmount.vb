' Maps one row of the TaxInterimAmount table, keyed by BillNo, onto typed properties, and offers
' lookup, multi-row query, insert, delete and table creation through OleDb. Property getters and
' setters read and write named columns of the current DataRow held by the DboTable base class.
' Indexed properties turn a zero-based index into a numbered column name. A shared column list and
' a shared SqlBuilder are filled once under a lock by Construct and reused by every instance, and
' Insert builds its SQL from that builder on first use. Each database method calls Connect before
' its work and Disconnect in a Finally block, and records failures in LastError rather than
' throwing.
Imports System.Data.OleDb

Namespace dbo
Public Class TaxInterimAmount
  Inherits DboTable
  ''' <summary>
  ''' Shared by all instances and created once in Construct; Insert asks it for the insert statement
  ''' and its parameters.
  ''' </summary>
  Private Shared _Builder As SqlBuilder
  ''' <summary>
  ''' Shared column descriptions, filled once by PopulateColInfo; the list is also the lock object
  ''' that guards filling it and creating _Builder.
  ''' </summary>
  Private Shared _ColInfo As New List(Of ColumnInfo)

#Region "Properties"
  Public Property BillNo() As Integer
    Get
      Return GetIntegerColumn("BillNo", 0)
    End Get
    Set(ByVal Value As Integer)
      SetColumn("BillNo", Value)
    End Set
  End Property

  Public Property EditDate() As Date
    Get
      ' Unlike the money columns, the second argument here is Date.Now rather than a constant, so
      ' it differs on each read.
      Return GetDateTimeColumn("EditDate", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("EditDate", Value)
    End Set
  End Property

  ''' <summary>
  ''' Default property: indexing an instance directly, as Amount(2), reaches CtyFace(2). The
  ''' zero-based index picks a one-based suffix, so 0 to 7 map to CtyFace1 to CtyFace8; for example,
  ''' CtyFace(2) reads column CtyFace3. Any other index leaves J empty, giving the bare name
  ''' CtyFace, which is not among the columns in PopulateColInfo.
  ''' </summary>
  Default Public Property CtyFace(ByVal I As Integer) As Decimal
    Get
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
        Case 4 : J = "5"
        Case 5 : J = "6"
        Case 6 : J = "7"
        Case 7 : J = "8"
      End Select
      Return GetDecimalColumn("CtyFace" & J, 0)
    End Get
    Set(value As Decimal)
      ' The setter repeats the getter's mapping, so an index always writes the same column it
      ' reads.
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
        Case 4 : J = "5"
        Case 5 : J = "6"
        Case 6 : J = "7"
        Case 7 : J = "8"
      End Select
      SetColumn("CtyFace" & J, value)
    End Set
  End Property

  ''' <summary>
  ''' Same zero-based to one-based mapping as CtyFace over eight columns: CtyDiscount(7) is column
  ''' CtyDiscount8.
  ''' </summary>
  Public Property CtyDiscount(ByVal I As Integer) As Decimal
    Get
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
        Case 4 : J = "5"
        Case 5 : J = "6"
        Case 6 : J = "7"
        Case 7 : J = "8"
      End Select
      Return GetDecimalColumn("CtyDiscount" & J, 0)
    End Get
    Set(value As Decimal)
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
        Case 4 : J = "5"
        Case 5 : J = "6"
        Case 6 : J = "7"
        Case 7 : J = "8"
      End Select
      SetColumn("CtyDiscount" & J, value)
    End Set
  End Property

  ''' <summary>
  ''' Eight columns, as with CtyFace; CtyPenalty(0) is column CtyPenalty1.
  ''' </summary>
  Public Property CtyPenalty(ByVal I As Integer) As Decimal
    Get
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
        Case 4 : J = "5"
        Case 5 : J = "6"
        Case 6 : J = "7"
        Case 7 : J = "8"
      End Select
      Return GetDecimalColumn("CtyPenalty" & J, 0)
    End Get
    Set(value As Decimal)
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
        Case 4 : J = "5"
        Case 5 : J = "6"
        Case 6 : J = "7"
        Case 7 : J = "8"
      End Select
      SetColumn("CtyPenalty" & J, value)
    End Set
  End Property

  ''' <summary>
  ''' Only four numbered columns exist for this group, so the usable index range is 0 to 3.
  ''' SchFace(3) is column SchFace4, while SchFace(4) falls through to the bare name SchFace.
  ''' </summary>
  Public Property SchFace(ByVal I As Integer) As Decimal
    Get
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
      End Select
      Return GetDecimalColumn("SchFace" & J, 0)
    End Get
    Set(value As Decimal)
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
      End Select
      SetColumn("SchFace" & J, value)
    End Set
  End Property

  ''' <summary>
  ''' Same four-column mapping as SchFace: 0 to 3 select SchDiscount1 to SchDiscount4.
  ''' </summary>
  Public Property SchDiscount(ByVal I As Integer) As Decimal
    Get
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
      End Select
      Return GetDecimalColumn("SchDiscount" & J, 0)
    End Get
    Set(value As Decimal)
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
      End Select
      SetColumn("SchDiscount" & J, value)
    End Set
  End Property

  ''' <summary>
  ''' Same four-column mapping: SchPenalty(1) is column SchPenalty2.
  ''' </summary>
  Public Property SchPenalty(ByVal I As Integer) As Decimal
    Get
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
      End Select
      Return GetDecimalColumn("SchPenalty" & J, 0)
    End Get
    Set(value As Decimal)
      Dim J As String = ""
      Select Case I
        Case 0 : J = "1"
        Case 1 : J = "2"
        Case 2 : J = "3"
        Case 3 : J = "4"
      End Select
      SetColumn("SchPenalty" & J, value)
    End Set
  End Property

  ''' <summary>
  ''' The Street, Fire and Fixed groups each have a single face, discount and penalty column, so
  ''' they are plain properties with no index.
  ''' </summary>
  Public Property StreetFace() As Decimal
    Get
      Return GetDecimalColumn("StreetFace", 0)
    End Get
    Set(value As Decimal)
      SetColumn("StreetFace", value)
    End Set
  End Property

  Public Property StreetDiscount() As Decimal
    Get
      Return GetDecimalColumn("StreetDiscount", 0)
    End Get
    Set(value As Decimal)
      SetColumn("StreetDiscount", value)
    End Set
  End Property

  Public Property StreetPenalty() As Decimal
    Get
      Return GetDecimalColumn("StreetPenalty", 0)
    End Get
    Set(value As Decimal)
      SetColumn("StreetPenalty", value)
    End Set
  End Property

  Public Property FireFace() As Decimal
    Get
      Return GetDecimalColumn("FireFace", 0)
    End Get
    Set(value As Decimal)
      SetColumn("FireFace", value)
    End Set
  End Property

  Public Property FireDiscount() As Decimal
    Get
      Return GetDecimalColumn("FireDiscount", 0)
    End Get
    Set(value As Decimal)
      SetColumn("FireDiscount", value)
    End Set
  End Property

  Public Property FirePenalty() As Decimal
    Get
      Return GetDecimalColumn("FirePenalty", 0)
    End Get
    Set(value As Decimal)
      SetColumn("FirePenalty", value)
    End Set
  End Property

  ''' <summary>
  ''' The 3 is part of the column name itself, not an index; no FixedFace1 or FixedFace2 column
  ''' appears in the column list.
  ''' </summary>
  Public Property FixedFace3() As Decimal
    Get
      Return GetDecimalColumn("FixedFace3", 0)
    End Get
    Set(value As Decimal)
      SetColumn("FixedFace3", value)
    End Set
  End Property

  Public Property FixedDiscount3() As Decimal
    Get
      Return GetDecimalColumn("FixedDiscount3", 0)
    End Get
    Set(value As Decimal)
      SetColumn("FixedDiscount3", value)
    End Set
  End Property

  Public Property FixedPenalty3() As Decimal
    Get
      Return GetDecimalColumn("FixedPenalty3", 0)
    End Get
    Set(value As Decimal)
      SetColumn("FixedPenalty3", value)
    End Set
  End Property

#End Region
#Region "Inherited Functions"
  ''' <summary>
  ''' Hands the base class the shared list rather than a per-instance copy, so all instances
  ''' describe the table the same way.
  ''' </summary>
  Public Overrides ReadOnly Property ColInfo() As List(Of ColumnInfo)
    Get
      Return _ColInfo
    End Get
  End Property

  ''' <summary>
  ''' Returns the shared builder; it stays Nothing until the first Construct call creates it.
  ''' </summary>
  Protected Overrides ReadOnly Property Builder() As SqlBuilder
    Get
      Return _Builder
    End Get
  End Property

#End Region
#Region "Constructors"
  ''' <summary>
  ''' Builds an empty record with default values and Valid False; no database work is done.
  ''' </summary>
  Public Sub New()
    Construct()
  End Sub

  Public Sub New(_Conn As OleDbConnection)
    Conn = _Conn
    Construct()
  End Sub

  ''' <summary>
  ''' With a transaction set, every command this instance runs enlists in it, and so do the
  ''' instances GetRecords creates when no connection string is set.
  ''' </summary>
  Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction)
    Conn = _Conn
    Trans = _Trans
    Construct()
  End Sub

  ''' <summary>
  ''' With a connection string, GetRecords gives each result the same string instead of sharing
  ''' Conn.
  ''' </summary>
  Public Sub New(_ConnectionString As String)
    ConnectionString = _ConnectionString
    Construct()
  End Sub

  ''' <summary>
  ''' The connection must be set before Construct and the lookup. A constructor cannot return a
  ''' result, so callers check Valid to learn whether the BillNo was found.
  ''' </summary>
  Public Sub New(_Conn As OleDbConnection, _BillNo As Integer)
    Conn = _Conn
    Construct()
    GetRecord(_BillNo)
  End Sub

  Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction, _BillNo As Integer)
    Conn = _Conn
    Trans = _Trans
    Construct()
    GetRecord(_BillNo)
  End Sub

  Public Sub New(_ConnectionString As String, _BillNo As Integer)
    ConnectionString = _ConnectionString
    Construct()
    GetRecord(_BillNo)
  End Sub

  ''' <summary>
  ''' The lock makes the first fill of the shared column list, and the one-time creation of the
  ''' shared builder, happen on one thread at a time. Later instances find both already set and skip
  ''' the work. On the very first instance, Clear runs before the column list is filled.
  ''' </summary>
  Private Sub Construct()
    TableName = "TaxInterimAmount"
    Clear()

    SyncLock _ColInfo
      PopulateColInfo()
      If _Builder Is Nothing Then _Builder = New SqlBuilder(TableName, ColInfo)
    End SyncLock
  End Sub

#End Region
  ''' <summary>
  ''' Adds the 47 column descriptions only when the list is empty, so the repeated calls from every
  ''' Construct leave it unchanged. Entries are in alphabetical order, not the order used by
  ''' CreateTable or ToString. BillNo is the only entry with True as its sixth argument, and it is
  ''' the primary key in CreateTable. The three Fixed columns are the only ones given "0" as their
  ''' fifth argument.
  ''' </summary>
  Protected Overrides Sub PopulateColInfo()
    If _ColInfo.Count = 0 Then
      _ColInfo.Add(New ColumnInfo("BillNo", "Integer", "long not null", 11, "", True, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount7", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyDiscount8", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace7", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyFace8", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty7", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CtyPenalty8", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("EditDate", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("FireDiscount", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FireFace", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FirePenalty", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedDiscount3", "Decimal", "currency", 15, "0", False, False))
      _ColInfo.Add(New ColumnInfo("FixedFace3", "Decimal", "currency", 15, "0", False, False))
      _ColInfo.Add(New ColumnInfo("FixedPenalty3", "Decimal", "currency", 15, "0", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("StreetDiscount", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("StreetFace", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("StreetPenalty", "Decimal", "currency", 15, "", False, False))
    End If
  End Sub

#Region "Public Methods"
  ''' <summary>
  ''' Resets the current row to defaults and marks it invalid. Any exception from SetColumnDefaults
  ''' is swallowed, so Clear always finishes by setting Valid to False and does not throw from
  ''' constructors or after Delete.
  ''' </summary>
  Public Sub Clear()
    EmptyRow()
    Try
      SetColumnDefaults()
    Catch
    End Try
    Valid = False
  End Sub

  ''' <summary>
  ''' Writes every one of the 47 columns through its property, so the indexed groups go through the
  ''' same name mapping as ordinary access. EditDate gets the current time and every other column
  ''' gets 0.
  ''' </summary>
  Public Sub SetColumnDefaults()
    BillNo = 0
    EditDate = Date.Now
    CtyFace(0) = 0
    CtyFace(1) = 0
    CtyFace(2) = 0
    CtyFace(3) = 0
    CtyFace(4) = 0
    CtyFace(5) = 0
    CtyFace(6) = 0
    CtyFace(7) = 0
    CtyDiscount(0) = 0
    CtyDiscount(1) = 0
    CtyDiscount(2) = 0
    CtyDiscount(3) = 0
    CtyDiscount(4) = 0
    CtyDiscount(5) = 0
    CtyDiscount(6) = 0
    CtyDiscount(7) = 0
    CtyPenalty(0) = 0
    CtyPenalty(1) = 0
    CtyPenalty(2) = 0
    CtyPenalty(3) = 0
    CtyPenalty(4) = 0
    CtyPenalty(5) = 0
    CtyPenalty(6) = 0
    CtyPenalty(7) = 0
    SchFace(0) = 0
    SchFace(1) = 0
    SchFace(2) = 0
    SchFace(3) = 0
    SchDiscount(0) = 0
    SchDiscount(1) = 0
    SchDiscount(2) = 0
    SchDiscount(3) = 0
    SchPenalty(0) = 0
    SchPenalty(1) = 0
    SchPenalty(2) = 0
    SchPenalty(3) = 0
    StreetFace = 0
    StreetDiscount = 0
    StreetPenalty = 0
    FireFace = 0
    FireDiscount = 0
    FirePenalty = 0
    FixedFace3 = 0
    FixedDiscount3 = 0
    FixedPenalty3 = 0
  End Sub

  ''' <summary>
  ''' When no row is found, the current DataRow is left unchanged, and GetRow has cleared Valid, so
  ''' False is returned.
  ''' </summary>
  Public Function GetRecord(_BillNo As Integer) As Boolean
    ' Uses the all-columns overload, so a row that is found carries every column for later
    ' property reads or Insert.
    Dim Row As DataRow = GetRow(_BillNo)

    If Not (Row Is Nothing) Then DataRow = Row

    ' The return value reports Valid as the lookup left it.
    Return Valid
  End Function

  Public Function GetRow(_BillNo As Integer) As DataRow
    Return GetRow("*", _BillNo)
  End Function

  ''' <summary>
  ''' ColumnList is placed into the SQL text as given, while the key goes in as a parameter. OleDb
  ''' binds parameters by position, so the one value fills the one placeholder.
  ''' </summary>
  Public Function GetRow(ColumnList As String, _BillNo As Integer) As DataRow
    Dim Cmd As New OleDbCommand("select " & ColumnList & " from `TaxInterimAmount` where BillNo = @BillNo;")
    Cmd.Parameters.AddWithValue("@BillNo", _BillNo)

    Return BaseGetRow(Cmd)
  End Function

  ''' <summary>
  ''' Joins the names with a comma and a space, so {"BillNo", "FireFace"} becomes "BillNo,
  ''' FireFace"; the string overload then runs the query.
  ''' </summary>
  Public Function GetRow(ColumnList As String(), _BillNo As Integer) As DataRow
    Dim nCols As String = ""

    For Each Col As String In ColumnList
      If Not (nCols = "") Then nCols &= ", "
      nCols &= Col
    Next

    Return GetRow(nCols, _BillNo)
  End Function

  ''' <summary>
  ''' WhereClause is appended to the SQL text as written, so it must be valid SQL for this table,
  ''' such as "BillNo &gt; 100". Every matching row becomes its own TaxInterimAmount marked Valid.
  ''' An empty result returns an empty list and sets LastError. A failure returns whatever objects
  ''' were added before it, with LastError describing the error.
  ''' </summary>
  Public Function GetRecords(WhereClause As String) As List(Of TaxInterimAmount)
    Dim Result As New List(Of TaxInterimAmount)

    Dim Cmd As OleDbCommand = Nothing
    Dim Adapter As OleDbDataAdapter = Nothing
    Dim Table As New DataTable

    Try
      Connect()

      Cmd = New OleDbCommand("select * from `TaxInterimAmount` where " & WhereClause & ";", Conn)
      Cmd.Transaction = Trans
      Adapter = New OleDbDataAdapter(Cmd)
      Adapter.Fill(Table)
      If Table.Rows.Count > 0 Then
        For Each Row As DataRow In Table.Rows
          Dim nRow As TaxInterimAmount
          ' Result objects reuse this instance's Conn and Trans when ConnectionString is empty;
          ' otherwise they get the same connection string.
          If ConnectionString.Equals("") Then
            nRow = New TaxInterimAmount(Conn, Trans)
          Else
            nRow = New TaxInterimAmount(ConnectionString)
          End If

          ' Each new object is pointed at its own row in the filled table. Valid is set by hand
          ' because no GetRecord call was made for it.
          nRow.SetDataTable(Table, Row)
          nRow.Valid = True
          Result.Add(nRow)
        Next
      Else
        LastError = "No records found"
      End If

      Table.Dispose()
    Catch ex As OleDbException
      LastError = TranslateException(ex)
    Catch ex As Exception
      LastError = ex.Message
    Finally
      ' The adapter and the command are both disposed here.
      If Not Adapter Is Nothing Then Adapter.Dispose()
      If Not Cmd Is Nothing Then Cmd.Dispose()
      ' Disconnect runs on every path, whether the query succeeded or failed.
      Disconnect()
    End Try

    Return Result
  End Function

  ''' <summary>
  ''' Deletes by key without touching the current row or Valid; the result is whatever
  ''' SqlCommandExec reports.
  ''' </summary>
  Public Function Delete(_BillNo As Integer) As Boolean
    Dim Cmd As New OleDbCommand("delete from `TaxInterimAmount` where BillNo = @BillNo;")
    Cmd.Parameters.AddWithValue("@BillNo", _BillNo)

    Return SqlCommandExec(Cmd)
  End Function

  ''' <summary>
  ''' Needs a loaded record. Assigning to the function name sets the return value. Clear then runs
  ''' whether the delete succeeded or not, so afterwards the instance always holds an empty, invalid
  ''' row.
  ''' </summary>
  Public Function Delete() As Boolean
    If Not Valid Then
      LastError = "A valid current record is needed to delete"
      Return False
    End If

    Delete = Delete(BillNo)
    Clear()
  End Function

  Public Function Insert() As Boolean
    Dim Cmd As OleDbCommand = Nothing

    Try
      Connect()

      ' The insert SQL is built once, from the dataTable of the first instance that inserts, and
      ' is then kept in the shared builder for every instance.
      If Builder.InsertCommand Is Nothing Then Builder.BuildSql(dataTable)

      Cmd = New OleDbCommand(Builder.InsertCommand.ToString, Conn)
      ' Values come from the current DataRow, so the properties set before Insert are what gets
      ' written.
      Builder.SetInsertParameters(DataRow, Cmd)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()

      ' Valid becomes True only after the statement runs without an exception. A failure returns
      ' False with LastError set, and the Finally block still disposes the command and
      ' disconnects.
      Valid = True
    Catch ex As OleDbException
      LastError = TranslateException(ex)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If Not Cmd Is Nothing Then Cmd.Dispose()
      Disconnect()
    End Try

    Return True
  End Function

  ''' <summary>
  ''' Creates the table with BillNo as primary key, then a separate index named BillNo. Each command
  ''' is disposed and set to Nothing as soon as it runs, so the Finally block disposes only a
  ''' command that failed. If the index step fails, the table stays in place unless the work runs
  ''' under Trans and that transaction is rolled back.
  ''' </summary>
  Public Overrides Function CreateTable() As Boolean
    Dim Cmd As OleDbCommand = Nothing

    Try
      Connect()

      ' Column types match the third argument of each ColumnInfo entry: long not null for BillNo,
      ' datetime for EditDate, and currency for the rest.
      Dim Sql As String = "create table `TaxInterimAmount` (`BillNo` long not null, `EditDate` datetime, `CtyFace1` currency, `CtyFace2` currency, `CtyFace3` currency, `CtyFace4` currency, `CtyFace5` currency, `CtyFace6` currency, `CtyFace7` currency, `CtyFace8` currency, `CtyDiscount1` currency, `CtyDiscount2` currency, `CtyDiscount3` currency, `CtyDiscount4` currency, `CtyDiscount5` currency, `CtyDiscount6` currency, `CtyDiscount7` currency, `CtyDiscount8` currency, `CtyPenalty1` currency, `CtyPenalty2` currency, `CtyPenalty3` currency, `CtyPenalty4` currency, `CtyPenalty5` currency, `CtyPenalty6` currency, `CtyPenalty7` currency, `CtyPenalty8` currency, `SchFace1` currency, `SchFace2` currency, `SchFace3` currency, `SchFace4` currency, `SchDiscount1` currency, `SchDiscount2` currency, `SchDiscount3` currency, `SchDiscount4` currency, `SchPenalty1` currency, `SchPenalty2` currency, `SchPenalty3` currency, `SchPenalty4` currency, `StreetFace` currency, `StreetDiscount` currency, `StreetPenalty` currency, `FireFace` currency, `FireDiscount` currency, `FirePenalty` currency, `FixedFace3` currency, `FixedDiscount3` currency, `FixedPenalty3` currency, primary key (`BillNo`) );"
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing

      Sql = "create index `BillNo` on `TaxInterimAmount` (`BillNo`);"
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing

      Return True
    Catch ex As OleDbException
      LastError = TranslateException(ex)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If Not Cmd Is Nothing Then Cmd.Dispose()
      Disconnect()
    End Try
  End Function

  ''' <summary>
  ''' Lists the 47 values separated by a comma and a space, in property order rather than
  ''' column-list order. Each value is converted with the current culture, so dates and decimals
  ''' vary by locale. A record just reset by SetColumnDefaults gives 0 for BillNo, then the current
  ''' time, then 45 zeros.
  ''' </summary>
  Public Overrides Function ToString() As String
    Dim sb As New Text.StringBuilder

    sb.Append(BillNo & ", ")
    sb.Append(EditDate.ToString & ", ")
    sb.Append(CtyFace(0) & ", ")
    sb.Append(CtyFace(1) & ", ")
    sb.Append(CtyFace(2) & ", ")
    sb.Append(CtyFace(3) & ", ")
    sb.Append(CtyFace(4) & ", ")
    sb.Append(CtyFace(5) & ", ")
    sb.Append(CtyFace(6) & ", ")
    sb.Append(CtyFace(7) & ", ")
    sb.Append(CtyDiscount(0) & ", ")
    sb.Append(CtyDiscount(1) & ", ")
    sb.Append(CtyDiscount(2) & ", ")
    sb.Append(CtyDiscount(3) & ", ")
    sb.Append(CtyDiscount(4) & ", ")
    sb.Append(CtyDiscount(5) & ", ")
    sb.Append(CtyDiscount(6) & ", ")
    sb.Append(CtyDiscount(7) & ", ")
    sb.Append(CtyPenalty(0) & ", ")
    sb.Append(CtyPenalty(1) & ", ")
    sb.Append(CtyPenalty(2) & ", ")
    sb.Append(CtyPenalty(3) & ", ")
    sb.Append(CtyPenalty(4) & ", ")
    sb.Append(CtyPenalty(5) & ", ")
    sb.Append(CtyPenalty(6) & ", ")
    sb.Append(CtyPenalty(7) & ", ")
    sb.Append(SchFace(0) & ", ")
    sb.Append(SchFace(1) & ", ")
    sb.Append(SchFace(2) & ", ")
    sb.Append(SchFace(3) & ", ")
    sb.Append(SchDiscount(0) & ", ")
    sb.Append(SchDiscount(1) & ", ")
    sb.Append(SchDiscount(2) & ", ")
    sb.Append(SchDiscount(3) & ", ")
    sb.Append(SchPenalty(0) & ", ")
    sb.Append(SchPenalty(1) & ", ")
    sb.Append(SchPenalty(2) & ", ")
    sb.Append(SchPenalty(3) & ", ")
    sb.Append(StreetFace & ", ")
    sb.Append(StreetDiscount & ", ")
    sb.Append(StreetPenalty & ", ")
    sb.Append(FireFace & ", ")
    sb.Append(FireDiscount & ", ")
    sb.Append(FirePenalty & ", ")
    sb.Append(FixedFace3 & ", ")
    sb.Append(FixedDiscount3 & ", ")
    sb.Append(FixedPenalty3)

    Return sb.ToString
  End Function

#End Region

End Class
End Namespace
