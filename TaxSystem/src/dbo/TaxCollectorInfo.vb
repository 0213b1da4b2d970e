' Maps one row of the TaxCollectorInfo database table onto typed properties, and loads, lists,
' inserts, deletes and creates that table through OLE DB. Each property reads or writes a named
' column of the current row held by the DboTable base. Column metadata and the SqlBuilder are
' shared by every instance and are built once, in Construct. A record is either loaded by Id
' through GetRow and GetRecord, or filled through the setters and then saved with Insert, which
' writes the generated key back into Id. GetRecords instead builds one new instance per matching
' row.
Imports System.Text
Imports System.Data.OleDb

Namespace dbo
    Public Class TaxCollectorInfo
        Inherits DboTable

        ''' <summary>
        ''' Shared by all instances and created only once, from the shared column list, the first
        ''' time any instance runs Construct; Insert asks it for the insert SQL and parameters.
        ''' </summary>
        Private Shared _Builder As SqlBuilder
        ''' <summary>
        ''' Shared column metadata that PopulateColInfo fills once; Construct guards it with
        ''' SyncLock so concurrent constructors cannot add the columns twice.
        ''' </summary>
        Private Shared _ColInfo As New List(Of ColumnInfo)

        ''' <summary>
        ''' Key column; 0 is the default after Clear, and Insert overwrites it with the identity
        ''' value the database generates.
        ''' </summary>
        Public Property Id As Integer
            Get
                Return GetIntegerColumn("Id", 0)
            End Get
            Set(value As Integer)
                SetColumn("Id", value)
            End Set
        End Property

        Public Property CollectorName As String
            Get
                Return GetStringColumn("CollectorName", "")
            End Get
            Set(value As String)
                ' The third argument matches the varchar(40) width declared for this column in
                ' PopulateColInfo, as do the widths passed by the other string setters.
                SetColumn("CollectorName", value, 40)
            End Set
        End Property

        ''' <summary>
        ''' Default indexed property over two columns: index 0 reads or writes Address1 and index 1
        ''' reads or writes Address2, so obj(0) is the first address line.
        ''' </summary>
        Default Public Property Address(I As Integer) As String
            Get
                Dim suffix As String = ""

                Select Case (I)
                    Case 0
                        suffix = "1"
                    Case 1
                        suffix = "2"
                End Select

                Return GetStringColumn("Address" & suffix, "")
            End Get
            Set(value As String)
                Dim suffix As String = ""

                Select Case (I)
                    Case 0
                        suffix = "1"
                    Case 1
                        suffix = "2"
                End Select

                ' Unlike the other string setters, no width is passed here, although Address1 and
                ' Address2 are declared varchar(40).
                SetColumn("Address" & suffix, value)
            End Set
        End Property

        Public Property CityStateZip As String
            Get
                Return GetStringColumn("CityStateZip", "")
            End Get
            Set(value As String)
                SetColumn("CityStateZip", value, 40)
            End Set
        End Property

        Public Property Phone As String
            Get
                Return GetStringColumn("Phone", "")
            End Get
            Set(value As String)
                SetColumn("Phone", value, 30)
            End Set
        End Property

        ''' <summary>
        ''' Stored in a currency column; 0D is returned when the column holds no value.
        ''' </summary>
        Public Property CertFee As Decimal
            Get
                Return GetDecimalColumn("CertFee", 0D)
            End Get
            Set(value As Decimal)
                SetColumn("CertFee", value)
            End Set
        End Property

        Public Property CertSchoolText As String
            Get
                Return GetStringColumn("CertSchoolText", "")
            End Get
            Set(value As String)
                SetColumn("CertSchoolText", value, 255)
            End Set
        End Property

        Public Property CertTextFile As String
            Get
                Return GetStringColumn("CertTextFile", "")
            End Get
            Set(value As String)
                SetColumn("CertTextFile", value, 255)
            End Set
        End Property

        Public Property Email As String
            Get
                Return GetStringColumn("Email", "")
            End Get
            Set(value As String)
                SetColumn("Email", value, 255)
            End Set
        End Property

        Public Property Website As String
            Get
                Return GetStringColumn("Website", "")
            End Get
            Set(value As String)
                SetColumn("Website", value, 255)
            End Set
        End Property

        Public Property CertDiscountRange As String
            Get
                Return GetStringColumn("CertDiscountRange", "")
            End Get
            Set(value As String)
                SetColumn("CertDiscountRange", value, 255)
            End Set
        End Property

        Public Property CertFaceRange As String
            Get
                Return GetStringColumn("CertFaceRange", "")
            End Get
            Set(value As String)
                SetColumn("CertFaceRange", value, 255)
            End Set
        End Property

        Public Property CertPenaltyRange As String
            Get
                Return GetStringColumn("CertPenaltyRange", "")
            End Get
            Set(value As String)
                SetColumn("CertPenaltyRange", value, 255)
            End Set
        End Property

        ''' <summary>
        ''' Returns the shared list, so every TaxCollectorInfo sees the same metadata.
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
        ''' Every constructor sets the connection, transaction or connection string before Construct
        ''' runs; the overloads that take an Id then load that record straight away.
        ''' </summary>
        Public Sub New()
            Construct()
        End Sub

        Public Sub New(_Conn As OleDbConnection)
            MyBase.Conn = _Conn
            Construct()
        End Sub

        Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction)
            MyBase.Conn = _Conn
            MyBase.Trans = _Trans
            Construct()
        End Sub

        Public Sub New(_ConnectionString As String)
            MyBase.ConnectionString = _ConnectionString
            Construct()
        End Sub

        Public Sub New(_Conn As OleDbConnection, _Id As Integer)
            MyBase.Conn = _Conn
            Construct()
            GetRecord(_Id)
        End Sub

        Public Sub New(_Conn As OleDbConnection, _Trans As OleDbTransaction, _Id As Integer)
            MyBase.Conn = _Conn
            MyBase.Trans = _Trans
            Construct()
            GetRecord(_Id)
        End Sub

        Public Sub New(_ConnectionString As String, _Id As Integer)
            MyBase.ConnectionString = _ConnectionString
            Construct()
            GetRecord(_Id)
        End Sub

        ''' <summary>
        ''' Sets the table name first because the SqlBuilder created below is given
        ''' MyBase.TableName, and Clear resets the row before any property is read.
        ''' </summary>
        Private Sub Construct()
            MyBase.TableName = "TaxCollectorInfo"
            Clear()
            SyncLock _ColInfo
                PopulateColInfo()
                ' Only the first instance creates the builder; later instances reuse it, so the
                ' column list must be complete before this point.
                If _Builder Is Nothing Then
                    _Builder = New SqlBuilder(MyBase.TableName, Me.ColInfo)
                End If
            End SyncLock
        End Sub

        ''' <summary>
        ''' The Count check makes this run only once per process, and columns are added in
        ''' alphabetical order, not in the order used by CreateTable; only Id has True for both
        ''' final flags.
        ''' </summary>
        Protected Overrides Sub PopulateColInfo()
            If _ColInfo.Count = 0 Then
                _ColInfo.Add(New ColumnInfo("Address1", "String", "varchar(40)", 40, "", False, False))
                _ColInfo.Add(New ColumnInfo("Address2", "String", "varchar(40)", 40, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertDiscountRange", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertFaceRange", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertFee", "Decimal", "currency", 15, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertPenaltyRange", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertSchoolText", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertTextFile", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("CityStateZip", "String", "varchar(40)", 40, "", False, False))
                _ColInfo.Add(New ColumnInfo("CollectorName", "String", "varchar(40)", 40, "", False, False))
                _ColInfo.Add(New ColumnInfo("Email", "String", "varchar(255)", 255, "", False, False))
                ' The identity column; the database assigns its value, and Insert reads it back.
                _ColInfo.Add(New ColumnInfo("Id", "Integer", "long not null identity", 11, "", True, True))
                _ColInfo.Add(New ColumnInfo("Phone", "String", "varchar(30)", 30, "", False, False))
                _ColInfo.Add(New ColumnInfo("Website", "String", "varchar(255)", 255, "", False, False))
            End If
        End Sub

        ''' <summary>
        ''' Resets the row, then writes every default through the setters; any exception from the
        ''' defaults is ignored, and the object is always left marked not valid.
        ''' </summary>
        Public Sub Clear()
            EmptyRow()

            Try
                SetColumnDefaults()
            Catch
            End Try

            MyBase.Valid = False
        End Sub

        ''' <summary>
        ''' Restores each property to its empty value, zero for Id and CertFee and an empty string
        ''' for the text columns.
        ''' </summary>
        Public Sub SetColumnDefaults()
            Id = 0
            CollectorName = ""
            Address(0) = ""
            Address(1) = ""
            CityStateZip = ""
            Phone = ""
            CertFee = 0
            CertSchoolText = ""
            CertTextFile = ""
            Email = ""
            Website = ""
            CertDiscountRange = ""
            CertFaceRange = ""
            CertPenaltyRange = ""
        End Sub

        Public Function GetRecord(_Id As Integer) As Boolean
            Dim row As DataRow = GetRow(_Id)
            ' When no row matches, the current row is kept and GetRow has cleared Valid, so False is
            ' returned.
            If row IsNot Nothing Then
                DataRow = row
            End If
            Return Valid
        End Function

        Public Function GetRow(_Id As Integer) As DataRow
            Return GetRow("*", _Id)
        End Function

        Public Function GetRow(ColumnList As String, _Id As Integer) As DataRow
            Dim Cmd As New OleDbCommand("select " & ColumnList & " from `TaxCollectorInfo` where Id = @Id;")
            Cmd.Parameters.AddWithValue("@Id", _Id)
            Return BaseGetRow(Cmd)
        End Function

        ''' <summary>
        ''' Joins the names with ", ", so {"Id", "Email"} becomes "Id, Email" before the string
        ''' overload runs.
        ''' </summary>
        Public Function GetRow(ColumnList() As String, _Id As Integer) As DataRow
            Dim Cols As String = ""

            For Each C As String In ColumnList
                If Cols <> "" Then
                    Cols &= ", "
                End If

                Cols &= C
            Next

            Return GetRow(Cols, _Id)
        End Function

        ''' <summary>
        ''' WhereClause is appended after "where" without change, so the caller supplies only the
        ''' condition, such as "Id &gt; 3". An empty list is returned with LastError set when
        ''' nothing matches or the query fails.
        ''' </summary>
        Public Function GetRecords(WhereClause As String) As List(Of TaxCollectorInfo)
            Dim records As New List(Of TaxCollectorInfo)
            Dim Cmd As OleDbCommand = Nothing
            Dim Da As OleDbDataAdapter = Nothing
            Dim Dt As New DataTable

            Try
                Connect()
                Cmd = New OleDbCommand("select * from `TaxCollectorInfo` where " & WhereClause & ";", Conn)
                Cmd.Transaction = Trans
                Da = New OleDbDataAdapter(Cmd)
                Da.Fill(Dt)

                If Dt.Rows.Count > 0 Then
                    For Each R As DataRow In Dt.Rows
                        Dim rec As TaxCollectorInfo

                        ' Without a connection string, each new record shares this object's
                        ' connection and transaction; otherwise it gets its own connection string.
                        If ConnectionString.Equals("") Then
                            rec = New TaxCollectorInfo(Conn, Trans)
                        Else
                            rec = New TaxCollectorInfo(ConnectionString)
                        End If

                        ' Each record takes its data from the filled table and row, and is marked
                        ' valid directly instead of being queried again by Id.
                        rec.SetDataTable(Dt, R)
                        rec.Valid = True
                        records.Add(rec)
                    Next R
                Else
                    LastError = "No records found"
                End If

                Dt.Dispose()
            Catch E As OleDbException
                LastError = TranslateException(E)
            Catch E As Exception
                LastError = E.Message
            Finally
                If Da IsNot Nothing Then
                    Da.Dispose()
                End If
                If Cmd IsNot Nothing Then
                    Cmd.Dispose()
                End If

                ' Runs on success and failure alike, so the connection opened by Connect is always
                ' handed back to Disconnect.
                Disconnect()
            End Try

            Return records
        End Function

        Public Function Delete(_Id As Integer) As Boolean
            Dim Cmd As New OleDbCommand("delete from `TaxCollectorInfo` where Id = @Id;")
            Cmd.Parameters.AddWithValue("@Id", _Id)
            Return SqlCommandExec(Cmd)
        End Function

        ''' <summary>
        ''' Needs a loaded or inserted record; after the delete by Id the object is cleared whether
        ''' the delete succeeded or not, and the result of the delete is returned.
        ''' </summary>
        Public Function Delete() As Boolean
            If Not Valid Then
                LastError = "deleted valid current record is needed to delete"
                Return False
            End If

            Dim deleted As Boolean = Delete(Id)
            Clear()
            Return deleted
        End Function

        ''' <summary>
        ''' Adds the current row as a new record and, on success, sets Id to the generated key and
        ''' marks the object valid; on failure LastError holds the message and False is returned.
        ''' </summary>
        Public Function Insert() As Boolean
            Dim Cmd As OleDbCommand = Nothing

            Try
                Connect()

                ' The insert SQL is built lazily from this instance's data table the first time
                ' any instance inserts, and is then reused through the shared builder.
                If Builder.InsertCommand Is Nothing Then
                    Builder.BuildSql(MyBase.dataTable)
                End If

                Cmd = New OleDbCommand(Builder.InsertCommand.ToString, Conn)
                Builder.SetInsertParameters(DataRow, Cmd)
                Cmd.Transaction = Trans
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
                Cmd = New OleDbCommand("", Conn)
                Cmd.Transaction = Trans
                Cmd.Dispose()
                ' @@Identity returns the last identity value created on this connection, so it
                ' must run on the same connection and transaction as the insert just executed.
                Cmd = New OleDbCommand("select @@Identity;", Conn)
                Cmd.Transaction = Trans
                Id = CInt(Cmd.ExecuteScalar)
                MyBase.Valid = True
                Return True
            Catch ex As OleDbException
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
        ''' Runs DDL matching the metadata in PopulateColInfo: Id is a long identity column and the
        ''' primary key, and each varchar width matches the length passed by the setters.
        ''' </summary>
        Public Overrides Function CreateTable() As Boolean
            Dim Cmd As OleDbCommand = Nothing

            Try
                Connect()
                Dim Sql As String = "create table `TaxCollectorInfo` (`Id` long not null identity, `CollectorName` varchar(40), `Address1` varchar(40), `Address2` varchar(40), `CityStateZip` varchar(40), `Phone` varchar(30), `CertFee` currency, `CertSchoolText` varchar(255), `CertTextFile` varchar(255), `Email` varchar(255), `Website` varchar(255), `CertDiscountRange` varchar(255), `CertFaceRange` varchar(255), `CertPenaltyRange` varchar(255), primary key (`Id`) );"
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
                If Cmd IsNot Nothing Then
                    Cmd.Dispose()
                End If

                Disconnect()
            End Try
        End Function

        ''' <summary>
        ''' Joins every property with ", " in declaration order, so a cleared record gives "0, "
        ''' followed by blank fields and "0" for CertFee.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder
            sb.Append(Id & ", ")
            sb.Append(CollectorName & ", ")
            sb.Append(Address(0) & ", ")
            sb.Append(Address(1) & ", ")
            sb.Append(CityStateZip & ", ")
            sb.Append(Phone & ", ")
            sb.Append(CertFee & ", ")
            sb.Append(CertSchoolText & ", ")
            sb.Append(CertTextFile & ", ")
            sb.Append(Email & ", ")
            sb.Append(Website & ", ")
            sb.Append(CertDiscountRange & ", ")
            sb.Append(CertFaceRange & ", ")
            sb.Append(CertPenaltyRange)
            Return sb.ToString
        End Function
    End Class
End Namespace
