' Maps one row of the TaxInterimHead table, keyed by the pair CountyNo and CurYear, onto typed
' properties over the row that the DboTable base holds. It also reads, lists, inserts, deletes and
' creates that table through OleDb commands. Numbered column groups such as CtyDesc1 to CtyDesc8
' are exposed as indexed properties, and each turns its zero-based index into the one-based column
' suffix. The column list and the SqlBuilder are shared by every instance and are filled once,
' under a lock, when the first instance is constructed; Insert later generates its SQL from that
' shared builder. Insert, GetRecords and CreateTable catch their own exceptions and report the
' failure through LastError and a False or empty result.
Imports System.Data.OleDb
Namespace dbo
Public Class TaxInterimHead
    Inherits DboTable

    ''' <summary>
    ''' Shared by all instances. Construct creates it once from TableName and the shared column
    ''' list, and the first Insert on any instance makes it generate its insert SQL from that
    ''' instance's data table.
    ''' </summary>
    Private Shared _Builder As SqlBuilder
    ''' <summary>
    ''' One column list for the whole type. PopulateColInfo fills it only while it is empty, and
    ''' Construct also locks on this list, so it serves as the lock object that guards the setup of
    ''' both shared fields.
    ''' </summary>
    Private Shared _ColInfo As New List(Of ColumnInfo)
    ''' <summary>
    ''' First half of the primary key. The setter passes 4, which matches the varchar(4) width given
    ''' for CountyNo in PopulateColInfo and in CreateTable.
    ''' </summary>
    Public Property CountyNo() As String
        Get
            Return GetStringColumn("CountyNo", "")
        End Get
        Set(ByVal Value As String)
            SetColumn("CountyNo", Value, 4)
        End Set
    End Property
    ''' <summary>
    ''' The setter passes 15, which matches the varchar(15) width declared for TwpName.
    ''' </summary>
    Public Property TwpName() As String
        Get
            Return GetStringColumn("TwpName", "")
        End Get
        Set(ByVal Value As String)
            SetColumn("TwpName", Value, 15)
        End Set
    End Property
    ''' <summary>
    ''' Second half of the primary key, paired with CountyNo in GetRow, in Delete and in the primary
    ''' key of CreateTable. Delete() reads it back from the current row to find the record to
    ''' remove.
    ''' </summary>
    Public Property CurYear() As Integer
        Get
            Return GetIntegerColumn("CurYear")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("CurYear", Value)
        End Set
    End Property
    Public Property PrevYear() As Integer
        Get
            Return GetIntegerColumn("PrevYear")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("PrevYear", Value)
        End Set
    End Property
    ''' <summary>
    ''' Zero-based index over the columns CtyDesc1 to CtyDesc8. Because this property is declared
    ''' Default, indexing an instance directly, as in Head(2), reads or writes CtyDesc(2), which is
    ''' the CtyDesc3 column.
    ''' </summary>
    Default Public Property CtyDesc(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            ' Index 0 to 7 maps to suffix 1 to 8, so I = 2 gives "CtyDesc3". Any other index, such
            ' as 8 or -1, leaves Num empty, and the bare name "CtyDesc" is used, which matches no
            ' entry in the column list.
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            Return GetStringColumn("CtyDesc" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            ' The setter repeats the getter's mapping by hand, so adding a slot means changing
            ' both Select blocks, plus PopulateColInfo, CreateTable, SetColumnDefaults and
            ' ToString.
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            ' No width argument is passed here, unlike the scalar string setters, although CtyDesc
            ' columns are declared varchar(18).
            SetColumn("CtyDesc" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Uses the same 0 to 7 to 1 to 8 mapping as CtyDesc, so CtyMillage(7) is the CtyMillage8
    ''' column. The value is declared as currency in the table and read and written as Decimal.
    ''' </summary>
    Public Property CtyMillage(ByVal I As Integer) As Decimal
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            Return GetDecimalColumn("CtyMillage" & Num)
        End Get
        Set(ByVal Value As Decimal)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            SetColumn("CtyMillage" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Previous-year counterpart of CtyMillage with the same eight slots. An index of 8 or more
    ''' reads the bare name "CtyPrevMillage".
    ''' </summary>
    Public Property CtyPrevMillage(ByVal I As Integer) As Decimal
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            Return GetDecimalColumn("CtyPrevMillage" & Num)
        End Get
        Set(ByVal Value As Decimal)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            SetColumn("CtyPrevMillage" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' One-character columns Round1 to Round8, declared varchar(1). The index range matches the
    ''' eight slots of CtyDesc, CtyMillage and CtyPrevMillage.
    ''' </summary>
    Public Property Round(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            Return GetStringColumn("Round" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            SetColumn("Round" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Eight one-character slots with the same mapping as Round, but backed by the RoundPrev1 to
    ''' RoundPrev8 columns.
    ''' </summary>
    Public Property RoundPrev(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            Return GetStringColumn("RoundPrev" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            SetColumn("RoundPrev" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Has only four slots, so indexes 0 to 3 map to SRound1 to SRound4. Indexes 4 to 7, which are
    ''' valid for Round, fall through here to the bare name "SRound".
    ''' </summary>
    Public Property SRound(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            Return GetStringColumn("SRound" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            SetColumn("SRound" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Four one-character slots, SRoundPrev1 to SRoundPrev4, with the same 0 to 3 range as SRound.
    ''' </summary>
    Public Property SRoundPrev(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            Return GetStringColumn("SRoundPrev" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            SetColumn("SRoundPrev" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' The Sch groups (SchDesc, SchMillage and SchPrevMillage) each have four slots, indexes 0 to
    ''' 3, in parallel with SRound and SRoundPrev rather than with the eight Cty slots.
    ''' </summary>
    Public Property SchDesc(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            Return GetStringColumn("SchDesc" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            SetColumn("SchDesc" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Four currency columns, SchMillage1 to SchMillage4, read as Decimal. For example,
    ''' SchMillage(3) is SchMillage4.
    ''' </summary>
    Public Property SchMillage(ByVal I As Integer) As Decimal
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            Return GetDecimalColumn("SchMillage" & Num)
        End Get
        Set(ByVal Value As Decimal)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            SetColumn("SchMillage" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Previous-year counterpart of SchMillage. Indexes outside 0 to 3 fall through to the bare
    ''' name "SchPrevMillage".
    ''' </summary>
    Public Property SchPrevMillage(ByVal I As Integer) As Decimal
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            Return GetDecimalColumn("SchPrevMillage" & Num)
        End Get
        Set(ByVal Value As Decimal)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            SetColumn("SchPrevMillage" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Plain long column read and written as Integer; no code in this class reads it to assign bill
    ''' numbers or advances it.
    ''' </summary>
    Public Property NextBillNo() As Integer
        Get
            Return GetIntegerColumn("NextBillNo")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("NextBillNo", Value)
        End Set
    End Property
    ''' <summary>
    ''' Three slots, 0 to 2, mapping to CollectorAddress1 to CollectorAddress3, each varchar(31).
    ''' Index 3, which is valid for CollectorOffice, falls through here to the bare name.
    ''' </summary>
    Public Property CollectorAddress(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
            End Select
            Return GetStringColumn("CollectorAddress" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
            End Select
            SetColumn("CollectorAddress" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Four slots, 0 to 3, mapping to CollectorOffice1 to CollectorOffice4, each varchar(63).
    ''' </summary>
    Public Property CollectorOffice(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            Return GetStringColumn("CollectorOffice" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            SetColumn("CollectorOffice" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' The setter passes 200, the varchar(200) width declared for SchMessage; CtyMessage below uses
    ''' the same width.
    ''' </summary>
    Public Property SchMessage() As String
        Get
            Return GetStringColumn("SchMessage", "")
        End Get
        Set(ByVal Value As String)
            SetColumn("SchMessage", Value, 200)
        End Set
    End Property
    Public Property CtyMessage() As String
        Get
            Return GetStringColumn("CtyMessage", "")
        End Get
        Set(ByVal Value As String)
            SetColumn("CtyMessage", Value, 200)
        End Set
    End Property
    ''' <summary>
    ''' Three varchar(31) slots, like CollectorAddress. Index 3 falls through to the bare name
    ''' "SchAddress".
    ''' </summary>
    Public Property SchAddress(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
            End Select
            Return GetStringColumn("SchAddress" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
            End Select
            SetColumn("SchAddress" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Four varchar(63) slots, like CollectorOffice.
    ''' </summary>
    Public Property SchOffice(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            Return GetStringColumn("SchOffice" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
            End Select
            SetColumn("SchOffice" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Month, Day and Year are three separate long columns, not one date value, and nothing here
    ''' checks that together they form a real date.
    ''' </summary>
    Public Property Month() As Integer
        Get
            Return GetIntegerColumn("Month")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("Month", Value)
        End Set
    End Property
    Public Property Day() As Integer
        Get
            Return GetIntegerColumn("Day")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("Day", Value)
        End Set
    End Property
    Public Property Year() As Integer
        Get
            Return GetIntegerColumn("Year")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("Year", Value)
        End Set
    End Property
    ''' <summary>
    ''' SchCurrentYear and SchPrevYear are separate from CurYear and PrevYear; only CurYear takes
    ''' part in the key.
    ''' </summary>
    Public Property SchCurrentYear() As Integer
        Get
            Return GetIntegerColumn("SchCurrentYear")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("SchCurrentYear", Value)
        End Set
    End Property
    Public Property SchPrevYear() As Integer
        Get
            Return GetIntegerColumn("SchPrevYear")
        End Get
        Set(ByVal Value As Integer)
            SetColumn("SchPrevYear", Value)
        End Set
    End Property
    ''' <summary>
    ''' The setter passes 1, the varchar(1) width declared for Fire. Street below is declared the
    ''' same way.
    ''' </summary>
    Public Property Fire() As String
        Get
            Return GetStringColumn("Fire", "")
        End Get
        Set(ByVal Value As String)
            SetColumn("Fire", Value, 1)
        End Set
    End Property
    Public Property Street() As String
        Get
            Return GetStringColumn("Street", "")
        End Get
        Set(ByVal Value As String)
            SetColumn("Street", Value, 1)
        End Set
    End Property
    ''' <summary>
    ''' Has only two slots: index 0 gives Factor1, index 1 gives Factor2, and any other index gives
    ''' the bare name "Factor".
    ''' </summary>
    Public Property Factor(ByVal I As Integer) As Decimal
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
            End Select
            Return GetDecimalColumn("Factor" & Num)
        End Get
        Set(ByVal Value As Decimal)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
            End Select
            SetColumn("Factor" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Two currency slots, PrevFactor1 and PrevFactor2, with the same 0 and 1 mapping as Factor.
    ''' </summary>
    Public Property PrevFactor(ByVal I As Integer) As Decimal
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
            End Select
            Return GetDecimalColumn("PrevFactor" & Num)
        End Get
        Set(ByVal Value As Decimal)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
            End Select
            SetColumn("PrevFactor" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Two currency slots, PriorFactor1 and PriorFactor2, with the same 0 and 1 mapping as Factor.
    ''' </summary>
    Public Property PriorFactor(ByVal I As Integer) As Decimal
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
            End Select
            Return GetDecimalColumn("PriorFactor" & Num)
        End Get
        Set(ByVal Value As Decimal)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
            End Select
            SetColumn("PriorFactor" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Eight one-character slots, County1 to County8, with the same 0 to 7 mapping as CtyDesc.
    ''' These columns are separate from CountyNo, which is part of the key.
    ''' </summary>
    Public Property County(ByVal I As Integer) As String
        Get
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            Return GetStringColumn("County" & Num, "")
        End Get
        Set(ByVal Value As String)
            Dim Num As String = ""
            Select Case I
                Case 0 : Num = "1"
                Case 1 : Num = "2"
                Case 2 : Num = "3"
                Case 3 : Num = "4"
                Case 4 : Num = "5"
                Case 5 : Num = "6"
                Case 6 : Num = "7"
                Case 7 : Num = "8"
            End Select
            SetColumn("County" & Num, Value)
        End Set
    End Property
    ''' <summary>
    ''' Returns the shared list itself, so every instance sees the same entries, and any change made
    ''' through this property affects them all.
    ''' </summary>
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
    ''' <summary>
    ''' Leaves the connection, transaction and connection string at whatever the base class starts
    ''' with. Construct still sets the table name, resets the row and prepares the shared metadata.
    ''' </summary>
    Public Sub New()
        Construct()
    End Sub
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection)
        Conn = _Conn
        Construct()
    End Sub
    ''' <summary>
    ''' Passing a transaction makes Insert, GetRecords and CreateTable attach their commands to it
    ''' through Cmd.Transaction.
    ''' </summary>
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _Trans As OleDb.OleDbTransaction)
        Conn = _Conn
        Trans = _Trans
        Construct()
    End Sub
    ''' <summary>
    ''' When an instance is built from a connection string, GetRecords gives each record it returns
    ''' that same string instead of a shared connection.
    ''' </summary>
    Public Sub New(ByVal _ConnectionString As String)
        ConnectionString = _ConnectionString
        Construct()
    End Sub
    ''' <summary>
    ''' Construct must run before GetRecord, because it sets TableName and resets the row. The
    ''' lookup replaces the cleared row only when a match exists, so a key that is not found leaves
    ''' an empty record with Valid set to False.
    ''' </summary>
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _CountyNo As String, ByVal _CurYear As Integer)
        Conn = _Conn
        Construct()
        GetRecord(_CountyNo, _CurYear)
    End Sub
    ''' <summary>
    ''' Same as the constructor above, but the lookup and later commands run inside the given
    ''' transaction.
    ''' </summary>
    Public Sub New(ByVal _Conn As OleDb.OleDbConnection, ByVal _Trans As OleDb.OleDbTransaction, ByVal _CountyNo As String, ByVal _CurYear As Integer)
        Conn = _Conn
        Trans = _Trans
        Construct()
        GetRecord(_CountyNo, _CurYear)
    End Sub
    Public Sub New(ByVal _ConnectionString As String, ByVal _CountyNo As String, ByVal _CurYear As Integer)
        ConnectionString = _ConnectionString
        Construct()
        GetRecord(_CountyNo, _CurYear)
    End Sub
    ''' <summary>
    ''' Shared set-up for every constructor; the order of its steps matters, as the notes below
    ''' explain.
    ''' </summary>
    Private Sub Construct()
        ' Set first, because the SqlBuilder created below is constructed from TableName.
        TableName = "TaxInterimHead"
        ' Clear runs before PopulateColInfo, so on the very first instance the row is reset while
        ' the shared column list is still empty.
        Clear()
        ' The lock stops two instances built at the same moment from both seeing an empty list,
        ' which would add every column twice, and from creating two builders.
        SyncLock _ColInfo
            PopulateColInfo()
            ' Built once for the type. Later instances reuse it, together with any insert SQL it
            ' has already generated.
            If _Builder Is Nothing Then
                _Builder = New SqlBuilder(TableName, ColInfo)
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' The Count = 0 guard means repeated construction never adds duplicate entries; calls made at
    ''' the same time depend on the lock in Construct. Entries are sorted by name, ignoring case,
    ''' not in the column order of CreateTable.
    ''' </summary>
    Protected Overrides Sub PopulateColInfo()
        If _ColInfo.Count = 0 Then
            ' Each entry gives the column name, a type name, the SQL type used in CreateTable, and
            ' a width. The width equals the varchar size for string columns, is 11 for long
            ' columns and 15 for currency columns.
            _ColInfo.Add(New ColumnInfo("CollectorAddress1", "String", "varchar(31)", 31))
            _ColInfo.Add(New ColumnInfo("CollectorAddress2", "String", "varchar(31)", 31))
            _ColInfo.Add(New ColumnInfo("CollectorAddress3", "String", "varchar(31)", 31))
            _ColInfo.Add(New ColumnInfo("CollectorOffice1", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("CollectorOffice2", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("CollectorOffice3", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("CollectorOffice4", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("County1", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("County2", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("County3", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("County4", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("County5", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("County6", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("County7", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("County8", "String", "varchar(1)", 1))
            ' Only CountyNo and CurYear get the two extra arguments, an empty string and True;
            ' they are the two columns of the primary key in CreateTable.
            _ColInfo.Add(New ColumnInfo("CountyNo", "String", "varchar(4) not null", 4, "", True))
            _ColInfo.Add(New ColumnInfo("CtyDesc1", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyDesc2", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyDesc3", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyDesc4", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyDesc5", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyDesc6", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyDesc7", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyDesc8", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("CtyMessage", "String", "varchar(200)", 200))
            _ColInfo.Add(New ColumnInfo("CtyMillage1", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyMillage2", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyMillage3", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyMillage4", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyMillage5", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyMillage6", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyMillage7", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyMillage8", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage1", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage2", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage3", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage4", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage5", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage6", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage7", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CtyPrevMillage8", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("CurYear", "Integer", "long not null", 11, "", True))
            _ColInfo.Add(New ColumnInfo("Day", "Integer", "long", 11))
            _ColInfo.Add(New ColumnInfo("Factor1", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("Factor2", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("Fire", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Month", "Integer", "long", 11))
            _ColInfo.Add(New ColumnInfo("NextBillNo", "Integer", "long", 11))
            _ColInfo.Add(New ColumnInfo("PrevFactor1", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("PrevFactor2", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("PrevYear", "Integer", "long", 11))
            _ColInfo.Add(New ColumnInfo("PriorFactor1", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("PriorFactor2", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("Round1", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Round2", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Round3", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Round4", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Round5", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Round6", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Round7", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Round8", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev1", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev2", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev3", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev4", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev5", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev6", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev7", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("RoundPrev8", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SchAddress1", "String", "varchar(31)", 31))
            _ColInfo.Add(New ColumnInfo("SchAddress2", "String", "varchar(31)", 31))
            _ColInfo.Add(New ColumnInfo("SchAddress3", "String", "varchar(31)", 31))
            _ColInfo.Add(New ColumnInfo("SchCurrentYear", "Integer", "long", 11))
            _ColInfo.Add(New ColumnInfo("SchDesc1", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("SchDesc2", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("SchDesc3", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("SchDesc4", "String", "varchar(18)", 18))
            _ColInfo.Add(New ColumnInfo("SchMessage", "String", "varchar(200)", 200))
            _ColInfo.Add(New ColumnInfo("SchMillage1", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchMillage2", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchMillage3", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchMillage4", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchOffice1", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("SchOffice2", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("SchOffice3", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("SchOffice4", "String", "varchar(63)", 63))
            _ColInfo.Add(New ColumnInfo("SchPrevMillage1", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchPrevMillage2", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchPrevMillage3", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchPrevMillage4", "Decimal", "currency", 15))
            _ColInfo.Add(New ColumnInfo("SchPrevYear", "Integer", "long", 11))
            _ColInfo.Add(New ColumnInfo("SRound1", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SRound2", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SRound3", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SRound4", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SRoundPrev1", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SRoundPrev2", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SRoundPrev3", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("SRoundPrev4", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("Street", "String", "varchar(1)", 1))
            _ColInfo.Add(New ColumnInfo("TwpName", "String", "varchar(15)", 15))
            _ColInfo.Add(New ColumnInfo("Year", "Integer", "long", 11))
        End If
    End Sub
    ''' <summary>
    ''' Resets the current row to default values and marks the record as not loaded. Construct calls
    ''' it for a new instance, and Delete() calls it after removing the row.
    ''' </summary>
    Public Sub Clear()
        EmptyRow()
        ' Any exception raised while setting the defaults is swallowed, so Clear always goes on to
        ' set Valid to False.
        Try
            SetColumnDefaults()
        Catch
        End Try
        Valid = False
    End Sub
    ''' <summary>
    ''' Assigns all 102 columns through their properties, setting strings to "" and numbers to 0, in
    ''' the same order as CreateTable. A new column needs a line here as well as in PopulateColInfo,
    ''' CreateTable and ToString.
    ''' </summary>
    Public Sub SetColumnDefaults()
        ' The key columns get "" and 0 too. Delete() relies on Valid, not on these values, to
        ' refuse a record that has been cleared.
        CountyNo = ""
        TwpName = ""
        CurYear = 0
        PrevYear = 0
        CtyDesc(0) = ""
        CtyDesc(1) = ""
        CtyDesc(2) = ""
        CtyDesc(3) = ""
        CtyDesc(4) = ""
        CtyDesc(5) = ""
        CtyDesc(6) = ""
        CtyDesc(7) = ""
        CtyMillage(0) = 0
        CtyMillage(1) = 0
        CtyMillage(2) = 0
        CtyMillage(3) = 0
        CtyMillage(4) = 0
        CtyMillage(5) = 0
        CtyMillage(6) = 0
        CtyMillage(7) = 0
        CtyPrevMillage(0) = 0
        CtyPrevMillage(1) = 0
        CtyPrevMillage(2) = 0
        CtyPrevMillage(3) = 0
        CtyPrevMillage(4) = 0
        CtyPrevMillage(5) = 0
        CtyPrevMillage(6) = 0
        CtyPrevMillage(7) = 0
        Round(0) = ""
        Round(1) = ""
        Round(2) = ""
        Round(3) = ""
        Round(4) = ""
        Round(5) = ""
        Round(6) = ""
        Round(7) = ""
        RoundPrev(0) = ""
        RoundPrev(1) = ""
        RoundPrev(2) = ""
        RoundPrev(3) = ""
        RoundPrev(4) = ""
        RoundPrev(5) = ""
        RoundPrev(6) = ""
        RoundPrev(7) = ""
        SRound(0) = ""
        SRound(1) = ""
        SRound(2) = ""
        SRound(3) = ""
        SRoundPrev(0) = ""
        SRoundPrev(1) = ""
        SRoundPrev(2) = ""
        SRoundPrev(3) = ""
        SchDesc(0) = ""
        SchDesc(1) = ""
        SchDesc(2) = ""
        SchDesc(3) = ""
        SchMillage(0) = 0
        SchMillage(1) = 0
        SchMillage(2) = 0
        SchMillage(3) = 0
        SchPrevMillage(0) = 0
        SchPrevMillage(1) = 0
        SchPrevMillage(2) = 0
        SchPrevMillage(3) = 0
        NextBillNo = 0
        CollectorAddress(0) = ""
        CollectorAddress(1) = ""
        CollectorAddress(2) = ""
        CollectorOffice(0) = ""
        CollectorOffice(1) = ""
        CollectorOffice(2) = ""
        CollectorOffice(3) = ""
        SchMessage = ""
        CtyMessage = ""
        SchAddress(0) = ""
        SchAddress(1) = ""
        SchAddress(2) = ""
        SchOffice(0) = ""
        SchOffice(1) = ""
        SchOffice(2) = ""
        SchOffice(3) = ""
        Month = 0
        Day = 0
        Year = 0
        SchCurrentYear = 0
        SchPrevYear = 0
        Fire = ""
        Street = ""
        Factor(0) = 0
        Factor(1) = 0
        PrevFactor(0) = 0
        PrevFactor(1) = 0
        PriorFactor(0) = 0
        PriorFactor(1) = 0
        County(0) = ""
        County(1) = ""
        County(2) = ""
        County(3) = ""
        County(4) = ""
        County(5) = ""
        County(6) = ""
        County(7) = ""
    End Sub
    ''' <summary>
    ''' Loads the row matching both key values into this instance. When no row matches, neither
    ''' DataRow nor Valid is changed, so the result is whatever Valid already was: False after
    ''' construction or Clear, but True if an earlier record is still loaded.
    ''' </summary>
    Public Function GetRecord(ByVal _CountyNo As String, ByVal _CurYear As Integer) As Boolean
        Dim Row As DataRow = GetRow(_CountyNo, _CurYear)
        If Row IsNot Nothing Then
            DataRow = Row
        End If
        Return Valid
    End Function
    ''' <summary>
    ''' Selects every column by passing "*" to the column-list overload.
    ''' </summary>
    Public Function GetRow(ByVal _CountyNo As String, ByVal _CurYear As Integer) As DataRow
        Return GetRow("*", _CountyNo, _CurYear)
    End Function
    Public Function GetRow(ByVal ColumnList As String, ByVal _CountyNo As String, ByVal _CurYear As Integer) As DataRow
        Dim cmd As New OleDb.OleDbCommand("select " & ColumnList & " from `TaxInterimHead` where CountyNo = @CountyNo and CurYear = @CurYear;")
        cmd.Parameters.AddWithValue("@CountyNo", _CountyNo)
        cmd.Parameters.AddWithValue("@CurYear", _CurYear)
        Return BaseGetRow(cmd)
    End Function
    ''' <summary>
    ''' Joins the names with ", " and hands the result to the string overload; for {"CountyNo",
    ''' "TwpName"} the list becomes "CountyNo, TwpName". The separator is added only before the
    ''' second and later names, so there is never a leading comma.
    ''' </summary>
    Public Function GetRow(ByVal ColumnList() As String, ByVal _CountyNo As String, ByVal _CurYear As Integer) As DataRow
        Dim StrColumns As String = ""
        For Each item As String In ColumnList
            If StrColumns <> "" Then
                StrColumns &= ", "
            End If
            StrColumns &= item
        Next
        Return GetRow(StrColumns, _CountyNo, _CurYear)
    End Function
    ''' <summary>
    ''' Runs any WHERE condition against the table and returns one new TaxInterimHead, marked valid,
    ''' for each matching row. The list is never Nothing. It is empty when no rows match or an early
    ''' error occurs, it may hold the records built before an error part-way through the loop, and
    ''' in both cases LastError says what happened.
    ''' </summary>
    Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxInterimHead)
        Dim TList As New List(Of TaxInterimHead)
        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim da As OleDb.OleDbDataAdapter = Nothing
        Dim dt As New DataTable
        Dim T As TaxInterimHead
        Try
            Connect()
            ' WhereClause is pasted unchanged into the SQL text. It must be a complete condition
            ' such as "CurYear > 0", without a trailing semicolon, because one is added here.
            cmd = New OleDb.OleDbCommand("select * from `TaxInterimHead` where " & WhereClause & ";", Conn)
            ' OleDb requires a command on a connection with a pending transaction to carry that
            ' transaction; Trans may also be Nothing.
            cmd.Transaction = Trans
            da = New OleDb.OleDbDataAdapter(cmd)
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    ' Each returned record gets either the same connection object or the same
                    ' connection string as this one; with the connection object, also its Trans.
                    If ConnectionString.Equals("") Then
                        T = New TaxInterimHead(Conn, Trans)
                    Else
                        T = New TaxInterimHead(ConnectionString)
                    End If
                    ' Each record points at its own row of the one shared DataTable. Valid is set
                    ' directly because these instances were not loaded through GetRecord.
                    T.SetDataTable(dt, dr)
                    T.Valid = True
                    TList.Add(T)
                Next
            Else
                ' No exception is raised here: the empty list is returned, and only LastError
                ' shows that nothing matched.
                LastError = "No records found"
            End If
            dt.Dispose()
        Catch ex As OleDb.OleDbException
            ' OleDb errors are passed through TranslateException; any other exception keeps its
            ' raw message.
            LastError = TranslateException(ex)
        Catch ex As Exception
            LastError = ex.Message
        Finally
            ' Runs on every path, including after a caught exception. The adapter and command are
            ' disposed before Disconnect.
            If da IsNot Nothing Then
                da.Dispose()
            End If
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
            Disconnect()
        End Try
        Return TList
    End Function
    ''' <summary>
    ''' Deletes by key without needing a loaded record, and follows the same positional-parameter
    ''' rule as GetRow. The result is whatever SqlCommandExec reports.
    ''' </summary>
    Public Function Delete(ByVal _CountyNo As String, ByVal _CurYear As Integer) As Boolean
        Dim cmd As New OleDb.OleDbCommand("delete from `TaxInterimHead` where CountyNo = @CountyNo and CurYear = @CurYear;")
        cmd.Parameters.AddWithValue("@CountyNo", _CountyNo)
        cmd.Parameters.AddWithValue("@CurYear", _CurYear)
        Return SqlCommandExec(cmd)
    End Function
    ''' <summary>
    ''' Deletes the record currently loaded in this instance. A record that is not Valid is refused:
    ''' LastError is set and nothing is sent to the database.
    ''' </summary>
    Public Function Delete() As Boolean
        If Not Valid Then
            LastError = "A valid current record is needed to delete"
            Return False
        Else
            ' Clear runs whether or not the delete succeeded, so after a failure the instance no
            ' longer holds the record; only Ret and LastError remain.
            Dim Ret As Boolean = Delete(CountyNo, CurYear)
            Clear()
            Return Ret
        End If
    End Function
    ''' <summary>
    ''' Inserts the current row as a new record and marks the instance Valid on success. If any step
    ''' throws, it returns False with LastError set, and the Finally block still disposes the
    ''' command and disconnects before that False is returned.
    ''' </summary>
    Public Function Insert() As Boolean
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Try
            Connect()
            ' The shared builder generates its INSERT SQL only once, from the data table of
            ' whichever instance inserts first. Every later Insert, on any instance, reuses that
            ' text.
            If Builder.InsertCommand Is Nothing Then
                Builder.BuildSql(dataTable)
            End If
            Cmd = New OleDb.OleDbCommand(Builder.InsertCommand.ToString, Conn)
            ' Values come from this instance's DataRow, so the row must be filled in before
            ' Insert. A CountyNo and CurYear pair that already exists collides with the primary
            ' key declared in CreateTable and ends in the OleDbException branch.
            Builder.SetInsertParameters(DataRow, Cmd)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            ' Valid is set only after ExecuteNonQuery returns, so a failed insert leaves Valid as
            ' it was.
            Valid = True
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
        Return True
    End Function
    ''' <summary>
    ''' Issues the CREATE TABLE statement on the current connection and transaction. It returns True
    ''' on success and False with LastError set on failure, for example when the table already
    ''' exists.
    ''' </summary>
    Public Overrides Function CreateTable() As Boolean
        Dim SqlStr As String = ""
        Dim Cmd As OleDb.OleDbCommand = Nothing
        Try
            Connect()
            ' Column names, SQL types and widths here must agree with PopulateColInfo. Backticks
            ' quote each identifier, and the composite primary key (CountyNo, CurYear) is the pair
            ' that GetRow and Delete look up.
            SqlStr = "create table `TaxInterimHead` " & _
                    "(`CountyNo` varchar(4) not null, " & _
                    "`TwpName` varchar(15), " & _
                    "`CurYear` long not null, " & _
                    "`PrevYear` long, " & _
                    "`CtyDesc1` varchar(18), " & _
                    "`CtyDesc2` varchar(18), " & _
                    "`CtyDesc3` varchar(18), " & _
                    "`CtyDesc4` varchar(18), " & _
                    "`CtyDesc5` varchar(18), " & _
                    "`CtyDesc6` varchar(18), " & _
                    "`CtyDesc7` varchar(18), " & _
                    "`CtyDesc8` varchar(18), " & _
                    "`CtyMillage1` currency, " & _
                    "`CtyMillage2` currency, " & _
                    "`CtyMillage3` currency, " & _
                    "`CtyMillage4` currency, " & _
                    "`CtyMillage5` currency, " & _
                    "`CtyMillage6` currency, " & _
                    "`CtyMillage7` currency, " & _
                    "`CtyMillage8` currency, " & _
                    "`CtyPrevMillage1` currency, " & _
                    "`CtyPrevMillage2` currency, " & _
                    "`CtyPrevMillage3` currency, " & _
                    "`CtyPrevMillage4` currency, " & _
                    "`CtyPrevMillage5` currency, " & _
                    "`CtyPrevMillage6` currency, " & _
                    "`CtyPrevMillage7` currency, " & _
                    "`CtyPrevMillage8` currency, " & _
                    "`Round1` varchar(1), " & _
                    "`Round2` varchar(1), " & _
                    "`Round3` varchar(1), " & _
                    "`Round4` varchar(1), " & _
                    "`Round5` varchar(1), " & _
                    "`Round6` varchar(1), " & _
                    "`Round7` varchar(1), " & _
                    "`Round8` varchar(1), " & _
                    "`RoundPrev1` varchar(1), " & _
                    "`RoundPrev2` varchar(1), " & _
                    "`RoundPrev3` varchar(1), " & _
                    "`RoundPrev4` varchar(1), " & _
                    "`RoundPrev5` varchar(1), " & _
                    "`RoundPrev6` varchar(1), " & _
                    "`RoundPrev7` varchar(1), " & _
                    "`RoundPrev8` varchar(1), " & _
                    "`SRound1` varchar(1), " & _
                    "`SRound2` varchar(1), " & _
                    "`SRound3` varchar(1), " & _
                    "`SRound4` varchar(1), " & _
                    "`SRoundPrev1` varchar(1), " & _
                    "`SRoundPrev2` varchar(1), " & _
                    "`SRoundPrev3` varchar(1), " & _
                    "`SRoundPrev4` varchar(1), " & _
                    "`SchDesc1` varchar(18), " & _
                    "`SchDesc2` varchar(18), " & _
                    "`SchDesc3` varchar(18), " & _
                    "`SchDesc4` varchar(18), " & _
                    "`SchMillage1` currency, " & _
                    "`SchMillage2` currency, " & _
                    "`SchMillage3` currency, " & _
                    "`SchMillage4` currency, " & _
                    "`SchPrevMillage1` currency, " & _
                    "`SchPrevMillage2` currency, " & _
                    "`SchPrevMillage3` currency, " & _
                    "`SchPrevMillage4` currency, " & _
                    "`NextBillNo` long, " & _
                    "`CollectorAddress1` varchar(31), " & _
                    "`CollectorAddress2` varchar(31), " & _
                    "`CollectorAddress3` varchar(31), " & _
                    "`CollectorOffice1` varchar(63), " & _
                    "`CollectorOffice2` varchar(63), " & _
                    "`CollectorOffice3` varchar(63), " & _
                    "`CollectorOffice4` varchar(63), " & _
                    "`SchMessage` varchar(200), " & _
                    "`CtyMessage` varchar(200), " & _
                    "`SchAddress1` varchar(31), " & _
                    "`SchAddress2` varchar(31), " & _
                    "`SchAddress3` varchar(31), " & _
                    "`SchOffice1` varchar(63), " & _
                    "`SchOffice2` varchar(63), " & _
                    "`SchOffice3` varchar(63), " & _
                    "`SchOffice4` varchar(63), " & _
                    "`Month` long, " & _
                    "`Day` long, " & _
                    "`Year` long, " & _
                    "`SchCurrentYear` long, " & _
                    "`SchPrevYear` long, " & _
                    "`Fire` varchar(1), " & _
                    "`Street` varchar(1), " & _
                    "`Factor1` currency, " & _
                    "`Factor2` currency, " & _
                    "`PrevFactor1` currency, " & _
                    "`PrevFactor2` currency, " & _
                    "`PriorFactor1` currency, " & _
                    "`PriorFactor2` currency, " & _
                    "`County1` varchar(1), " & _
                    "`County2` varchar(1), " & _
                    "`County3` varchar(1), " & _
                    "`County4` varchar(1), " & _
                    "`County5` varchar(1), " & _
                    "`County6` varchar(1), " & _
                    "`County7` varchar(1), " & _
                    "`County8` varchar(1), " & _
                    "primary key (`CountyNo`, `CurYear`) );"
            Cmd = New OleDb.OleDbCommand(SqlStr, Conn)
            Cmd.Transaction = Trans
            Cmd.ExecuteNonQuery()
            ' Disposed and set to Nothing here, so the Finally block does not dispose it a second
            ' time.
            Cmd.Dispose()
            Cmd = Nothing
            ' Returning from inside Try still runs the Finally block, so the connection is
            ' disconnected on success as well.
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
    ''' <summary>
    ''' Joins all 102 column values with ", " in the column order of CreateTable, with no separator
    ''' after the last County value. VB's &amp; operator turns numbers into text using the current
    ''' culture, and no value is quoted, so a text value that itself contains ", " cannot be told
    ''' apart from a separator.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim TMP As New System.Text.StringBuilder
        TMP.Append(CountyNo & ", ")
        TMP.Append(TwpName & ", ")
        TMP.Append(CurYear & ", ")
        TMP.Append(PrevYear & ", ")
        TMP.Append(CtyDesc(0) & ", ")
        TMP.Append(CtyDesc(1) & ", ")
        TMP.Append(CtyDesc(2) & ", ")
        TMP.Append(CtyDesc(3) & ", ")
        TMP.Append(CtyDesc(4) & ", ")
        TMP.Append(CtyDesc(5) & ", ")
        TMP.Append(CtyDesc(6) & ", ")
        TMP.Append(CtyDesc(7) & ", ")
        ' Decimal values appear in their default string form; for example, a CtyMillage of 12.5
        ' prints as 12.5 under a culture whose decimal separator is a period.
        TMP.Append(CtyMillage(0) & ", ")
        TMP.Append(CtyMillage(1) & ", ")
        TMP.Append(CtyMillage(2) & ", ")
        TMP.Append(CtyMillage(3) & ", ")
        TMP.Append(CtyMillage(4) & ", ")
        TMP.Append(CtyMillage(5) & ", ")
        TMP.Append(CtyMillage(6) & ", ")
        TMP.Append(CtyMillage(7) & ", ")
        TMP.Append(CtyPrevMillage(0) & ", ")
        TMP.Append(CtyPrevMillage(1) & ", ")
        TMP.Append(CtyPrevMillage(2) & ", ")
        TMP.Append(CtyPrevMillage(3) & ", ")
        TMP.Append(CtyPrevMillage(4) & ", ")
        TMP.Append(CtyPrevMillage(5) & ", ")
        TMP.Append(CtyPrevMillage(6) & ", ")
        TMP.Append(CtyPrevMillage(7) & ", ")
        TMP.Append(Round(0) & ", ")
        TMP.Append(Round(1) & ", ")
        TMP.Append(Round(2) & ", ")
        TMP.Append(Round(3) & ", ")
        TMP.Append(Round(4) & ", ")
        TMP.Append(Round(5) & ", ")
        TMP.Append(Round(6) & ", ")
        TMP.Append(Round(7) & ", ")
        TMP.Append(RoundPrev(0) & ", ")
        TMP.Append(RoundPrev(1) & ", ")
        TMP.Append(RoundPrev(2) & ", ")
        TMP.Append(RoundPrev(3) & ", ")
        TMP.Append(RoundPrev(4) & ", ")
        TMP.Append(RoundPrev(5) & ", ")
        TMP.Append(RoundPrev(6) & ", ")
        TMP.Append(RoundPrev(7) & ", ")
        TMP.Append(SRound(0) & ", ")
        TMP.Append(SRound(1) & ", ")
        TMP.Append(SRound(2) & ", ")
        TMP.Append(SRound(3) & ", ")
        TMP.Append(SRoundPrev(0) & ", ")
        TMP.Append(SRoundPrev(1) & ", ")
        TMP.Append(SRoundPrev(2) & ", ")
        TMP.Append(SRoundPrev(3) & ", ")
        TMP.Append(SchDesc(0) & ", ")
        TMP.Append(SchDesc(1) & ", ")
        TMP.Append(SchDesc(2) & ", ")
        TMP.Append(SchDesc(3) & ", ")
        TMP.Append(SchMillage(0) & ", ")
        TMP.Append(SchMillage(1) & ", ")
        TMP.Append(SchMillage(2) & ", ")
        TMP.Append(SchMillage(3) & ", ")
        TMP.Append(SchPrevMillage(0) & ", ")
        TMP.Append(SchPrevMillage(1) & ", ")
        TMP.Append(SchPrevMillage(2) & ", ")
        TMP.Append(SchPrevMillage(3) & ", ")
        ' Integer columns such as NextBillNo, Month, Day and Year print as plain digits, and their
        ' cleared value 0 prints as "0" rather than as an empty field.
        TMP.Append(NextBillNo & ", ")
        TMP.Append(CollectorAddress(0) & ", ")
        TMP.Append(CollectorAddress(1) & ", ")
        TMP.Append(CollectorAddress(2) & ", ")
        TMP.Append(CollectorOffice(0) & ", ")
        TMP.Append(CollectorOffice(1) & ", ")
        TMP.Append(CollectorOffice(2) & ", ")
        TMP.Append(CollectorOffice(3) & ", ")
        TMP.Append(SchMessage & ", ")
        TMP.Append(CtyMessage & ", ")
        TMP.Append(SchAddress(0) & ", ")
        TMP.Append(SchAddress(1) & ", ")
        TMP.Append(SchAddress(2) & ", ")
        TMP.Append(SchOffice(0) & ", ")
        TMP.Append(SchOffice(1) & ", ")
        TMP.Append(SchOffice(2) & ", ")
        TMP.Append(SchOffice(3) & ", ")
        TMP.Append(Month & ", ")
        TMP.Append(Day & ", ")
        TMP.Append(Year & ", ")
        TMP.Append(SchCurrentYear & ", ")
        TMP.Append(SchPrevYear & ", ")
        TMP.Append(Fire & ", ")
        TMP.Append(Street & ", ")
        TMP.Append(Factor(0) & ", ")
        TMP.Append(Factor(1) & ", ")
        TMP.Append(PrevFactor(0) & ", ")
        TMP.Append(PrevFactor(1) & ", ")
        TMP.Append(PriorFactor(0) & ", ")
        TMP.Append(PriorFactor(1) & ", ")
        TMP.Append(County(0) & ", ")
        TMP.Append(County(1) & ", ")
        TMP.Append(County(2) & ", ")
        TMP.Append(County(3) & ", ")
        TMP.Append(County(4) & ", ")
        TMP.Append(County(5) & ", ")
        TMP.Append(County(6) & ", ")
        TMP.Append(County(7))
        Return TMP.ToString
    End Function
End Class
End Namespace
