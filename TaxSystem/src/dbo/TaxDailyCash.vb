' Maps one row of the TaxDailyCash table onto a DboTable subclass: each property reads or writes a
' named column through the base class's Get*Column and SetColumn helpers. City, school and fixed
' amounts are stored as numbered columns, and indexed properties turn a zero-based index into the
' column suffix. All instances share a single column list and a single SqlBuilder, which the first
' constructor to run fills under a lock. The rest of the class loads rows by Id or by a where
' clause, inserts and reads back the identity, deletes, creates the table with its indexes and
' formats a row as text; each database method pairs Connect with Disconnect in a Finally block.
Imports System.Data.OleDb
Imports System.Text

Namespace dbo
''' <summary>
''' Each constructor sets the connection details first and then calls Construct, which clears the
''' row and makes sure the shared column list and builder exist; the Id constructors then load a
''' row.
''' </summary>
Public Class TaxDailyCash
  Inherits DboTable

#Region "Class Data"
  ''' <summary>
  ''' Shared by every instance: it is built once in Construct from the shared column list, and
  ''' Insert later gives it its SQL from the first instance's data table.
  ''' </summary>
  Private Shared _Builder As SqlBuilder
  ''' <summary>
  ''' Shared by every instance and filled only once, by PopulateColInfo; it is also the lock object
  ''' Construct uses while filling it.
  ''' </summary>
  Private Shared _ColInfo As New List(Of ColumnInfo)
#End Region

#Region "Properties"
  ''' <summary>
  ''' Identity column: Insert overwrites it with the value the database generated, and Delete() uses
  ''' it to pick the row to remove.
  ''' </summary>
  Public Property Id As Integer
    Get
      Return GetIntegerColumn("Id", 0)
    End Get
    Set(value As Integer)
      SetColumn("Id", value)
    End Set
  End Property

  ''' <summary>
  ''' The limit of 10 passed to SetColumn matches the varchar(10) size declared for ParcelNo in the
  ''' column list and in CreateTable.
  ''' </summary>
  Public Property ParcelNo As String
    Get
      Return GetStringColumn("ParcelNo", "")
    End Get
    Set(value As String)
      SetColumn("ParcelNo", value, 10)
    End Set
  End Property

  ''' <summary>
  ''' As the Default property, obj(i) means obj.CtyFace(i). Index 0 to 7 maps to column suffix 1 to
  ''' 8; for example, CtyFace(3) reads CtyFace4. Any other index leaves Idx empty, so the name asked
  ''' for is plain "CtyFace", which has no entry in the column list.
  ''' </summary>
  Default Public Property CtyFace(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
        Case 6 : Idx = "7"
        Case 7 : Idx = "8"
      End Select
      Return GetDecimalColumn("CtyFace" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
        Case 6 : Idx = "7"
        Case 7 : Idx = "8"
      End Select
      SetColumn("CtyFace" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' Uses the same 0-to-7 to suffix 1-to-8 mapping as CtyFace, so CtyDiscount(0) is column
  ''' CtyDiscount1.
  ''' </summary>
  Public Property CtyDiscount(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
        Case 6 : Idx = "7"
        Case 7 : Idx = "8"
      End Select
      Return GetDecimalColumn("CtyDiscount" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
        Case 6 : Idx = "7"
        Case 7 : Idx = "8"
      End Select
      SetColumn("CtyDiscount" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' Uses the same 0-to-7 to suffix 1-to-8 mapping as CtyFace; CtyPenalty(7) is column CtyPenalty8.
  ''' </summary>
  Public Property CtyPenalty(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
        Case 6 : Idx = "7"
        Case 7 : Idx = "8"
      End Select
      Return GetDecimalColumn("CtyPenalty" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
        Case 6 : Idx = "7"
        Case 7 : Idx = "8"
      End Select
      SetColumn("CtyPenalty" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' School amounts have six columns, so only index 0 to 5 maps to a suffix (1 to 6); SchFace(6)
  ''' would ask for plain "SchFace".
  ''' </summary>
  Public Property SchFace(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
      End Select
      Return GetDecimalColumn("SchFace" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
      End Select
      SetColumn("SchFace" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' Same 0-to-5 mapping as SchFace; SchDiscount(2) is column SchDiscount3.
  ''' </summary>
  Public Property SchDiscount(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
      End Select
      Return GetDecimalColumn("SchDiscount" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
      End Select
      SetColumn("SchDiscount" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' Same 0-to-5 mapping as SchFace; SchPenalty(5) is column SchPenalty6.
  ''' </summary>
  Public Property SchPenalty(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
      End Select
      Return GetDecimalColumn("SchPenalty" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
        Case 3 : Idx = "4"
        Case 4 : Idx = "5"
        Case 5 : Idx = "6"
      End Select
      SetColumn("SchPenalty" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' Fixed amounts have three columns: index 0 to 2 maps to suffix 1 to 3, so FixedFace(2) is
  ''' column FixedFace3.
  ''' </summary>
  Public Property FixedFace(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
      End Select
      Return GetDecimalColumn("FixedFace" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
      End Select
      SetColumn("FixedFace" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' Same 0-to-2 mapping as FixedFace.
  ''' </summary>
  Public Property FixedDiscount(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
      End Select
      Return GetDecimalColumn("FixedDiscount" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
      End Select
      SetColumn("FixedDiscount" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' Same 0-to-2 mapping as FixedFace.
  ''' </summary>
  Public Property FixedPenalty(I As Integer) As Decimal
    Get
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
      End Select
      Return GetDecimalColumn("FixedPenalty" & Idx, 0D)
    End Get
    Set(value As Decimal)
      Dim Idx As String = ""
      Select Case I
        Case 0 : Idx = "1"
        Case 1 : Idx = "2"
        Case 2 : Idx = "3"
      End Select
      SetColumn("FixedPenalty" & Idx, value)
    End Set
  End Property

  ''' <summary>
  ''' The fallback for the getter is DateTime.Now, so reading a column with no stored value gives
  ''' the time of the read, and two reads can differ.
  ''' </summary>
  Public Property DatePaid As DateTime
    Get
      Return GetDateTimeColumn("DatePaid", DateTime.Now)
    End Get
    Set(value As DateTime)
      SetColumn("DatePaid", value)
    End Set
  End Property

  Public Property CheckNo As String
    Get
      Return GetStringColumn("CheckNo", "")
    End Get
    Set(value As String)
      SetColumn("CheckNo", value, 10)
    End Set
  End Property

  ''' <summary>
  ''' One-character column, matching varchar(1) in the schema; SetColumn is given the limit 1.
  ''' </summary>
  Public Property Credit As String
    Get
      Return GetStringColumn("Credit", "")
    End Get
    Set(value As String)
      SetColumn("Credit", value, 1)
    End Set
  End Property

  Public Property BatchNo As String
    Get
      Return GetStringColumn("BatchNo", "")
    End Get
    Set(value As String)
      SetColumn("BatchNo", value, 10)
    End Set
  End Property

  Public Property BillNo As String
    Get
      Return GetStringColumn("BillNo", "")
    End Get
    Set(value As String)
      SetColumn("BillNo", value, 10)
    End Set
  End Property

  ''' <summary>
  ''' The per-capita amounts are single columns with no index, unlike the numbered city, school and
  ''' fixed groups.
  ''' </summary>
  Public Property TwpPerCapFace As Decimal
    Get
      Return GetDecimalColumn("TwpPerCapFace", 0D)
    End Get
    Set(value As Decimal)
      SetColumn("TwpPerCapFace", value)
    End Set
  End Property

  Public Property TwpPerCapDiscount As Decimal
    Get
      Return GetDecimalColumn("TwpPerCapDiscount", 0D)
    End Get
    Set(value As Decimal)
      SetColumn("TwpPerCapDiscount", value)
    End Set
  End Property

  Public Property TwpPerCapPenalty As Decimal
    Get
      Return GetDecimalColumn("TwpPerCapPenalty", 0D)
    End Get
    Set(value As Decimal)
      SetColumn("TwpPerCapPenalty", value)
    End Set
  End Property

  Public Property SchPerCapFace As Decimal
    Get
      Return GetDecimalColumn("SchPerCapFace", 0D)
    End Get
    Set(value As Decimal)
      SetColumn("SchPerCapFace", value)
    End Set
  End Property

  Public Property SchPerCapDiscount As Decimal
    Get
      Return GetDecimalColumn("SchPerCapDiscount", 0D)
    End Get
    Set(value As Decimal)
      SetColumn("SchPerCapDiscount", value)
    End Set
  End Property

  Public Property SchPerCapPenalty As Decimal
    Get
      Return GetDecimalColumn("SchPerCapPenalty", 0D)
    End Get
    Set(value As Decimal)
      SetColumn("SchPerCapPenalty", value)
    End Set
  End Property

  ''' <summary>
  ''' One-character column, like Credit and SchPartial.
  ''' </summary>
  Public Property InstallmentCode As String
    Get
      Return GetStringColumn("InstallmentCode", "")
    End Get
    Set(value As String)
      SetColumn("InstallmentCode", value, 1)
    End Set
  End Property

  Public Property InstallmentNo As Integer
    Get
      Return GetIntegerColumn("InstallmentNo", 0)
    End Get
    Set(value As Integer)
      SetColumn("InstallmentNo", value)
    End Set
  End Property

  Public Property SchPartial As String
    Get
      Return GetStringColumn("SchPartial", "")
    End Get
    Set(value As String)
      SetColumn("SchPartial", value, 1)
    End Set
  End Property

  ''' <summary>
  ''' Like DatePaid, the getter falls back to the current time when the column has no stored value.
  ''' </summary>
  Public Property DatePosted As DateTime
    Get
      Return GetDateTimeColumn("DatePosted", DateTime.Now)
    End Get
    Set(value As DateTime)
      SetColumn("DatePosted", value)
    End Set
  End Property

#End Region

#Region "Overrides"
  ''' <summary>
  ''' Returns the shared list, so every instance reports the same column definitions.
  ''' </summary>
  Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
    Get
      Return _ColInfo
    End Get
  End Property

  ''' <summary>
  ''' Returns the shared builder that Construct created, the same object for all instances.
  ''' </summary>
  Protected Overrides ReadOnly Property Builder As SqlBuilder
    Get
      Return _Builder
    End Get
  End Property
#End Region

#Region "Constructors"
  ''' <summary>
  ''' Leaves the connection details unset; the base class must be given them before any database
  ''' call.
  ''' </summary>
  Public Sub New()
    Construct()
  End Sub

  ''' <summary>
  ''' The connection is stored before Construct so that any later Connect call uses it.
  ''' </summary>
  Public Sub New(_Conn As OleDbConnection)
    Conn = _Conn
    Construct()
  End Sub

  ''' <summary>
  ''' The transaction is copied to every command this class creates, so all statements run inside
  ''' it.
  ''' </summary>
  Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction)
    Conn = _Conn
    Trans = _Trans
    Construct()
  End Sub

  ''' <summary>
  ''' With a connection string instead of a connection, GetRecords gives each row object the same
  ''' string rather than the shared connection.
  ''' </summary>
  Public Sub New(_ConnectionString As String)
    ConnectionString = _ConnectionString
    Construct()
  End Sub

  ''' <summary>
  ''' Construct must run before GetRecord because it sets TableName and clears the row. If no row
  ''' matches, the object stays cleared, and the caller finds out only by checking Valid.
  ''' </summary>
  Public Sub New(_Conn As OleDbConnection, _Id As Integer)
    Conn = _Conn
    Construct()
    GetRecord(_Id)
  End Sub

  Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction, _Id As Integer)
    Conn = _Conn
    Trans = _Trans
    Construct()
    GetRecord(_Id)
  End Sub

  Public Sub New(_ConnectionString As String, _Id As Integer)
    ConnectionString = _ConnectionString
    Construct()
    GetRecord(_Id)
  End Sub

  ''' <summary>
  ''' TableName is set before Clear and before the builder is created, because the builder is given
  ''' TableName.
  ''' </summary>
  Private Sub Construct()
    TableName = "TaxDailyCash"
    Clear()
    ' The lock keeps two threads constructing at once from both seeing an empty list and adding
    ' the columns twice, or from both creating a builder.
    SyncLock _ColInfo
      PopulateColInfo()
      ' Only the first construction creates the builder; later instances, whatever table name they
      ' set, reuse it.
      If _Builder Is Nothing Then
        _Builder = New SqlBuilder(TableName, ColInfo)
      End If
    End SyncLock
  End Sub

  ''' <summary>
  ''' Runs the additions only while the list is empty, so repeated calls from Construct are
  ''' harmless. Entries are in alphabetical order by column name, not in the order the properties or
  ''' CreateTable use; Id is the only entry with both trailing flags set to True.
  ''' </summary>
  Protected Overrides Sub PopulateColInfo()
    If _ColInfo.Count = 0 Then
      _ColInfo.Add(New ColumnInfo("BatchNo", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("BillNo", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("CheckNo", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("Credit", "String", "varchar(1)", 1, "", False, False))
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
      _ColInfo.Add(New ColumnInfo("DatePaid", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePosted", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedDiscount1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedDiscount2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedDiscount3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedFace1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedFace2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedFace3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedPenalty1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedPenalty2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedPenalty3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("Id", "Integer", "long not null identity", 11, "", True, True))
      _ColInfo.Add(New ColumnInfo("InstallmentCode", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("InstallmentNo", "Integer", "long", 11, "", False, False))
      _ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchDiscount6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchFace6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPartial", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPenalty6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPerCapDiscount", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPerCapFace", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPerCapPenalty", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("TwpPerCapDiscount", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("TwpPerCapFace", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("TwpPerCapPenalty", "Decimal", "currency", 15, "", False, False))
    End If
  End Sub
#End Region

#Region "New Row"
  ''' <summary>
  ''' Resets the row to defaults and marks it not valid, so Delete() and other callers that check
  ''' Valid treat the object as having no current record.
  ''' </summary>
  Public Sub Clear()
    EmptyRow()
    ' Any exception while the defaults are assigned is swallowed, so Clear never throws; the
    ' columns set before the failure keep their defaults.
    Try
      SetColumnDefaults()
    Catch
    End Try
    Valid = False
  End Sub

  ''' <summary>
  ''' Writes a value to each column through its property, so the indexed groups use the same index
  ''' ranges as their getters: 0 to 7 for city, 0 to 5 for school, 0 to 2 for fixed.
  ''' </summary>
  Public Sub SetColumnDefaults()
    Id = 0
    ParcelNo = ""
    CtyFace(0) = 0.0
    CtyFace(1) = 0.0
    CtyFace(2) = 0.0
    CtyFace(3) = 0.0
    CtyFace(4) = 0.0
    CtyFace(5) = 0.0
    CtyFace(6) = 0.0
    CtyFace(7) = 0.0
    CtyDiscount(0) = 0.0
    CtyDiscount(1) = 0.0
    CtyDiscount(2) = 0.0
    CtyDiscount(3) = 0.0
    CtyDiscount(4) = 0.0
    CtyDiscount(5) = 0.0
    CtyDiscount(6) = 0.0
    CtyDiscount(7) = 0.0
    CtyPenalty(0) = 0.0
    CtyPenalty(1) = 0.0
    CtyPenalty(2) = 0.0
    CtyPenalty(3) = 0.0
    CtyPenalty(4) = 0.0
    CtyPenalty(5) = 0.0
    CtyPenalty(6) = 0.0
    CtyPenalty(7) = 0.0
    SchFace(0) = 0.0
    SchFace(1) = 0.0
    SchFace(2) = 0.0
    SchFace(3) = 0.0
    SchFace(4) = 0.0
    SchFace(5) = 0.0
    SchDiscount(0) = 0.0
    SchDiscount(1) = 0.0
    SchDiscount(2) = 0.0
    SchDiscount(3) = 0.0
    SchDiscount(4) = 0.0
    SchDiscount(5) = 0.0
    SchPenalty(0) = 0.0
    SchPenalty(1) = 0.0
    SchPenalty(2) = 0.0
    SchPenalty(3) = 0.0
    SchPenalty(4) = 0.0
    SchPenalty(5) = 0.0
    FixedFace(0) = 0.0
    FixedDiscount(0) = 0.0
    FixedPenalty(0) = 0.0
    FixedFace(1) = 0.0
    FixedDiscount(1) = 0.0
    FixedPenalty(1) = 0.0
    FixedFace(2) = 0.0
    FixedDiscount(2) = 0.0
    FixedPenalty(2) = 0.0
    ' Both dates default to the current time, not to an empty value.
    DatePaid = DateTime.Now
    CheckNo = ""
    Credit = ""
    BatchNo = ""
    BillNo = ""
    TwpPerCapFace = 0.0
    TwpPerCapDiscount = 0.0
    TwpPerCapPenalty = 0.0
    SchPerCapFace = 0.0
    SchPerCapDiscount = 0.0
    SchPerCapPenalty = 0.0
    InstallmentCode = ""
    InstallmentNo = 0
    SchPartial = ""
    DatePosted = DateTime.Now
  End Sub
#End Region

#Region "Get Records"
  ''' <summary>
  ''' If no row comes back, the current row is left as it was, and GetRow has cleared Valid, so
  ''' the result is False.
  ''' </summary>
  Public Function GetRecord(_Id As Integer) As Boolean
    ' GetRow returns Nothing when no row matches; the current DataRow is replaced only when a row
    ' was found.
    Dim dRow As DataRow = GetRow(_Id)
    If dRow IsNot Nothing Then
      DataRow = dRow
    End If
    Return Valid
  End Function

  ''' <summary>
  ''' Selects every column.
  ''' </summary>
  Public Function GetRow(_Id As Integer) As DataRow
    Return GetRow("*", _Id)
  End Function

  ''' <summary>
  ''' Runs a single-row select through BaseGetRow; the caller chooses the columns, and the Id is
  ''' passed as a parameter.
  ''' </summary>
  Public Function GetRow(ColumnList As String, _Id As Integer) As DataRow
    Dim Cmd As OleDbCommand
    ' ColumnList is placed into the SQL text as given, so it must already be a valid column list
    ' such as "*" or "Id, ParcelNo".
    Cmd = New OleDbCommand("select " & ColumnList & " from `TaxDailyCash` where Id = @Id;")
    ' OleDb binds parameters by position, not by name, so this single value fills the one
    ' placeholder in the where clause.
    Cmd.Parameters.AddWithValue("@Id", _Id)
    Return BaseGetRow(Cmd)
  End Function

  ''' <summary>
  ''' Joins the names with ", " and passes them to the string overload.
  ''' </summary>
  Public Function GetRow(ColumnList As String(), _Id As Integer) As DataRow
    Dim S As String = ""
    ' For {"Id", "ParcelNo"} this builds "Id, ParcelNo". The comma test looks at S rather than the
    ' loop position, so an empty first name adds no leading comma.
    For Each SS As String In ColumnList
      If S <> "" Then  ' do not put a comma before the first name in the list
        S &= ", "
      End If
      S &= SS
    Next
    Return GetRow(S, _Id)
  End Function

  ''' <summary>
  ''' Returns a new object for each matching row, and never returns Nothing. When nothing matches or
  ''' the query fails, the list is empty and LastError says why; this object's own row is left as it
  ''' was.
  ''' </summary>
  Public Function GetRecords(WhereClause As String) As List(Of TaxDailyCash)
    Dim RetList As New List(Of TaxDailyCash)
    Dim Cmd As OleDbCommand = Nothing
    Dim Adapter As OleDbDataAdapter = Nothing
    Dim dt As New DataTable
    Try
      Connect()
      ' WhereClause is placed into the SQL text after "where" as given, with no parameters, so it
      ' must be a complete condition such as "BatchNo = '12'".
      Cmd = New OleDbCommand("select * from `TaxDailyCash` where " & WhereClause & ";", Conn)
      Cmd.Transaction = Trans
      Adapter = New OleDbDataAdapter(Cmd)
      Adapter.Fill(dt)
      ' An empty result is not an exception; it only sets LastError and returns the empty list.
      If dt.Rows.Count > 0 Then
        For Each dRow As DataRow In dt.Rows
          Dim NewTaxDailyCash As TaxDailyCash
          ' An empty ConnectionString means this object was built from a connection, so each new
          ' object shares that connection and transaction; otherwise each one gets the connection
          ' string.
          If ConnectionString.Equals("") Then
            NewTaxDailyCash = New TaxDailyCash(Conn, Trans)
          Else
            NewTaxDailyCash = New TaxDailyCash(ConnectionString)
          End If
          ' Each new object is pointed at its own row of the same filled table; Valid is set by
          ' hand because none of them went through GetRecord.
          NewTaxDailyCash.SetDataTable(dt, dRow)
          NewTaxDailyCash.Valid = True
          RetList.Add(NewTaxDailyCash)
        Next
      Else
        ' LastError is set only on this object, not on the objects returned.
        LastError = "No records found"
      End If
      ' Runs only on success; on an exception the table is left for garbage collection.
      dt.Dispose()
    Catch ex As OleDbException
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
      ' Runs on success and on error, balancing the Connect above.
      Disconnect()
    End Try
    Return RetList
  End Function
#End Region

#Region "Delete"
  ''' <summary>
  ''' The result is whatever SqlCommandExec reports; deleting an Id that does not exist is not
  ''' treated specially here.
  ''' </summary>
  Public Function Delete(_Id As Integer) As Boolean
    Dim Cmd As OleDbCommand = New OleDbCommand("delete from `TaxDailyCash` where Id = @Id;")
    Cmd.Parameters.AddWithValue("@Id", _Id)
    ' The command has no connection set here; SqlCommandExec is given it as built.
    Return SqlCommandExec(Cmd)
  End Function

  ''' <summary>
  ''' Deletes the row that is currently loaded, which must be Valid, for example after GetRecord or
  ''' Insert.
  ''' </summary>
  Public Function Delete() As Boolean
    If Not Valid Then
      LastError = "A valid current record is needed to delete"
      Return False
    Else
      ' The Id is read before Clear, because Clear resets it to 0.
      Dim RetVal As Boolean = Delete(Id)
      ' The object is cleared even if the delete failed, so the loaded row is gone either way and
      ' only the return value and LastError tell the two cases apart.
      Clear()
      Return RetVal
    End If
  End Function
#End Region

#Region "Insert"
  ''' <summary>
  ''' Inserts the current row, then reads back the generated Id into this object and marks it Valid.
  ''' Returns False with LastError set on any exception; the Finally block still disposes and
  ''' disconnects.
  ''' </summary>
  Public Function Insert() As Boolean
    Dim Cmd As OleDbCommand = Nothing
    Try
      Connect()
      ' Because the builder is shared, the insert SQL is built from the first inserting instance's
      ' data table and reused by all later inserts.
      If Builder.InsertCommand Is Nothing Then
        Builder.BuildSql(dataTable)
      End If
      Cmd = New OleDbCommand(Builder.InsertCommand.ToString, Conn)
      ' Parameters are filled from this object's current DataRow, so the properties must be set
      ' before Insert is called.
      Builder.SetInsertParameters(DataRow, Cmd)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = New OleDbCommand("", Conn)
      Cmd.Transaction = Trans
      Cmd.Dispose()
      ' @@Identity gives the last identity generated on this connection, so this command must run
      ' on the same connection and transaction as the insert before Disconnect runs.
      Cmd = New OleDbCommand("select @@Identity;", Conn)
      Cmd.Transaction = Trans
      ' CInt throws if the scalar is Nothing or DBNull; the catch below then returns False even
      ' though the insert has already run.
      Id = CInt(Cmd.ExecuteScalar)
      ' The row is marked Valid only after the Id has been read back, so Delete() can then remove
      ' the record just inserted.
      Valid = True
    Catch ex As OleDbException
      ' The Return inside Catch still runs the Finally block first, so the connection is always
      ' released.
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
    Return True
  End Function
#End Region

#Region "Create Table"
  ''' <summary>
  ''' Creates the table and then three indexes, each step in its own command. If any step throws, it
  ''' returns False with LastError set; steps that already ran are not undone here, only by rolling
  ''' back Trans if one was given.
  ''' </summary>
  Public Overrides Function CreateTable() As Boolean
    Dim Cmd As OleDbCommand = Nothing
    Try
      Connect()
      ' The column names and types here must match the entries in PopulateColInfo, since the
      ' properties and the shared builder go by those names. Columns follow the property order
      ' rather than the alphabetical order of the column list.
      Dim Sql As String = "create table `TaxDailyCash` (`Id` long not null identity, `ParcelNo` varchar(10), `CtyFace1` currency, `CtyFace2` currency, `CtyFace3` currency, `CtyFace4` currency, `CtyFace5` currency, `CtyFace6` currency, `CtyFace7` currency, `CtyFace8` currency, `CtyDiscount1` currency, `CtyDiscount2` currency, `CtyDiscount3` currency, `CtyDiscount4` currency, `CtyDiscount5` currency, `CtyDiscount6` currency, `CtyDiscount7` currency, `CtyDiscount8` currency, `CtyPenalty1` currency, `CtyPenalty2` currency, `CtyPenalty3` currency, `CtyPenalty4` currency, `CtyPenalty5` currency, `CtyPenalty6` currency, `CtyPenalty7` currency, `CtyPenalty8` currency, `SchFace1` currency, `SchFace2` currency, `SchFace3` currency, `SchFace4` currency, `SchFace5` currency, `SchFace6` currency, `SchDiscount1` currency, `SchDiscount2` currency, `SchDiscount3` currency, `SchDiscount4` currency, `SchDiscount5` currency, `SchDiscount6` currency, `SchPenalty1` currency, `SchPenalty2` currency, `SchPenalty3` currency, `SchPenalty4` currency, `SchPenalty5` currency, `SchPenalty6` currency, `FixedFace1` currency, `FixedDiscount1` currency, `FixedPenalty1` currency, `FixedFace2` currency, `FixedDiscount2` currency, `FixedPenalty2` currency, `FixedFace3` currency, `FixedDiscount3` currency, `FixedPenalty3` currency, `DatePaid` datetime, `CheckNo` varchar(10), `Credit` varchar(1), `BatchNo` varchar(10), `BillNo` varchar(10), `TwpPerCapFace` currency, `TwpPerCapDiscount` currency, `TwpPerCapPenalty` currency, `SchPerCapFace` currency, `SchPerCapDiscount` currency, `SchPerCapPenalty` currency, `InstallmentCode` varchar(1), `InstallmentNo` long, `SchPartial` varchar(1), `DatePosted` datetime, primary key (`Id`) );"
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      ' Indexes go on BatchNo, on ParcelNo with DatePaid, and on ParcelNo alone; each must be
      ' created after the table exists.
      Sql = "create index `TaxDailyCash_Batch` on `TaxDailyCash` (`BatchNo`);"
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      Sql = "create index `TaxDailyCash_DatePaid` on `TaxDailyCash` (`ParcelNo`, `DatePaid`);"
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      Sql = "create index `TaxDailyCash_ParcelNo` on `TaxDailyCash` (`ParcelNo`);"
      Cmd = New OleDbCommand(Sql, Conn)
      Cmd.Transaction = Trans
      Cmd.ExecuteNonQuery()
      Cmd.Dispose()
      Cmd = Nothing
      ' Returns before the Finally block disposes, but each Cmd has already been disposed and set
      ' to Nothing, so Finally only disconnects.
      Return True
    Catch ex As OleDbException
      LastError = TranslateException(ex)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      ' Non-Nothing only when an exception came between creating a command and setting it back to
      ' Nothing.
      If Cmd IsNot Nothing Then
        Cmd.Dispose()
      End If
      Disconnect()
    End Try
  End Function
#End Region

#Region "Utility Methods"
  ''' <summary>
  ''' Lists every column value in property order, separated by ", ", with no separator after the
  ''' last. For example, a cleared row with Id 0 and an empty ParcelNo starts "0, , 0, 0, ...".
  ''' Values are not quoted, so a comma inside CheckNo or BatchNo cannot be told apart from a
  ''' separator.
  ''' </summary>
  Public Overrides Function ToString() As String
    Dim RetVal As New StringBuilder
    RetVal.Append(Id & ", ")
    RetVal.Append(ParcelNo & ", ")
    RetVal.Append(CtyFace(0) & ", ")
    RetVal.Append(CtyFace(1) & ", ")
    RetVal.Append(CtyFace(2) & ", ")
    RetVal.Append(CtyFace(3) & ", ")
    RetVal.Append(CtyFace(4) & ", ")
    RetVal.Append(CtyFace(5) & ", ")
    RetVal.Append(CtyFace(6) & ", ")
    RetVal.Append(CtyFace(7) & ", ")
    RetVal.Append(CtyDiscount(0) & ", ")
    RetVal.Append(CtyDiscount(1) & ", ")
    RetVal.Append(CtyDiscount(2) & ", ")
    RetVal.Append(CtyDiscount(3) & ", ")
    RetVal.Append(CtyDiscount(4) & ", ")
    RetVal.Append(CtyDiscount(5) & ", ")
    RetVal.Append(CtyDiscount(6) & ", ")
    RetVal.Append(CtyDiscount(7) & ", ")
    RetVal.Append(CtyPenalty(0) & ", ")
    RetVal.Append(CtyPenalty(1) & ", ")
    RetVal.Append(CtyPenalty(2) & ", ")
    RetVal.Append(CtyPenalty(3) & ", ")
    RetVal.Append(CtyPenalty(4) & ", ")
    RetVal.Append(CtyPenalty(5) & ", ")
    RetVal.Append(CtyPenalty(6) & ", ")
    RetVal.Append(CtyPenalty(7) & ", ")
    RetVal.Append(SchFace(0) & ", ")
    RetVal.Append(SchFace(1) & ", ")
    RetVal.Append(SchFace(2) & ", ")
    RetVal.Append(SchFace(3) & ", ")
    RetVal.Append(SchFace(4) & ", ")
    RetVal.Append(SchFace(5) & ", ")
    RetVal.Append(SchDiscount(0) & ", ")
    RetVal.Append(SchDiscount(1) & ", ")
    RetVal.Append(SchDiscount(2) & ", ")
    RetVal.Append(SchDiscount(3) & ", ")
    RetVal.Append(SchDiscount(4) & ", ")
    RetVal.Append(SchDiscount(5) & ", ")
    RetVal.Append(SchPenalty(0) & ", ")
    RetVal.Append(SchPenalty(1) & ", ")
    RetVal.Append(SchPenalty(2) & ", ")
    RetVal.Append(SchPenalty(3) & ", ")
    RetVal.Append(SchPenalty(4) & ", ")
    RetVal.Append(SchPenalty(5) & ", ")
    RetVal.Append(FixedFace(0) & ", ")
    RetVal.Append(FixedDiscount(0) & ", ")
    RetVal.Append(FixedPenalty(0) & ", ")
    RetVal.Append(FixedFace(1) & ", ")
    RetVal.Append(FixedDiscount(1) & ", ")
    RetVal.Append(FixedPenalty(1) & ", ")
    RetVal.Append(FixedFace(2) & ", ")
    RetVal.Append(FixedDiscount(2) & ", ")
    RetVal.Append(FixedPenalty(2) & ", ")
    ' Dates and decimals are formatted in the current culture, so the text is for display rather
    ' than for parsing back.
    RetVal.Append(DatePaid.ToString & ", ")
    RetVal.Append(CheckNo & ", ")
    RetVal.Append(Credit & ", ")
    RetVal.Append(BatchNo & ", ")
    RetVal.Append(BillNo & ", ")
    RetVal.Append(TwpPerCapFace & ", ")
    RetVal.Append(TwpPerCapDiscount & ", ")
    RetVal.Append(TwpPerCapPenalty & ", ")
    RetVal.Append(SchPerCapFace & ", ")
    RetVal.Append(SchPerCapDiscount & ", ")
    RetVal.Append(SchPerCapPenalty & ", ")
    RetVal.Append(InstallmentCode & ", ")
    RetVal.Append(InstallmentNo & ", ")
    RetVal.Append(SchPartial & ", ")
    ' DatePosted is the last field, so no trailing ", " is added.
    RetVal.Append(DatePosted.ToString)
    Return RetVal.ToString
  End Function
#End Region
End Class
End Namespace
