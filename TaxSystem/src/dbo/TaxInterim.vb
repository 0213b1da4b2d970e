Imports System.Text

Namespace dbo
''' <summary>
''' Each instance holds one current row in the inherited DataRow, with Valid, LastError, Conn, Trans
''' and ConnectionString carrying its state between calls, so loading a second record replaces the
''' first.
''' </summary>
Public Class TaxInterim
    Inherits dbo.DboTable
    ''' <summary>
    ''' One builder for the whole process, created lazily in Construct and used by Insert; because
    ''' it is Shared, the insert SQL generated on the first Insert is reused by every later
    ''' instance.
    ''' </summary>
    Private Shared _Builder As SqlBuilder
    ''' <summary>
    ''' Shared column metadata, filled once by PopulateColInfo; it is also the lock object in
    ''' Construct, which keeps the fill-once check and the builder creation from interleaving
    ''' between threads.
    ''' </summary>
    Private Shared _ColInfo As New List(Of ColumnInfo)
    ''' <summary>
    ''' Every instance returns the same List object, so a change made through one record is seen by
    ''' all of them.
    ''' </summary>
    Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
        Get
            Return _ColInfo
        End Get
    End Property
    ''' <summary>
    ''' Stays Nothing until the first instance has run Construct.
    ''' </summary>
    Protected Overrides ReadOnly Property Builder As SqlBuilder
        Get
            Return _Builder
        End Get
    End Property
    ''' <summary>
    ''' Primary key: it is the only column created not null and is the filter in every GetRow and
    ''' Delete; the 0 passed to the getter is the same value SetColumnDefaults writes.
    ''' </summary>
    Public Property BillNo As Integer
        Get
            Return GetIntegerColumn("BillNo", 0)
        End Get
        Set(value As Integer)
            SetColumn("BillNo", value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as a long integer column; the getter's default argument is 0.
    ''' </summary>
    Public Property Year As Integer
        Get
            Return GetIntegerColumn("Year", 0)
        End Get
        Set(value As Integer)
            SetColumn("Year", value)
        End Set
    End Property
    ''' <summary>
    ''' Single-character code; the 1 passed to SetColumn equals the varchar(1) width declared for
    ''' Type in PopulateColInfo and CreateTable, and the other non-indexed string setters likewise
    ''' pass their own declared widths.
    ''' </summary>
    Public Property Type As String
        Get
            Return GetStringColumn("Type", "")
        End Get
        Set(value As String)
            SetColumn("Type", value, 1)
        End Set
    End Property
    ''' <summary>
    ''' One character, width 1 in both the setter and the column declaration.
    ''' </summary>
    Public Property CurPrev As String
        Get
            Return GetStringColumn("CurPrev", "")
        End Get
        Set(value As String)
            SetColumn("CurPrev", value, 1)
        End Set
    End Property
    ''' <summary>
    ''' The getter passes DateTime.Now as its default, evaluated on each read, so whenever that
    ''' default is used successive reads return different times; the other date properties behave
    ''' the same way.
    ''' </summary>
    Public Property EffectiveDate As DateTime
        Get
            Return GetDateTimeColumn("EffectiveDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("EffectiveDate", value)
        End Set
    End Property
    ''' <summary>
    ''' Integer count kept as a long column; nothing in this class derives it from EffectiveDate or
    ''' EffectiveDateEnd.
    ''' </summary>
    Public Property MonthsToBill As Integer
        Get
            Return GetIntegerColumn("MonthsToBill", 0)
        End Get
        Set(value As Integer)
            SetColumn("MonthsToBill", value)
        End Set
    End Property
    ''' <summary>
    ''' OldAssessment, NewAssessment and AssessmentDiff are three independent currency columns.
    ''' </summary>
    Public Property OldAssessment As Decimal
        Get
            Return GetDecimalColumn("OldAssessment", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("OldAssessment", value)
        End Set
    End Property
    Public Property NewAssessment As Decimal
        Get
            return GetDecimalColumn("NewAssessment", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("NewAssessment", value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as its own column; nothing here computes it from OldAssessment and NewAssessment, so
    ''' it changes only when assigned.
    ''' </summary>
    Public Property AssessmentDiff As Decimal
        Get
            Return GetDecimalColumn("AssessmentDiff", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("AssessmentDiff", value)
        End Set
    End Property
    ''' <summary>
    ''' Ten characters wide, and indexed as ParcelIntKey by CreateTable, which makes it a practical
    ''' GetRecords filter.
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
    ''' Forty characters wide, and indexed as OwnerIntKey by CreateTable.
    ''' </summary>
    Public Property OwnerName As String
        Get
            Return GetStringColumn("OwnerName", "")
        End Get
        Set(value As String)
            SetColumn("OwnerName", value, 40)
        End Set
    End Property
    Default Public Property Address(I As Integer) As String
        Get
            ' The getter and setter repeat the same mapping, so a change in slot count has to be
            ' made in both, and also in PopulateColInfo, CreateTable, SetColumnDefaults and
            ' ToString.
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
            End Select

            ' The suffix is appended to the base name; for I = 2, Temp is "3" and the column read
            ' is Address3.
            Return GetStringColumn("Address" & Temp, "")
        End Get
        Set(value As String)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
            End Select
            ' Writes to the same column the getter reads for that index, e.g. Address(4) = x
            ' stores x in Address5.
            SetColumn("Address" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Four slots: PropDesc(0) to PropDesc(3) address PropDesc1 to PropDesc4, so PropDesc(3) reads
    ''' PropDesc4.
    ''' </summary>
    Public Property PropDesc(I As Integer) As String
        Get
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            Return GetStringColumn("PropDesc" & Temp, "")
        End Get
        Set(value As String)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            SetColumn("PropDesc" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Eight slots: index 0 to 7 maps to CtyFace1 to CtyFace8, using the same index scheme as
    ''' CtyDiscount, CtyPenalty and CtyDesc, so index 5 reaches CtyFace6, CtyDiscount6, CtyPenalty6
    ''' and CtyDesc6.
    ''' </summary>
    Public Property CtyFace(I As Integer) As Decimal
        Get
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            ' Reads a currency column, with 0D as the getter's default argument.
            Return GetDecimalColumn("CtyFace" & Temp, 0D)
        End Get
        Set(value As Decimal)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            SetColumn("CtyFace" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Same eight-slot mapping as CtyFace, e.g. CtyDiscount(0) is column CtyDiscount1.
    ''' </summary>
    Public Property CtyDiscount(I As Integer) As Decimal
        Get
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            Return GetDecimalColumn("CtyDiscount" & Temp, 0D)
        End Get
        Set(value As Decimal)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            SetColumn("CtyDiscount" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Same eight-slot mapping as CtyFace, e.g. CtyPenalty(7) is column CtyPenalty8.
    ''' </summary>
    Public Property CtyPenalty(I As Integer) As Decimal
        Get
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            Return GetDecimalColumn("CtyPenalty" & Temp, 0D)
        End Get
        Set(value As Decimal)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            SetColumn("CtyPenalty" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Four slots, 0 to 3 mapping to SchFace1 to SchFace4, the same scheme as SchDiscount and
    ''' SchPenalty.
    ''' </summary>
    Public Property SchFace(I As Integer) As Decimal
        Get
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            Return GetDecimalColumn("SchFace" & Temp, 0D)
        End Get
        Set(value As Decimal)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            SetColumn("SchFace" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Same four-slot mapping as SchFace, e.g. SchDiscount(1) is column SchDiscount2.
    ''' </summary>
    Public Property SchDiscount(I As Integer) As Decimal
        Get
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            Return GetDecimalColumn("SchDiscount" & Temp, 0D)
        End Get
        Set(value As Decimal)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            SetColumn("SchDiscount" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Same four-slot mapping as SchFace, e.g. SchPenalty(3) is column SchPenalty4.
    ''' </summary>
    Public Property SchPenalty(I As Integer) As Decimal
        Get
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            Return GetDecimalColumn("SchPenalty" & Temp, 0D)
        End Get
        Set(value As Decimal)
            Dim Temp As String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
            End Select
            SetColumn("SchPenalty" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' The Street and Fire amounts are single currency columns, not indexed slots.
    ''' </summary>
    Public Property StreetFace As Decimal
        Get
            return GetDecimalColumn("StreetFace", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("StreetFace", value)
        End Set
    End Property
    Public Property StreetDiscount As Decimal
        Get
            return GetDecimalColumn("StreetDiscount", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("StreetDiscount", value)
        End Set
    End Property
    Public Property StreetPenalty As Decimal
        Get
            return GetDecimalColumn("StreetPenalty", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("StreetPenalty", value)
        End Set
    End Property
    Public Property FireFace As Decimal
        Get
            return GetDecimalColumn("FireFace", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("FireFace", value)
        End Set
    End Property
    Public Property FireDiscount As Decimal
        Get
            return GetDecimalColumn("FireDiscount", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("FireDiscount", value)
        End Set
    End Property
    Public Property FirePenalty As Decimal
        Get
            return GetDecimalColumn("FirePenalty", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("FirePenalty", value)
        End Set
    End Property
    ''' <summary>
    ''' One-character flag column; the setter passes width 1.
    ''' </summary>
    Public Property Paid As String
        Get
            return GetStringColumn("Paid", "")
        End Get
        Set(value As String)
            SetColumn("Paid", value, 1)
        End Set
    End Property
    ''' <summary>
    ''' Uses the DateTime.Now default like the other date getters.
    ''' </summary>
    Public Property DatePaid As DateTime
        Get
            return GetDateTimeColumn("DatePaid", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("DatePaid", value)
        End Set
    End Property
    ''' <summary>
    ''' String companion to the eight Cty amount slots: index 0 to 7 maps to CtyDesc1 to CtyDesc8,
    ''' each declared varchar(30) rather than the 40 used by Address and PropDesc.
    ''' </summary>
    Public Property CtyDesc(I as Integer) As String
        Get
            Dim Temp as String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            return GetStringColumn("CtyDesc" & Temp, "")
        End Get
        Set(value as String)
            Dim Temp as String = ""
            Select Case I
                Case 0
                    Temp = "1"
                Case 1
                    Temp = "2"
                Case 2
                    Temp = "3"
                Case 3
                    Temp = "4"
                Case 4
                    Temp = "5"
                Case 5
                    Temp = "6"
                Case 6
                    Temp = "7"
                Case 7
                    Temp = "8"
            End Select
            SetColumn("CtyDesc" & Temp, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as its own column; this class never sums it from the face, discount or penalty
    ''' amounts.
    ''' </summary>
    Public Property TotalPaid As Decimal
        Get
            return GetDecimalColumn("TotalPaid", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("TotalPaid", value)
        End Set
    End Property
    ''' <summary>
    ''' Ten characters wide, matching varchar(10).
    ''' </summary>
    Public Property CheckNo As String
        Get
            return GetStringColumn("CheckNo", "")
        End Get
        Set(value As String)
            SetColumn("CheckNo", value, 10)
        End Set
    End Property
    ''' <summary>
    ''' BillDate, DiscountDate, FaceDate and PenaltyDate are separate datetime columns, each reset
    ''' to the current time by SetColumnDefaults.
    ''' </summary>
    Public Property BillDate As DateTime
        Get
            return GetDateTimeColumn("BillDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("BillDate", value)
        End Set
    End Property
    Public Property DiscountDate As DateTime
        Get
            return GetDateTimeColumn("DiscountDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("DiscountDate", value)
        End Set
    End Property
    Public Property FaceDate As DateTime
        Get
            return GetDateTimeColumn("FaceDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("FaceDate", value)
        End Set
    End Property
    Public Property PenaltyDate As DateTime
        Get
            return GetDateTimeColumn("PenaltyDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("PenaltyDate", value)
        End Set
    End Property
    ''' <summary>
    ''' Two characters wide, matching varchar(2).
    ''' </summary>
    Public Property LienYear As String
        Get
            return GetStringColumn("LienYear", "")
        End Get
        Set(value As String)
            SetColumn("LienYear", value, 2)
        End Set
    End Property
    Public Property LienCode As String
        Get
            return GetStringColumn("LienCode", "")
        End Get
        Set(value As String)
            SetColumn("LienCode", value, 1)
        End Set
    End Property
    Public Property PaidPeriod As String
        Get
            return GetStringColumn("PaidPeriod", "")
        End Get
        Set(value As String)
            SetColumn("PaidPeriod", value, 1)
        End Set
    End Property
    ''' <summary>
    ''' Six characters wide, matching varchar(6).
    ''' </summary>
    Public Property SchoolNum As String
        Get
            return GetStringColumn("SchoolNum", "")
        End Get
        Set(value As String)
            SetColumn("SchoolNum", value, 6)
        End Set
    End Property
    ''' <summary>
    ''' One character wide, matching varchar(1).
    ''' </summary>
    Public Property FireCode As String
        Get
            return GetStringColumn("FireCode", "")
        End Get
        Set(value As String)
            SetColumn("FireCode", value, 1)
        End Set
    End Property
    ''' <summary>
    ''' Another date column using the DateTime.Now default.
    ''' </summary>
    Public Property EffectiveDateEnd As DateTime
        Get
            return GetDateTimeColumn("EffectiveDateEnd", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("EffectiveDateEnd", value)
        End Set
    End Property
    ''' <summary>
    ''' Single currency columns, not slots of an indexed property.
    ''' </summary>
    Public Property FixedDiscount3 As Decimal
        Get
            return GetDecimalColumn("FixedDiscount3", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("FixedDiscount3", value)
        End Set
    End Property
    Public Property FixedFace3 As Decimal
        Get
            return GetDecimalColumn("FixedFace3", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("FixedFace3", value)
        End Set
    End Property
    Public Property FixedPenalty3 As Decimal
        Get
            return GetDecimalColumn("FixedPenalty3", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("FixedPenalty3", value)
        End Set
    End Property
    ''' <summary>
    ''' The only Boolean property, stored in a bit column and defaulting to False.
    ''' </summary>
    Public Property PartialYear As Boolean
        Get
            return GetBooleanColumn("PartialYear", False)
        End Get
        Set(value As Boolean)
            SetColumn("PartialYear", value)
        End Set
    End Property
    ''' <summary>
    ''' Date column with the DateTime.Now default.
    ''' </summary>
    Public Property DatePosted As DateTime
        Get
            return GetDateTimeColumn("DatePosted", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("DatePosted", value)
        End Set
    End Property
    ''' <summary>
    ''' Currency column defaulting to 0.
    ''' </summary>
    Public Property Homestead As Decimal
        Get
            return GetDecimalColumn("Homestead", 0D)
        End Get
        Set(value As Decimal)
            SetColumn("Homestead", value)
        End Set
    End Property
    ''' <summary>
    ''' The widest string column; the setter passes 255, the declared varchar(255) width.
    ''' </summary>
    Public Property SingleRound As String
        Get
            return GetStringColumn("SingleRound", "")
        End Get
        Set(value As String)
            SetColumn("SingleRound", value, 255)
        End Set
    End Property
    ''' <summary>
    ''' Sets no connection details, leaving Conn, Trans and ConnectionString as the base class
    ''' initialises them.
    ''' </summary>
    Public Sub New() 
        Construct()
    End Sub
    ''' <summary>
    ''' Uses an existing connection; GetRecords passes Conn and Trans on to each result when
    ''' ConnectionString is empty.
    ''' </summary>
    Public Sub New(_Conn As OleDb.OleDbConnection) 
        Conn = _Conn
        Construct()
    End Sub
    ''' <summary>
    ''' GetRecords, Insert and CreateTable attach Trans to their commands, so their work runs inside
    ''' the caller's transaction.
    ''' </summary>
    Public Sub New(_Conn As OleDb.OleDbConnection, _Trans As OleDb.OleDbTransaction) 
        Conn = _Conn
        Trans = _Trans
        Construct()
    End Sub
    ''' <summary>
    ''' GetRecords hands this string, rather than a connection, to each record it returns.
    ''' </summary>
    Public Sub New(_ConnectionString As String) 
        ConnectionString = _ConnectionString
        Construct()
    End Sub
    ''' <summary>
    ''' Loads the row at once; the Boolean from GetRecord is discarded, so callers check Valid
    ''' afterwards.
    ''' </summary>
    Public Sub New(_Conn As OleDb.OleDbConnection, _BillNo As Integer) 
        Conn = _Conn
        Construct()
        Me.GetRecord(_BillNo)
    End Sub
    ''' <summary>
    ''' Same as the previous overload but inside the given transaction, which is set before the load
    ''' runs.
    ''' </summary>
    Public Sub New(_Conn As OleDb.OleDbConnection, _Trans As OleDb.OleDbTransaction, _BillNo As Integer) 
        Conn = _Conn
        Trans = _Trans
        Construct()
        Me.GetRecord(_BillNo)
    End Sub
    ''' <summary>
    ''' Loads by BillNo using the connection string; as with the other loading constructors, Valid
    ''' tells whether a row was found.
    ''' </summary>
    Public Sub New(_ConnectionString As String, _BillNo As Integer) 
        ConnectionString = _ConnectionString
        Construct()
        Me.GetRecord(_BillNo)
    End Sub

    ''' <summary>
    ''' Sets TableName before the SqlBuilder is created because the builder's constructor receives
    ''' it. Clear runs before the lock, so on the first instance the defaults are written while the
    ''' shared column list is still empty.
    ''' </summary>
    Private Sub Construct() 
        TableName = "TaxInterim"
        Clear()
        ' Without this lock, two first instances on different threads could both see Count = 0 and
        ' add every column twice, or could each create a builder.
        SyncLock _ColInfo
            PopulateColInfo()
            If _Builder Is Nothing Then
                _Builder = New SqlBuilder(TableName, ColInfo)
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Fills the list only when it is empty, so each later instance pays just a count check.
    ''' Entries are alphabetical, not in property or CREATE TABLE order. The arguments are column
    ''' name, .NET type name, SQL type and a width, then a string and two flags. BillNo is the only
    ''' entry whose first flag is True, and it is the primary key in CreateTable.
    ''' </summary>
    Protected Overrides Sub PopulateColInfo()
        If _ColInfo.Count = 0 Then
            _ColInfo.Add(New ColumnInfo("Address1", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("Address2", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("Address3", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("Address4", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("Address5", "String", "varchar(40)", 40, "", False, False) )
            ' Non-string columns carry fixed widths: currency 15, datetime 40, long 11 and bit 1.
            _ColInfo.Add(New ColumnInfo("AssessmentDiff", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("BillDate", "DateTime", "datetime", 40, "", False, False) )
            ' Declared long not null, the same text CreateTable uses for the key column.
            _ColInfo.Add(New ColumnInfo("BillNo", "Integer", "long not null", 11, "", True, False) )
            _ColInfo.Add(New ColumnInfo("CheckNo", "String", "varchar(10)", 10, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc1", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc2", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc3", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc4", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc5", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc6", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc7", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDesc8", "String", "varchar(30)", 30, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount1", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount2", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount4", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount5", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount6", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount7", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyDiscount8", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace1", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace2", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace4", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace5", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace6", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace7", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyFace8", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty1", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty2", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty4", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty5", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty6", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty7", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CtyPenalty8", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("CurPrev", "String", "varchar(1)", 1, "", False, False) )
            _ColInfo.Add(New ColumnInfo("DatePaid", "DateTime", "datetime", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("DatePosted", "DateTime", "datetime", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("DiscountDate", "DateTime", "datetime", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("EffectiveDate", "DateTime", "datetime", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("EffectiveDateEnd", "DateTime", "datetime", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FaceDate", "DateTime", "datetime", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FireCode", "String", "varchar(1)", 1, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FireDiscount", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FireFace", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FirePenalty", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FixedDiscount3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FixedFace3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("FixedPenalty3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("Homestead", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("LienCode", "String", "varchar(1)", 1, "", False, False) )
            _ColInfo.Add(New ColumnInfo("LienYear", "String", "varchar(2)", 2, "", False, False) )
            _ColInfo.Add(New ColumnInfo("MonthsToBill", "Integer", "long", 11, "", False, False) )
            _ColInfo.Add(New ColumnInfo("NewAssessment", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("OldAssessment", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("OwnerName", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("Paid", "String", "varchar(1)", 1, "", False, False) )
            _ColInfo.Add(New ColumnInfo("PaidPeriod", "String", "varchar(1)", 1, "", False, False) )
            _ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(10)", 10, "", False, False) )
            _ColInfo.Add(New ColumnInfo("PartialYear", "Boolean", "bit", 1, "", False, False) )
            _ColInfo.Add(New ColumnInfo("PenaltyDate", "DateTime", "datetime", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("PropDesc1", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("PropDesc2", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("PropDesc3", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("PropDesc4", "String", "varchar(40)", 40, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchDiscount1", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchDiscount2", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchDiscount3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchDiscount4", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchFace1", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchFace2", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchFace3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchFace4", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchoolNum", "String", "varchar(6)", 6, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchPenalty1", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchPenalty2", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchPenalty3", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SchPenalty4", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("SingleRound", "String", "varchar(255)", 255, "", False, False) )
            _ColInfo.Add(New ColumnInfo("StreetDiscount", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("StreetFace", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("StreetPenalty", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("TotalPaid", "Decimal", "currency", 15, "", False, False) )
            _ColInfo.Add(New ColumnInfo("Type", "String", "varchar(1)", 1, "", False, False) )
            ' The list must name the same columns as CreateTable and the properties; a column
            ' added in only one place leaves the builder and the table out of step.
            _ColInfo.Add(New ColumnInfo("Year", "Integer", "long", 11, "", False, False) )
        End If
    End Sub
    ''' <summary>
    ''' Resets the current row and marks it invalid. EmptyRow runs first so SetColumnDefaults writes
    ''' into a fresh row; any exception from the defaults is discarded, and Valid ends False either
    ''' way, which lets Delete() refuse a second delete of the same cleared object.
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
    ''' Writes a default to each property and each index slot: 0 for numbers, empty strings for
    ''' text, False for PartialYear and DateTime.Now for dates, so every date column of a cleared
    ''' record holds the moment Clear ran. A new column needs a line here as well as in
    ''' PopulateColInfo, CreateTable and ToString.
    ''' </summary>
    Public Sub SetColumnDefaults() 
        BillNo = 0
        Year = 0
        Type = ""
        CurPrev = ""
        EffectiveDate = DateTime.Now
        MonthsToBill = 0
        OldAssessment = 0
        NewAssessment = 0
        AssessmentDiff = 0
        ParcelNo = ""
        OwnerName = ""
        Address(0) = ""
        Address(1) = ""
        Address(2) = ""
        Address(3) = ""
        Address(4) = ""
        PropDesc(0) = ""
        PropDesc(1) = ""
        PropDesc(2) = ""
        PropDesc(3) = ""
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
        Paid = ""
        DatePaid = DateTime.Now
        CtyDesc(0) = ""
        CtyDesc(1) = ""
        CtyDesc(2) = ""
        CtyDesc(3) = ""
        CtyDesc(4) = ""
        CtyDesc(5) = ""
        CtyDesc(6) = ""
        CtyDesc(7) = ""
        TotalPaid = 0
        CheckNo = ""
        BillDate = DateTime.Now
        DiscountDate = DateTime.Now
        FaceDate = DateTime.Now
        PenaltyDate = DateTime.Now
        LienYear = ""
        LienCode = ""
        PaidPeriod = ""
        SchoolNum = ""
        FireCode = ""
        EffectiveDateEnd = DateTime.Now
        FixedDiscount3 = 0
        FixedFace3 = 0
        FixedPenalty3 = 0
        PartialYear = false
        DatePosted = DateTime.Now
        Homestead = 0
        SingleRound = ""
    End Sub
    ''' <summary>
    ''' Replaces the current row only when GetRow finds one; otherwise the previous row stays. The
    ''' result is the Valid flag rather than a test of R, so it reports whatever state the
    ''' assignment to DataRow, or an earlier Clear, left behind.
    ''' </summary>
    Public Function GetRecord(_BillNo as Integer) As Boolean 
        Dim R As DataRow = GetRow(_BillNo)
        If R IsNot Nothing Then
            DataRow = R
        End If
        Return Valid
    End Function
    ''' <summary>
    ''' Selects all columns for the given key.
    ''' </summary>
    Public Overloads Function GetRow(_BillNo as Integer) As DataRow 
        Return GetRow("*", _BillNo)
    End Function
    Public Overloads Function GetRow(ColumnList as String, _BillNo as Integer) As DataRow 
        Dim Cmd As New OleDb.OleDbCommand("select " & ColumnList & " from `TaxInterim` where BillNo = @BillNo;")
        Cmd.Parameters.AddWithValue("@BillNo", _BillNo)
        Return BaseGetRow(Cmd)
    End Function
    ''' <summary>
    ''' Joins the names into one list: {"BillNo", "OwnerName"} becomes "BillNo, OwnerName", which
    ''' the string overload then queries.
    ''' </summary>
    Public Overloads Function GetRow(ColumnList as String(), _BillNo as Integer) As DataRow 
        Dim csvList As String = ""
        For Each Str As String In ColumnList
            ' The separator goes before every name but the first, so no leading or trailing comma
            ' appears.
            If csvList <> "" Then csvList += ", "
            csvList += Str
        Next
        Return GetRow(csvList, _BillNo)
    End Function
    ''' <summary>
    ''' WhereClause is pasted after where with no parameters, so it must be a complete SQL
    ''' condition; "Paid = 'Y'" gives select * from `TaxInterim` where Paid = 'Y';. One new record
    ''' is returned per row. With no rows, or on an error, the list is empty and LastError holds the
    ''' reason.
    ''' </summary>
    Public Function GetRecords(WhereClause As String) As List(Of TaxInterim)
        Dim Results As New List(Of TaxInterim)
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Dim Adapter As OleDb.OleDbDataAdapter = Nothing
        Dim dt As New DataTable
        Try
            ' Connect here and Disconnect in Finally bracket the whole query, so the connection is
            ' released even when Fill throws.
            Connect()
            Cmd = new OleDb.OleDbCommand("select * from `TaxInterim` where " & WhereClause & ";", Conn)
            Cmd.Transaction = Trans
            Adapter = New OleDb.OleDbDataAdapter(Cmd)
            Adapter.Fill(dt)
            If dt.Rows.Count > 0 Then
                ' Each result is a separate TaxInterim whose row is R inside the shared DataTable
                ' dt; its constructor's Clear is superseded by SetDataTable, and it is marked
                ' Valid directly.
                For Each R As DataRow In dt.Rows
                    Dim rec As TaxInterim
                    ' A result connects the same way as this instance, through the open connection
                    ' and transaction when no connection string is set and otherwise through the
                    ' string, so later Insert or Delete calls on it behave like this one's.
                    If ConnectionString.Equals("") Then
                        rec = New TaxInterim(Conn, Trans)
                    Else
                        rec = New TaxInterim(ConnectionString)
                    End If
                    rec.SetDataTable(dt, R)
                    rec.Valid = True
                    Results.Add(rec)
                Next
            Else
                ' Zero rows is not an exception and is reported only through LastError.
                LastError = "No records found"
            End If
            dt.Dispose()
        Catch oleExcept As OleDb.OleDbException
            LastError = TranslateException(oleExcept)
        Catch Except As Exception
            LastError = Except.Message
        Finally
            If Adapter IsNot Nothing Then
                Adapter.Dispose()
            End If
            If Cmd IsNot Nothing Then
                Cmd.Dispose()
            End If
            Disconnect()
        End Try
        Return Results
    End Function
    ''' <summary>
    ''' Deletes by key with a bound parameter through SqlCommandExec, whatever row is currently
    ''' loaded; BillNo is the primary key, so at most one row matches.
    ''' </summary>
    Public Overloads Function Delete(_BillNo as Integer) As Boolean 
        Dim Cmd As New OleDb.OleDbCommand("delete from `TaxInterim` where BillNo = @BillNo;")
        Cmd.Parameters.AddWithValue("@BillNo", _BillNo)
        Return SqlCommandExec(Cmd)
    End Function
    ''' <summary>
    ''' Needs a loaded record (Valid True), deletes it by its BillNo, then clears the object whether
    ''' or not the delete succeeded; only the returned Boolean says which happened.
    ''' </summary>
    Public Overloads Function Delete() As Boolean 
        If Not Valid Then
            LastError = "A valid current record is needed to delete"
            Return False
        End If
        ' BillNo is read before Clear, which would reset it to 0.
        Dim Result as Boolean = Delete(BillNo)
        Clear()
        Return Result
    End Function
    ''' <summary>
    ''' Inserts the current row as a new record. The SQL is built once per process, from the first
    ''' caller's dataTable, and kept in the shared builder; later calls from any instance only bind
    ''' their own DataRow values. Valid becomes True only after ExecuteNonQuery succeeds; a BillNo
    ''' that already exists violates the primary key and ends up in LastError with False returned.
    ''' </summary>
    Public Function Insert() As Boolean
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Try
            Connect()
            If Builder.InsertCommand Is Nothing Then
                Builder.BuildSql(dataTable)
            End If
            ' The command is always bound to this instance's Conn, even though the SQL text is
            ' shared.
            Cmd = new OleDb.OleDbCommand(Builder.InsertCommand.ToString, Conn)
            ' Parameter values come from DataRow, so property assignments must be made before this
            ' call.
            Builder.SetInsertParameters(DataRow, Cmd)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            Valid = True
        Catch oleExcept As OleDb.OleDbException
            LastError = TranslateException(oleExcept)
            Return False
        Catch Except As Exception
            LastError = Except.Message
            Return False
        Finally
            If Cmd IsNot Nothing Then
                Cmd.Dispose()
            End If
            ' Runs on success and failure alike, after the Return in a Catch has been decided.
            Disconnect()
        End Try
        ' Reached only when no exception occurred.
        Return True
    End Function
    ''' <summary>
    ''' Creates the table with BillNo as primary key, then the OwnerIntKey index on OwnerName and
    ''' the ParcelIntKey index on ParcelNo, as three separate statements under Trans. If a later
    ''' statement fails, what the earlier ones created remains unless the caller rolls back the
    ''' transaction; the method only returns False with LastError set.
    ''' </summary>
    Public Overrides Function CreateTable() As Boolean
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Try
            Connect()
            ' Column names and SQL types here must agree with PopulateColInfo and the setters'
            ' widths; e.g. OwnerName is varchar(40) here, in its ColumnInfo entry and in its
            ' setter.
            dim Sql As String = "create table `TaxInterim` (`BillNo` long not null, `Year` long, `Type` varchar(1), `CurPrev` varchar(1), `EffectiveDate` datetime, `MonthsToBill` long, `OldAssessment` currency, `NewAssessment` currency, `AssessmentDiff` currency, `ParcelNo` varchar(10), `OwnerName` varchar(40), `Address1` varchar(40), `Address2` varchar(40), `Address3` varchar(40), `Address4` varchar(40), `Address5` varchar(40), `PropDesc1` varchar(40), `PropDesc2` varchar(40), `PropDesc3` varchar(40), `PropDesc4` varchar(40), `CtyFace1` currency, `CtyFace2` currency, `CtyFace3` currency, `CtyFace4` currency, `CtyFace5` currency, `CtyFace6` currency, `CtyFace7` currency, `CtyFace8` currency, `CtyDiscount1` currency, `CtyDiscount2` currency, `CtyDiscount3` currency, `CtyDiscount4` currency, `CtyDiscount5` currency, `CtyDiscount6` currency, `CtyDiscount7` currency, `CtyDiscount8` currency, `CtyPenalty1` currency, `CtyPenalty2` currency, `CtyPenalty3` currency, `CtyPenalty4` currency, `CtyPenalty5` currency, `CtyPenalty6` currency, `CtyPenalty7` currency, `CtyPenalty8` currency, `SchFace1` currency, `SchFace2` currency, `SchFace3` currency, `SchFace4` currency, `SchDiscount1` currency, `SchDiscount2` currency, `SchDiscount3` currency, `SchDiscount4` currency, `SchPenalty1` currency, `SchPenalty2` currency, `SchPenalty3` currency, `SchPenalty4` currency, `StreetFace` currency, `StreetDiscount` currency, `StreetPenalty` currency, `FireFace` currency, `FireDiscount` currency, `FirePenalty` currency, `Paid` varchar(1), `DatePaid` datetime, `CtyDesc1` varchar(30), `CtyDesc2` varchar(30), `CtyDesc3` varchar(30), `CtyDesc4` varchar(30), `CtyDesc5` varchar(30), `CtyDesc6` varchar(30), `CtyDesc7` varchar(30), `CtyDesc8` varchar(30), `TotalPaid` currency, `CheckNo` varchar(10), `BillDate` datetime, `DiscountDate` datetime, `FaceDate` datetime, `PenaltyDate` datetime, `LienYear` varchar(2), `LienCode` varchar(1), `PaidPeriod` varchar(1), `SchoolNum` varchar(6), `FireCode` varchar(1), `EffectiveDateEnd` datetime, `FixedDiscount3` currency, `FixedFace3` currency, `FixedPenalty3` currency, `PartialYear` bit, `DatePosted` datetime, `Homestead` currency, `SingleRound` varchar(255), primary key (`BillNo`) );"
            Cmd = new OleDb.OleDbCommand(Sql, Conn)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            ' Disposing and clearing Cmd after each statement leaves Finally to dispose only a
            ' command that failed partway through.
            Cmd.Dispose()
            Cmd = Nothing

            ' Secondary index on the owner name column, created after the table exists.
            Sql = "create index `OwnerIntKey` on `TaxInterim` (`OwnerName`);"
            Cmd = new OleDb.OleDbCommand(Sql, Conn)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            Cmd = Nothing

            ' Secondary index on the parcel number column; the last of the three statements.
            Sql = "create index `ParcelIntKey` on `TaxInterim` (`ParcelNo`);"
            Cmd = new OleDb.OleDbCommand(Sql, Conn)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            Cmd.Dispose()
            Cmd = Nothing
            Return True
        Catch oleExcept As OleDb.OleDbException
            LastError = TranslateException(oleExcept)
            Return False
        Catch Except As Exception
            LastError = Except.Message
            Return False
        Finally
            If Cmd IsNot Nothing Then
                Cmd.Dispose()
            End If
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Joins every property value with ", " in property order, expanding each indexed property slot
    ''' by slot, e.g. Address(0) through Address(4). Dates, decimals and the Boolean are converted
    ''' with current-culture rules, and no value is quoted, so a comma inside OwnerName or an
    ''' address line reads the same as a separator.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim Temp As New StringBuilder
        Temp.Append(BillNo & ", ")
        Temp.Append(Year & ", ")
        Temp.Append(Type & ", ")
        Temp.Append(CurPrev & ", ")
        Temp.Append(EffectiveDate.ToString() & ", ")
        Temp.Append(MonthsToBill & ", ")
        Temp.Append(OldAssessment & ", ")
        Temp.Append(NewAssessment & ", ")
        Temp.Append(AssessmentDiff & ", ")
        Temp.Append(ParcelNo & ", ")
        Temp.Append(OwnerName & ", ")
        Temp.Append(Address(0) & ", ")
        Temp.Append(Address(1) & ", ")
        Temp.Append(Address(2) & ", ")
        Temp.Append(Address(3) & ", ")
        Temp.Append(Address(4) & ", ")
        Temp.Append(PropDesc(0) & ", ")
        Temp.Append(PropDesc(1) & ", ")
        Temp.Append(PropDesc(2) & ", ")
        Temp.Append(PropDesc(3) & ", ")
        Temp.Append(CtyFace(0) & ", ")
        Temp.Append(CtyFace(1) & ", ")
        Temp.Append(CtyFace(2) & ", ")
        Temp.Append(CtyFace(3) & ", ")
        Temp.Append(CtyFace(4) & ", ")
        Temp.Append(CtyFace(5) & ", ")
        Temp.Append(CtyFace(6) & ", ")
        Temp.Append(CtyFace(7) & ", ")
        Temp.Append(CtyDiscount(0) & ", ")
        Temp.Append(CtyDiscount(1) & ", ")
        Temp.Append(CtyDiscount(2) & ", ")
        Temp.Append(CtyDiscount(3) & ", ")
        Temp.Append(CtyDiscount(4) & ", ")
        Temp.Append(CtyDiscount(5) & ", ")
        Temp.Append(CtyDiscount(6) & ", ")
        Temp.Append(CtyDiscount(7) & ", ")
        Temp.Append(CtyPenalty(0) & ", ")
        Temp.Append(CtyPenalty(1) & ", ")
        Temp.Append(CtyPenalty(2) & ", ")
        Temp.Append(CtyPenalty(3) & ", ")
        Temp.Append(CtyPenalty(4) & ", ")
        Temp.Append(CtyPenalty(5) & ", ")
        Temp.Append(CtyPenalty(6) & ", ")
        Temp.Append(CtyPenalty(7) & ", ")
        Temp.Append(SchFace(0) & ", ")
        Temp.Append(SchFace(1) & ", ")
        Temp.Append(SchFace(2) & ", ")
        Temp.Append(SchFace(3) & ", ")
        Temp.Append(SchDiscount(0) & ", ")
        Temp.Append(SchDiscount(1) & ", ")
        Temp.Append(SchDiscount(2) & ", ")
        Temp.Append(SchDiscount(3) & ", ")
        Temp.Append(SchPenalty(0) & ", ")
        Temp.Append(SchPenalty(1) & ", ")
        Temp.Append(SchPenalty(2) & ", ")
        Temp.Append(SchPenalty(3) & ", ")
        Temp.Append(StreetFace & ", ")
        Temp.Append(StreetDiscount & ", ")
        Temp.Append(StreetPenalty & ", ")
        Temp.Append(FireFace & ", ")
        Temp.Append(FireDiscount & ", ")
        Temp.Append(FirePenalty & ", ")
        Temp.Append(Paid & ", ")
        Temp.Append(DatePaid.ToString() & ", ")
        Temp.Append(CtyDesc(0) & ", ")
        Temp.Append(CtyDesc(1) & ", ")
        Temp.Append(CtyDesc(2) & ", ")
        Temp.Append(CtyDesc(3) & ", ")
        Temp.Append(CtyDesc(4) & ", ")
        Temp.Append(CtyDesc(5) & ", ")
        Temp.Append(CtyDesc(6) & ", ")
        Temp.Append(CtyDesc(7) & ", ")
        Temp.Append(TotalPaid & ", ")
        Temp.Append(CheckNo & ", ")
        Temp.Append(BillDate.ToString() & ", ")
        Temp.Append(DiscountDate.ToString() & ", ")
        Temp.Append(FaceDate.ToString() & ", ")
        Temp.Append(PenaltyDate.ToString() & ", ")
        Temp.Append(LienYear & ", ")
        Temp.Append(LienCode & ", ")
        Temp.Append(PaidPeriod & ", ")
        Temp.Append(SchoolNum & ", ")
        Temp.Append(FireCode & ", ")
        Temp.Append(EffectiveDateEnd.ToString() & ", ")
        Temp.Append(FixedDiscount3 & ", ")
        Temp.Append(FixedFace3 & ", ")
        Temp.Append(FixedPenalty3 & ", ")
        Temp.Append(PartialYear & ", ")
        Temp.Append(DatePosted.ToString() & ", ")
        Temp.Append(Homestead & ", ")
        ' The last value is appended without a trailing separator.
        Temp.Append(SingleRound)
        Return Temp.ToString()
    End Function
End Class
End Namespace
