' Maps one row of the TaxCoupons table, keyed by ParcelNo, onto typed properties that read and
' write values by column name through the DboTable column helpers. Six-slot groups of columns are
' exposed as indexed properties whose 0-based index picks the column's numeric suffix. These
' groups are face and penalty amounts in six sets, plus payment amounts, payment and posting
' dates, batch numbers and one-character flags. Every instance shares one column list and one
' SqlBuilder, filled under a lock by whichever instance is constructed first. Insert uses that
' builder, while the lookups, GetRecords, Delete and CreateTable send SQL written here.
' Constructors that take a ParcelNo load that row at once, and Valid records whether the current
' row came from, or was written to, the database.
Imports System.Data.OleDb
Imports Valvolio
Imports System.Text

Namespace dbo
''' <summary>
''' Conn, Trans, ConnectionString, Valid, LastError, DataRow and the row helpers used throughout are
''' members inherited from DboTable. This class supplies the table name, the column list and the SQL
''' statements that name TaxCoupons.
''' </summary>
Public Class TaxCoupons
  Inherits DboTable
  ''' <summary>
  ''' Shared by all instances and created at most once, inside Construct's lock. Insert asks it to
  ''' build its SQL on first use, so after the first insert in the process the statement text is
  ''' reused by every instance.
  ''' </summary>
  Private Shared _Builder As SqlBuilder
  ''' <summary>
  ''' Shared column metadata for every instance of the class. PopulateColInfo fills it only while it
  ''' is empty, and Construct locks on this list so two threads constructing at the same time cannot
  ''' both fill it.
  ''' </summary>
  Private Shared _ColInfo As New List(Of ColumnInfo)
  ''' <summary>
  ''' Key column of the table. Reads fall back to an empty string. Writes pass 10, the same width
  ''' the column list and the create statement give ParcelNo.
  ''' </summary>
  Public Property ParcelNo As String
    Get
      Return GetStringColumn("ParcelNo", "")
    End Get
    Set(ByVal value As String)
      SetColumn("ParcelNo", value, 10)
    End Set
  End Property
  ''' <summary>
  ''' Declared Default, so indexing an instance directly, as coupons(i), reads FaceAmount1_(i). The
  ''' 0-based index picks the 1-based suffix, so FaceAmount1_(2) reads column FaceAmount1_3. An
  ''' index outside 0 to 5 leaves the suffix empty, and the name becomes the bare FaceAmount1_,
  ''' which is not in the column list.
  ''' </summary>
  Default Public Property FaceAmount1_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      ' The same index-to-suffix mapping is repeated in every indexed getter and setter below. If
      ' the number of slots changes, each getter/setter pair, PopulateColInfo, CreateTable,
      ' SetColumnDefaults and ToString must all change together.
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      ' The fallback argument 0 is what callers see when the helper has no value to return.
      Return GetDecimalColumn("FaceAmount1_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      ' The setter builds the name the same way as the getter, so a write to index 6 targets the
      ' same bare name a read would.
      SetColumn("FaceAmount1_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Penalty counterpart of FaceAmount1_ with the identical mapping, so PenaltyAmount1_(5) is
  ''' column PenaltyAmount1_6.
  ''' </summary>
  Public Property PenaltyAmount1_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      ' Falls back to 0, like every decimal group in this class.
      Return GetDecimalColumn("PenaltyAmount1_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("PenaltyAmount1_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' There is no underscore before the suffix here, unlike the FaceAmount and PenaltyAmount groups.
  ''' AmountPaid(0) is column AmountPaid1 and AmountPaid(5) is AmountPaid6.
  ''' </summary>
  Public Property AmountPaid(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("AmountPaid" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("AmountPaid" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' The fallback passed is Date.Now, so whenever GetDateTimeColumn uses it the result is the time
  ''' of the read, and two reads can differ. DatePaid(3) is column DatePaid4.
  ''' </summary>
  Public Property DatePaid(ByVal I As Int32) As Date
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      ' Because the fallback moves with the clock, comparing a fallback date from two reads does
      ' not give equal values.
      Return GetDateTimeColumn("DatePaid" & val, Date.Now)
    End Get
    Set(ByVal Value As Date)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("DatePaid" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' String slot stored as varchar(10) according to the column list. Reads fall back to an empty
  ''' string. BatchNo(3) is column BatchNo4.
  ''' </summary>
  Public Property BatchNo(ByVal I As Int32) As String
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetStringColumn("BatchNo" & val, "")
    End Get
    Set(ByVal Value As String)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("BatchNo" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' One-character flag column, varchar(1), for each of the six slots. PaidCdf(1) is column
  ''' PaidCdf2. Reads fall back to an empty string.
  ''' </summary>
  Public Property PaidCdf(ByVal I As Int32) As String
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetStringColumn("PaidCdf" & val, "")
    End Get
    Set(ByVal Value As String)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("PaidCdf" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Second set of face amounts with the same 0-to-5 mapping, so FaceAmount2_(0) is FaceAmount2_1.
  ''' </summary>
  Public Property FaceAmount2_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("FaceAmount2_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("FaceAmount2_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Penalty amounts for the second set. PenaltyAmount2_(3) is column PenaltyAmount2_4.
  ''' </summary>
  Public Property PenaltyAmount2_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("PenaltyAmount2_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("PenaltyAmount2_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Unlike the other groups there is no PaidCdp1 column, so this mapping is shifted by one and has
  ''' only five slots. PaidCdp(0) is PaidCdp2 and PaidCdp(4) is PaidCdp6. Index 5 has no case and
  ''' produces the bare name PaidCdp, which the column list lacks.
  ''' </summary>
  Public Property PaidCdp(ByVal I As Int32) As String
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "2"
        Case 1
          val = "3"
        Case 2
          val = "4"
        Case 3
          val = "5"
        Case 4
          val = "6"
      End Select
      Return GetStringColumn("PaidCdp" & val, "")
    End Get
    Set(ByVal Value As String)
      ' The setter keeps the same shifted mapping as the getter. Writing index 0 sets PaidCdp2.
      Dim item As String = ""
      Select Case I
        Case 0
          item = "2"
        Case 1
          item = "3"
        Case 2
          item = "4"
        Case 3
          item = "5"
        Case 4
          item = "6"
      End Select
      SetColumn("PaidCdp" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Third set of face amounts. FaceAmount3_(2) reads column FaceAmount3_3.
  ''' </summary>
  Public Property FaceAmount3_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("FaceAmount3_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("FaceAmount3_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Penalty amounts for the third set, same mapping as the face amounts.
  ''' </summary>
  Public Property PenaltyAmount3_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("PenaltyAmount3_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("PenaltyAmount3_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Fourth set of face amounts. FaceAmount4_(5) is column FaceAmount4_6.
  ''' </summary>
  Public Property FaceAmount4_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("FaceAmount4_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("FaceAmount4_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Penalty amounts for the fourth set.
  ''' </summary>
  Public Property PenaltyAmount4_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("PenaltyAmount4_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("PenaltyAmount4_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Single currency column with no slot index. Reads fall back to 0.
  ''' </summary>
  Public Property SchPerCapFace As Decimal
    Get
      Return GetDecimalColumn("SchPerCapFace", 0)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("SchPerCapFace", Value)
    End Set
  End Property
  ''' <summary>
  ''' Single currency column paired with SchPerCapFace. Reads fall back to 0.
  ''' </summary>
  Public Property SchPerCapPenalty As Decimal
    Get
      Return GetDecimalColumn("SchPerCapPenalty", 0)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("SchPerCapPenalty", Value)
    End Set
  End Property
  ''' <summary>
  ''' Single currency column. Reads fall back to 0.
  ''' </summary>
  Public Property HmAmount As Decimal
    Get
      Return GetDecimalColumn("HmAmount", 0)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("HmAmount", Value)
    End Set
  End Property
  ''' <summary>
  ''' Single currency column. Reads fall back to 0.
  ''' </summary>
  Public Property FmAmount As Decimal
    Get
      Return GetDecimalColumn("FmAmount", 0)
    End Get
    Set(ByVal Value As Decimal)
      SetColumn("FmAmount", Value)
    End Set
  End Property
  ''' <summary>
  ''' Sets 5 and 6 follow the same mapping as sets 1 to 4. In the create statement, slots 1 to 4 of
  ''' these sets come before slots 5 and 6 of every set, an order ToString and SetColumnDefaults
  ''' follow.
  ''' </summary>
  Public Property FaceAmount5_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("FaceAmount5_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("FaceAmount5_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Sixth set of face amounts. FaceAmount6_(0) is column FaceAmount6_1.
  ''' </summary>
  Public Property FaceAmount6_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("FaceAmount6_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("FaceAmount6_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Penalty amounts for the fifth set.
  ''' </summary>
  Public Property PenaltyAmount5_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("PenaltyAmount5_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("PenaltyAmount5_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Penalty amounts for the sixth set. PenaltyAmount6_(5) is column PenaltyAmount6_6.
  ''' </summary>
  Public Property PenaltyAmount6_(ByVal I As Int32) As Decimal
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDecimalColumn("PenaltyAmount6_" & val, 0)
    End Get
    Set(ByVal Value As Decimal)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("PenaltyAmount6_" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Uses the same Date.Now fallback as DatePaid. DatePosted(5) is column DatePosted6, the last
  ''' column of the create statement.
  ''' </summary>
  Public Property DatePosted(ByVal I As Int32) As Date
    Get
      Dim val As String = ""
      Select Case I
        Case 0
          val = "1"
        Case 1
          val = "2"
        Case 2
          val = "3"
        Case 3
          val = "4"
        Case 4
          val = "5"
        Case 5
          val = "6"
      End Select
      Return GetDateTimeColumn("DatePosted" & val, Date.Now)
    End Get
    Set(ByVal Value As Date)
      Dim item As String = ""
      Select Case I
        Case 0
          item = "1"
        Case 1
          item = "2"
        Case 2
          item = "3"
        Case 3
          item = "4"
        Case 4
          item = "5"
        Case 5
          item = "6"
      End Select
      SetColumn("DatePosted" & item, Value)
    End Set
  End Property
  ''' <summary>
  ''' Returns the shared list itself, not a copy, so anything that changes it changes it for every
  ''' instance.
  ''' </summary>
  Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
    Get
      Return _ColInfo
    End Get
  End Property
  ''' <summary>
  ''' Insert reads the builder through this property. It is Nothing until the first Construct has
  ''' run.
  ''' </summary>
  Protected Overrides ReadOnly Property Builder As SqlBuilder
    Get
      Return _Builder
    End Get
  End Property
  ''' <summary>
  ''' Builds a blank row. No connection, transaction or connection string is assigned by this
  ''' constructor.
  ''' </summary>
  Public Sub New()
    Construct()
  End Sub
  ''' <summary>
  ''' Uses an existing connection. Trans is left as it was.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection)
    Me.Conn = _Conn
    Construct()
  End Sub
  ''' <summary>
  ''' GetRecords, Insert and CreateTable attach Trans to their commands, so those commands join the
  ''' caller's transaction on this connection.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction)
    Conn = _Conn
    Trans = _Trans
    Construct()
  End Sub
  ''' <summary>
  ''' Stores only the string. GetRecords passes it on to the instances it creates instead of sharing
  ''' a connection.
  ''' </summary>
  Public Sub New(ByVal _ConnectionString As String)
    ConnectionString = _ConnectionString
    Construct()
  End Sub
  ''' <summary>
  ''' Loads the row right after Construct. The Boolean from GetRecord is discarded, so callers must
  ''' check Valid to know whether the parcel was found.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection, ByVal _ParcelNo As String)
    Conn = _Conn
    Construct()
    GetRecord(_ParcelNo)
  End Sub
  ''' <summary>
  ''' Like the previous constructor, but commands that attach Trans run inside the given
  ''' transaction. Valid reports whether the parcel was found.
  ''' </summary>
  Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction, ByVal _ParcelNo As String)
    Conn = _Conn
    Trans = _Trans
    Construct()
    GetRecord(_ParcelNo)
  End Sub
  ''' <summary>
  ''' Connection-string form of the loading constructor. Valid reports whether the parcel was found.
  ''' </summary>
  Public Sub New(ByVal _ConnectionString As String, ByVal _ParcelNo As String)
    ConnectionString = _ConnectionString
    Construct()
    GetRecord(_ParcelNo)
  End Sub
  ''' <summary>
  ''' Every constructor runs this. TableName is set first because SqlBuilder receives it when the
  ''' shared builder is created. Clear runs before PopulateColInfo, so during the first construction
  ''' in a process _ColInfo is still empty while Clear runs.
  ''' </summary>
  Private Sub Construct()
    TableName = "TaxCoupons"
    Clear()
    ' Locking on the shared list makes filling it and creating _Builder happen once even under
    ' concurrent construction. The emptiness check in PopulateColInfo and the Nothing check here
    ' stop later instances from redoing the work.
    SyncLock _ColInfo
      PopulateColInfo()
      If _Builder Is Nothing Then _Builder = New SqlBuilder(TableName, ColInfo)
    End SyncLock
  End Sub
  ''' <summary>
  ''' Entries are in alphabetical order, not in the order of CreateTable's statement. The list is
  ''' filled only when empty, so repeated calls add nothing.
  ''' </summary>
  Protected Overrides Sub PopulateColInfo()
    If _ColInfo.Count = 0 Then
      ' Arguments per entry are the name, a .NET type name, the SQL type, a width (15 for
      ' currency, 40 for datetime, the varchar length for strings), an empty string and two flags.
      _ColInfo.Add(New ColumnInfo("AmountPaid1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("AmountPaid2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("AmountPaid3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("AmountPaid4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("AmountPaid5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("AmountPaid6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("BatchNo1", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("BatchNo2", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("BatchNo3", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("BatchNo4", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("BatchNo5", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("BatchNo6", "String", "varchar(10)", 10, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaid1", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaid2", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaid3", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaid4", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaid5", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePaid6", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePosted1", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePosted2", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePosted3", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePosted4", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePosted5", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("DatePosted6", "DateTime", "datetime", 40, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount1_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount1_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount1_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount1_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount1_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount1_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount2_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount2_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount2_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount2_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount2_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount2_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount3_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount3_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount3_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount3_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount3_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount3_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount4_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount4_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount4_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount4_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount4_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount4_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount5_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount5_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount5_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount5_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount5_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount5_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount6_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount6_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount6_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount6_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount6_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FaceAmount6_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("FmAmount", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("HmAmount", "Decimal", "currency", 15, "", False, False))
      ' Flag columns are one character wide. PaidCdp starts at 2, matching the shifted mapping of
      ' the indexed property.
      _ColInfo.Add(New ColumnInfo("PaidCdf1", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdf2", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdf3", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdf4", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdf5", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdf6", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdp2", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdp3", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdp4", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdp5", "String", "varchar(1)", 1, "", False, False))
      _ColInfo.Add(New ColumnInfo("PaidCdp6", "String", "varchar(1)", 1, "", False, False))
      ' ParcelNo is the only entry with True in the first flag position. It is also the column
      ' CreateTable declares as not null and as the primary key.
      _ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(10) not null", 10, "", True, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount1_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount1_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount1_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount1_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount1_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount1_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount2_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount2_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount2_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount2_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount2_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount2_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount3_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount3_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount3_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount3_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount3_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount3_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount4_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount4_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount4_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount4_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount4_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount4_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount5_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount5_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount5_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount5_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount5_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount5_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount6_1", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount6_2", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount6_3", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount6_4", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount6_5", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("PenaltyAmount6_6", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPerCapFace", "Decimal", "currency", 15, "", False, False))
      _ColInfo.Add(New ColumnInfo("SchPerCapPenalty", "Decimal", "currency", 15, "", False, False))
    End If
  End Sub
  ''' <summary>
  ''' Resets the instance to a blank record. EmptyRow runs first, then the defaults are written over
  ''' it, then Valid is cleared so Delete refuses the record. An exception from setting the defaults
  ''' is swallowed, leaving whatever EmptyRow produced.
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
  ''' Gives each column a starting value: 0 for amounts, an empty string for text, and the current
  ''' time for every DatePaid and DatePosted slot. A freshly cleared record therefore carries the
  ''' moment it was cleared rather than an empty date. The order follows the create statement, not
  ''' the column list.
  ''' </summary>
  Public Sub SetColumnDefaults()
    ' The empty key written here is what Delete() would use if Valid were set on a cleared record.
    ParcelNo = ""
    FaceAmount1_(0) = 0
    FaceAmount1_(1) = 0
    FaceAmount1_(2) = 0
    FaceAmount1_(3) = 0
    PenaltyAmount1_(0) = 0
    PenaltyAmount1_(1) = 0
    PenaltyAmount1_(2) = 0
    PenaltyAmount1_(3) = 0
    AmountPaid(0) = 0
    ' Date.Now is read separately for each slot, so the stored times can differ by the ticks that
    ' pass between calls.
    DatePaid(0) = Date.Now
    BatchNo(0) = ""
    PaidCdf(0) = ""
    FaceAmount2_(0) = 0
    FaceAmount2_(1) = 0
    FaceAmount2_(2) = 0
    FaceAmount2_(3) = 0
    PenaltyAmount2_(0) = 0
    PenaltyAmount2_(1) = 0
    PenaltyAmount2_(2) = 0
    PenaltyAmount2_(3) = 0
    AmountPaid(1) = 0
    DatePaid(1) = Date.Now
    BatchNo(1) = ""
    PaidCdf(1) = ""
    ' PaidCdp(0) is column PaidCdp2, the first column in its group.
    PaidCdp(0) = ""
    FaceAmount3_(0) = 0
    FaceAmount3_(1) = 0
    FaceAmount3_(2) = 0
    FaceAmount3_(3) = 0
    PenaltyAmount3_(0) = 0
    PenaltyAmount3_(1) = 0
    PenaltyAmount3_(2) = 0
    PenaltyAmount3_(3) = 0
    AmountPaid(2) = 0
    DatePaid(2) = Date.Now
    BatchNo(2) = ""
    PaidCdf(2) = ""
    PaidCdp(1) = ""
    FaceAmount4_(0) = 0
    FaceAmount4_(1) = 0
    FaceAmount4_(2) = 0
    FaceAmount4_(3) = 0
    PenaltyAmount4_(0) = 0
    PenaltyAmount4_(1) = 0
    PenaltyAmount4_(2) = 0
    PenaltyAmount4_(3) = 0
    AmountPaid(3) = 0
    DatePaid(3) = Date.Now
    BatchNo(3) = ""
    PaidCdf(3) = ""
    PaidCdp(2) = ""
    SchPerCapFace = 0
    SchPerCapPenalty = 0
    HmAmount = 0
    FmAmount = 0
    AmountPaid(4) = 0
    AmountPaid(5) = 0
    BatchNo(4) = ""
    BatchNo(5) = ""
    DatePaid(4) = Date.Now
    DatePaid(5) = Date.Now
    FaceAmount5_(0) = 0
    FaceAmount5_(1) = 0
    FaceAmount5_(2) = 0
    FaceAmount5_(3) = 0
    FaceAmount6_(0) = 0
    FaceAmount6_(1) = 0
    FaceAmount6_(2) = 0
    FaceAmount6_(3) = 0
    PaidCdf(4) = ""
    PaidCdf(5) = ""
    PaidCdp(3) = ""
    PaidCdp(4) = ""
    PenaltyAmount5_(0) = 0
    PenaltyAmount5_(1) = 0
    PenaltyAmount5_(2) = 0
    PenaltyAmount5_(3) = 0
    PenaltyAmount6_(0) = 0
    PenaltyAmount6_(1) = 0
    PenaltyAmount6_(2) = 0
    PenaltyAmount6_(3) = 0
    ' Slots 5 and 6 of every face and penalty set are reset here, after slots 1 to 4, in the same
    ' order the create statement lists them.
    FaceAmount1_(4) = 0
    FaceAmount1_(5) = 0
    FaceAmount2_(4) = 0
    FaceAmount2_(5) = 0
    FaceAmount3_(4) = 0
    FaceAmount3_(5) = 0
    FaceAmount4_(4) = 0
    FaceAmount4_(5) = 0
    FaceAmount5_(4) = 0
    FaceAmount5_(5) = 0
    FaceAmount6_(4) = 0
    FaceAmount6_(5) = 0
    PenaltyAmount1_(4) = 0
    PenaltyAmount1_(5) = 0
    PenaltyAmount2_(4) = 0
    PenaltyAmount2_(5) = 0
    PenaltyAmount3_(4) = 0
    PenaltyAmount3_(5) = 0
    PenaltyAmount4_(4) = 0
    PenaltyAmount4_(5) = 0
    PenaltyAmount5_(4) = 0
    PenaltyAmount5_(5) = 0
    PenaltyAmount6_(4) = 0
    PenaltyAmount6_(5) = 0
    ' Posting dates start at the current time like the payment dates do.
    DatePosted(0) = Date.Now
    DatePosted(1) = Date.Now
    DatePosted(2) = Date.Now
    DatePosted(3) = Date.Now
    DatePosted(4) = Date.Now
    DatePosted(5) = Date.Now
  End Sub
  ''' <summary>
  ''' Used by the ParcelNo constructors to load a record. The result is whatever Valid holds after
  ''' the lookup, so True means the row was found and copied into DataRow.
  ''' </summary>
  Public Function GetRecord(ByVal _ParcelNo As String) As Boolean
    Dim R As DataRow
    R = GetRow(_ParcelNo)
    ' When no row is found, the current row is left as it was and GetRow has cleared Valid, so
    ' the result is False.
    If Not R Is Nothing Then DataRow = R
    Return Valid
  End Function
  ''' <summary>
  ''' Selects all columns for the given parcel.
  ''' </summary>
  Public Function GetRow(ByVal _ParcelNo As String) As DataRow
    Return GetRow("*", _ParcelNo)
  End Function
  ''' <summary>
  ''' ColumnList is placed into the SQL text exactly as given, so it must already be valid column
  ''' syntax. Only the parcel number is sent as a parameter. OleDb binds parameters by position, so
  ''' the single value fills the single placeholder whatever its name.
  ''' </summary>
  Public Function GetRow(ByVal ColumnList As String, ByVal _ParcelNo As String) As DataRow
    Dim cmd As New OleDbCommand("select " & ColumnList & " from `TaxCoupons` where ParcelNo = @ParcelNo;")
    cmd.Parameters.AddWithValue("@ParcelNo", _ParcelNo)
    Return BaseGetRow(cmd)
  End Function
  ''' <summary>
  ''' Joins the names with a comma and a space, so {"ParcelNo", "AmountPaid1"} becomes "ParcelNo,
  ''' AmountPaid1". An empty array produces an empty column list.
  ''' </summary>
  Public Function GetRow(ByVal ColumnList As String(), ByVal _ParcelNo As String) As DataRow
    Dim cols As String = ""
    For Each col As String In ColumnList
      ' The separator is added only once cols already holds a name, so no leading comma appears.
      If Not cols = "" Then cols &= ", "
      cols &= col
    Next
    Return GetRow(cols, _ParcelNo)
  End Function

  ''' <summary>
  ''' WhereClause is appended after "where" as raw SQL text, so it must be a complete condition such
  ''' as "AmountPaid1 &gt; 0". When nothing matches, the list is empty and LastError is "No records
  ''' found". When the query fails, LastError holds the error and the list holds whatever was added
  ''' before the failure.
  ''' </summary>
  Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxCoupons)
    Dim _TaxCouponss As New List(Of TaxCoupons)
    Dim cmd As OleDbCommand = Nothing
    Dim adapter As OleDbDataAdapter = Nothing
    Dim data As New DataTable
    Try
      ' Opens the connection for this call only. Finally always disposes the adapter and command
      ' and calls Disconnect.
      Connect()
      cmd = New OleDbCommand("select * from `TaxCoupons` where " & WhereClause & ";", Conn)
      cmd.Transaction = Trans
      adapter = New System.Data.OleDb.OleDbDataAdapter(cmd)
      adapter.Fill(data)
      If data.Rows.Count > 0 Then
        For Each row As DataRow In data.Rows
          Dim c As TaxCoupons
          ' Each result gets its own TaxCoupons. With no connection string, the new instance
          ' shares this instance's Conn and Trans; otherwise it receives the connection string
          ' instead.
          If ConnectionString.Equals("") Then
            c = New TaxCoupons(Conn, Trans)
          Else
            c = New TaxCoupons(ConnectionString)
          End If
          ' All result instances point at the same DataTable, each at its own row. Valid is set
          ' explicitly so that Delete() and other Valid checks accept these instances.
          c.SetDataTable(data, row)
          c.Valid = True
          _TaxCouponss.Add(c)
        Next
      Else
        LastError = "No records found"
      End If
      data.Dispose()
    Catch oleEx As OleDbException
      ' Provider errors go through TranslateException. Any other exception keeps its own message
      ' in LastError.
      LastError = TranslateException(oleEx)
    Catch ex As Exception
      LastError = ex.Message
    Finally
      If Not adapter Is Nothing Then adapter.Dispose()
      If Not cmd Is Nothing Then cmd.Dispose()
      Disconnect()
    End Try
    Return _TaxCouponss
  End Function
  ''' <summary>
  ''' Runs a parameterised delete for any parcel number, whether or not a record is loaded. Nothing
  ''' in this overload touches the current row or Valid.
  ''' </summary>
  Public Function Delete(ByVal _ParcelNo As String) As Boolean
    Dim cmd As New OleDbCommand("delete from `TaxCoupons` where ParcelNo = @ParcelNo;")
    cmd.Parameters.AddWithValue("@ParcelNo", _ParcelNo)
    Return SqlCommandExec(cmd)
  End Function
  ''' <summary>
  ''' Deletes the row whose key is in the current record. The instance is then cleared even if the
  ''' delete failed, so the loaded values are gone either way, and the delete result is returned.
  ''' </summary>
  Public Function Delete() As Boolean
    If Not Valid Then
      LastError = "A valid current record is needed to delete"
      Return False
    End If
    Dim ret As Boolean = Delete(ParcelNo)
    Clear()
    Return ret
  End Function
  ''' <summary>
  ''' Inserts the current row. The shared builder creates its insert SQL from dataTable on the first
  ''' insert in the process. Later inserts reuse that text and only bind new parameter values from
  ''' DataRow.
  ''' </summary>
  Public Function Insert() As Boolean
    Dim cmd As OleDbCommand = Nothing
    Try
      Connect()
      If Builder.InsertCommand Is Nothing Then Builder.BuildSql(dataTable)
      cmd = New OleDbCommand(Builder.InsertCommand.ToString, Conn)
      Builder.SetInsertParameters(DataRow, cmd)
      cmd.Transaction = Trans
      cmd.ExecuteNonQuery()
      ' Valid becomes True only after ExecuteNonQuery returns without error, so a record inserted
      ' here can then be deleted through Delete().
      Valid = True
    Catch oleEx As OleDbException
      LastError = TranslateException(oleEx)
      ' Returning from the Catch still runs Finally, so the command is disposed and the connection
      ' released on failure as well.
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If cmd IsNot Nothing Then
        cmd.Dispose()
      End If
      Disconnect()
    End Try
    Return True
  End Function
  ''' <summary>
  ''' Issues a fixed create statement. Its column types and widths must stay in step with
  ''' PopulateColInfo if either is edited. On failure LastError is set and False is returned.
  ''' </summary>
  Public Overrides Function CreateTable() As Boolean
    Dim cmd As OleDbCommand = Nothing
    Try
      Connect()

      ' Backticks quote the table and column names. ParcelNo is the only not-null column and the
      ' primary key, and the column order here is the one ToString and SetColumnDefaults follow.
      Dim createSql As String = "create table `TaxCoupons` (`ParcelNo` varchar(10) not null, `FaceAmount1_1` currency, `FaceAmount1_2` currency, `FaceAmount1_3` currency, `FaceAmount1_4` currency, `PenaltyAmount1_1` currency, `PenaltyAmount1_2` currency, `PenaltyAmount1_3` currency, `PenaltyAmount1_4` currency, `AmountPaid1` currency, `DatePaid1` datetime, `BatchNo1` varchar(10), `PaidCdf1` varchar(1), `FaceAmount2_1` currency, `FaceAmount2_2` currency, `FaceAmount2_3` currency, `FaceAmount2_4` currency, `PenaltyAmount2_1` currency, `PenaltyAmount2_2` currency, `PenaltyAmount2_3` currency, `PenaltyAmount2_4` currency, `AmountPaid2` currency, `DatePaid2` datetime, `BatchNo2` varchar(10), `PaidCdf2` varchar(1), `PaidCdp2` varchar(1), `FaceAmount3_1` currency, `FaceAmount3_2` currency, `FaceAmount3_3` currency, `FaceAmount3_4` currency, `PenaltyAmount3_1` currency, `PenaltyAmount3_2` currency, `PenaltyAmount3_3` currency, `PenaltyAmount3_4` currency, `AmountPaid3` currency, `DatePaid3` datetime, `BatchNo3` varchar(10), `PaidCdf3` varchar(1), `PaidCdp3` varchar(1), `FaceAmount4_1` currency, `FaceAmount4_2` currency, `FaceAmount4_3` currency, `FaceAmount4_4` currency, `PenaltyAmount4_1` currency, `PenaltyAmount4_2` currency, `PenaltyAmount4_3` currency, `PenaltyAmount4_4` currency, `AmountPaid4` currency, `DatePaid4` datetime, `BatchNo4` varchar(10), `PaidCdf4` varchar(1), `PaidCdp4` varchar(1), `SchPerCapFace` currency, `SchPerCapPenalty` currency, `HmAmount` currency, `FmAmount` currency, `AmountPaid5` currency, `AmountPaid6` currency, `BatchNo5` varchar(10), `BatchNo6` varchar(10), `DatePaid5` datetime, `DatePaid6` datetime, `FaceAmount5_1` currency, `FaceAmount5_2` currency, `FaceAmount5_3` currency, `FaceAmount5_4` currency, `FaceAmount6_1` currency, `FaceAmount6_2` currency, `FaceAmount6_3` currency, `FaceAmount6_4` currency, `PaidCdf5` varchar(1), `PaidCdf6` varchar(1), `PaidCdp5` varchar(1), `PaidCdp6` varchar(1), `PenaltyAmount5_1` currency, `PenaltyAmount5_2` currency, `PenaltyAmount5_3` currency, `PenaltyAmount5_4` currency, `PenaltyAmount6_1` currency, `PenaltyAmount6_2` currency, `PenaltyAmount6_3` currency, `PenaltyAmount6_4` currency, `FaceAmount1_5` currency, `FaceAmount1_6` currency, `FaceAmount2_5` currency, `FaceAmount2_6` currency, `FaceAmount3_5` currency, `FaceAmount3_6` currency, `FaceAmount4_5` currency, `FaceAmount4_6` currency, `FaceAmount5_5` currency, `FaceAmount5_6` currency, `FaceAmount6_5` currency, `FaceAmount6_6` currency, `PenaltyAmount1_5` currency, `PenaltyAmount1_6` currency, `PenaltyAmount2_5` currency, `PenaltyAmount2_6` currency, `PenaltyAmount3_5` currency, `PenaltyAmount3_6` currency, `PenaltyAmount4_5` currency, `PenaltyAmount4_6` currency, `PenaltyAmount5_5` currency, `PenaltyAmount5_6` currency, `PenaltyAmount6_5` currency, `PenaltyAmount6_6` currency, `DatePosted1` datetime, `DatePosted2` datetime, `DatePosted3` datetime, `DatePosted4` datetime, `DatePosted5` datetime, `DatePosted6` datetime, primary key (`ParcelNo`) );"
      cmd = New OleDbCommand(createSql, Conn)
      cmd.Transaction = Trans
      cmd.ExecuteNonQuery()
      ' Setting cmd to Nothing after disposing it keeps the Finally block from disposing it a
      ' second time.
      cmd.Dispose()
      cmd = Nothing

    Catch oleEx As OleDbException
      LastError = TranslateException(oleEx)
      Return False
    Catch ex As Exception
      LastError = ex.Message
      Return False
    Finally
      If cmd IsNot Nothing Then
        cmd.Dispose()
      End If
      Disconnect()
    End Try
    Return True
  End Function
  ''' <summary>
  ''' Builds a comma-separated dump of every column in create-statement order, ParcelNo first and
  ''' DatePosted(5) last with no trailing separator. Decimals and dates become text using the
  ''' current culture, so the output can differ between machines. Any date the helper substitutes
  ''' shows the Date.Now fallback.
  ''' </summary>
  Public Overrides Function ToString() as String
    Dim sb As New StringBuilder
    sb.Append(ParcelNo & ", ")
    sb.Append(FaceAmount1_(0) & ", ")
    sb.Append(FaceAmount1_(1) & ", ")
    sb.Append(FaceAmount1_(2) & ", ")
    sb.Append(FaceAmount1_(3) & ", ")
    sb.Append(PenaltyAmount1_(0) & ", ")
    sb.Append(PenaltyAmount1_(1) & ", ")
    sb.Append(PenaltyAmount1_(2) & ", ")
    sb.Append(PenaltyAmount1_(3) & ", ")
    sb.Append(AmountPaid(0) & ", ")
    sb.Append(DatePaid(0).ToString() & ", ")
    sb.Append(BatchNo(0) & ", ")
    sb.Append(PaidCdf(0) & ", ")
    sb.Append(FaceAmount2_(0) & ", ")
    sb.Append(FaceAmount2_(1) & ", ")
    sb.Append(FaceAmount2_(2) & ", ")
    sb.Append(FaceAmount2_(3) & ", ")
    sb.Append(PenaltyAmount2_(0) & ", ")
    sb.Append(PenaltyAmount2_(1) & ", ")
    sb.Append(PenaltyAmount2_(2) & ", ")
    sb.Append(PenaltyAmount2_(3) & ", ")
    sb.Append(AmountPaid(1) & ", ")
    sb.Append(DatePaid(1).ToString() & ", ")
    sb.Append(BatchNo(1) & ", ")
    sb.Append(PaidCdf(1) & ", ")
    ' PaidCdp(0), column PaidCdp2, follows PaidCdf(1) here, as it does in the create statement.
    sb.Append(PaidCdp(0) & ", ")
    sb.Append(FaceAmount3_(0) & ", ")
    sb.Append(FaceAmount3_(1) & ", ")
    sb.Append(FaceAmount3_(2) & ", ")
    sb.Append(FaceAmount3_(3) & ", ")
    sb.Append(PenaltyAmount3_(0) & ", ")
    sb.Append(PenaltyAmount3_(1) & ", ")
    sb.Append(PenaltyAmount3_(2) & ", ")
    sb.Append(PenaltyAmount3_(3) & ", ")
    sb.Append(AmountPaid(2) & ", ")
    sb.Append(DatePaid(2).ToString() & ", ")
    sb.Append(BatchNo(2) & ", ")
    sb.Append(PaidCdf(2) & ", ")
    sb.Append(PaidCdp(1) & ", ")
    sb.Append(FaceAmount4_(0) & ", ")
    sb.Append(FaceAmount4_(1) & ", ")
    sb.Append(FaceAmount4_(2) & ", ")
    sb.Append(FaceAmount4_(3) & ", ")
    sb.Append(PenaltyAmount4_(0) & ", ")
    sb.Append(PenaltyAmount4_(1) & ", ")
    sb.Append(PenaltyAmount4_(2) & ", ")
    sb.Append(PenaltyAmount4_(3) & ", ")
    sb.Append(AmountPaid(3) & ", ")
    sb.Append(DatePaid(3).ToString() & ", ")
    sb.Append(BatchNo(3) & ", ")
    sb.Append(PaidCdf(3) & ", ")
    sb.Append(PaidCdp(2) & ", ")
    sb.Append(SchPerCapFace & ", ")
    sb.Append(SchPerCapPenalty & ", ")
    sb.Append(HmAmount & ", ")
    sb.Append(FmAmount & ", ")
    sb.Append(AmountPaid(4) & ", ")
    sb.Append(AmountPaid(5) & ", ")
    sb.Append(BatchNo(4) & ", ")
    sb.Append(BatchNo(5) & ", ")
    sb.Append(DatePaid(4).ToString() & ", ")
    sb.Append(DatePaid(5).ToString() & ", ")
    sb.Append(FaceAmount5_(0) & ", ")
    sb.Append(FaceAmount5_(1) & ", ")
    sb.Append(FaceAmount5_(2) & ", ")
    sb.Append(FaceAmount5_(3) & ", ")
    sb.Append(FaceAmount6_(0) & ", ")
    sb.Append(FaceAmount6_(1) & ", ")
    sb.Append(FaceAmount6_(2) & ", ")
    sb.Append(FaceAmount6_(3) & ", ")
    sb.Append(PaidCdf(4) & ", ")
    sb.Append(PaidCdf(5) & ", ")
    sb.Append(PaidCdp(3) & ", ")
    sb.Append(PaidCdp(4) & ", ")
    sb.Append(PenaltyAmount5_(0) & ", ")
    sb.Append(PenaltyAmount5_(1) & ", ")
    sb.Append(PenaltyAmount5_(2) & ", ")
    sb.Append(PenaltyAmount5_(3) & ", ")
    sb.Append(PenaltyAmount6_(0) & ", ")
    sb.Append(PenaltyAmount6_(1) & ", ")
    sb.Append(PenaltyAmount6_(2) & ", ")
    sb.Append(PenaltyAmount6_(3) & ", ")
    sb.Append(FaceAmount1_(4) & ", ")
    sb.Append(FaceAmount1_(5) & ", ")
    sb.Append(FaceAmount2_(4) & ", ")
    sb.Append(FaceAmount2_(5) & ", ")
    sb.Append(FaceAmount3_(4) & ", ")
    sb.Append(FaceAmount3_(5) & ", ")
    sb.Append(FaceAmount4_(4) & ", ")
    sb.Append(FaceAmount4_(5) & ", ")
    sb.Append(FaceAmount5_(4) & ", ")
    sb.Append(FaceAmount5_(5) & ", ")
    sb.Append(FaceAmount6_(4) & ", ")
    sb.Append(FaceAmount6_(5) & ", ")
    sb.Append(PenaltyAmount1_(4) & ", ")
    sb.Append(PenaltyAmount1_(5) & ", ")
    sb.Append(PenaltyAmount2_(4) & ", ")
    sb.Append(PenaltyAmount2_(5) & ", ")
    sb.Append(PenaltyAmount3_(4) & ", ")
    sb.Append(PenaltyAmount3_(5) & ", ")
    sb.Append(PenaltyAmount4_(4) & ", ")
    sb.Append(PenaltyAmount4_(5) & ", ")
    sb.Append(PenaltyAmount5_(4) & ", ")
    sb.Append(PenaltyAmount5_(5) & ", ")
    sb.Append(PenaltyAmount6_(4) & ", ")
    sb.Append(PenaltyAmount6_(5) & ", ")
    sb.Append(DatePosted(0).ToString() & ", ")
    sb.Append(DatePosted(1).ToString() & ", ")
    sb.Append(DatePosted(2).ToString() & ", ")
    sb.Append(DatePosted(3).ToString() & ", ")
    sb.Append(DatePosted(4).ToString() & ", ")
    ' The last value has no separator appended, so the result ends without a trailing comma.
    sb.Append(DatePosted(5).ToString())
    Return sb.ToString
  End Function
End Class
End Namespace
