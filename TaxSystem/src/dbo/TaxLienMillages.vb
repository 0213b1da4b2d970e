' Maps one row of the TaxLienMillages table, keyed by the four-character CountyNo, onto typed
' properties, and offers load, list, insert, delete and table-creation operations over an OleDb
' connection. Each property reads or writes a named column of the row held by the DboTable base
' class. The indexed properties turn a zero-based index into a one-based column-name suffix. The
' column list and the SQL builder are shared by all instances and are filled once, under a lock,
' the first time any instance is constructed. Constructors set the connection details before
' Construct, and those taking a key load the row only after Construct has cleared it.
Namespace dbo
    ''' <summary>
    ''' Valid marks whether the current row reflects a table row. It is set True after a successful
    ''' Insert and for each row GetRecords returns, and set False by Clear.
    ''' </summary>
    Public Class TaxLienMillages
        Inherits DboTable

        ''' <summary>
        ''' Created once in Construct from the shared column list and reused by every instance.
        ''' Insert asks it for the insert SQL and has it build that SQL on first use.
        ''' </summary>
        Private Shared _Builder As SqlBuilder
        ''' <summary>
        ''' Shared by all instances. PopulateColInfo only adds entries while the list is empty, so
        ''' it is filled once. Construct also uses it as the lock object.
        ''' </summary>
        Private Shared _ColInfo As New List(Of ColumnInfo)

        Public Property CountyNo As String
            Get
                Return GetStringColumn("CountyNo", "")
            End Get
            Set(value As String)
                ' The length 4 matches the varchar(4) width declared for CountyNo in both
                ' PopulateColInfo and CreateTable.
                SetColumn("CountyNo", Value, 4)
            End Set
        End Property

        Public Property TwpName As String
            Get
                Return GetStringColumn("TwpName", "")
            End Get
            Set(value As String)
                ' The length 30 matches the varchar(30) width declared for TwpName.
                SetColumn("TwpName", Value, 30)
            End Set
        End Property

        ''' <summary>
        ''' This is the Default property, so indexing an instance directly, as in row(2), reads or
        ''' writes CtyDesc3 through here.
        ''' </summary>
        Default Public Property CtyDesc(I As Integer) As String
            Get
                Dim Target As String = ""
                ' Maps indexes 0 to 7 onto suffixes 1 to 8, so CtyDesc(5) reads column CtyDesc6.
                ' Any other index leaves Target empty, and the bare name CtyDesc is used, which is
                ' not among the defined columns.
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                End Select

                Return GetStringColumn("CtyDesc" & Target, "")
            End Get
            Set(value As String)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                End Select

                ' Unlike CountyNo and TwpName, no length is passed here; the column is declared
                ' varchar(18).
                SetColumn("CtyDesc" & Target, Value)
            End Set
        End Property

        ''' <summary>
        ''' Uses the same 0-to-7 mapping as CtyDesc; CtyMillage(0) reads CtyMillage1. The eight
        ''' columns are declared currency, and 0D is the fallback handed to the reader.
        ''' </summary>
        Public Property CtyMillage(I As Integer) As Decimal
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                End Select

                Return GetDecimalColumn("CtyMillage" & Target, 0D)
            End Get
            Set(value As Decimal)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                End Select

                SetColumn("CtyMillage" & Target, Value)
            End Set
        End Property

        ''' <summary>
        ''' Only indexes 0 to 3 are mapped, matching the four SchDesc columns; SchDesc(3) reads
        ''' SchDesc4.
        ''' </summary>
        Public Property SchDesc(I As Integer) As String
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                End Select

                Return GetStringColumn("SchDesc" & Target, "")
            End Get
            Set(value As String)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                End Select

                SetColumn("SchDesc" & Target, Value)
            End Set
        End Property

        ''' <summary>
        ''' Also limited to indexes 0 to 3, pairing each SchMillage column with the SchDesc of the
        ''' same suffix.
        ''' </summary>
        Public Property SchMillage(I As Integer) As Decimal
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                End Select

                Return GetDecimalColumn("SchMillage" & Target, 0D)
            End Get
            Set(value As Decimal)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                End Select

                SetColumn("SchMillage" & Target, Value)
            End Set
        End Property

        ''' <summary>
        ''' Three columns, indexes 0 to 2, each declared varchar(18).
        ''' </summary>
        Public Property Fix(I As Integer) As String
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                End Select

                Return GetStringColumn("Fix" & Target, "")
            End Get
            Set(value As String)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                End Select

                SetColumn("Fix" & Target, Value)
            End Set
        End Property

        Public Property Fire As String
            Get
                Return GetStringColumn("Fire", "")
            End Get
            Set(value As String)
                ' The length 1 matches the varchar(1) declaration; Strt and RefCode below use the
                ' same width.
                SetColumn("Fire", Value, 1)
            End Set
        End Property

        Public Property Strt As String
            Get
                Return GetStringColumn("Strt", "")
            End Get
            Set(value As String)
                SetColumn("Strt", Value, 1)
            End Set
        End Property

        Public Property RefCode As String
            Get
                Return GetStringColumn("RefCode", "")
            End Get
            Set(value As String)
                SetColumn("RefCode", Value, 1)
            End Set
        End Property

        ''' <summary>
        ''' There are eleven columns. The suffix is always the index plus one, written without
        ''' padding, so Round(9) reads Round10 and Round(10) reads Round11.
        ''' </summary>
        Public Property Round(I As Integer) As String
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                    Case 8
                        Target = "9"
                    Case 9
                        Target = "10"
                    Case 10
                        Target = "11"
                End Select

                Return GetStringColumn("Round" & Target, "")
            End Get
            Set(value As String)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                    Case 8
                        Target = "9"
                    Case 9
                        Target = "10"
                    Case 10
                        Target = "11"
                End Select

                SetColumn("Round" & Target, Value)
            End Set
        End Property

        ''' <summary>
        ''' Four one-character columns, indexes 0 to 3, separate from the eleven Round columns.
        ''' </summary>
        Public Property SRound(I As Integer) As String
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                End Select

                Return GetStringColumn("SRound" & Target, "")
            End Get
            Set(value As String)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                End Select

                SetColumn("SRound" & Target, Value)
            End Set
        End Property

        ''' <summary>
        ''' Only indexes 0 and 1 are mapped; both Factor columns are stored as currency.
        ''' </summary>
        Public Property Factor(I As Integer) As Decimal
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                End Select

                Return GetDecimalColumn("Factor" & Target, 0D)
            End Get
            Set(value As Decimal)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                End Select

                SetColumn("Factor" & Target, Value)
            End Set
        End Property

        ''' <summary>
        ''' Eight one-character columns, County1 to County8. They are distinct from the CountyNo key
        ''' column.
        ''' </summary>
        Public Property County(I As Integer) As String
            Get
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                End Select

                Return GetStringColumn("County" & Target, "")
            End Get
            Set(value As String)
                Dim Target As String = ""
                Select Case I
                    Case 0
                        Target = "1"
                    Case 1
                        Target = "2"
                    Case 2
                        Target = "3"
                    Case 3
                        Target = "4"
                    Case 4
                        Target = "5"
                    Case 5
                        Target = "6"
                    Case 6
                        Target = "7"
                    Case 7
                        Target = "8"
                End Select

                SetColumn("County" & Target, Value)
            End Set
        End Property


        ''' <summary>
        ''' Returns the shared list, so every instance reports the same column definitions.
        ''' </summary>
        Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
            Get
                Return _ColInfo
            End Get
        End Property

        ''' <summary>
        ''' Returns the shared builder. An insert SQL built for one instance is therefore used by
        ''' all.
        ''' </summary>
        Protected Overrides ReadOnly Property Builder As SqlBuilder
            Get
                Return _Builder
            End Get
        End Property

        ''' <summary>
        ''' Sets no connection details. Conn or ConnectionString must be assigned before any
        ''' database operation is called.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Construct()
        End Sub

        Public Sub New(_Conn As OleDb.OleDbConnection)
            MyBase.New()
            Conn = _Conn
            Me.Construct()
        End Sub

        Public Sub New(_Conn As OleDb.OleDbConnection, _Trans As OleDb.OleDbTransaction)
            MyBase.New()
            Conn = _Conn
            ' The transaction is attached to the commands that GetRecords, Insert and CreateTable
            ' build, so those statements run inside it.
            Trans = _Trans
            Me.Construct()
        End Sub

        Public Sub New(_ConnectionString As String)
            MyBase.New()
            ' When a connection string is set, GetRecords gives that string to each row it
            ' creates, instead of the shared connection.
            ConnectionString = _ConnectionString
            Me.Construct()
        End Sub

        Public Sub New(_Conn As OleDb.OleDbConnection, _CountyNo As String)
            MyBase.New()
            Conn = _Conn
            Me.Construct()

            ' Loaded after Construct because Construct calls Clear, which empties the row and sets
            ' Valid to False. The load result is discarded, so callers check Valid to learn
            ' whether the key was found.
            Me.GetRecord(_CountyNo)
        End Sub

        Public Sub New(_Conn As OleDb.OleDbConnection, _Trans As OleDb.OleDbTransaction, _CountyNo As String)
            MyBase.New()
            Conn = _Conn
            Trans = _Trans
            Me.Construct()

            ' Same ordering as the connection-only overload. The load runs with Trans already
            ' attached.
            Me.GetRecord(_CountyNo)
        End Sub

        Public Sub New(_ConnectionString As String, _CountyNo As String)
            MyBase.New()
            ConnectionString = _ConnectionString
            Me.Construct()

            ' Same ordering again, using the connection string instead of a supplied connection.
            Me.GetRecord(_CountyNo)
        End Sub

        Private Sub Construct()
            ' TableName is set first because the SqlBuilder created below is constructed from it.
            TableName = "TaxLienMillages"
            Me.Clear()

            ' The lock stops two first-time constructors from both seeing an empty list and adding
            ' every column twice, or both creating a builder.
            SyncLock _ColInfo
                Me.PopulateColInfo()

                If _Builder Is Nothing Then
                    ' Only the first instance ever creates the builder; later instances find it
                    ' set and reuse it.
                    _Builder = New SqlBuilder(TableName, Me.ColInfo)
                End If
            End SyncLock
        End Sub

        Protected Overrides Sub PopulateColInfo()
            ' Entries are added in sorted name order, so Round10 and Round11 fall between Round1
            ' and Round2. This order differs from the column order in the CREATE TABLE statement.
            If _ColInfo.Count = 0 Then
                _ColInfo.Add(New ColumnInfo("County1", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("County2", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("County3", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("County4", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("County5", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("County6", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("County7", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("County8", "String", "varchar(1)", 1, "", False, False))
                ' This is the only entry whose sixth argument is True. It is also the only
                ' not-null column and the primary key in CreateTable.
                _ColInfo.Add(New ColumnInfo("CountyNo", "String", "varchar(4) not null", 4, "", True, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc1", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc2", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc3", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc4", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc5", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc6", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc7", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyDesc8", "String", "varchar(18)", 18, "", False, False))
                ' Each decimal column is declared currency with a length of 15.
                _ColInfo.Add(New ColumnInfo("CtyMillage1", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyMillage2", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyMillage3", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyMillage4", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyMillage5", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyMillage6", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyMillage7", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CtyMillage8", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("Factor1", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("Factor2", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("Fire", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Fix1", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("Fix2", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("Fix3", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("RefCode", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round1", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round10", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round11", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round2", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round3", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round4", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round5", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round6", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round7", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round8", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Round9", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchDesc1", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchDesc2", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchDesc3", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchDesc4", "String", "varchar(18)", 18, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchMillage1", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchMillage2", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchMillage3", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("SchMillage4", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("SRound1", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("SRound2", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("SRound3", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("SRound4", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("Strt", "String", "varchar(1)", 1, "", False, False))
                _ColInfo.Add(New ColumnInfo("TwpName", "String", "varchar(30)", 30, "", False, False))
            End If
        End Sub

        ''' <summary>
        ''' Resets the base row and then writes explicit empty or zero values, leaving the object
        ''' marked not valid.
        ''' </summary>
        Public Sub Clear()
            MyBase.EmptyRow()

            ' Any exception while writing defaults is swallowed, so Clear always reaches the Valid
            ' reset.
            Try
                Me.SetColumnDefaults()
            Catch
            End Try

            Valid = False
        End Sub

        Public Sub SetColumnDefaults()
            ' Writes an empty string or zero to each of the 57 columns in the column list. The
            ' Round entries are written as Round(0), then 3 through 10, then 1 and 2, but all
            ' eleven are covered.
            CountyNo = ""
            TwpName = ""
            Me.CtyDesc(0) = ""
            Me.CtyDesc(1) = ""
            Me.CtyDesc(2) = ""
            Me.CtyDesc(3) = ""
            Me.CtyDesc(4) = ""
            Me.CtyDesc(5) = ""
            Me.CtyDesc(6) = ""
            Me.CtyDesc(7) = ""
            Me.CtyMillage(0) = 0.0
            Me.CtyMillage(1) = 0.0
            Me.CtyMillage(2) = 0.0
            Me.CtyMillage(3) = 0.0
            Me.CtyMillage(4) = 0.0
            Me.CtyMillage(5) = 0.0
            Me.CtyMillage(6) = 0.0
            Me.CtyMillage(7) = 0.0
            Me.SchDesc(0) = ""
            Me.SchDesc(1) = ""
            Me.SchDesc(2) = ""
            Me.SchDesc(3) = ""
            Me.SchMillage(0) = 0.0
            Me.SchMillage(1) = 0.0
            Me.SchMillage(2) = 0.0
            Me.SchMillage(3) = 0.0
            Me.Fix(0) = ""
            Me.Fix(1) = ""
            Me.Fix(2) = ""
            Fire = ""
            Strt = ""
            RefCode = ""
            Me.Round(0) = ""
            Me.Round(3) = ""
            Me.Round(4) = ""
            Me.Round(5) = ""
            Me.Round(6) = ""
            Me.Round(7) = ""
            Me.Round(8) = ""
            Me.Round(9) = ""
            Me.Round(10) = ""
            Me.Round(1) = ""
            Me.Round(2) = ""
            Me.SRound(0) = ""
            Me.SRound(1) = ""
            Me.SRound(2) = ""
            Me.SRound(3) = ""
            Me.Factor(0) = 0.0
            Me.Factor(1) = 0.0
            Me.County(0) = ""
            Me.County(1) = ""
            Me.County(2) = ""
            Me.County(3) = ""
            Me.County(4) = ""
            Me.County(5) = ""
            Me.County(6) = ""
            Me.County(7) = ""
        End Sub

        ''' <summary>
        ''' Returns Valid rather than whether a row was found. When no row matches, the current row
        ''' is left unchanged, and GetRow has cleared Valid, so False is returned.
        ''' </summary>
        Public Function GetRecord(_CountyNo As String) As Boolean
            ' GetRow selects every column, so a replacing row carries all the fields the
            ' properties read.
            Dim _dataRow As DataRow = GetRow(_CountyNo)

            If _dataRow Is Nothing = False Then
                MyBase.DataRow = _dataRow
            End If

            Return Valid
        End Function

        Public Function GetRow(_CountyNo As String) As DataRow
            ' The "*" column list returns every column for the given key.
            Return GetRow("*", _CountyNo)
        End Function

        Public Function GetRow(ColumnList As String, _CountyNo As String) As DataRow
            ' ColumnList goes into the SQL text exactly as passed, while the key goes in as a
            ' parameter. The command has no connection of its own and is run by BaseGetRow.
            Dim cmd As New OleDb.OleDbCommand("select " & ColumnList & " from `TaxLienMillages` where CountyNo = @CountyNo;")

            ' Binding the key as a parameter keeps its text out of the statement itself.
            cmd.Parameters.AddWithValue("@CountyNo", _CountyNo)

            Return MyBase.BaseGetRow(cmd)
        End Function

        Public Function GetRow(ColumnList As String(), _CountyNo As String) As DataRow
            ' Joins names with a comma and a space, so {"CountyNo", "TwpName"} gives "CountyNo,
            ' TwpName". An empty array gives an empty column list.
            Dim _ColumnList As String = ""
            For Each column As String In ColumnList
                ' The separator is added only once the text is non-empty, so no leading comma
                ' appears.
                If _ColumnList = "" = False Then
                    _ColumnList &= ", "
                End If

                _ColumnList &= column
            Next

            Return GetRow(_ColumnList, _CountyNo)
        End Function

        ''' <summary>
        ''' WhereClause is appended after "where" as raw SQL text, so the caller writes the full
        ''' condition, for example RefCode = 'A'. The method builds a new object per row and leaves
        ''' this instance's own row untouched. If nothing matches, the list is empty and LastError
        ''' says so.
        ''' </summary>
        Public Function GetRecords(WhereClause As String) As List(Of TaxLienMillages)
            Dim _Return As New List(Of TaxLienMillages)
            Dim cmd As OleDb.OleDbCommand = Nothing
            Dim da As OleDb.OleDbDataAdapter = Nothing
            Dim dt As New DataTable

            Try
                ' Disconnect runs in Finally, so it is reached even when Fill throws.
                Me.Connect()

                cmd = New OleDb.OleDbCommand("select * from `TaxLienMillages` where " & WhereClause & ";", Conn)
                cmd.Transaction = Trans

                da = New OleDb.OleDbDataAdapter(cmd)
                da.Fill(dt)

                If dt.Rows.Count > 0 Then
                    For Each _dataRow As DataRow In dt.Rows
                        Dim _Row As TaxLienMillages

                        ' An empty ConnectionString means this object works on a connection it was
                        ' given, so each child shares Conn and Trans. Otherwise each child gets
                        ' only the connection string.
                        If ConnectionString.Equals("") Then
                            _Row = New TaxLienMillages(Conn, Trans)
                        Else
                            _Row = New TaxLienMillages(ConnectionString)
                        End If

                        ' Each child is pointed at the shared DataTable and its own row. It is
                        ' marked Valid directly because the row was read from the table.
                        _Row.SetDataTable(dt, _dataRow)
                        _Row.Valid = True

                        _Return.Add(_Row)
                    Next
                Else
                    LastError = "No records found"
                End If

                dt.Dispose()
            Catch e As OleDb.OleDbException
                ' OleDb errors pass through TranslateException, and other errors keep their
                ' message. Neither is rethrown, so callers must check LastError or the list
                ' length.
                LastError = TranslateException(e)
            Catch e As Exception
                LastError = e.Message
            Finally
                If da Is Nothing = False Then
                    da.Dispose()
                End If
                If cmd Is Nothing = False Then
                    cmd.Dispose()
                End If

                Me.Disconnect()
            End Try

            Return _Return
        End Function

        ''' <summary>
        ''' Deletes by key through SqlCommandExec and returns whatever it reports. The command gets
        ''' its connection there.
        ''' </summary>
        Public Function Delete(_CountyNo As String) As Boolean
            Dim cmd As New OleDb.OleDbCommand("delete from `TaxLienMillages` where CountyNo = @CountyNo;")

            cmd.Parameters.AddWithValue("@CountyNo", _CountyNo)

            Return SqlCommandExec(cmd)
        End Function

        Public Function Delete() As Boolean
            ' Without a loaded or inserted row there is no reliable key to delete, so the call is
            ' refused with a message.
            If Valid = False Then
                LastError = "A valid current record is needed to delete"
                Return False
            End If

            ' Uses the CountyNo currently in the row, so a key changed after loading deletes the
            ' row with the new key.
            Dim _Ret As Boolean = Delete(CountyNo)

            ' The row is cleared whether or not the delete succeeded. After a failure, the object
            ' no longer holds the record and Valid is False.
            Me.Clear()

            Return _Ret
        End Function

        Public Function Insert() As Boolean
            Dim cmd As OleDb.OleDbCommand = Nothing

            Try
                Me.Connect()

                ' The shared builder generates its insert SQL on the first Insert made by any
                ' instance, using this instance's DataTable. Later inserts reuse that text.
                If Builder.InsertCommand Is Nothing Then
                    Builder.BuildSql(MyBase.dataTable)
                End If

                cmd = New OleDb.OleDbCommand(Builder.InsertCommand.ToString, Conn)
                ' Parameter values come from the current DataRow, so properties must be set before
                ' Insert is called.
                Builder.SetInsertParameters(DataRow, cmd)

                cmd.Transaction = Trans

                cmd.ExecuteNonQuery()

                ' Valid becomes True only after the statement ran without throwing.
                Valid = True
            Catch e As OleDb.OleDbException
                LastError = TranslateException(e)
                ' Returning inside Catch still runs Finally, so the command is disposed and
                ' Disconnect is called on failure too.
                Return False
            Catch e As Exception
                LastError = e.Message
                Return False
            Finally
                If cmd Is Nothing = False Then
                    cmd.Dispose()
                End If

                Me.Disconnect()
            End Try

            ' Reached only when no exception was caught.
            Return True
        End Function

        Public Overrides Function CreateTable() As Boolean
            Dim cmd As OleDb.OleDbCommand = Nothing

            Try
                Me.Connect()

                ' Columns are listed here in property order, unlike the name-sorted column list,
                ' with CountyNo as the primary key.
                Dim s As String = "create table `TaxLienMillages` (`CountyNo` varchar(4) not null, `TwpName` varchar(30), `CtyDesc1` varchar(18), `CtyDesc2` varchar(18), `CtyDesc3` varchar(18), `CtyDesc4` varchar(18), `CtyDesc5` varchar(18), `CtyDesc6` varchar(18), `CtyDesc7` varchar(18), `CtyDesc8` varchar(18), `CtyMillage1` currency, `CtyMillage2` currency, `CtyMillage3` currency, `CtyMillage4` currency, `CtyMillage5` currency, `CtyMillage6` currency, `CtyMillage7` currency, `CtyMillage8` currency, `SchDesc1` varchar(18), `SchDesc2` varchar(18), `SchDesc3` varchar(18), `SchDesc4` varchar(18), `SchMillage1` currency, `SchMillage2` currency, `SchMillage3` currency, `SchMillage4` currency, `Fix1` varchar(18), `Fix2` varchar(18), `Fix3` varchar(18), `Fire` varchar(1), `Strt` varchar(1), `RefCode` varchar(1), `Round1` varchar(1), `Round2` varchar(1), `Round3` varchar(1), `Round4` varchar(1), `Round5` varchar(1), `Round6` varchar(1), `Round7` varchar(1), `Round8` varchar(1), `Round9` varchar(1), `Round10` varchar(1), `Round11` varchar(1), `SRound1` varchar(1), `SRound2` varchar(1), `SRound3` varchar(1), `SRound4` varchar(1), `Factor1` currency, `Factor2` currency, `County1` varchar(1), `County2` varchar(1), `County3` varchar(1), `County4` varchar(1), `County5` varchar(1), `County6` varchar(1), `County7` varchar(1), `County8` varchar(1), primary key (`CountyNo`) );"
                cmd = New OleDb.OleDbCommand(s, Conn)
                cmd.Transaction = Trans
                cmd.ExecuteNonQuery()
                ' Disposing and clearing the variable keeps Finally from disposing the same
                ' command again if the index statement fails.
                cmd.Dispose()
                cmd = Nothing

                ' This second statement runs only after the table exists. If it fails, the table
                ' stays created, yet False is returned.
                s = "create index `RefCode` on `TaxLienMillages` (`RefCode`);"
                cmd = New OleDb.OleDbCommand(s, Conn)
                cmd.Transaction = Trans
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing

                ' Returned only after both statements have run.
                Return True
            Catch e As OleDb.OleDbException
                LastError = TranslateException(e)
                Return False
            Catch e As Exception
                LastError = e.Message
                Return False
            Finally
                If cmd Is Nothing = False Then
                    cmd.Dispose()
                End If

                Me.Disconnect()
            End Try
        End Function

        Public Overrides Function ToString() As String
            ' Joins all 57 values with ", " in the order used by SetColumnDefaults, so Round
            ' values appear as Round1, Round4 to Round11, then Round2 and Round3. Decimal values
            ' become text through the & operator.
            Dim _Return As New Text.StringBuilder

            _Return.Append(CountyNo & ", ")
            _Return.Append(TwpName & ", ")
            _Return.Append(Me.CtyDesc(0) & ", ")
            _Return.Append(Me.CtyDesc(1) & ", ")
            _Return.Append(Me.CtyDesc(2) & ", ")
            _Return.Append(Me.CtyDesc(3) & ", ")
            _Return.Append(Me.CtyDesc(4) & ", ")
            _Return.Append(Me.CtyDesc(5) & ", ")
            _Return.Append(Me.CtyDesc(6) & ", ")
            _Return.Append(Me.CtyDesc(7) & ", ")
            _Return.Append(Me.CtyMillage(0) & ", ")
            _Return.Append(Me.CtyMillage(1) & ", ")
            _Return.Append(Me.CtyMillage(2) & ", ")
            _Return.Append(Me.CtyMillage(3) & ", ")
            _Return.Append(Me.CtyMillage(4) & ", ")
            _Return.Append(Me.CtyMillage(5) & ", ")
            _Return.Append(Me.CtyMillage(6) & ", ")
            _Return.Append(Me.CtyMillage(7) & ", ")
            _Return.Append(Me.SchDesc(0) & ", ")
            _Return.Append(Me.SchDesc(1) & ", ")
            _Return.Append(Me.SchDesc(2) & ", ")
            _Return.Append(Me.SchDesc(3) & ", ")
            _Return.Append(Me.SchMillage(0) & ", ")
            _Return.Append(Me.SchMillage(1) & ", ")
            _Return.Append(Me.SchMillage(2) & ", ")
            _Return.Append(Me.SchMillage(3) & ", ")
            _Return.Append(Me.Fix(0) & ", ")
            _Return.Append(Me.Fix(1) & ", ")
            _Return.Append(Me.Fix(2) & ", ")
            _Return.Append(Fire & ", ")
            _Return.Append(Strt & ", ")
            _Return.Append(RefCode & ", ")
            _Return.Append(Me.Round(0) & ", ")
            _Return.Append(Me.Round(3) & ", ")
            _Return.Append(Me.Round(4) & ", ")
            _Return.Append(Me.Round(5) & ", ")
            _Return.Append(Me.Round(6) & ", ")
            _Return.Append(Me.Round(7) & ", ")
            _Return.Append(Me.Round(8) & ", ")
            _Return.Append(Me.Round(9) & ", ")
            _Return.Append(Me.Round(10) & ", ")
            _Return.Append(Me.Round(1) & ", ")
            _Return.Append(Me.Round(2) & ", ")
            _Return.Append(Me.SRound(0) & ", ")
            _Return.Append(Me.SRound(1) & ", ")
            _Return.Append(Me.SRound(2) & ", ")
            _Return.Append(Me.SRound(3) & ", ")
            _Return.Append(Me.Factor(0) & ", ")
            _Return.Append(Me.Factor(1) & ", ")
            _Return.Append(Me.County(0) & ", ")
            _Return.Append(Me.County(1) & ", ")
            _Return.Append(Me.County(2) & ", ")
            _Return.Append(Me.County(3) & ", ")
            _Return.Append(Me.County(4) & ", ")
            _Return.Append(Me.County(5) & ", ")
            _Return.Append(Me.County(6) & ", ")
            ' The last value takes no separator, so the text has no trailing comma.
            _Return.Append(Me.County(7))

            Return _Return.ToString
        End Function

    End Class

End Namespace
