' Maps one row of the TaxMaster table, keyed by parcel number, onto typed properties that read and
' write columns of the row held by the DboTable base class. Every constructor runs Construct.
' Construct names the table and resets the row to defaults. Under a lock, it also fills the shared
' column list and the shared SqlBuilder once for all instances. Constructors given a parcel number
' then load that row through GetRecord and GetRow. GetRecords, Insert and CreateTable open and
' close the connection around their own work and join the current Trans. They record failures in
' LastError and return False or an empty list instead of throwing.
Imports System.Data.OleDb
Imports System.Text

Namespace dbo
''' <summary>
''' Each instance holds one TaxMaster row, while the column metadata and the SQL builder are shared
''' by all instances through the two Shared fields below.
''' </summary>
Public Class TaxMaster
  Inherits DboTable
  ''' <summary>
  ''' Created by the first Construct call that finds it Nothing and then reused by every instance.
  ''' Its insert command text is built lazily on the first Insert, so all instances share one cached
  ''' statement.
  ''' </summary>
  Private Shared _Builder As SqlBuilder
  ''' <summary>
  ''' Filled once with one entry per table column by PopulateColInfo, and also used as the lock
  ''' object in Construct, so the field must keep pointing at this same list.
  ''' </summary>
  Private Shared _ColInfo As New List(Of ColumnInfo)

  ''' <summary>
  ''' Primary key of the table. The setter passes 10, the width declared for this varchar(10)
  ''' column, and the other fixed-width string setters likewise pass their own column widths.
  ''' </summary>
  Public Property ParcelNo As String
    Get
      Return GetStringColumn("ParcelNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("ParcelNo", Value, 10)
    End Set
  End Property

  ''' <summary>
  ''' Default property, so an instance can be indexed directly: record(0) reads OwnerName1. Index 0,
  ''' 1 and 2 map to the suffixes 1, 2 and 3, and any other index leaves the suffix empty so the
  ''' bare prefix is used as the column name. Unlike ParcelNo, the setter passes no width.
  ''' </summary>
  Default Public Property OwnerName(ByVal I As Integer) As String
    Get
      Dim St As String = ""
      ' Suffix chosen from the zero-based index: I = 1 gives St = "2", so the column read is
      ' OwnerName2.
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
      End Select
      Return GetStringColumn("OwnerName" & St, "")
    End Get
    Set(ByVal Value As String)
      Dim St As String = ""
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
      End Select
      SetColumn("OwnerName" & St, Value)
    End Set
  End Property

  ''' <summary>
  ''' Same zero-based mapping as OwnerName: Address(2) reads and writes column Address3.
  ''' </summary>
  Public Property Address(ByVal I As Integer) As String
    Get
      Dim St As String = ""
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
      End Select
      Return GetStringColumn("Address" & St, "")
    End Get
    Set(ByVal Value As String)
      Dim St As String = ""
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
      End Select
      SetColumn("Address" & St, Value)
    End Set
  End Property

  ''' <summary>
  ''' Four slots instead of three: index 3 maps to PropDesc4, so PropDesc(3) = "x" writes column
  ''' PropDesc4.
  ''' </summary>
  Public Property PropDesc(ByVal I As Integer) As String
    Get
      Dim St As String = ""
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
        Case 3
          St = "4"
      End Select
      Return GetStringColumn("PropDesc" & St, "")
    End Get
    Set(ByVal Value As String)
      Dim St As String = ""
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
        Case 3
          St = "4"
      End Select
      SetColumn("PropDesc" & St, Value)
    End Set
  End Property

  Public Property ZipCode As String
    Get
      Return GetStringColumn("ZipCode", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("ZipCode", Value, 10)
    End Set
  End Property

  Public Property AssessmentNo As String
    Get
      Return GetStringColumn("AssessmentNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("AssessmentNo", Value, 10)
    End Set
  End Property

  Public Property MortgageCode As String
    Get
      Return GetStringColumn("MortgageCode", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("MortgageCode", Value, 10)
    End Set
  End Property

  Public Property SchoolHeadCount As Integer
    Get
      ' Stored in a long column; a missing value reads as 0.
      Return GetIntegerColumn("SchoolHeadCount", 0)
    End Get
    Set(ByVal Value As Integer)
      SetColumn("SchoolHeadCount", Value)
    End Set
  End Property

  ''' <summary>
  ''' Unlike the zero-based properties above, the first column here has no suffix. Index 1 maps to
  ''' FixedBillAmount2, index 2 to FixedBillAmount3, and 0 or any other value to plain
  ''' FixedBillAmount. SetColumnDefaults relies on this when it resets index 0.
  ''' </summary>
  Public Property FixedBillAmount(ByVal I As Integer) As Decimal
    Get
      Dim St As String = ""
      Select Case I
        Case 1
          St = "2"
        Case 2
          St = "3"
      End Select
      Return GetDecimalColumn("FixedBillAmount" & St, 0D)
    End Get
    Set(ByVal Value As Decimal)
      Dim St As String = ""
      Select Case I
        Case 1
          St = "2"
        Case 2
          St = "3"
      End Select
      SetColumn("FixedBillAmount" & St, Value)
    End Set
  End Property

  ''' <summary>
  ''' Only two columns: index 1 gives UseFixedAmount2 and every other index gives UseFixedAmount.
  ''' </summary>
  Public Property UseFixedAmount(ByVal I As Integer) As String
    Get
      Dim St As String = ""
      Select Case I
        Case 1
          St = "2"
      End Select
      Return GetStringColumn("UseFixedAmount" & St, "")
    End Get
    Set(ByVal Value As String)
      Dim St As String = ""
      Select Case I
        Case 1
          St = "2"
      End Select
      SetColumn("UseFixedAmount" & St, Value)
    End Set
  End Property

  ''' <summary>
  ''' Same two-way mapping as UseFixedAmount: BoroAssessment(1) is column BoroAssessment2, and
  ''' BoroAssessment(0) is plain BoroAssessment.
  ''' </summary>
  Public Property BoroAssessment(ByVal I As Integer) As Decimal
    Get
      Dim St As String = ""
      Select Case I
        Case 1
          St = "2"
      End Select
      Return GetDecimalColumn("BoroAssessment" & St, 0D)
    End Get
    Set(ByVal Value As Decimal)
      Dim St As String = ""
      Select Case I
        Case 1
          St = "2"
      End Select
      SetColumn("BoroAssessment" & St, Value)
    End Set
  End Property

  Public Property SchoolAssessment As Decimal
    Get
      Return GetDecimalColumn("SchoolAssessment", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("SchoolAssessment", Value)
    End Set
  End Property

  ''' <summary>
  ''' One-character flag column. The setter passes width 1, as do the other single-letter flags in
  ''' this class.
  ''' </summary>
  Public Property PaidBoro As String
    Get
      Return GetStringColumn("PaidBoro", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("PaidBoro", Value, 1)
    End Set
  End Property

  Public Property PaidSchool As String
    Get
      Return GetStringColumn("PaidSchool", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("PaidSchool", Value, 1)
    End Set
  End Property

  Public Property TotPaidBoro As Decimal
    Get
      Return GetDecimalColumn("TotPaidBoro", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("TotPaidBoro", Value)
    End Set
  End Property

  Public Property TotPaidSchool As Decimal
    Get
      Return GetDecimalColumn("TotPaidSchool", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("TotPaidSchool", Value)
    End Set
  End Property

  ''' <summary>
  ''' The getter is passed Date.Now where the number and string getters pass zero or an empty
  ''' string, so a missing value reads as the time of the read. The other date properties follow the
  ''' same pattern.
  ''' </summary>
  Public Property DatePaidBoro As Date
    Get
      Return GetDateTimeColumn("DatePaidBoro", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("DatePaidBoro", Value)
    End Set
  End Property

  Public Property DatePaidSchool As Date
    Get
      Return GetDateTimeColumn("DatePaidSchool", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("DatePaidSchool", Value)
    End Set
  End Property

  Public Property StreetName As String
    Get
      Return GetStringColumn("StreetName", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("StreetName", Value, 255)
    End Set
  End Property

  Public Property CountyCheckNo As String
    Get
      Return GetStringColumn("CountyCheckNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("CountyCheckNo", Value, 10)
    End Set
  End Property

  Public Property SchoolCheckNo As String
    Get
      Return GetStringColumn("SchoolCheckNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("SchoolCheckNo", Value, 10)
    End Set
  End Property

  Public Property BankruptCode As String
    Get
      Return GetStringColumn("BankruptCode", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("BankruptCode", Value, 1)
    End Set
  End Property

  ''' <summary>
  ''' Unit and gallon counts live in currency columns and are exposed as Decimal, reading as 0 when
  ''' absent.
  ''' </summary>
  Public Property TrashUnits As Decimal
    Get
      Return GetDecimalColumn("TrashUnits", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("TrashUnits", Value)
    End Set
  End Property

  Public Property SewerUnits As Decimal
    Get
      Return GetDecimalColumn("SewerUnits", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("SewerUnits", Value)
    End Set
  End Property

  Public Property WaterGallons As Decimal
    Get
      Return GetDecimalColumn("WaterGallons", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("WaterGallons", Value)
    End Set
  End Property


  Public Property ExemptCounty As String
    Get
      Return GetStringColumn("ExemptCounty", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("ExemptCounty", Value, 1)
    End Set
  End Property

  Public Property ExemptSchool As String
    Get
      Return GetStringColumn("ExemptSchool", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("ExemptSchool", Value, 1)
    End Set
  End Property

  Public Property Interim As String
    Get
      Return GetStringColumn("Interim", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("Interim", Value, 1)
    End Set
  End Property

  Public Property CountyBatchNo As String
    Get
      Return GetStringColumn("CountyBatchNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("CountyBatchNo", Value, 8)
    End Set
  End Property

  Public Property SchoolBatchNo As String
    Get
      Return GetStringColumn("SchoolBatchNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("SchoolBatchNo", Value, 8)
    End Set
  End Property

  Public Property BillNo As String
    Get
      Return GetStringColumn("BillNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("BillNo", Value, 6)
    End Set
  End Property

  Public Property TownshipHeadCount As Integer
    Get
      Return GetIntegerColumn("TownshipHeadCount", 0)
    End Get
    Set(ByVal Value As Integer)
      SetColumn("TownshipHeadCount", Value)
    End Set
  End Property

  Public Property Homestead As String
    Get
      Return GetStringColumn("Homestead", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("Homestead", Value, 1)
    End Set
  End Property

  Public Property SchoolHomestead As String
    Get
      Return GetStringColumn("SchoolHomestead", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("SchoolHomestead", Value, 1)
    End Set
  End Property

  ''' <summary>
  ''' Zero-based over six columns: PaidCoupon(0) is PaidCoupon1 and PaidCoupon(5) is PaidCoupon6.
  ''' </summary>
  Public Property PaidCoupon(ByVal I As Integer) As String
    Get
      Dim St As String = ""
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
        Case 3
          St = "4"
        Case 4
          St = "5"
        Case 5
          St = "6"
      End Select
      Return GetStringColumn("PaidCoupon" & St, "")
    End Get
    Set(ByVal Value As String)
      Dim St As String = ""
      Select Case I
        Case 0
          St = "1"
        Case 1
          St = "2"
        Case 2
          St = "3"
        Case 3
          St = "4"
        Case 4
          St = "5"
        Case 5
          St = "6"
      End Select
      SetColumn("PaidCoupon" & St, Value)
    End Set
  End Property

  Public Property Farmstead As String
    Get
      Return GetStringColumn("Farmstead", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("Farmstead", Value, 1)
    End Set
  End Property

  Public Property SchoolFarmstead As String
    Get
      Return GetStringColumn("SchoolFarmstead", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("SchoolFarmstead", Value, 1)
    End Set
  End Property

  ''' <summary>
  ''' Three-character column, so the setter passes width 3, matching varchar(3) in PopulateColInfo
  ''' and CreateTable.
  ''' </summary>
  Public Property Spcx As String
    Get
      Return GetStringColumn("Spcx", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("Spcx", Value, 3)
    End Set
  End Property

  Public Property PayInstallments As String
    Get
      Return GetStringColumn("PayInstallments", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("PayInstallments", Value, 1)
    End Set
  End Property

  Public Property SchoolHomesteadAssessment As Decimal
    Get
      Return GetDecimalColumn("SchoolHomesteadAssessment", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("SchoolHomesteadAssessment", Value)
    End Set
  End Property

  Public Property SchoolFarmsteadAssessment As Decimal
    Get
      Return GetDecimalColumn("SchoolFarmsteadAssessment", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("SchoolFarmsteadAssessment", Value)
    End Set
  End Property

  Public Property SchPaidPartial As String
    Get
      Return GetStringColumn("SchPaidPartial", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("SchPaidPartial", Value, 1)
    End Set
  End Property

  Public Property CountyNo As String
    Get
      Return GetStringColumn("CountyNo", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("CountyNo", Value, 5)
    End Set
  End Property

  Public Property BoroHomesteadAssessment As Decimal
    Get
      Return GetDecimalColumn("BoroHomesteadAssessment", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("BoroHomesteadAssessment", Value)
    End Set
  End Property

  Public Property CountyDeleted As String
    Get
      Return GetStringColumn("CountyDeleted", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("CountyDeleted", Value, 1)
    End Set
  End Property

  Public Property SchoolDeleted As String
    Get
      Return GetStringColumn("SchoolDeleted", "")
    End Get
    Set(ByVal Value As String)
      SetColumn("SchoolDeleted", Value, 1)
    End Set
  End Property

  Public Property DatePostedBoro As Date
    Get
      Return GetDateTimeColumn("DatePostedBoro", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("DatePostedBoro", Value)
    End Set
  End Property

  Public Property DatePostedSchool As Date
    Get
      Return GetDateTimeColumn("DatePostedSchool", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("DatePostedSchool", Value)
    End Set
  End Property

  Public Property CurrentAssessment As Decimal
    Get
      Return GetDecimalColumn("CurrentAssessment", 0D)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("CurrentAssessment", Value)
    End Set
  End Property

  ''' <summary>
  ''' Backed by a bit column whose ColumnInfo default text is "No"; the getter falls back to False.
  ''' </summary>
  Public Property BoroExonerated As Boolean
    Get
      Return GetBooleanColumn("BoroExonerated", False)
    End Get
    Set(ByVal Value As Boolean)
      SetColumn("BoroExonerated", Value)
    End Set
  End Property

  Public Property BoroExonerationDate As Date
    Get
      Return GetDateTimeColumn("BoroExonerationDate", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("BoroExonerationDate", Value)
    End Set
  End Property

  Public Property SchoolExonerated As Boolean
    Get
      Return GetBooleanColumn("SchoolExonerated", False)
    End Get
    Set(ByVal Value As Boolean)
      SetColumn("SchoolExonerated", Value)
    End Set
  End Property

  Public Property SchoolExonerationDate As Date
    Get
      Return GetDateTimeColumn("SchoolExonerationDate", Date.Now)
    End Get
    Set(ByVal Value As Date)
      SetColumn("SchoolExonerationDate", Value)
    End Set
  End Property

#Region "Boilerplate"
  ''' <summary>
  ''' Builds an empty, defaulted record without connection details.
  ''' </summary>
  Public Sub New()
    Construct()
  End Sub


  ''' <summary>
  ''' The connection is assigned before Construct, so the instance can make data calls as soon as it
  ''' is built.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection)
    Conn = _Conn
    Construct()
  End Sub

  ''' <summary>
  ''' Passing a transaction makes this instance's later commands join it, since each command built
  ''' here assigns Trans before it runs.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection,
                 ByVal _Trans As OleDbTransaction)
    Conn = _Conn
    Trans = _Trans
    Construct()
  End Sub

  ''' <summary>
  ''' With only a connection string, GetRecords later passes the same string to every instance it
  ''' creates.
  ''' </summary>
  Public Sub New(ByVal _ConnectionString As String)
    ConnectionString = _ConnectionString
    Construct()
  End Sub

  ''' <summary>
  ''' Construct must run before GetRecord so that the row is cleared and the shared column list
  ''' exists before the lookup. If no row matches, the instance keeps its defaults.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection,
                 ByVal _ParcelNo As String)
    Conn = _Conn
    Construct()
    GetRecord(_ParcelNo)
  End Sub

  ''' <summary>
  ''' Same as the connection-plus-parcel constructor, but the lookup runs inside the given
  ''' transaction.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection,
                 ByVal _Trans As OleDbTransaction,
                 ByVal _ParcelNo As String)
    Conn = _Conn
    Trans = _Trans
    Construct()
    GetRecord(_ParcelNo)
  End Sub

  ''' <summary>
  ''' Looks up the parcel using the connection string rather than an open connection.
  ''' </summary>
  Public Sub New(ByVal _ConnectionString As String,
                 ByVal _ParcelNo As String)
    ConnectionString = _ConnectionString
    Construct()
    GetRecord(_ParcelNo)
  End Sub

  ''' <summary>
  ''' Runs at the start of every constructor. Clear runs before the lock, so on the very first
  ''' construction it runs while the shared column list is still empty.
  ''' </summary>
  Private Sub Construct()
    TableName = "TaxMaster"
    Clear()
    ' The lock makes the empty-list check in PopulateColInfo and the Nothing check on _Builder
    ' atomic. Two threads constructing the first instances at once therefore cannot add the
    ' columns twice or build two builders.
    SyncLock _ColInfo
      PopulateColInfo()
      If _Builder Is Nothing Then
        _Builder = New SqlBuilder(TableName, ColInfo)
      End If
    End SyncLock
  End Sub

  ''' <summary>
  ''' Adds the columns only while the shared list is empty, so later calls do nothing. The arguments
  ''' give the column name, .NET type name, SQL type, width and default text. ParcelNo is the only
  ''' entry whose sixth argument is True, matching its role as primary key in CreateTable. Entries
  ''' are alphabetical, not in table order, and their types and widths match the DDL in CreateTable,
  ''' so a column change means editing both places.
  ''' </summary>
  Protected Overrides Sub PopulateColInfo()
    If _ColInfo.Count = 0 Then
      _ColInfo.Add(New ColumnInfo("Address1", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("Address2", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("Address3", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("AssessmentNo", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("BankruptCode", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("BillNo", "String", "varchar(6)", 6, "", False, False))
      _ColInfo.Add(New ColumnInfo("BoroAssessment", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("BoroAssessment2", "Decimal", "currency", 15, "", False, False))
      ' Bit columns carry "No" as their default text and CurrentAssessment carries "0"; every
      ' other column has an empty default.
      _ColInfo.Add(New ColumnInfo("BoroExonerated", "Boolean", "bit", 1, "No", False, False))
      _ColInfo.Add(New ColumnInfo("BoroExonerationDate", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("BoroHomesteadAssessment", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("CountyBatchNo", "String", "varchar(8)", 8, "", False, False))
      _ColInfo.Add(New ColumnInfo("CountyCheckNo", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("CountyDeleted", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("CountyNo", "String", "varchar(5)", 5, "", False, False))
      _ColInfo.Add(New ColumnInfo("CurrentAssessment", "Decimal", "currency", 15, "0", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaidBoro", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaidSchool", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePostedBoro", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePostedSchool", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("ExemptCounty", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("ExemptSchool", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("Farmstead", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedBillAmount", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedBillAmount2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FixedBillAmount3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("Homestead", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("Interim", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("MortgageCode", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("OwnerName1", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("OwnerName2", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("OwnerName3", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidBoro", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCoupon1", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCoupon2", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCoupon3", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCoupon4", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCoupon5", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCoupon6", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidSchool", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(10) not null", 10, "", True, False))
      _ColInfo.Add(New ColumnInfo("PayInstallments", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PropDesc1", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("PropDesc2", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("PropDesc3", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("PropDesc4", "String", "varchar(40)", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolAssessment", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolBatchNo", "String", "varchar(8)", 8, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolCheckNo", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolDeleted", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolExonerated", "Boolean", "bit", 1, "No", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolExonerationDate", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolFarmstead", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolFarmsteadAssessment", "Decimal", "currency", 15, "", False, False))
      ' Long columns get width 11, currency columns 15 and datetime columns 40, while string
      ' widths equal their varchar size.
      _ColInfo.Add(New ColumnInfo("SchoolHeadCount", "Integer", "long", 11, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolHomestead", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchoolHomesteadAssessment", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPaidPartial", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("SewerUnits", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("Spcx", "String", "varchar(3)", 3, "", False, False))
      _ColInfo.Add(New ColumnInfo("StreetName", "String", "varchar(255)", 255, "", False, False))
      _ColInfo.Add(New ColumnInfo("TotPaidBoro", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("TotPaidSchool", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("TownshipHeadCount", "Integer", "long", 11, "", False, False))
      _ColInfo.Add(New ColumnInfo("TrashUnits", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("UseFixedAmount", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("UseFixedAmount2", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("WaterGallons", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("ZipCode", "String", "varchar(10)", 10, "", False, False))
    End If
  End Sub

  ''' <summary>
  ''' Resets the instance to an empty, defaulted row. Any exception from SetColumnDefaults is caught
  ''' and dropped, so Clear always ends with Valid set to False, even if a default could not be
  ''' applied.
  ''' </summary>
  Public Overloads Sub Clear()
    EmptyRow()
    Try
      SetColumnDefaults()
    Catch
    End Try
    Valid = False
  End Sub

  ''' <summary>
  ''' Writes a default into every column through the properties: empty strings, zero numbers, False
  ''' for flags and the current time for dates. The order follows the column order of CreateTable.
  ''' Indexed calls reach every suffixed column, so FixedBillAmount(0), (1) and (2) cover all three
  ''' fixed amounts.
  ''' </summary>
  Public Overloads Sub SetColumnDefaults()
    ParcelNo = ""
    OwnerName(0) = ""
    OwnerName(1) = ""
    OwnerName(2) = ""
    Address(0) = ""
    Address(1) = ""
    Address(2) = ""
    PropDesc(0) = ""
    PropDesc(1) = ""
    PropDesc(2) = ""
    PropDesc(3) = ""
    ZipCode = ""
    AssessmentNo = ""
    MortgageCode = ""
    SchoolHeadCount = 0
    FixedBillAmount(0) = 0D
    UseFixedAmount(0) = ""
    FixedBillAmount(1) = 0D
    UseFixedAmount(1) = ""
    BoroAssessment(0) = 0D
    SchoolAssessment = 0D
    PaidBoro = ""
    PaidSchool = ""
    TotPaidBoro = 0D
    TotPaidSchool = 0D
    ' Dates default to the moment of the reset rather than to an empty value, so a freshly cleared
    ' record already holds the current date and time in each date column.
    DatePaidBoro = Date.Now
    DatePaidSchool = Date.Now
    StreetName = ""
    CountyCheckNo = ""
    SchoolCheckNo = ""
    BankruptCode = ""
    TrashUnits = 0D
    SewerUnits = 0D
    WaterGallons = 0D
    FixedBillAmount(2) = 0D
    ExemptCounty = ""
    ExemptSchool = ""
    Interim = ""
    CountyBatchNo = ""
    SchoolBatchNo = ""
    BillNo = ""
    TownshipHeadCount = 0
    Homestead = ""
    SchoolHomestead = ""
    PaidCoupon(0) = ""
    PaidCoupon(1) = ""
    PaidCoupon(2) = ""
    PaidCoupon(3) = ""
    Farmstead = ""
    SchoolFarmstead = ""
    Spcx = ""
    PayInstallments = ""
    SchoolHomesteadAssessment = 0D
    SchoolFarmsteadAssessment = 0D
    SchPaidPartial = ""
    BoroAssessment(1) = 0D
    CountyNo = ""
    PaidCoupon(4) = ""
    PaidCoupon(5) = ""
    BoroHomesteadAssessment = 0D
    CountyDeleted = ""
    SchoolDeleted = ""
    DatePostedBoro = Date.Now
    DatePostedSchool = Date.Now
    CurrentAssessment = 0D
    BoroExonerated = False
    BoroExonerationDate = Date.Now
    SchoolExonerated = False
    SchoolExonerationDate = Date.Now
  End Sub

  ''' <summary>
  ''' Looks up the row by parcel number and, when one comes back, makes it the current row. The
  ''' result is whatever Valid holds afterwards: with no match nothing is assigned and Valid keeps
  ''' its earlier value, which after Clear is False.
  ''' </summary>
  Public Function GetRecord(ByVal _ParcelNo As String) As Boolean
    Dim Dr As DataRow = GetRow(_ParcelNo)
    If Dr IsNot Nothing Then
      DataRow = Dr
    End If
    Return Valid
  End Function

  ''' <summary>
  ''' Fetches every column for the parcel by passing "*" as the column list.
  ''' </summary>
  Public Overloads Function GetRow(ByVal _ParcelNo As String) As DataRow
    Return GetRow("*", _ParcelNo)
  End Function

  ''' <summary>
  ''' ColumnList is placed into the SQL text as given, while the parcel number is bound as a
  ''' parameter. OLE DB binds parameters by position, so with a single parameter its name does not
  ''' matter. The command is built without a connection and handed to BaseGetRow to run.
  ''' </summary>
  Public Overloads Function GetRow(ByVal ColumnList As String,
                                   ByVal _ParcelNo As String) As DataRow
    Dim Sql As OleDbCommand = New OleDbCommand("select " & ColumnList &
                         " from `TaxMaster` where ParcelNo = @ParcelNo;")
    Sql.Parameters.AddWithValue("@ParcelNo", _ParcelNo)
    Return BaseGetRow(Sql)
  End Function

  ''' <summary>
  ''' Joins the names with commas, so {"ParcelNo", "ZipCode"} becomes "ParcelNo, ZipCode". The St
  ''' &lt;&gt; "" test keeps a comma from leading the list. An empty array gives an empty column
  ''' list.
  ''' </summary>
  Public Overloads Function GetRow(ByVal ColumnList() As String,
                                   ByVal _ParcelNo As String) As DataRow
    Dim St As String = ""
    For Each Name As String In ColumnList
      If St <> "" Then St = St & ", "
      St = St & Name
    Next
    Return GetRow(St, _ParcelNo)
  End Function

  ''' <summary>
  ''' Runs a select with the caller's where clause appended as given and returns one new TaxMaster
  ''' per row found. On an error, LastError is set and the list built so far is returned. Zero rows
  ''' also set LastError and return an empty list, so callers check the count rather than catch an
  ''' exception.
  ''' </summary>
  Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxMaster)
    Dim Results As New List(Of TaxMaster)
    Dim Sql As OleDbCommand = Nothing
    Dim Adapter As OleDbDataAdapter = Nothing
    Dim DT As New DataTable
    Try
      ' Opens the connection held by the base class first, so Conn is ready when it is passed to
      ' the command and to the per-row instances.
      Connect()
      Sql = New OleDbCommand("select * from `TaxMaster` where " &
                              WhereClause & ";", Conn)
      ' Trans may be Nothing, in which case the select runs outside any transaction.
      Sql.Transaction = Trans
      Adapter = New OleDbDataAdapter(Sql)
      ' Fill loads every matching row into DT in one round trip before any objects are made.
      Adapter.Fill(DT)
      If DT.Rows.Count > 0 Then
        For Each DR As DataRow In DT.Rows
          Dim Obj As TaxMaster
          ' Each result gets its own TaxMaster on the same connection, with its Trans, or on the
          ' same connection string.
          If ConnectionString.Equals("") Then
            Obj = New TaxMaster(Conn, Trans)
          Else
            Obj = New TaxMaster(ConnectionString)
          End If
          ' Hands the table and this row to the new object, then marks it Valid directly, since it
          ' never goes through GetRecord.
          Obj.SetDataTable(DT, DR)
          Obj.Valid = True
          Results.Add(Obj)
        Next
      Else
        ' Set even though no exception occurred; the empty Results list is still returned.
        LastError = "No records found"
      End If
      DT.Dispose()
    Catch Ex As OleDbException
      LastError = TranslateException(Ex)
    Catch Ex As Exception
      LastError = Ex.Message
    Finally
      If Adapter IsNot Nothing Then
        Adapter.Dispose()
      End If
      If Sql IsNot Nothing Then
        Sql.Dispose()
      End If
      ' Runs on every path, including after a caught exception, so the connection opened by
      ' Connect is released.
      Disconnect()
    End Try
    Return Results
  End Function

  ''' <summary>
  ''' Deletes by key regardless of what this instance holds. The command carries no connection of
  ''' its own and is handed to SqlCommandExec to run.
  ''' </summary>
  Public Overloads Function Delete(ByVal _ParcelNo As String) As Boolean
    Dim Sql As OleDbCommand =
          New OleDbCommand("delete from `TaxMaster` where ParcelNo = @ParcelNo;")
    Sql.Parameters.AddWithValue("@ParcelNo", _ParcelNo)
    Return SqlCommandExec(Sql)
  End Function


  ''' <summary>
  ''' Deletes the row this instance currently holds, and refuses when no valid record is loaded.
  ''' Clear runs whether or not the delete succeeded, so the instance is reset even when the
  ''' returned status is False.
  ''' </summary>
  Public Overloads Function Delete() As Boolean
    If Not Valid Then
      LastError = "A valid current record is needed to delete"
      Return False
    End If
    Dim Stat As Boolean = Delete(ParcelNo)
    Clear()
    Return Stat
  End Function

  ''' <summary>
  ''' Inserts the current row using the shared builder. The insert SQL is built only once, from this
  ''' instance's dataTable, on the first Insert by any instance; later inserts reuse that text and
  ''' only fill the parameters from DataRow.
  ''' </summary>
  Public Overloads Function Insert() As Boolean
    Dim Sql As OleDbCommand = Nothing
    Try
      Connect()
      If Builder.InsertCommand Is Nothing Then
        Builder.BuildSql(dataTable)
      End If
      Sql = New OleDbCommand(Builder.InsertCommand.ToString(), Conn)
      Builder.SetInsertParameters(DataRow, Sql)
      Sql.Transaction = Trans
      Sql.ExecuteNonQuery()
      ' After a successful insert the instance counts as a loaded record, so Delete() can then
      ' remove it.
      Valid = True
    Catch Ex As OleDbException
      LastError = TranslateException(Ex)
      ' Returning from the catch still runs the Finally block, so the command is disposed and the
      ' connection released before False reaches the caller.
      Return False
    Catch Ex As Exception
      LastError = Ex.Message
      Return False
    Finally
      If Sql IsNot Nothing Then
        Sql.Dispose()
      End If
      Disconnect()
    End Try
    ' Reached only when no exception was caught, since both catch blocks return False.
    Return True
  End Function

  ''' <summary>
  ''' Creates the table with ParcelNo as primary key, then indexes OwnerName1 and StreetName, all on
  ''' one connection and under the current Trans. The column list mirrors PopulateColInfo, which
  ''' Builder uses for inserts, so both must change together.
  ''' </summary>
  Public Overrides Function CreateTable() As Boolean
    Dim Sql As OleDbCommand = Nothing
    Dim SqlText As String
    Try
      Connect()
      SqlText =
 "create table `TaxMaster` " &
"(`ParcelNo` varchar(10) not null, `OwnerName1` varchar(40), " &
"`OwnerName2` varchar(40), `OwnerName3` varchar(40), " &
"`Address1` varchar(40), `Address2` varchar(40), `Address3` varchar(40), " &
"`PropDesc1` varchar(40), `PropDesc2` varchar(40), `PropDesc3` varchar(40), " &
"`PropDesc4` varchar(40), `ZipCode` varchar(10), `AssessmentNo` varchar(10), " &
"`MortgageCode` varchar(10), `SchoolHeadCount` long, " &
"`FixedBillAmount` currency, `UseFixedAmount` varchar(1), " &
"`FixedBillAmount2` currency, `UseFixedAmount2` varchar(1), " &
"`BoroAssessment` currency, `SchoolAssessment` currency, " &
"`PaidBoro` varchar(1), `PaidSchool` varchar(1), `TotPaidBoro` currency, " &
"`TotPaidSchool` currency, `DatePaidBoro` datetime, `DatePaidSchool` datetime, " &
"`StreetName` varchar(255), `CountyCheckNo` varchar(10), `SchoolCheckNo` varchar(10), " &
"`BankruptCode` varchar(1), `TrashUnits` currency, `SewerUnits` currency, " &
"`WaterGallons` currency, `FixedBillAmount3` currency, `ExemptCounty` varchar(1), " &
"`ExemptSchool` varchar(1), `Interim` varchar(1), `CountyBatchNo` varchar(8), " &
"`SchoolBatchNo` varchar(8), `BillNo` varchar(6), `TownshipHeadCount` long, " &
"`Homestead` varchar(1), `SchoolHomestead` varchar(1), `PaidCoupon1` varchar(1), " &
"`PaidCoupon2` varchar(1), `PaidCoupon3` varchar(1), `PaidCoupon4` varchar(1), " &
"`Farmstead` varchar(1), `SchoolFarmstead` varchar(1), `Spcx` varchar(3), " &
"`PayInstallments` varchar(1), `SchoolHomesteadAssessment` currency, " &
"`SchoolFarmsteadAssessment` currency, `SchPaidPartial` varchar(1), " &
"`BoroAssessment2` currency, `CountyNo` varchar(5), `PaidCoupon5` varchar(1), " &
"`PaidCoupon6` varchar(1), `BoroHomesteadAssessment` currency, `CountyDeleted` varchar(1), " &
"`SchoolDeleted` varchar(1), `DatePostedBoro` datetime, `DatePostedSchool` datetime, " &
"`CurrentAssessment` currency, `BoroExonerated` bit, `BoroExonerationDate` datetime, " &
"`SchoolExonerated` bit, `SchoolExonerationDate` datetime, primary key (`ParcelNo`) );"
      Sql = New OleDbCommand(SqlText, Conn)
      Sql.Transaction = Trans
      Sql.ExecuteNonQuery()
      ' Each command is disposed and set to Nothing once it has run, so the Finally block only
      ' disposes a command that was still live when an exception struck.
      Sql.Dispose()
      Sql = Nothing
      ' If this or the next index statement fails, this method does not drop the table created
      ' above; it returns False with LastError set.
      SqlText = "create index `OwnerKey` on `TaxMaster` (`OwnerName1`);"
      Sql = New OleDbCommand(SqlText, Conn)
      Sql.Transaction = Trans
      Sql.ExecuteNonQuery()
      Sql.Dispose()
      Sql = Nothing
      SqlText = "create index `StreetKey` on `TaxMaster` (`StreetName`);"
      Sql = New OleDbCommand(SqlText, Conn)
      Sql.Transaction = Trans
      Sql.ExecuteNonQuery()
      Sql.Dispose()
      Sql = Nothing
      Return True
    Catch Ex As OleDbException
      LastError = TranslateException(Ex)
      Return False
    Catch Ex As Exception
      LastError = Ex.Message
      Return False
    Finally
      If Sql IsNot Nothing Then
        Sql.Dispose()
      End If
      Disconnect()
    End Try
  End Function

  ''' <summary>
  ''' Lists every property value separated by ", " in the CreateTable column order, the same order
  ''' SetColumnDefaults uses. Dates use their default ToString format, and Booleans print as True or
  ''' False.
  ''' </summary>
  Public Overrides Function ToString() As String
    Dim St As New StringBuilder
    St.Append(ParcelNo & ", ")
    St.Append(OwnerName(0) & ", ")
    St.Append(OwnerName(1) & ", ")
    St.Append(OwnerName(2) & ", ")
    St.Append(Address(0) & ", ")
    St.Append(Address(1) & ", ")
    St.Append(Address(2) & ", ")
    St.Append(PropDesc(0) & ", ")
    St.Append(PropDesc(1) & ", ")
    St.Append(PropDesc(2) & ", ")
    St.Append(PropDesc(3) & ", ")
    St.Append(ZipCode & ", ")
    St.Append(AssessmentNo & ", ")
    St.Append(MortgageCode & ", ")
    St.Append(SchoolHeadCount & ", ")
    St.Append(FixedBillAmount(0) & ", ")
    St.Append(UseFixedAmount(0) & ", ")
    St.Append(FixedBillAmount(1) & ", ")
    St.Append(UseFixedAmount(1) & ", ")
    St.Append(BoroAssessment(0) & ", ")
    St.Append(SchoolAssessment & ", ")
    St.Append(PaidBoro & ", ")
    St.Append(PaidSchool & ", ")
    St.Append(TotPaidBoro & ", ")
    St.Append(TotPaidSchool & ", ")
    St.Append(DatePaidBoro.ToString & ", ")
    St.Append(DatePaidSchool.ToString & ", ")
    St.Append(StreetName & ", ")
    St.Append(CountyCheckNo & ", ")
    St.Append(SchoolCheckNo & ", ")
    St.Append(BankruptCode & ", ")
    St.Append(TrashUnits & ", ")
    St.Append(SewerUnits & ", ")
    St.Append(WaterGallons & ", ")
    St.Append(FixedBillAmount(2) & ", ")
    St.Append(ExemptCounty & ", ")
    St.Append(ExemptSchool & ", ")
    St.Append(Interim & ", ")
    St.Append(CountyBatchNo & ", ")
    St.Append(SchoolBatchNo & ", ")
    St.Append(BillNo & ", ")
    St.Append(TownshipHeadCount & ", ")
    St.Append(Homestead & ", ")
    St.Append(SchoolHomestead & ", ")
    St.Append(PaidCoupon(0) & ", ")
    St.Append(PaidCoupon(1) & ", ")
    St.Append(PaidCoupon(2) & ", ")
    St.Append(PaidCoupon(3) & ", ")
    St.Append(Farmstead & ", ")
    St.Append(SchoolFarmstead & ", ")
    St.Append(Spcx & ", ")
    St.Append(PayInstallments & ", ")
    St.Append(SchoolHomesteadAssessment & ", ")
    St.Append(SchoolFarmsteadAssessment & ", ")
    St.Append(SchPaidPartial & ", ")
    St.Append(BoroAssessment(1) & ", ")
    St.Append(CountyNo & ", ")
    St.Append(PaidCoupon(4) & ", ")
    St.Append(PaidCoupon(5) & ", ")
    St.Append(BoroHomesteadAssessment & ", ")
    St.Append(CountyDeleted & ", ")
    St.Append(SchoolDeleted & ", ")
    St.Append(DatePostedBoro.ToString & ", ")
    St.Append(DatePostedSchool.ToString & ", ")
    St.Append(CurrentAssessment & ", ")
    St.Append(BoroExonerated & ", ")
    St.Append(BoroExonerationDate.ToString & ", ")
    St.Append(SchoolExonerated & ", ")
    St.Append(SchoolExonerationDate.ToString)
    Return St.ToString
  End Function

  ''' <summary>
  ''' Returns the shared list, so every instance sees the same column metadata.
  ''' </summary>
  Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
    Get
      Return _ColInfo
    End Get
  End Property

  ''' <summary>
  ''' The shared builder created in Construct. Insert depends on it being set before its first call,
  ''' which every constructor guarantees.
  ''' </summary>
  Protected Overrides ReadOnly Property Builder As SqlBuilder
    Get
      Return _Builder
    End Get
  End Property
#End Region

End Class
End Namespace
