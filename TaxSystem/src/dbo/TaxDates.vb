' Maps one row of the TaxDates table, keyed by the four-character CountyNo, onto typed properties,
' and loads, queries, inserts, deletes and creates the table through OleDb. Scalar properties read
' and write one named column of the row held by the DboTable base. Indexed properties turn a
' zero-based index into a numbered column name such as CtyMillage3. Every constructor calls
' Construct first, which fills the column metadata and SqlBuilder that all instances share, once
' and under a lock, before any record is loaded. Commands run on either a caller-supplied
' connection and transaction or a connection string. Failures are reported through LastError and a
' False or empty result, not thrown to the caller.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Text
Namespace dbo
Partial Public Class TaxDates
Inherits DboTable
#Region " Class Members "
    ''' <summary>
    ''' Shared by every instance. Construct creates it once from the column list, and Insert reuses
    ''' it and builds its insert command on first use, so whatever it holds outlives the instance
    ''' that built it.
    ''' </summary>
    Private Shared _Builder As SqlBuilder
    ''' <summary>
    ''' Shared column metadata for the table. It starts empty and is filled once by PopulateColInfo.
    ''' It is also the lock object in Construct, so only one thread fills it and creates the
    ''' builder.
    ''' </summary>
    Private Shared _ColInfo As New List(Of ColumnInfo)
    ''' <summary>
    ''' Primary key of the table and the value that every GetRow, GetRecord and Delete overload
    ''' filters on. After Clear it holds an empty string until a record is loaded or it is assigned.
    ''' </summary>
    Public Property CountyNo() As String
        Get
              ' Passes "" as the fallback, matching the empty string that SetColumnDefaults writes
              ' for this column.
              Return GetStringColumn("CountyNo", "")
        End Get
        Set(value As String)
            ' The width passed here, 4, matches the varchar(4) declared for CountyNo in
            ' PopulateColInfo and CreateTable. The other scalar string setters that pass a width
            ' pair it with their varchar size in the same way, for example 30 for TwpName.
            SetColumn("CountyNo", value, 4)
        End Set
    End Property
    Public Property TwpName() As String
        Get
              Return GetStringColumn("TwpName", "")
        End Get
        Set(value As String)
            SetColumn("TwpName", value, 30)
        End Set
    End Property
    ''' <summary>
    ''' The getter's fallback is DateTime.Now, evaluated on every read. A date the row does not
    ''' supply therefore reads as the current moment, and two reads a second apart can return
    ''' different values. The same holds for every DateTime property in this class.
    ''' </summary>
    Public Property ReDiscountDate() As DateTime
        Get
              Return GetDateTimeColumn("ReDiscountDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("ReDiscountDate", value)
        End Set
    End Property
    Public Property ReFaceDate() As DateTime
        Get
              Return GetDateTimeColumn("ReFaceDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("ReFaceDate", value)
        End Set
    End Property
    Public Property RePenaltyDate() As DateTime
        Get
              Return GetDateTimeColumn("RePenaltyDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("RePenaltyDate", value)
        End Set
    End Property
    Public Property SchDiscountDate() As DateTime
        Get
              Return GetDateTimeColumn("SchDiscountDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("SchDiscountDate", value)
        End Set
    End Property
    Public Property SchFaceDate() As DateTime
        Get
              Return GetDateTimeColumn("SchFaceDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("SchFaceDate", value)
        End Set
    End Property
    Public Property SchPenaltyDate() As DateTime
        Get
              Return GetDateTimeColumn("SchPenaltyDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("SchPenaltyDate", value)
        End Set
    End Property
    ''' <summary>
    ''' Declared Default, so indexing the object itself, as Td(2), reaches this property. Index 0 to
    ''' 7 maps to the columns CtyDesc1 to CtyDesc8; for example, Td(2) reads CtyDesc3.
    ''' </summary>
    Default Public Property CtyDesc(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            ' Any index outside 0 to 7 matches no case and leaves S empty, so the column name
            ' becomes plain "CtyDesc", which is not among the columns listed in PopulateColInfo.
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            ' The column name is the fixed prefix plus the one-based suffix chosen above, so index
            ' 5 reads "CtyDesc6".
            Return GetStringColumn("CtyDesc" & S, "")

        End Get
        Set(value As String)
            ' Uses the same index-to-suffix mapping as the getter, so writing Td(7) = value stores
            ' into CtyDesc8.
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            SetColumn("CtyDesc" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' Index 0 to 7 selects CtyMillage1 to CtyMillage8, declared as currency columns. A read passes
    ''' 0 as the fallback, the same value SetColumnDefaults writes.
    ''' </summary>
    Public Property CtyMillage(ByVal I As Integer) As Decimal
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            ' CtyMillage(i) and CtyDesc(i) use the same suffix, so each description lines up with
            ' the millage in the same slot.
            Return GetDecimalColumn("CtyMillage" & S, 0.0)

        End Get
        Set(value As Decimal)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            SetColumn("CtyMillage" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' Only four school slots exist. Index 0 to 3 maps to SchDesc1 to SchDesc4, and index 4 or
    ''' above falls through the Select with an empty suffix.
    ''' </summary>
    Public Property SchDesc(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            Return GetStringColumn("SchDesc" & S, "")

        End Get
        Set(value As String)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            SetColumn("SchDesc" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' Pairs with SchDesc by index: for i from 0 to 3, SchMillage(i) and SchDesc(i) both address
    ''' the column numbered i + 1.
    ''' </summary>
    Public Property SchMillage(ByVal I As Integer) As Decimal
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            Return GetDecimalColumn("SchMillage" & S, 0.0)

        End Get
        Set(value As Decimal)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            SetColumn("SchMillage" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' Fire, Strt, RefCode, TwpPercent and SchPercent are single-character columns declared
    ''' varchar(1), and each setter passes the width 1 to match.
    ''' </summary>
    Public Property Fire() As String
        Get
              Return GetStringColumn("Fire", "")
        End Get
        Set(value As String)
            SetColumn("Fire", value, 1)
        End Set
    End Property
    Public Property Strt() As String
        Get
              Return GetStringColumn("Strt", "")
        End Get
        Set(value As String)
            SetColumn("Strt", value, 1)
        End Set
    End Property
    Public Property RefCode() As String
        Get
              Return GetStringColumn("RefCode", "")
        End Get
        Set(value As String)
            SetColumn("RefCode", value, 1)
        End Set
    End Property
    ''' <summary>
    ''' Three slots: index 0 to 2 maps to Fix1 to Fix3, each declared varchar(18).
    ''' </summary>
    Public Property Fix(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
            End Select
            ' An index of 3 or more leaves the suffix empty and addresses plain "Fix".
            Return GetStringColumn("Fix" & S, "")

        End Get
        Set(value As String)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
            End Select
            SetColumn("Fix" & S, value)

        End Set
    End Property
    Public Property CashDate() As DateTime
        Get
              Return GetDateTimeColumn("CashDate", DateTime.Now)
        End Get
        Set(value As DateTime)
            SetColumn("CashDate", value)
        End Set
    End Property
    ''' <summary>
    ''' Eleven slots: index 0 to 10 becomes suffix 1 to 11, so Round(9) reads Round10 and Round(10)
    ''' reads Round11. PopulateColInfo lists these columns in text order (Round1, Round10, Round11,
    ''' Round2, and so on), which has no effect here because each access is by column name.
    ''' </summary>
    Public Property Round(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
                Case Is = 8
                    S = "9"
                Case Is = 9
                    S = "10"
                Case Is = 10
                    S = "11"
            End Select
            ' The suffix is text, so two-digit slots need no special handling: "Round" & "11"
            ' gives "Round11".
            Return GetStringColumn("Round" & S, "")

        End Get
        Set(value As String)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
                Case Is = 8
                    S = "9"
                Case Is = 9
                    S = "10"
                Case Is = 10
                    S = "11"
            End Select
            SetColumn("Round" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' Four slots: index 0 to 3 maps to SRound1 to SRound4, each one character wide.
    ''' </summary>
    Public Property SRound(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            Return GetStringColumn("SRound" & S, "")

        End Get
        Set(value As String)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            SetColumn("SRound" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' TwpPerCapita, SchPerCapita, Homestead and SHomestead are currency columns read as Decimal,
    ''' and an unset value reads as 0.
    ''' </summary>
    Public Property TwpPerCapita() As Decimal
        Get
              Return GetDecimalColumn("TwpPerCapita", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("TwpPerCapita", value)
        End Set
    End Property
    Public Property SchPerCapita() As Decimal
        Get
              Return GetDecimalColumn("SchPerCapita", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("SchPerCapita", value)
        End Set
    End Property
    Public Property Homestead() As Decimal
        Get
              Return GetDecimalColumn("Homestead", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("Homestead", value)
        End Set
    End Property
    Public Property TwpPercent() As String
        Get
              Return GetStringColumn("TwpPercent", "")
        End Get
        Set(value As String)
            SetColumn("TwpPercent", value, 1)
        End Set
    End Property
    ''' <summary>
    ''' Eight one-character slots: index 0 to 7 maps to HomesteadCalc1 to HomesteadCalc8.
    ''' </summary>
    Public Property HomesteadCalc(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            Return GetStringColumn("HomesteadCalc" & S, "")

        End Get
        Set(value As String)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            SetColumn("HomesteadCalc" & S, value)

        End Set
    End Property
    Public Property SchPercent() As String
        Get
              Return GetStringColumn("SchPercent", "")
        End Get
        Set(value As String)
            SetColumn("SchPercent", value, 1)
        End Set
    End Property
    Public Property SHomestead() As Decimal
        Get
              Return GetDecimalColumn("SHomestead", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("SHomestead", value)
        End Set
    End Property
    ''' <summary>
    ''' Integer property over a column declared long in both PopulateColInfo and CreateTable. An
    ''' unset value reads as 0.
    ''' </summary>
    Public Property NInstallments() As Integer
        Get
              Return GetIntegerColumn("NInstallments", 0)
        End Get
        Set(value As Integer)
            SetColumn("NInstallments", value)
        End Set
    End Property
    ''' <summary>
    ''' Four one-character slots: index 0 to 3 maps to SchHomesteadCalc1 to SchHomesteadCalc4, in
    ''' step with the four SchDesc and SchMillage slots.
    ''' </summary>
    Public Property SchHomesteadCalc(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            Return GetStringColumn("SchHomesteadCalc" & S, "")

        End Get
        Set(value As String)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
            End Select
            SetColumn("SchHomesteadCalc" & S, value)

        End Set
    End Property
    Public Property ExclusionAmount() As Decimal
        Get
              Return GetDecimalColumn("ExclusionAmount", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("ExclusionAmount", value)
        End Set
    End Property
    ''' <summary>
    ''' Two currency slots: index 0 maps to Factor1 and index 1 to Factor2. Any other index
    ''' addresses plain "Factor".
    ''' </summary>
    Public Property Factor(ByVal I As Integer) As Decimal
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
            End Select
            Return GetDecimalColumn("Factor" & S, 0.0)

        End Get
        Set(value As Decimal)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
            End Select
            SetColumn("Factor" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' Free text of up to 255 characters. The setter passes 255 to match varchar(255).
    ''' </summary>
    Public Property OmitCertSchoolTaxes() As String
        Get
              Return GetStringColumn("OmitCertSchoolTaxes", "")
        End Get
        Set(value As String)
            SetColumn("OmitCertSchoolTaxes", value, 255)
        End Set
    End Property
    ''' <summary>
    ''' Eight one-character slots: index 0 to 7 maps to County1 to County8. This is a separate set
    ''' of columns from the CountyNo key.
    ''' </summary>
    Public Property County(ByVal I As Integer) As String
        Get
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            Return GetStringColumn("County" & S, "")

        End Get
        Set(value As String)
            Dim S As String = ""
            Select Case I
                Case Is = 0
                    S = "1"
                Case Is = 1
                    S = "2"
                Case Is = 2
                    S = "3"
                Case Is = 3
                    S = "4"
                Case Is = 4
                    S = "5"
                Case Is = 5
                    S = "6"
                Case Is = 6
                    S = "7"
                Case Is = 7
                    S = "8"
            End Select
            SetColumn("County" & S, value)

        End Set
    End Property
    ''' <summary>
    ''' CtyDiscountPercent, CtyPenaltyPercent, DiscountPercent and PenaltyPercent are four
    ''' independent currency columns. None of them is derived from another here.
    ''' </summary>
    Public Property CtyDiscountPercent() As Decimal
        Get
              Return GetDecimalColumn("CtyDiscountPercent", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("CtyDiscountPercent", value)
        End Set
    End Property
    Public Property CtyPenaltyPercent() As Decimal
        Get
              Return GetDecimalColumn("CtyPenaltyPercent", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("CtyPenaltyPercent", value)
        End Set
    End Property
    Public Property DiscountPercent() As Decimal
        Get
              Return GetDecimalColumn("DiscountPercent", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("DiscountPercent", value)
        End Set
    End Property
    Public Property PenaltyPercent() As Decimal
        Get
              Return GetDecimalColumn("PenaltyPercent", 0.0)
        End Get
        Set(value As Decimal)
            SetColumn("PenaltyPercent", value)
        End Set
    End Property
    ''' <summary>
    ''' The six Cert…Range properties are free-text columns of up to 255 characters, three plain and
    ''' three prefixed Sch. Each setter passes 255.
    ''' </summary>
    Public Property CertDiscountRange() As String
        Get
              Return GetStringColumn("CertDiscountRange", "")
        End Get
        Set(value As String)
            SetColumn("CertDiscountRange", value, 255)
        End Set
    End Property
    Public Property CertFaceRange() As String
        Get
              Return GetStringColumn("CertFaceRange", "")
        End Get
        Set(value As String)
            SetColumn("CertFaceRange", value, 255)
        End Set
    End Property
    Public Property CertPenaltyRange() As String
        Get
              Return GetStringColumn("CertPenaltyRange", "")
        End Get
        Set(value As String)
            SetColumn("CertPenaltyRange", value, 255)
        End Set
    End Property
    Public Property SchCertDiscountRange() As String
        Get
              Return GetStringColumn("SchCertDiscountRange", "")
        End Get
        Set(value As String)
            SetColumn("SchCertDiscountRange", value, 255)
        End Set
    End Property
    Public Property SchCertFaceRange() As String
        Get
              Return GetStringColumn("SchCertFaceRange", "")
        End Get
        Set(value As String)
            SetColumn("SchCertFaceRange", value, 255)
        End Set
    End Property
    Public Property SchCertPenaltyRange() As String
        Get
              Return GetStringColumn("SchCertPenaltyRange", "")
        End Get
        Set(value As String)
            SetColumn("SchCertPenaltyRange", value, 255)
        End Set
    End Property
    ''' <summary>
    ''' Returns the shared list, so every instance sees the same metadata, and a change made through
    ''' any instance is visible to all of them.
    ''' </summary>
    Public Overrides ReadOnly Property ColInfo() As List(Of ColumnInfo)
        Get
            Return _ColInfo
            End Get
    End Property
    ''' <summary>
    ''' Returns the shared builder made in Construct. It is Nothing only until the first instance
    ''' finishes Construct.
    ''' </summary>
    Protected Overrides ReadOnly Property Builder() As SqlBuilder
        Get
            Return _Builder
        End Get
    End Property
#End Region
#Region " Constructors "
    ''' <summary>
    ''' Sets no connection details. Only Construct runs, which leaves an empty record with Valid
    ''' False.
    ''' </summary>
    Public Sub New()
        ' Default Constructor
        Construct()
    End Sub
    ''' <summary>
    ''' Uses the caller's connection. When no connection string is set, GetRecords passes this same
    ''' connection on to each record it creates.
    ''' </summary>
    Public Sub New(ByVal _Conn As OleDbConnection)
        Conn = _Conn
        Construct()
    End Sub
    ''' <summary>
    ''' The commands built by GetRecords, Insert and CreateTable are given this Trans, so they run
    ''' inside the caller's transaction.
    ''' </summary>
    Public Sub New(ByVal _Conn As OleDbConnection, ByVal _Trans As OleDbTransaction)
        Conn = _Conn
        Trans = _Trans
        Construct()
    End Sub
    ''' <summary>
    ''' Holds only a connection string. GetRecords gives each result its own instance built from the
    ''' same string.
    ''' </summary>
    Public Sub New(ByVal _ConnectionString As String)
        ConnectionString = _ConnectionString
        Construct()
    End Sub
    ''' <summary>
    ''' Loads the record with the given CountyNo right after Construct. The Boolean from GetRecord
    ''' is discarded, so check Valid to learn whether a row was found.
    ''' </summary>
    Public Sub New(ByVal _Conn As OleDbConnection, _
                   ByVal _CountyNo As String)
        Conn = _Conn
        Construct()
        GetRecord(_CountyNo)
    End Sub
    ''' <summary>
    ''' Same as the overload above, but the connection and transaction are both in place before
    ''' GetRecord runs, so the load reads inside the transaction.
    ''' </summary>
    Public Sub New(ByVal _Conn As OleDbConnection, _
                   ByVal _Trans As OleDbTransaction, _
                   ByVal _CountyNo As String)
        Conn = _Conn
        Trans = _Trans
        Construct()
        GetRecord(_CountyNo)
    End Sub
    ''' <summary>
    ''' Same loading pattern, but it works from a connection string instead of a shared connection.
    ''' </summary>
    Public Sub New(ByVal _ConnectionString As String, _
                   ByVal _CountyNo As String)
        ConnectionString = _ConnectionString
        Construct()
        GetRecord(_CountyNo)
    End Sub
    ''' <summary>
    ''' Order matters here: TableName is set before Clear and before the builder is created from it.
    ''' Holding the lock on the shared list makes the Count check in PopulateColInfo and the Nothing
    ''' check on _Builder one step, so two first-time constructions on different threads cannot add
    ''' the columns twice or create two builders.
    ''' </summary>
    Private Sub Construct()
        TableName = "TaxDates"
        ' On the very first construction this runs before PopulateColInfo, while the shared column
        ' list is still empty.
        Clear()
        ' Set up the SQL Build once for all instance of this class
        SyncLock _ColInfo
            PopulateColInfo()
            If _Builder Is Nothing Then
                ' Built from the ColInfo property, which returns the shared list just filled
                ' above.
                _Builder = New SqlBuilder(TableName, ColInfo)
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Adds one entry per column: its name, the .NET type name, the SQL type, a length figure, an
    ''' empty string and two flags. The first flag is True only for CountyNo, the column that
    ''' CreateTable declares as the primary key. Entries follow case-insensitive alphabetical order,
    ''' not the order of the properties or of CreateTable.
    ''' </summary>
    Protected Overrides Sub PopulateColInfo()
        ' Only do once
        If _ColInfo.Count = 0 Then
            _ColInfo.Add(New ColumnInfo("CashDate","DateTime","datetime",40,"",False,False))
            _ColInfo.Add(New ColumnInfo("CertDiscountRange","String","varchar(255)",255,"",False,False))
            _ColInfo.Add(New ColumnInfo("CertFaceRange","String","varchar(255)",255,"",False,False))
            _ColInfo.Add(New ColumnInfo("CertPenaltyRange","String","varchar(255)",255,"",False,False))
            _ColInfo.Add(New ColumnInfo("County1","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("County2","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("County3","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("County4","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("County5","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("County6","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("County7","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("County8","String","varchar(1)",1,"",False,False))
            ' The only entry that is not null and has True as its first flag. It is the key column
            ' that every lookup and Delete filters on.
            _ColInfo.Add(New ColumnInfo("CountyNo","String","varchar(4) not null",4,"",True,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc1","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc2","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc3","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc4","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc5","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc6","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc7","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDesc8","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyDiscountPercent","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage1","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage2","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage3","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage4","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage5","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage6","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage7","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyMillage8","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("CtyPenaltyPercent","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("DiscountPercent","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("ExclusionAmount","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("Factor1","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("Factor2","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("Fire","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Fix1","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("Fix2","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("Fix3","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("Homestead","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc1","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc2","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc3","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc4","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc5","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc6","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc7","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("HomesteadCalc8","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("NInstallments","Integer","long",11,"",False,False))
            _ColInfo.Add(New ColumnInfo("OmitCertSchoolTaxes","String","varchar(255)",255,"",False,False))
            _ColInfo.Add(New ColumnInfo("PenaltyPercent","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("ReDiscountDate","DateTime","datetime",40,"",False,False))
            _ColInfo.Add(New ColumnInfo("ReFaceDate","DateTime","datetime",40,"",False,False))
            _ColInfo.Add(New ColumnInfo("RefCode","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("RePenaltyDate","DateTime","datetime",40,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round1","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round10","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round11","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round2","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round3","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round4","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round5","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round6","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round7","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round8","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Round9","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchCertDiscountRange","String","varchar(255)",255,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchCertFaceRange","String","varchar(255)",255,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchCertPenaltyRange","String","varchar(255)",255,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchDesc1","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchDesc2","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchDesc3","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchDesc4","String","varchar(18)",18,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchDiscountDate","DateTime","datetime",40,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchFaceDate","DateTime","datetime",40,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchHomesteadCalc1","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchHomesteadCalc2","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchHomesteadCalc3","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchHomesteadCalc4","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchMillage1","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchMillage2","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchMillage3","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchMillage4","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchPenaltyDate","DateTime","datetime",40,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchPerCapita","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("SchPercent","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SHomestead","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("SRound1","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SRound2","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SRound3","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("SRound4","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("Strt","String","varchar(1)",1,"",False,False))
            _ColInfo.Add(New ColumnInfo("TwpName","String","varchar(30)",30,"",False,False))
            _ColInfo.Add(New ColumnInfo("TwpPerCapita","Decimal","currency",15,"",False,False))
            _ColInfo.Add(New ColumnInfo("TwpPercent","String","varchar(1)",1,"",False,False))
        End If
    End Sub
#End Region
#Region " Standard Public Methods "
    ''' <summary>
    ''' EmptyRow runs first, so the defaults below are written into a fresh row. Any exception from
    ''' SetColumnDefaults is caught and dropped, so Clear always ends with Valid False even when a
    ''' default could not be written.
    ''' </summary>
    Public Overloads Sub Clear()
        EmptyRow()
        Try
            SetColumnDefaults()
        Catch Z As Exception
        End Try
        Valid = False
    End Sub
    ''' <summary>
    ''' Writes defaults into the columns behind the properties: empty strings for text, 0 for
    ''' numbers, and the current time for all seven dates. Each indexed property is written once per
    ''' valid index. Round is written in the order 0, 3 to 10, 1, 2; each write is independent, so
    ''' the order changes nothing here.
    ''' </summary>
    Public Sub SetColumnDefaults()
        CountyNo = ""
        TwpName = ""
        ReDiscountDate = DateTime.Now
        ReFaceDate = DateTime.Now
        RePenaltyDate = DateTime.Now
        SchDiscountDate = DateTime.Now
        SchFaceDate = DateTime.Now
        SchPenaltyDate = DateTime.Now
        CtyDesc(0) = ""
        CtyDesc(1) = ""
        CtyDesc(2) = ""
        CtyDesc(3) = ""
        CtyDesc(4) = ""
        CtyDesc(5) = ""
        CtyDesc(6) = ""
        CtyDesc(7) = ""
        CtyMillage(0) = 0.0
        CtyMillage(1) = 0.0
        CtyMillage(2) = 0.0
        CtyMillage(3) = 0.0
        CtyMillage(4) = 0.0
        CtyMillage(5) = 0.0
        CtyMillage(6) = 0.0
        CtyMillage(7) = 0.0
        SchDesc(0) = ""
        SchDesc(1) = ""
        SchDesc(2) = ""
        SchDesc(3) = ""
        SchMillage(0) = 0.0
        SchMillage(1) = 0.0
        SchMillage(2) = 0.0
        SchMillage(3) = 0.0
        Fire = ""
        Strt = ""
        RefCode = ""
        Fix(0) = ""
        Fix(1) = ""
        Fix(2) = ""
        CashDate = DateTime.Now
        Round(0) = ""
        Round(3) = ""
        Round(4) = ""
        Round(5) = ""
        Round(6) = ""
        Round(7) = ""
        Round(8) = ""
        Round(9) = ""
        Round(10) = ""
        Round(1) = ""
        Round(2) = ""
        SRound(0) = ""
        SRound(1) = ""
        SRound(2) = ""
        SRound(3) = ""
        TwpPerCapita = 0.0
        SchPerCapita = 0.0
        Homestead = 0.0
        TwpPercent = ""
        HomesteadCalc(0) = ""
        HomesteadCalc(1) = ""
        HomesteadCalc(2) = ""
        HomesteadCalc(3) = ""
        HomesteadCalc(4) = ""
        HomesteadCalc(5) = ""
        HomesteadCalc(6) = ""
        HomesteadCalc(7) = ""
        SchPercent = ""
        SHomestead = 0.0
        NInstallments = 0
        SchHomesteadCalc(0) = ""
        SchHomesteadCalc(1) = ""
        SchHomesteadCalc(2) = ""
        SchHomesteadCalc(3) = ""
        ExclusionAmount = 0.0
        Factor(0) = 0.0
        Factor(1) = 0.0
        OmitCertSchoolTaxes = ""
        County(0) = ""
        County(1) = ""
        County(2) = ""
        County(3) = ""
        County(4) = ""
        County(5) = ""
        County(6) = ""
        County(7) = ""
        CtyDiscountPercent = 0.0
        CtyPenaltyPercent = 0.0
        DiscountPercent = 0.0
        PenaltyPercent = 0.0
        CertDiscountRange = ""
        CertFaceRange = ""
        CertPenaltyRange = ""
        SchCertDiscountRange = ""
        SchCertFaceRange = ""
        SchCertPenaltyRange = ""
    End Sub
    ''' <summary>
    ''' Replaces the current row only when GetRow returns one. If it returns Nothing, the previous
    ''' row and state stay as they were. The result is the Valid flag, which this method never sets
    ''' itself, so it reflects what assigning DataRow, or the earlier state, left behind.
    ''' </summary>
    Public Function GetRecord(ByVal _CountyNo As String) As Boolean
        Dim R As DataRow = Me.GetRow(_CountyNo)
        If Not R Is Nothing Then
            DataRow = R
        End If
        Return Valid
    End Function
    ''' <summary>
    ''' Selects every column of the row with the given key.
    ''' </summary>
    Public Overloads Function GetRow(ByVal _CountyNo As String) As DataRow
        Return GetRow("*",_CountyNo)
    End Function
    ''' <summary>
    ''' ColumnList goes into the statement exactly as given, so it must already be a valid column
    ''' list such as "CountyNo, TwpName". The key is sent as a parameter, and because OleDb binds
    ''' parameters by position, the single placeholder takes this one value.
    ''' </summary>
    Public Overloads Function GetRow(ByVal ColumnList As String,ByVal _CountyNo As String) As DataRow 
        Dim sql As New OleDbCommand("select " & ColumnList & " from `" & "TaxDates" & "` where CountyNo = @CountyNo;")
        sql.Parameters.AddWithValue("@CountyNo",_CountyNo)
        Return BaseGetRow(sql)
    End Function
    ''' <summary>
    ''' Joins the names with ", ", so {"CountyNo", "TwpName"} becomes "CountyNo, TwpName". An empty
    ''' array produces an empty column list.
    ''' </summary>
    Public Overloads Function GetRow(ByVal ColumnList() As String,ByVal _CountyNo As String) As DataRow
        Dim S As String = ""
        For Each Col As String In ColumnList
            ' The separator is added only once S already holds a name, so there is no leading
            ' comma.
            If Not S = "" Then S &= ", "
            S &= Col
        Next
        Return GetRow(S,_CountyNo)
    End Function
    ''' <summary>
    ''' WhereClause is appended verbatim after "where", for example "NInstallments &gt; 1", so it
    ''' must be a complete SQL condition. Errors are never thrown. They are stored in LastError, and
    ''' the list returned holds whatever records were added before the failure, possibly none.
    ''' </summary>
    Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxDates)
        Dim R As New List(Of TaxDates)
        Dim sql As OleDbCommand = Nothing
        Dim da As OleDbDataAdapter = Nothing
        Dim dt As New DataTable
        Try
            Connect()
            sql = New OleDbCommand("select * from `" & "TaxDates" & "` where " & WhereClause & ";",Conn)
            ' Assigning Trans keeps the read inside the caller's transaction when one was
            ' supplied.
            sql.Transaction = Trans
            da = New OleDbDataAdapter(sql)
            ' Fill reads every matching row into dt before the loop runs.
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                For Each Row As DataRow In dt.Rows
                    Dim TO_TaxDates As TaxDates
                    ' Each result copies this object's mode: it shares Conn when no connection
                    ' string is set, with its Trans, otherwise it gets its own connection string.
                    If ConnectionString.Equals("") Then
                        TO_TaxDates = New TaxDates(Conn, Trans)
                    Else
                        TO_TaxDates = New TaxDates(ConnectionString)
                    End If 
                    ' Every result is bound to the same DataTable, each to its own row in it.
                    TO_TaxDates.SetDataTable(dt,Row)
                    ' Marked valid directly, because these records come from rows just read rather
                    ' than through GetRecord.
                    TO_TaxDates.Valid = True
                    R.Add(TO_TaxDates)
                Next
            Else
                ' An empty result is not an error path: the list comes back empty and only
                ' LastError records why.
                LastError = "No records found"
            End If
            dt.Dispose()
        Catch OleEx As OleDbException
            ' OleDb errors go through TranslateException, and any other exception keeps its plain
            ' message.
            LastError = TranslateException(OleEx)
        Catch Ex As Exception
            LastError = Ex.Message
        Finally
            If Not da Is Nothing Then
                da.Dispose()
            End If
            If Not sql Is Nothing Then
                sql.Dispose()
            End If
            ' Runs on every path, after the adapter and the command are disposed.
            Disconnect()
        End Try
        Return R
    End Function
    ''' <summary>
    ''' Deletes by key through a parameter and does not look at or change the record loaded in this
    ''' object. The Boolean comes straight from SqlCommandExec.
    ''' </summary>
    Public Overloads Function Delete(ByVal _CountyNo As String) As Boolean
        Dim Sql As New OleDbCommand("delete from `" & "TaxDates" & "` where CountyNo = @CountyNo;")
        Sql.Parameters.AddWithValue("@CountyNo",_CountyNo)
        Return SqlCommandExec(Sql)
    End Function
    ''' <summary>
    ''' Needs a loaded, valid record and deletes the row that has its CountyNo.
    ''' </summary>
    Public Overloads Function Delete() As Boolean
        If Not Valid Then
            LastError = "A valid current record is needed to delete"
            Return False
        End If
        Dim Ans As Boolean = Delete(CountyNo)
        ' Clear runs whether or not the delete succeeded, so afterwards the object is empty with
        ' Valid False, and only the returned value tells the caller the outcome.
        Clear()
        Return Ans
    End Function
    ''' <summary>
    ''' Writes the current row as a new record. On success Valid becomes True. On failure LastError
    ''' holds the message and the function returns False instead of throwing.
    ''' </summary>
    Public Function Insert() As Boolean
        Dim Sql As OleDbCommand = Nothing
        Try
            Connect()
            ' The builder is shared, so the insert statement is built from this instance's
            ' dataTable only on the first Insert by any instance, and every later Insert reuses
            ' it.
            If Builder.InsertCommand Is Nothing Then
                Builder.BuildSql(dataTable)
            End If
            Sql = New OleDbCommand(Builder.InsertCommand.ToString,Conn)
            ' The parameter values come from this instance's current DataRow, filled into the
            ' shared statement text.
            Builder.SetInsertParameters(DataRow,Sql)
            ' Trans only has to be in place before ExecuteNonQuery. With it, the insert joins the
            ' caller's transaction.
            Sql.Transaction = Trans
            Sql.ExecuteNonQuery()
            Valid = True
        Catch OleEx As OleDbException
            LastError = TranslateException(OleEx)
            Return False
        Catch Ex As Exception
            LastError = Ex.Message
            Return False
        Finally
            ' Runs before either return, so the command and connection are released on success and
            ' on failure.
            If Not Sql Is Nothing Then
                Sql.Dispose()
            End If
            Disconnect()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Issues one create table statement. Its columns follow the property order, not the
    ''' alphabetical order of PopulateColInfo, but use the same SQL types. CountyNo is not null and
    ''' is the primary key. Any failure, such as the table already existing, returns False with the
    ''' message in LastError.
    ''' </summary>
    Public Overrides Function CreateTable() As Boolean
        Dim Sql As OleDbCommand = Nothing
        Dim SqlQuery As String
        Try
            Connect()
            ' Names are wrapped in backquotes, the same identifier quoting that the select and
            ' delete statements in this class use.
            SqlQuery = "create table `" & "TaxDates" & "` ("
            SqlQuery &= "`CountyNo` varchar(4) not null, "
            SqlQuery &= "`TwpName` varchar(30), "
            SqlQuery &= "`ReDiscountDate` datetime, "
            SqlQuery &= "`ReFaceDate` datetime, "
            SqlQuery &= "`RePenaltyDate` datetime, "
            SqlQuery &= "`SchDiscountDate` datetime, "
            SqlQuery &= "`SchFaceDate` datetime, "
            SqlQuery &= "`SchPenaltyDate` datetime, "
            SqlQuery &= "`CtyDesc1` varchar(18), "
            SqlQuery &= "`CtyDesc2` varchar(18), "
            SqlQuery &= "`CtyDesc3` varchar(18), "
            SqlQuery &= "`CtyDesc4` varchar(18), "
            SqlQuery &= "`CtyDesc5` varchar(18), "
            SqlQuery &= "`CtyDesc6` varchar(18), "
            SqlQuery &= "`CtyDesc7` varchar(18), "
            SqlQuery &= "`CtyDesc8` varchar(18), "
            SqlQuery &= "`CtyMillage1` currency, "
            SqlQuery &= "`CtyMillage2` currency, "
            SqlQuery &= "`CtyMillage3` currency, "
            SqlQuery &= "`CtyMillage4` currency, "
            SqlQuery &= "`CtyMillage5` currency, "
            SqlQuery &= "`CtyMillage6` currency, "
            SqlQuery &= "`CtyMillage7` currency, "
            SqlQuery &= "`CtyMillage8` currency, "
            SqlQuery &= "`SchDesc1` varchar(18), "
            SqlQuery &= "`SchDesc2` varchar(18), "
            SqlQuery &= "`SchDesc3` varchar(18), "
            SqlQuery &= "`SchDesc4` varchar(18), "
            SqlQuery &= "`SchMillage1` currency, "
            SqlQuery &= "`SchMillage2` currency, "
            SqlQuery &= "`SchMillage3` currency, "
            SqlQuery &= "`SchMillage4` currency, "
            SqlQuery &= "`Fire` varchar(1), "
            SqlQuery &= "`Strt` varchar(1), "
            SqlQuery &= "`RefCode` varchar(1), "
            SqlQuery &= "`Fix1` varchar(18), "
            SqlQuery &= "`Fix2` varchar(18), "
            SqlQuery &= "`Fix3` varchar(18), "
            SqlQuery &= "`CashDate` datetime, "
            SqlQuery &= "`Round1` varchar(1), "
            SqlQuery &= "`Round2` varchar(1), "
            SqlQuery &= "`Round3` varchar(1), "
            SqlQuery &= "`Round4` varchar(1), "
            SqlQuery &= "`Round5` varchar(1), "
            SqlQuery &= "`Round6` varchar(1), "
            SqlQuery &= "`Round7` varchar(1), "
            SqlQuery &= "`Round8` varchar(1), "
            SqlQuery &= "`Round9` varchar(1), "
            SqlQuery &= "`Round10` varchar(1), "
            SqlQuery &= "`Round11` varchar(1), "
            SqlQuery &= "`SRound1` varchar(1), "
            SqlQuery &= "`SRound2` varchar(1), "
            SqlQuery &= "`SRound3` varchar(1), "
            SqlQuery &= "`SRound4` varchar(1), "
            SqlQuery &= "`TwpPerCapita` currency, "
            SqlQuery &= "`SchPerCapita` currency, "
            SqlQuery &= "`Homestead` currency, "
            SqlQuery &= "`TwpPercent` varchar(1), "
            SqlQuery &= "`HomesteadCalc1` varchar(1), "
            SqlQuery &= "`HomesteadCalc2` varchar(1), "
            SqlQuery &= "`HomesteadCalc3` varchar(1), "
            SqlQuery &= "`HomesteadCalc4` varchar(1), "
            SqlQuery &= "`HomesteadCalc5` varchar(1), "
            SqlQuery &= "`HomesteadCalc6` varchar(1), "
            SqlQuery &= "`HomesteadCalc7` varchar(1), "
            SqlQuery &= "`HomesteadCalc8` varchar(1), "
            SqlQuery &= "`SchPercent` varchar(1), "
            SqlQuery &= "`SHomestead` currency, "
            SqlQuery &= "`NInstallments` long, "
            SqlQuery &= "`SchHomesteadCalc1` varchar(1), "
            SqlQuery &= "`SchHomesteadCalc2` varchar(1), "
            SqlQuery &= "`SchHomesteadCalc3` varchar(1), "
            SqlQuery &= "`SchHomesteadCalc4` varchar(1), "
            SqlQuery &= "`ExclusionAmount` currency, "
            SqlQuery &= "`Factor1` currency, "
            SqlQuery &= "`Factor2` currency, "
            SqlQuery &= "`OmitCertSchoolTaxes` varchar(255), "
            SqlQuery &= "`County1` varchar(1), "
            SqlQuery &= "`County2` varchar(1), "
            SqlQuery &= "`County3` varchar(1), "
            SqlQuery &= "`County4` varchar(1), "
            SqlQuery &= "`County5` varchar(1), "
            SqlQuery &= "`County6` varchar(1), "
            SqlQuery &= "`County7` varchar(1), "
            SqlQuery &= "`County8` varchar(1), "
            SqlQuery &= "`CtyDiscountPercent` currency, "
            SqlQuery &= "`CtyPenaltyPercent` currency, "
            SqlQuery &= "`DiscountPercent` currency, "
            SqlQuery &= "`PenaltyPercent` currency, "
            SqlQuery &= "`CertDiscountRange` varchar(255), "
            SqlQuery &= "`CertFaceRange` varchar(255), "
            SqlQuery &= "`CertPenaltyRange` varchar(255), "
            SqlQuery &= "`SchCertDiscountRange` varchar(255), "
            SqlQuery &= "`SchCertFaceRange` varchar(255), "
            SqlQuery &= "`SchCertPenaltyRange` varchar(255), "
            ' The last clause closes both the key list and the column list, which is why the
            ' column line above it ends with a comma.
            SqlQuery &= "primary key (`CountyNo`) );"
            Sql = New OleDbCommand(SqlQuery,Conn)
            ' With Trans set, the table is created inside the caller's transaction when one was
            ' given.
            Sql.Transaction = Trans
            Sql.ExecuteNonQuery()
            ' Disposed and set to Nothing here, so the Finally block finds Nothing and does not
            ' dispose the command a second time.
            Sql.Dispose()
            Sql = Nothing
        Catch OleEx As OleDbException
            LastError = TranslateException(OleEx)
            Return False
        Catch Ex As Exception
            LastError = Ex.Message
            Return False
        Finally
                ' Reached only when an exception interrupted the steps above before the command
                ' was released.
                If Not Sql Is Nothing Then
                    Sql.Dispose()
            End If
            Disconnect()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Joins every property value with ", ", in property declaration order except for Round. Dates
    ''' use the current culture's default DateTime format. Round values appear as Round1, then
    ''' Round4 to Round11, then Round2 and Round3, which follows the order of the calls below.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim R As New StringBuilder
        R.Append(CountyNo & ", ")
        R.Append(TwpName & ", ")
        R.Append(ReDiscountDate.ToString & ", ")
        R.Append(ReFaceDate.ToString & ", ")
        R.Append(RePenaltyDate.ToString & ", ")
        R.Append(SchDiscountDate.ToString & ", ")
        R.Append(SchFaceDate.ToString & ", ")
        R.Append(SchPenaltyDate.ToString & ", ")
        R.Append(CtyDesc(0) & ", ")
        R.Append(CtyDesc(1) & ", ")
        R.Append(CtyDesc(2) & ", ")
        R.Append(CtyDesc(3) & ", ")
        R.Append(CtyDesc(4) & ", ")
        R.Append(CtyDesc(5) & ", ")
        R.Append(CtyDesc(6) & ", ")
        R.Append(CtyDesc(7) & ", ")
        R.Append(CtyMillage(0) & ", ")
        R.Append(CtyMillage(1) & ", ")
        R.Append(CtyMillage(2) & ", ")
        R.Append(CtyMillage(3) & ", ")
        R.Append(CtyMillage(4) & ", ")
        R.Append(CtyMillage(5) & ", ")
        R.Append(CtyMillage(6) & ", ")
        R.Append(CtyMillage(7) & ", ")
        R.Append(SchDesc(0) & ", ")
        R.Append(SchDesc(1) & ", ")
        R.Append(SchDesc(2) & ", ")
        R.Append(SchDesc(3) & ", ")
        R.Append(SchMillage(0) & ", ")
        R.Append(SchMillage(1) & ", ")
        R.Append(SchMillage(2) & ", ")
        R.Append(SchMillage(3) & ", ")
        R.Append(Fire & ", ")
        R.Append(Strt & ", ")
        R.Append(RefCode & ", ")
        R.Append(Fix(0) & ", ")
        R.Append(Fix(1) & ", ")
        R.Append(Fix(2) & ", ")
        R.Append(CashDate.ToString & ", ")
        ' Index 0 and then 3 to 10 come first; indexes 1 and 2 are appended after index 10.
        R.Append(Round(0) & ", ")
        R.Append(Round(3) & ", ")
        R.Append(Round(4) & ", ")
        R.Append(Round(5) & ", ")
        R.Append(Round(6) & ", ")
        R.Append(Round(7) & ", ")
        R.Append(Round(8) & ", ")
        R.Append(Round(9) & ", ")
        R.Append(Round(10) & ", ")
        R.Append(Round(1) & ", ")
        R.Append(Round(2) & ", ")
        R.Append(SRound(0) & ", ")
        R.Append(SRound(1) & ", ")
        R.Append(SRound(2) & ", ")
        R.Append(SRound(3) & ", ")
        R.Append(TwpPerCapita & ", ")
        R.Append(SchPerCapita & ", ")
        R.Append(Homestead & ", ")
        R.Append(TwpPercent & ", ")
        R.Append(HomesteadCalc(0) & ", ")
        R.Append(HomesteadCalc(1) & ", ")
        R.Append(HomesteadCalc(2) & ", ")
        R.Append(HomesteadCalc(3) & ", ")
        R.Append(HomesteadCalc(4) & ", ")
        R.Append(HomesteadCalc(5) & ", ")
        R.Append(HomesteadCalc(6) & ", ")
        R.Append(HomesteadCalc(7) & ", ")
        R.Append(SchPercent & ", ")
        R.Append(SHomestead & ", ")
        R.Append(NInstallments & ", ")
        R.Append(SchHomesteadCalc(0) & ", ")
        R.Append(SchHomesteadCalc(1) & ", ")
        R.Append(SchHomesteadCalc(2) & ", ")
        R.Append(SchHomesteadCalc(3) & ", ")
        R.Append(ExclusionAmount & ", ")
        R.Append(Factor(0) & ", ")
        R.Append(Factor(1) & ", ")
        R.Append(OmitCertSchoolTaxes & ", ")
        R.Append(County(0) & ", ")
        R.Append(County(1) & ", ")
        R.Append(County(2) & ", ")
        R.Append(County(3) & ", ")
        R.Append(County(4) & ", ")
        R.Append(County(5) & ", ")
        R.Append(County(6) & ", ")
        R.Append(County(7) & ", ")
        R.Append(CtyDiscountPercent & ", ")
        R.Append(CtyPenaltyPercent & ", ")
        R.Append(DiscountPercent & ", ")
        R.Append(PenaltyPercent & ", ")
        R.Append(CertDiscountRange & ", ")
        R.Append(CertFaceRange & ", ")
        R.Append(CertPenaltyRange & ", ")
        R.Append(SchCertDiscountRange & ", ")
        R.Append(SchCertFaceRange & ", ")
        ' The last value is appended with no trailing separator.
        R.Append(SchCertPenaltyRange)
        Return R.ToString
    End Function
#End Region
End Class
End Namespace
