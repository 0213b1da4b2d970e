' Maps the TaxCertRequestor and TaxCerts tables onto row objects that hold one record at a time
' and expose each column as a typed property over the DboTable base. Each class keeps its column
' list and SqlBuilder in shared fields, which the first constructed instance fills under a lock so
' that later instances reuse them. GetRecord loads a record by ID and makes it the current
' DataRow, and GetRecords wraps each matching row in a new object. Insert writes the current row
' and reads back the generated ID, and Delete removes a record by key. Insert, GetRecords and
' CreateTable open through Connect and close through Disconnect, and report failure by a False or
' empty result plus LastError instead of throwing.
Option Strict On
Imports System.Text
Imports System.Data.OleDb

Namespace dbo
    ''' <summary>
    ''' Row object for the TaxCertRequestor table, with five columns and ID as the identity primary
    ''' key that the database fills on insert.
    ''' </summary>
    Public Class TaxCertRequestor
        Inherits DboTable

        ''' <summary>
        ''' Shared by every instance of this class and created once in Construct; it holds the
        ''' insert SQL, which Insert builds on first use and then reuses.
        ''' </summary>
        Private Shared _Builder As SqlBuilder
        ''' <summary>
        ''' Shared column metadata for the class, also used as the lock object in Construct, and
        ''' filled only while it is empty.
        ''' </summary>
        Private Shared _ColInfo As New List(Of ColumnInfo)

        ''' <summary>
        ''' 0 is the fallback handed to the base getter; after a successful Insert this holds the
        ''' identity read back from the database.
        ''' </summary>
        Public Property ID() As Integer
            Get
                Return GetIntegerColumn("ID", 0)
            End Get
            Set(ByVal Value As Integer)
                SetColumn("ID", Value)
            End Set
        End Property
        Public Property ReqName() As String
            Get
                Return GetStringColumn("ReqName", "")
            End Get
            Set(ByVal Value As String)
                ' The 255 passed here matches the varchar(255) width given for this column in
                ' CreateTable and PopulateColInfo.
                SetColumn("ReqName", Value, 255)
            End Set
        End Property
        Public Property ReqCompany() As String
            Get
                Return GetStringColumn("ReqCompany", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ReqCompany", Value, 255)
            End Set
        End Property
        Public Property ReqPhone() As String
            Get
                Return GetStringColumn("ReqPhone", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ReqPhone", Value, 255)
            End Set
        End Property
        Public Property ReqEmail() As String
            Get
                Return GetStringColumn("ReqEmail", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ReqEmail", Value, 255)
            End Set
        End Property

        ''' <summary>
        ''' Returns the shared list itself, so a change made through it is seen by every instance of
        ''' this class.
        ''' </summary>
        Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
            Get
                Return _ColInfo
            End Get
        End Property

        Protected Overrides ReadOnly Property Builder As SqlBuilder
            Get
                Return _Builder
            End Get
        End Property

        ''' <summary>
        ''' This overload sets neither Conn nor ConnectionString, leaving both as the base class
        ''' provides them.
        ''' </summary>
        Public Sub New()
            Construct()
        End Sub

        Public Sub New(ByVal _Conn As OleDbConnection)
            Conn = _Conn
            Construct()
        End Sub

        ''' <summary>
        ''' The transaction is stored in Trans, and Insert, GetRecords and CreateTable copy it onto
        ''' each command so their work joins the caller's transaction.
        ''' </summary>
        Public Sub New(ByVal _Conn As OleDbConnection, _Trans As OleDbTransaction)
            Conn = _Conn
            Trans = _Trans
            Construct()
        End Sub

        Public Sub New(ByVal _ConnectionString As String)
            ConnectionString = _ConnectionString
            Construct()
        End Sub

        ''' <summary>
        ''' Conn is assigned before Construct and GetRecord so the lookup runs on it; GetRecord's
        ''' result is dropped, so a missing ID leaves the cleared default row in place.
        ''' </summary>
        Public Sub New(ByVal _Conn As OleDbConnection, ByVal _ID As Integer)
            Conn = _Conn
            Construct()
            GetRecord(_ID)
        End Sub

        Public Sub New(ByVal _Conn As OleDbConnection, _Trans As OleDbTransaction, ByVal _ID As Integer)
            Conn = _Conn
            Trans = _Trans
            Construct()
            GetRecord(_ID)
        End Sub

        Public Sub New(ByVal _ConnectionString As String, ByVal _ID As Integer)
            ConnectionString = _ConnectionString
            Construct()
            GetRecord(_ID)
        End Sub

        ''' <summary>
        ''' TableName is set first because the SqlBuilder is created from it.
        ''' </summary>
        Private Sub Construct()
            TableName = "TaxCertRequestor"
            ' Resets this instance's row to defaults and clears Valid before any lookup can run.
            Clear()
            ' The lock makes the check-and-fill of the shared list and builder happen once, even
            ' when instances are created on several threads at the same time.
            SyncLock _ColInfo
                PopulateColInfo()
                If _Builder Is Nothing Then
                    _Builder = New SqlBuilder(TableName, Me.ColInfo)
                End If
            End SyncLock
        End Sub

        ''' <summary>
        ''' Entries are added only when the list is empty, so repeated construction does not
        ''' duplicate them; they are in name order, not the column order of CreateTable.
        ''' </summary>
        Protected Overrides Sub PopulateColInfo()
            If _ColInfo.Count = 0 Then
                _ColInfo.Add(New ColumnInfo("ID", "Integer", "long not null identity", 11, "", True, True))
                _ColInfo.Add(New ColumnInfo("ReqCompany", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqEmail", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqName", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqPhone", "String", "varchar(255)", 255, "", False, False))
            End If
        End Sub

        ''' <summary>
        ''' Marking Valid False means Delete() refuses to run until a record has been loaded or
        ''' inserted.
        ''' </summary>
        Public Sub Clear()
            EmptyRow()
            Try
                SetColumnDefaults()
            Catch ex As Exception
                ' Suppress any errors when setting defaults since we're probably trying to set autoinc field
            End Try
            Valid = False
        End Sub

        ''' <summary>
        ''' Values go through the property setters, so each string passes its length to SetColumn;
        ''' ID is assigned first, and if it throws, Clear's Try leaves the string fields unset.
        ''' </summary>
        Public Sub SetColumnDefaults()
            ID = 0
            ReqName = ""
            ReqCompany = ""
            ReqPhone = ""
            ReqEmail = ""
        End Sub

        ''' <summary>
        ''' Loads every column for the ID through GetRow, makes the row current, and returns the
        ''' Valid flag as the lookup left it.
        ''' </summary>
        Public Function GetRecord(ByVal _ID As Integer) As Boolean
            Dim Row As DataRow = GetRow(_ID)
            ' When no row comes back, the current row is left as it was, and GetRow has cleared Valid,
            ' so the result is False.
            If Not Row Is Nothing Then
                DataRow = Row
            End If
            Return Valid
        End Function
        Public Function GetRow(ByVal _ID As Integer) As DataRow
            Return GetRow("*", _ID)
        End Function
        ''' <summary>
        ''' Only the ID is passed as a parameter; ColumnList is copied into the SQL text as given,
        ''' so it must be * or real column names. The command has no connection here, and running it
        ''' is left to BaseGetRow.
        ''' </summary>
        Public Function GetRow(ByVal ColumnList As String, ByVal _ID As Integer) As DataRow
            Dim SqlCmd As New OleDbCommand("select " + ColumnList + " from `TaxCertRequestor` where ID = @ID;")
            SqlCmd.Parameters.AddWithValue("@ID", _ID)
            Return BaseGetRow(SqlCmd)
        End Function
        ''' <summary>
        ''' Joins the names with commas: {"ID", "ReqName"} becomes "ID, ReqName", which gives select
        ''' ID, ReqName from the table.
        ''' </summary>
        Public Function GetRow(ByVal ColumnList() As String, ByVal _ID As Integer) As DataRow
            Dim strColList As String = ""
            For Each col As String In ColumnList
                If strColList <> "" Then strColList &= ", "
                strColList &= col
            Next
            Return GetRow(strColList, _ID)
        End Function

        ''' <summary>
        ''' Returns one new object per matching row. The list is empty when nothing matches or the
        ''' query fails, and LastError then holds either "No records found" or the error text.
        ''' </summary>
        Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxCertRequestor)
            Dim ReturnList As New List(Of TaxCertRequestor)
            Dim SqlCmd As OleDbCommand = Nothing
            Dim SqlAdapter As OleDbDataAdapter = Nothing
            Dim Data As New DataTable
            Try
                Connect()
                ' WhereClause is appended verbatim after where, so it must be a complete condition
                ' such as ID > 10. An empty string produces invalid SQL, which ends in the Catch
                ' with an empty list.
                SqlCmd = New OleDbCommand("select * from `TaxCertRequestor` where " + WhereClause + ";", Conn)
                SqlCmd.Transaction = Trans
                SqlAdapter = New OleDbDataAdapter(SqlCmd)
                SqlAdapter.Fill(Data)
                If Data.Rows.Count > 0 Then
                    For Each Row As DataRow In Data.Rows
                        Dim NewTaxCertRequestor As TaxCertRequestor
                        ' Each result takes this instance's connection string if it has one,
                        ' otherwise it shares Conn and Trans.
                        If ConnectionString.Equals("") Then
                            NewTaxCertRequestor = New TaxCertRequestor(Conn, Trans)
                        Else
                            NewTaxCertRequestor = New TaxCertRequestor(ConnectionString)
                        End If
                        ' Each object is pointed at its own row in the one filled table and marked
                        ' Valid, so Delete() will accept it.
                        NewTaxCertRequestor.SetDataTable(Data, Row)
                        NewTaxCertRequestor.Valid = True
                        ReturnList.Add(NewTaxCertRequestor)
                    Next
                Else
                    LastError = "No records found"
                End If
                Data.Dispose()
            Catch OleDbExcept As OleDbException
                LastError = TranslateException(OleDbExcept)
            Catch Except As Exception
                LastError = Except.Message
            Finally
                ' Disposes whatever was created and calls Disconnect, whether or not an error
                ' occurred.
                If Not SqlAdapter Is Nothing Then
                    SqlAdapter.Dispose()
                End If
                If Not SqlCmd Is Nothing Then
                    SqlCmd.Dispose()
                End If
                Disconnect()
            End Try
            Return ReturnList
        End Function

        ''' <summary>
        ''' Deletes by key without touching the current row or Valid, and returns SqlCommandExec's
        ''' result unchanged.
        ''' </summary>
        Public Function Delete(ByVal _ID As Integer) As Boolean
            Dim SqlCmd As New OleDbCommand("delete from `TaxCertRequestor` where ID = @ID;")
            SqlCmd.Parameters.AddWithValue("@ID", _ID)
            Return SqlCommandExec(SqlCmd)
        End Function

        ''' <summary>
        ''' Needs a loaded or inserted record. The result is assigned to the function name so that
        ''' Clear can run after it, and Clear runs whatever the delete returned, so the object ends
        ''' with defaults and Valid False even when the delete fails.
        ''' </summary>
        Public Function Delete() As Boolean
            If Not Valid Then
                LastError = "A valid current record is needed to delete"
                Return False
            Else
                Delete = Delete(ID)
                Me.Clear()
            End If
        End Function

        ''' <summary>
        ''' Writes the current DataRow as a new record, then fetches the identity the database
        ''' assigned. Returns True only when both steps finish; any exception returns False with
        ''' LastError set, and the Finally still disconnects.
        ''' </summary>
        Public Function Insert() As Boolean
            Dim SqlCmd As OleDbCommand = Nothing
            Try
                Connect()
                ' The insert SQL is built once, from this instance's table shape, and kept in the
                ' shared builder, so later inserts from any instance reuse it.
                If Builder.InsertCommand Is Nothing Then Builder.BuildSql(dataTable)
                SqlCmd = New OleDbCommand(Builder.InsertCommand.ToString(), Conn)
                ' Parameter values are taken from the current row, so the properties must be set
                ' before Insert is called.
                Builder.SetInsertParameters(DataRow, SqlCmd)
                SqlCmd.Transaction = Trans
                SqlCmd.ExecuteNonQuery()
                SqlCmd.Dispose()
                SqlCmd = New OleDbCommand("", Conn)
                SqlCmd.Transaction = Trans
                SqlCmd.Dispose()
                ' @@Identity reports the last identity generated on the connection, so it must run
                ' on the same Conn and Trans before Disconnect; if the new record received 42, ID
                ' changes from 0 to 42.
                SqlCmd = New OleDbCommand("select @@Identity;", Conn)
                SqlCmd.Transaction = Trans
                Me.ID = CInt(SqlCmd.ExecuteScalar())
                ' Valid becomes True so that Delete() can act on the record just inserted.
                Valid = True
            Catch OleDbExcept As OleDbException
                LastError = TranslateException(OleDbExcept)
                Return False
            Catch Except As Exception
                LastError = Except.Message
                Return False
            Finally
                If SqlCmd IsNot Nothing Then
                    SqlCmd.Dispose()
                End If
                Disconnect()
            End Try
            Return True
        End Function
        ''' <summary>
        ''' Creates the table with the same columns and widths as PopulateColInfo and ID as an
        ''' identity primary key. Returns False with LastError set if the statement is rejected, for
        ''' example when the table already exists.
        ''' </summary>
        Public Overrides Function CreateTable() As Boolean
            Dim SqlCmd As OleDbCommand = Nothing
            Dim SqlTxt As String
            Try
                Connect()
                SqlTxt = "create table `TaxCertRequestor` (`ID` long not null identity, `ReqName` varchar(255), `ReqCompany` varchar(255), `ReqPhone` varchar(255), `ReqEmail` varchar(255), primary key (`ID`) );"
                SqlCmd = New OleDbCommand(SqlTxt, Conn)
                SqlCmd.Transaction = Trans
                SqlCmd.ExecuteNonQuery()
                SqlCmd.Dispose()
                SqlCmd = Nothing
            Catch OleDbExcept As OleDbException
                LastError = TranslateException(OleDbExcept)
                Return False
            Catch Except As Exception
                LastError = Except.Message
                Return False
            Finally
                If SqlCmd IsNot Nothing Then
                    SqlCmd.Dispose()
                End If
                Disconnect()
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Joins the fields with ", " in property order; ID 7 with every string empty gives "7, , ,
        ''' , ".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim txt As New StringBuilder
            txt.Append(CStr(ID) + ", ")
            txt.Append(ReqName + ", ")
            txt.Append(ReqCompany + ", ")
            txt.Append(ReqPhone + ", ")
            txt.Append(ReqEmail)
            Return txt.ToString()
        End Function
    End Class

    ''' <summary>
    ''' Row object for the TaxCerts table, following the same pattern as TaxCertRequestor with
    ''' eleven columns, including two dates and a 20-character file number.
    ''' </summary>
    Public Class TaxCerts
        Inherits DboTable

        ''' <summary>
        ''' These shared fields belong to TaxCerts alone, separate from those of TaxCertRequestor,
        ''' so each class builds its own column list and insert SQL.
        ''' </summary>
        Private Shared _Builder As SqlBuilder
        Private Shared _ColInfo As New List(Of ColumnInfo)

        Public Property ID() As Integer
            Get
                Return GetIntegerColumn("ID", 0)
            End Get
            Set(ByVal Value As Integer)
                SetColumn("ID", Value)
            End Set
        End Property
        Public Property CertNo() As String
            Get
                Return GetStringColumn("CertNo", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("CertNo", Value, 255)
            End Set
        End Property
        ''' <summary>
        ''' The fallback passed here is Date.Now, evaluated on each read, so two reads that both
        ''' fall back return different times.
        ''' </summary>
        Public Property ReqDate() As Date
            Get
                Return GetDateTimeColumn("ReqDate", Date.Now)
            End Get
            Set(ByVal Value As Date)
                SetColumn("ReqDate", Value)
            End Set
        End Property
        Public Property CertDate() As Date
            Get
                ' Same fallback rule as ReqDate: the current time at the moment of the read.
                Return GetDateTimeColumn("CertDate", Date.Now)
            End Get
            Set(ByVal Value As Date)
                SetColumn("CertDate", Value)
            End Set
        End Property
        Public Property ParcelNo() As String
            Get
                Return GetStringColumn("ParcelNo", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ParcelNo", Value, 255)
            End Set
        End Property
        Public Property ReqName() As String
            Get
                Return GetStringColumn("ReqName", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ReqName", Value, 255)
            End Set
        End Property
        Public Property ReqCompany() As String
            Get
                Return GetStringColumn("ReqCompany", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ReqCompany", Value, 255)
            End Set
        End Property
        Public Property ReqPhone() As String
            Get
                Return GetStringColumn("ReqPhone", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ReqPhone", Value, 255)
            End Set
        End Property
        Public Property ReqEmail() As String
            Get
                Return GetStringColumn("ReqEmail", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("ReqEmail", Value, 255)
            End Set
        End Property
        Public Property CertSchoolText() As String
            Get
                Return GetStringColumn("CertSchoolText", "")
            End Get
            Set(ByVal Value As String)
                SetColumn("CertSchoolText", Value, 255)
            End Set
        End Property
        Public Property CertFileNo() As String
            Get
                Return GetStringColumn("CertFileNo", "")
            End Get
            Set(ByVal Value As String)
                ' Width 20 matches varchar(20) in CreateTable and PopulateColInfo, unlike the 255
                ' used by the other text columns.
                SetColumn("CertFileNo", Value, 20)
            End Set
        End Property

        Public Overrides ReadOnly Property ColInfo As List(Of ColumnInfo)
            Get
                Return _ColInfo
            End Get
        End Property

        Protected Overrides ReadOnly Property Builder As SqlBuilder
            Get
                Return _Builder
            End Get
        End Property

        Public Sub New()
            Construct()
        End Sub

        Public Sub New(ByVal _Conn As OleDbConnection)
            Conn = _Conn
            Construct()
        End Sub

        Public Sub New(ByVal _Conn As OleDbConnection, _Trans As OleDbTransaction)
            Conn = _Conn
            Trans = _Trans
            Construct()
        End Sub

        Public Sub New(ByVal _ConnectionString As String)
            ConnectionString = _ConnectionString
            Construct()
        End Sub

        Public Sub New(ByVal _Conn As OleDbConnection, ByVal _ID As Integer)
            Conn = _Conn
            Construct()
            GetRecord(_ID)
        End Sub

        Public Sub New(ByVal _Conn As OleDbConnection, _Trans As OleDbTransaction, ByVal _ID As Integer)
            Conn = _Conn
            Trans = _Trans
            Construct()
            GetRecord(_ID)
        End Sub

        Public Sub New(ByVal _ConnectionString As String, ByVal _ID As Integer)
            ConnectionString = _ConnectionString
            Construct()
            GetRecord(_ID)
        End Sub

        ''' <summary>
        ''' Same steps as TaxCertRequestor.Construct, but the lock object and builder are this
        ''' class's own, so the two classes do not share a lock here.
        ''' </summary>
        Private Sub Construct()
            TableName = "TaxCerts"
            Clear()
            SyncLock _ColInfo
                PopulateColInfo()
                If _Builder Is Nothing Then
                    _Builder = New SqlBuilder(TableName, Me.ColInfo)
                End If
            End SyncLock
        End Sub

        ''' <summary>
        ''' The date columns are described as DateTime with size 40; as in the other class, entries
        ''' are in name order and added only once.
        ''' </summary>
        Protected Overrides Sub PopulateColInfo()
            If _ColInfo.Count = 0 Then
                _ColInfo.Add(New ColumnInfo("CertDate", "DateTime", "datetime", 40, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertFileNo", "String", "varchar(20)", 20, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertNo", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("CertSchoolText", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ID", "Integer", "long not null identity", 11, "", True, True))
                _ColInfo.Add(New ColumnInfo("ParcelNo", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqCompany", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqDate", "DateTime", "datetime", 40, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqEmail", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqName", "String", "varchar(255)", 255, "", False, False))
                _ColInfo.Add(New ColumnInfo("ReqPhone", "String", "varchar(255)", 255, "", False, False))
            End If
        End Sub

        Public Sub Clear()
            EmptyRow()
            Try
                SetColumnDefaults()
            Catch ex As Exception
                ' Suppress any errors when setting defaults since we're probably trying to set autoinc field
            End Try
            Valid = False
        End Sub

        ''' <summary>
        ''' The two dates read Date.Now separately, so ReqDate and CertDate can differ slightly; if
        ''' the ID assignment throws inside Clear, neither is set.
        ''' </summary>
        Public Sub SetColumnDefaults()
            ID = 0
            CertNo = ""
            ReqDate = Date.Now
            CertDate = Date.Now
            ParcelNo = ""
            ReqName = ""
            ReqCompany = ""
            ReqPhone = ""
            ReqEmail = ""
            CertSchoolText = ""
            CertFileNo = ""
        End Sub

        ''' <summary>
        ''' Same result rule as in TaxCertRequestor: the Valid flag as the lookup left it, with the
        ''' current row replaced only when a row came back.
        ''' </summary>
        Public Function GetRecord(ByVal _ID As Integer) As Boolean
            Dim Row As DataRow = GetRow(_ID)
            If Not Row Is Nothing Then
                DataRow = Row
            End If
            Return Valid
        End Function
        Public Function GetRow(ByVal _ID As Integer) As DataRow
            Return GetRow("*", _ID)
        End Function
        Public Function GetRow(ByVal ColumnList As String, ByVal _ID As Integer) As DataRow
            Dim SqlCmd As New OleDbCommand("select " + ColumnList + " from `TaxCerts` where ID = @ID;")
            SqlCmd.Parameters.AddWithValue("@ID", _ID)
            Return BaseGetRow(SqlCmd)
        End Function
        ''' <summary>
        ''' {"CertNo", "ParcelNo"} becomes "CertNo, ParcelNo"; the joined text goes into the SQL
        ''' unchanged.
        ''' </summary>
        Public Function GetRow(ByVal ColumnList() As String, ByVal _ID As Integer) As DataRow
            Dim strColList As String = ""
            For Each col As String In ColumnList
                If strColList <> "" Then strColList &= ", "
                strColList &= col
            Next
            Return GetRow(strColList, _ID)
        End Function

        ''' <summary>
        ''' Works as in TaxCertRequestor: the condition text goes in verbatim after where, errors go
        ''' to LastError, and the objects built so far are returned.
        ''' </summary>
        Public Function GetRecords(ByVal WhereClause As String) As List(Of TaxCerts)
            Dim ReturnList As New List(Of TaxCerts)
            Dim SqlCmd As OleDbCommand = Nothing
            Dim SqlAdapter As OleDbDataAdapter = Nothing
            Dim Data As New DataTable
            Try
                Connect()
                SqlCmd = New OleDbCommand("select * from `TaxCerts` where " + WhereClause + ";", Conn)
                SqlCmd.Transaction = Trans
                SqlAdapter = New OleDbDataAdapter(SqlCmd)
                SqlAdapter.Fill(Data)
                If Data.Rows.Count > 0 Then
                    For Each Row As DataRow In Data.Rows
                        Dim NewTaxCerts As TaxCerts
                        ' Each result takes this instance's connection string if it has one,
                        ' otherwise it shares Conn and Trans.
                        If ConnectionString.Equals("") Then
                            NewTaxCerts = New TaxCerts(Conn, Trans)
                        Else
                            NewTaxCerts = New TaxCerts(ConnectionString)
                        End If
                        ' Every returned object refers to a row of the same filled table and is
                        ' marked Valid so that Delete() will act on it.
                        NewTaxCerts.SetDataTable(Data, Row)
                        NewTaxCerts.Valid = True
                        ReturnList.Add(NewTaxCerts)
                    Next
                Else
                    LastError = "No records found"
                End If
                Data.Dispose()
            Catch OleDbExcept As OleDbException
                LastError = TranslateException(OleDbExcept)
            Catch Except As Exception
                LastError = Except.Message
            Finally
                If Not SqlAdapter Is Nothing Then
                    SqlAdapter.Dispose()
                End If
                If Not SqlCmd Is Nothing Then
                    SqlCmd.Dispose()
                End If
                Disconnect()
            End Try
            Return ReturnList
        End Function

        Public Function Delete(ByVal _ID As Integer) As Boolean
            Dim SqlCmd As New OleDbCommand("delete from `TaxCerts` where ID = @ID;")
            SqlCmd.Parameters.AddWithValue("@ID", _ID)
            Return SqlCommandExec(SqlCmd)
        End Function

        ''' <summary>
        ''' Clear runs after the delete whatever its result, so the dates reset to the current time
        ''' and Valid becomes False.
        ''' </summary>
        Public Function Delete() As Boolean
            If Not Valid Then
                LastError = "A valid current record is needed to delete"
                Return False
            Else
                Delete = Delete(ID)
                Me.Clear()
            End If
        End Function

        ''' <summary>
        ''' The dates are sent as the row holds them, which, unless set by the caller, are the times
        ''' Clear placed there when the object was built.
        ''' </summary>
        Public Function Insert() As Boolean
            Dim SqlCmd As OleDbCommand = Nothing
            Try
                Connect()
                If Builder.InsertCommand Is Nothing Then Builder.BuildSql(dataTable)
                SqlCmd = New OleDbCommand(Builder.InsertCommand.ToString(), Conn)
                Builder.SetInsertParameters(DataRow, SqlCmd)
                SqlCmd.Transaction = Trans
                SqlCmd.ExecuteNonQuery()
                SqlCmd.Dispose()
                SqlCmd = New OleDbCommand("", Conn)
                SqlCmd.Transaction = Trans
                SqlCmd.Dispose()
                ' Must run on the same connection and transaction as the insert for @@Identity to
                ' refer to the new TaxCerts row.
                SqlCmd = New OleDbCommand("select @@Identity;", Conn)
                SqlCmd.Transaction = Trans
                Me.ID = CInt(SqlCmd.ExecuteScalar())
                Valid = True
            Catch OleDbExcept As OleDbException
                LastError = TranslateException(OleDbExcept)
                Return False
            Catch Except As Exception
                LastError = Except.Message
                Return False
            Finally
                If SqlCmd IsNot Nothing Then
                    SqlCmd.Dispose()
                End If
                Disconnect()
            End Try
            Return True
        End Function
        ''' <summary>
        ''' CertFileNo is created as varchar(20), and both dates as datetime, in line with the
        ''' widths used by the property setters.
        ''' </summary>
        Public Overrides Function CreateTable() As Boolean
            Dim SqlCmd As OleDbCommand = Nothing
            Dim SqlTxt As String
            Try
                Connect()
                SqlTxt = "create table `TaxCerts` (`ID` long not null identity, `CertNo` varchar(255), `ReqDate` datetime, `CertDate` datetime, `ParcelNo` varchar(255), `ReqName` varchar(255), `ReqCompany` varchar(255), `ReqPhone` varchar(255), `ReqEmail` varchar(255), `CertSchoolText` varchar(255), `CertFileNo` varchar(20), primary key (`ID`) );"
                SqlCmd = New OleDbCommand(SqlTxt, Conn)
                SqlCmd.Transaction = Trans
                SqlCmd.ExecuteNonQuery()
                SqlCmd.Dispose()
                SqlCmd = Nothing
            Catch OleDbExcept As OleDbException
                LastError = TranslateException(OleDbExcept)
                Return False
            Catch Except As Exception
                LastError = Except.Message
                Return False
            Finally
                If SqlCmd IsNot Nothing Then
                    SqlCmd.Dispose()
                End If
                Disconnect()
            End Try
            Return True
        End Function

        ''' <summary>
        ''' The dates use Date.ToString(), so their text follows the current culture's default
        ''' format, while the other fields appear as stored.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim txt As New StringBuilder
            txt.Append(CStr(ID) + ", ")
            txt.Append(CertNo + ", ")
            txt.Append(ReqDate.ToString() + ", ")
            txt.Append(CertDate.ToString() + ", ")
            txt.Append(ParcelNo + ", ")
            txt.Append(ReqName + ", ")
            txt.Append(ReqCompany + ", ")
            txt.Append(ReqPhone + ", ")
            txt.Append(ReqEmail + ", ")
            txt.Append(CertSchoolText + ", ")
            txt.Append(CertFileNo)
            Return txt.ToString()
        End Function
    End Class

End Namespace
