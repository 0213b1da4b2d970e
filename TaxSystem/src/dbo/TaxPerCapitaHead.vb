' Maps one row of the TaxPerCapitaHead table, keyed by CountyNo, to typed properties over an OleDb
' connection. Each property reads or writes a named column of the row held by the DboTable base,
' and the indexed properties turn a zero-based index into a numbered column name. Every
' constructor runs Construct, which resets the row and, under a lock, fills the column list and
' the SqlBuilder that all instances share, so the builder exists before Insert uses it. Rows are
' read with GetRow, GetRecord or GetRecords, and GetRecords returns new instances bound to this
' one's connection or connection string. Insert, Delete and CreateTable write through the same
' connection and transaction.
Namespace dbo
Public Class TaxPerCapitaHead
   Inherits DboTable
   ''' <summary>
   ''' Shared by every instance. Construct creates it once, and Insert builds its insert SQL once,
   ''' from the data table of the first instance that inserts.
   ''' </summary>
   Private Shared _Builder As SqlBuilder
   ''' <summary>
   ''' Shared column metadata for all instances. It also serves as the lock object in Construct, and
   ''' PopulateColInfo fills it only while it is empty.
   ''' </summary>
   Private Shared _ColInfo As New List(Of ColumnInfo)
   '///////////////////////////////////////////////////////////////////////////////
   '// Column Names
   '///////////////////////////////////////////////////////////////////////////////
   Public Property CountyNo As String
      Get
         Return GetStringColumn("CountyNo", "")
      End Get
      Set(value As String)
         ' The length 4 passed here matches the length recorded for CountyNo in PopulateColInfo.
         ' TwpName (30), Year and SchYear (4) follow the same pattern, while the other setters
         ' pass no length.
         SetColumn("CountyNo", value, 4)
      End Set
   End Property
   Public Property TwpName As String
      Get
         Return GetStringColumn("TwpName", "")
      End Get
      Set(value As String)
         SetColumn("TwpName", value, 30)
      End Set
   End Property
   Public Property Year As String
      Get
         Return GetStringColumn("Year", "")
      End Get
      Set(value As String)
         SetColumn("Year", value, 4)
      End Set
   End Property
   ''' <summary>
   ''' This is the Default property, so an index on the instance itself, such as Head(1), reads
   ''' CtyDesc. Index 0 maps to column CtyDesc1 and 1 maps to CtyDesc2. Any other index leaves the
   ''' suffix empty and passes the bare name CtyDesc on. Each indexed property below repeats this
   ''' index-to-suffix mapping.
   ''' </summary>
   Default Public Property CtyDesc(I As Integer) As String
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         Return GetStringColumn("CtyDesc" & Suffix, "")
      End Get
      Set(value As String)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         SetColumn("CtyDesc" & Suffix, value)
      End Set
   End Property
   ''' <summary>
   ''' Same mapping as CtyDesc: 0 gives CtyRate1 and 1 gives CtyRate2. A missing value reads as 0D.
   ''' </summary>
   Public Property CtyRate(I As Integer) As Decimal
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         Return GetDecimalColumn("CtyRate" & Suffix, 0D)
      End Get
      Set(value As Decimal)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         SetColumn("CtyRate" & Suffix, value)
      End Set
   End Property
   Public Property SchDesc(I As Integer) As String
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         Return GetStringColumn("SchDesc" & Suffix, "")
      End Get
      Set(value As String)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         SetColumn("SchDesc" & Suffix, value)
      End Set
   End Property
   Public Property SchRate(I As Integer) As Decimal
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         Return GetDecimalColumn("SchRate" & Suffix, 0D)
      End Get
      Set(value As Decimal)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         SetColumn("SchRate" & Suffix, value)
      End Set
   End Property
   Public Property CtyAccountNo As Integer
      Get
         Return GetIntegerColumn("CtyAccountNo", 0)
      End Get
      Set(value As Integer)
         SetColumn("CtyAccountNo", value)
      End Set
   End Property
   Public Property SchAccountNo As Integer
      Get
         Return GetIntegerColumn("SchAccountNo", 0)
      End Get
      Set(value As Integer)
         SetColumn("SchAccountNo", value)
      End Set
   End Property
   ''' <summary>
   ''' Three slots: indexes 0, 1 and 2 map to CollectorAddress1, CollectorAddress2 and
   ''' CollectorAddress3.
   ''' </summary>
   Public Property CollectorAddress(I As Integer) As String
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
            Case 2 : Suffix = "3"
         End Select
         Return GetStringColumn("CollectorAddress" & Suffix, "")
      End Get
      Set(value As String)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
            Case 2 : Suffix = "3"
         End Select
         SetColumn("CollectorAddress" & Suffix, value)
      End Set
   End Property
   ''' <summary>
   ''' Five slots: indexes 0 to 4 map to CollectorOffice1 to CollectorOffice5. For example, 4 gives
   ''' CollectorOffice5, which is the last column in CreateTable.
   ''' </summary>
   Public Property CollectorOffice(I As Integer) As String
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
            Case 2 : Suffix = "3"
            Case 3 : Suffix = "4"
            Case 4 : Suffix = "5"
         End Select
         Return GetStringColumn("CollectorOffice" & Suffix, "")
      End Get
      Set(value As String)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
            Case 2 : Suffix = "3"
            Case 3 : Suffix = "4"
            Case 4 : Suffix = "5"
         End Select
         SetColumn("CollectorOffice" & Suffix, value)
      End Set
   End Property
   Public Property CtyMessage(I As Integer) As String
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         Return GetStringColumn("CtyMessage" & Suffix, "")
      End Get
      Set(value As String)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         SetColumn("CtyMessage" & Suffix, value)
      End Set
   End Property
   Public Property SchMessage(I As Integer) As String
      Get
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         Return GetStringColumn("SchMessage" & Suffix, "")
      End Get
      Set(value As String)
         Dim Suffix As String = ""
         Select Case I
            Case 0 : Suffix = "1"
            Case 1 : Suffix = "2"
         End Select
         SetColumn("SchMessage" & Suffix, value)
      End Set
   End Property
   Public Property CtyBillingDate As Date
      Get
         ' A missing value reads back as the current time at the moment of the call, not as a
         ' fixed date, so two reads of an empty column can differ. All eight date properties
         ' behave this way.
         Return GetDateTimeColumn("CtyBillingDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("CtyBillingDate", value)
      End Set
   End Property
   Public Property CtyDiscountDate As Date
      Get
         Return GetDateTimeColumn("CtyDiscountDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("CtyDiscountDate", value)
      End Set
   End Property
   Public Property CtyFaceDate As Date
      Get
         Return GetDateTimeColumn("CtyFaceDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("CtyFaceDate", value)
      End Set
   End Property
   Public Property CtyPenaltyDate As Date
      Get
         Return GetDateTimeColumn("CtyPenaltyDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("CtyPenaltyDate", value)
      End Set
   End Property
   Public Property SchBillingDate As Date
      Get
         Return GetDateTimeColumn("SchBillingDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("SchBillingDate", value)
      End Set
   End Property
   Public Property SchDiscountDate As Date
      Get
         Return GetDateTimeColumn("SchDiscountDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("SchDiscountDate", value)
      End Set
   End Property
   Public Property SchFaceDate As Date
      Get
         Return GetDateTimeColumn("SchFaceDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("SchFaceDate", value)
      End Set
   End Property
   Public Property SchPenaltyDate As Date
      Get
         Return GetDateTimeColumn("SchPenaltyDate", Date.Now)
      End Get
      Set(value As Date)
         SetColumn("SchPenaltyDate", value)
      End Set
   End Property
   Public Property SchYear As String
      Get
         Return GetStringColumn("SchYear", "")
      End Get
      Set(value As String)
         SetColumn("SchYear", value, 4)
      End Set
   End Property


   ''' <summary>
   ''' Returns the shared list, so every instance sees the same column metadata.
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


   '///////////////////////////////////////////////////////////////////////////////
   '// Constructors
   '///////////////////////////////////////////////////////////////////////////////
   Sub New()
      ' With no connection or connection string set, this instance holds only a cleared row until
      ' the caller supplies one.
      Construct()
   End Sub

   Sub New(_Conn As OleDb.OleDbConnection)
      Conn = _Conn
      Construct()
   End Sub
   Sub New(_Conn As OleDb.OleDbConnection, _Trans As OleDb.OleDbTransaction)
      Conn = _Conn
      ' Storing Trans makes every command this instance runs join the caller's transaction.
      Trans = _Trans
      Construct()
   End Sub
   Sub New(_ConnectionString As String)
      ' GetRecords passes this string on to each instance it creates.
      ConnectionString = _ConnectionString
      Construct()
   End Sub

   Sub New(_Conn As OleDb.OleDbConnection, _CountyNo As String)
      Conn = _Conn
      Construct()
      ' Construct runs first so that the shared column info and a cleared row exist before
      ' GetRecord loads the match. If no row matches, the instance stays cleared with Valid False.
      GetRecord(_CountyNo)
   End Sub
   Sub New(_Conn As OleDb.OleDbConnection, _Trans As OleDb.OleDbTransaction, _CountyNo As String)
      Conn = _Conn
      Trans = _Trans
      Construct()
      GetRecord(_CountyNo)
   End Sub
   Sub New(_ConnectionString As String, _CountyNo As String)
      ConnectionString = _ConnectionString
      Construct()
      GetRecord(_CountyNo)
   End Sub

   ''' <summary>
   ''' Sets the table name, resets this instance's row, and makes sure the shared column list and
   ''' builder exist. Every constructor calls it before touching the database.
   ''' </summary>
   Private Sub Construct()
      ' Builder is shared, the first time get it's value
      TableName = "TaxPerCapitaHead"
      ' Clear runs outside the lock because it touches only this instance's row, not the shared
      ' state.
      Clear()
      SyncLock _ColInfo
         PopulateColInfo()
         ' The null check sits inside the lock, so only the first instance to construct creates
         ' the builder and later instances reuse it.
         If _Builder Is Nothing Then
            _Builder = New SqlBuilder(TableName, ColInfo)
         End If
      End SyncLock
   End Sub

   Protected Overrides Sub PopulateColInfo()
      ' The Count check makes the list fill once per process. The lock in Construct stops two
      ' first instances from both adding, which would otherwise list every column twice.
      If _ColInfo.Count = 0 Then
         _ColInfo.Add(New ColumnInfo("CollectorAddress1", "String", "varchar(31)", 31, "", False, False))
         _ColInfo.Add(New ColumnInfo("CollectorAddress2", "String", "varchar(31)", 31, "", False, False))
         _ColInfo.Add(New ColumnInfo("CollectorAddress3", "String", "varchar(31)", 31, "", False, False))
         _ColInfo.Add(New ColumnInfo("CollectorOffice1", "String", "varchar(63)", 63, "", False, False))
         _ColInfo.Add(New ColumnInfo("CollectorOffice2", "String", "varchar(63)", 63, "", False, False))
         _ColInfo.Add(New ColumnInfo("CollectorOffice3", "String", "varchar(63)", 63, "", False, False))
         _ColInfo.Add(New ColumnInfo("CollectorOffice4", "String", "varchar(63)", 63, "", False, False))
         _ColInfo.Add(New ColumnInfo("CollectorOffice5", "String", "varchar(63)", 63, "", False, False))
         ' CountyNo is the only entry with the sixth argument True and the only not null column.
         ' This matches the primary key in CreateTable.
         _ColInfo.Add(New ColumnInfo("CountyNo", "String", "varchar(4) not null", 4, "", True, False))
         _ColInfo.Add(New ColumnInfo("CtyAccountNo", "Integer", "long", 11, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyBillingDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyDesc1", "String", "varchar(18)", 18, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyDesc2", "String", "varchar(18)", 18, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyDiscountDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyFaceDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyMessage1", "String", "varchar(60)", 60, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyMessage2", "String", "varchar(60)", 60, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyPenaltyDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyRate1", "Decimal", "currency", 15, "", False, False))
         _ColInfo.Add(New ColumnInfo("CtyRate2", "Decimal", "currency", 15, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchAccountNo", "Integer", "long", 11, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchBillingDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchDesc1", "String", "varchar(18)", 18, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchDesc2", "String", "varchar(18)", 18, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchDiscountDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchFaceDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchMessage1", "String", "varchar(60)", 60, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchMessage2", "String", "varchar(60)", 60, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchPenaltyDate", "DateTime", "datetime", 40, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchRate1", "Decimal", "currency", 15, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchRate2", "Decimal", "currency", 15, "", False, False))
         _ColInfo.Add(New ColumnInfo("SchYear", "String", "varchar(4)", 4, "", False, False))
         _ColInfo.Add(New ColumnInfo("TwpName", "String", "varchar(30)", 30, "", False, False))
         _ColInfo.Add(New ColumnInfo("Year", "String", "varchar(4)", 4, "", False, False))
      End If
   End Sub
   ''' <summary>
   ''' Returns the instance to an empty, invalid state. Construct and Delete rely on this.
   ''' </summary>
   Public Sub Clear()
      EmptyRow()
      Try
         ' The empty Catch swallows a failure in any setter and leaves the later columns unset,
         ' yet Valid still ends False.
         SetColumnDefaults()
      Catch
      End Try
      Valid = False
   End Sub

   ''' <summary>
   ''' Assigns each of the 34 columns: empty strings, zero numbers and the current time for dates.
   ''' CollectorOffice(4) is set last, after SchYear, the same place it takes in CreateTable and
   ''' ToString.
   ''' </summary>
   Public Sub SetColumnDefaults()
      CountyNo = ""
      TwpName = ""
      Year = ""
      CtyDesc(0) = ""
      CtyDesc(1) = ""
      CtyRate(0) = 0D
      CtyRate(1) = 0D
      SchDesc(0) = ""
      SchDesc(1) = ""
      SchRate(0) = 0D
      SchRate(1) = 0D
      CtyAccountNo = 0
      SchAccountNo = 0
      CollectorAddress(0) = ""
      CollectorAddress(1) = ""
      CollectorAddress(2) = ""
      CollectorOffice(0) = ""
      CollectorOffice(1) = ""
      CollectorOffice(2) = ""
      CollectorOffice(3) = ""
      CtyMessage(0) = ""
      CtyMessage(1) = ""
      SchMessage(0) = ""
      SchMessage(1) = ""
      CtyBillingDate = Date.Now
      CtyDiscountDate = Date.Now
      CtyFaceDate = Date.Now
      CtyPenaltyDate = Date.Now
      SchBillingDate = Date.Now
      SchDiscountDate = Date.Now
      SchFaceDate = Date.Now
      SchPenaltyDate = Date.Now
      SchYear = ""
      CollectorOffice(4) = ""
   End Sub
   ''' <summary>
   ''' Loads the row for the key into this instance. When GetRow returns Nothing, the current row
   ''' and Valid are left untouched, so the result reflects the earlier state.
   ''' </summary>
   Public Function GetRecord(_CountyNo As String) As Boolean
      Dim R As DataRow = GetRow(_CountyNo)
      If Not R Is Nothing Then
         DataRow = R
      End If
      Return Valid
   End Function
   ''' <summary>
   ''' Selects every column with "*".
   ''' </summary>
   Public Function GetRow(_CountyNo As String) As DataRow
      Return GetRow("*", _CountyNo)
   End Function
   Public Function GetRow(ColumnList As String, _CountyNo As String) As DataRow
      ' ColumnList is placed into the SQL as text, and only the key value goes in as a parameter.
      Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("select " & ColumnList &
                                                     " from `TaxPerCapitaHead`" &
                                                     " where CountyNo = @CountyNo;")
      ' OleDb binds parameters by position, not by name; with a single parameter the order cannot
      ' go wrong.
      Cmd.Parameters.AddWithValue("@CountyNo", _CountyNo)
      Return BaseGetRow(Cmd)
   End Function
   ''' <summary>
   ''' Joins the names with ", ". For example, {"CountyNo", "Year"} becomes "CountyNo, Year" and is
   ''' passed to the string overload.
   ''' </summary>
   Public Function GetRow(ColumnList As String(), _CountyNo As String) As DataRow
      Dim FldList = ""
      For Each ColName As String In ColumnList
         If Not FldList = "" Then FldList += ", "
         FldList += ColName
      Next
      Return GetRow(FldList, _CountyNo)
   End Function
   ''' <summary>
   ''' WhereClause is appended as-is after "where", so it must be a complete condition such as
   ''' TwpName &lt;&gt; ''.
   ''' </summary>
   Public Function GetRecords(WhereClause As String) As List(Of TaxPerCapitaHead)
      Dim records As New List(Of TaxPerCapitaHead)
      Dim Cmd As OleDb.OleDbCommand = Nothing
      Dim DataAdapter As OleDb.OleDbDataAdapter = Nothing
      Dim dt As New DataTable

      Try
         Connect()
         Cmd = New OleDb.OleDbCommand("select *" &
                                       " from `TaxPerCapitaHead`" &
                                      " where " & WhereClause & ";", Conn)
         ' Setting the transaction lets the select see uncommitted changes made in the same
         ' transaction.
         Cmd.Transaction = Trans
         DataAdapter = New OleDb.OleDbDataAdapter(Cmd)
         DataAdapter.Fill(dt)
         If dt.Rows.Count > 0 Then
            For Each R As DataRow In dt.Rows
               Dim rec As TaxPerCapitaHead
               ' Each result gets its own instance. With no connection string, it shares this
               ' instance's connection and Trans.
               If ConnectionString.Equals("") Then
                  ' Each result gets its own instance. Passing Conn and Trans lets it share this
                  ' connection and transaction.
                  rec = New TaxPerCapitaHead(Conn, Trans)
               Else
                  rec = New TaxPerCapitaHead(ConnectionString)
               End If
               ' The instance's own constructor has already cleared it, so SetDataTable replaces
               ' that empty row with R. Valid is then set by hand.
               rec.SetDataTable(dt, R)
               rec.Valid = True
               records.Add(rec)
            Next
         Else
            ' An empty result still returns an empty list, not Nothing; only LastError tells this
            ' case apart.
            LastError = "No records found"
         End If
         dt.Dispose()

      Catch Except As OleDb.OleDbException
         ' On any error, the list returned holds the records added before the failure.
         LastError = TranslateException(Except)
      Catch Except As Exception
         LastError = Except.Message
      Finally
         If Not DataAdapter Is Nothing Then DataAdapter.Dispose()
         If Not Cmd Is Nothing Then Cmd.Dispose()
         ' Disconnect runs in Finally, so it pairs with Connect on every path.
         Disconnect()
      End Try

      Return records
   End Function
   ''' <summary>
   ''' Deletes by key alone, without loading the row. The result is whatever SqlCommandExec returns.
   ''' </summary>
   Public Function Delete(_CountyNo As String) As Boolean
      Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("delete from `TaxPerCapitaHead` where CountyNo = @CountyNo;")
      Cmd.Parameters.AddWithValue("@CountyNo", _CountyNo)
      Return SqlCommandExec(Cmd)
   End Function
   Public Function Delete() As Boolean
      ' The no-argument overload acts only on a loaded record, because it needs CountyNo from the
      ' current row.
      If Not Valid Then
         LastError = "A valid current record is needed to delete"
         Return False
      Else
         Dim Result As Boolean = Delete(CountyNo)
         ' Clear runs whether or not the delete succeeded, so afterwards the instance is always
         ' reset with Valid False.
         Clear()
         Return Result
      End If
   End Function
   ''' <summary>
   ''' Inserts the current row. It returns True on success and otherwise returns False with
   ''' LastError set.
   ''' </summary>
   Public Function Insert() As Boolean
      Dim Cmd As OleDb.OleDbCommand = Nothing
      Try
         Connect()
         ' The insert SQL is built from this instance's data table only the first time, then kept
         ' in the shared builder for all instances.
         If Builder.InsertCommand Is Nothing Then
            Builder.BuildSql(dataTable)
         End If
         Cmd = New OleDb.OleDbCommand(Builder.InsertCommand.ToString, Conn)
         ' Parameter values come from the current DataRow, so the row must hold the values to
         ' insert.
         Builder.SetInsertParameters(DataRow, Cmd)
         Cmd.Transaction = Trans
         Cmd.ExecuteNonQuery()
         ' Valid becomes True only after ExecuteNonQuery succeeds.
         Valid = True
      Catch OleExcept As OleDb.OleDbException
         LastError = TranslateException(OleExcept)
         Return False
      Catch Except As Exception
         LastError = Except.Message
         Return False
      Finally
         If Not Cmd Is Nothing Then
            Cmd.Dispose()
         End If
         Disconnect()
      End Try
      ' Reached only when no exception occurred. The Catch blocks return False first, and Finally
      ' still runs on both paths.
      Return True
   End Function
   ''' <summary>
   ''' Issues the DDL for the table inside the current transaction. It returns False and sets
   ''' LastError on failure, for example when the table already exists.
   ''' </summary>
   Public Overrides Function CreateTable() As Boolean
      Dim Cmd As OleDb.OleDbCommand = Nothing

      Try
         Connect()
         ' The column order here follows the property and ToString order, not the alphabetical
         ' order of PopulateColInfo. CountyNo is the primary key.
         Dim CmdText As String = "create table `TaxPerCapitaHead` " &
                                 "(`CountyNo` varchar(4) not null, " &
                                 "`TwpName` varchar(30), " &
                                 "`Year` varchar(4), " &
                                 "`CtyDesc1` varchar(18), " &
                                 "`CtyDesc2` varchar(18), " &
                                 "`CtyRate1` currency, " &
                                 "`CtyRate2` currency, " &
                                 "`SchDesc1` varchar(18), " &
                                 "`SchDesc2` varchar(18), " &
                                 "`SchRate1` currency, " &
                                 "`SchRate2` currency, " &
                                 "`CtyAccountNo` long, " &
                                 "`SchAccountNo` long, " &
                                 "`CollectorAddress1` varchar(31), " &
                                 "`CollectorAddress2` varchar(31), " &
                                 "`CollectorAddress3` varchar(31), " &
                                 "`CollectorOffice1` varchar(63), " &
                                 "`CollectorOffice2` varchar(63), " &
                                 "`CollectorOffice3` varchar(63), " &
                                 "`CollectorOffice4` varchar(63), " &
                                 "`CtyMessage1` varchar(60), " &
                                 "`CtyMessage2` varchar(60), " &
                                 "`SchMessage1` varchar(60), " &
                                 "`SchMessage2` varchar(60), " &
                                 "`CtyBillingDate` datetime, " &
                                 "`CtyDiscountDate` datetime, " &
                                 "`CtyFaceDate` datetime, " &
                                 "`CtyPenaltyDate` datetime, " &
                                 "`SchBillingDate` datetime, " &
                                 "`SchDiscountDate` datetime, " &
                                 "`SchFaceDate` datetime, " &
                                 "`SchPenaltyDate` datetime, " &
                                 "`SchYear` varchar(4), " &
                                 "`CollectorOffice5` varchar(63), " &
                                 "primary key (`CountyNo`) );"


         Cmd = New OleDb.OleDbCommand(CmdText, Conn)
         Cmd.Transaction = Trans
         Cmd.ExecuteNonQuery()
         Cmd.Dispose()
         ' Setting Cmd to Nothing after disposing stops Finally from disposing it a second time.
         Cmd = Nothing

      Catch Except As OleDb.OleDbException
         LastError = TranslateException(Except)
         Return False
      Catch Except As Exception
         LastError = Except.Message
         Return False
      Finally
         If Not Cmd Is Nothing Then
            Cmd.Dispose()
         End If
         Disconnect()
      End Try

      Return True
   End Function

   ''' <summary>
   ''' Lists all 34 values separated by ", ", in the same order as CreateTable.
   ''' </summary>
   Overrides Function ToString() As String
      Dim C As New Text.StringBuilder
      C.Append(CountyNo & ", ")
      C.Append(TwpName & ", ")
      C.Append(Year & ", ")
      C.Append(CtyDesc(0) & ", ")
      C.Append(CtyDesc(1) & ", ")
      ' Decimal and Integer values joined with & are formatted using the current culture.
      C.Append(CtyRate(0) & ", ")
      C.Append(CtyRate(1) & ", ")
      C.Append(SchDesc(0) & ", ")
      C.Append(SchDesc(1) & ", ")
      C.Append(SchRate(0) & ", ")
      C.Append(SchRate(1) & ", ")
      C.Append(CtyAccountNo & ", ")
      C.Append(SchAccountNo & ", ")
      C.Append(CollectorAddress(0) & ", ")
      C.Append(CollectorAddress(1) & ", ")
      C.Append(CollectorAddress(2) & ", ")
      C.Append(CollectorOffice(0) & ", ")
      C.Append(CollectorOffice(1) & ", ")
      C.Append(CollectorOffice(2) & ", ")
      C.Append(CollectorOffice(3) & ", ")
      C.Append(CtyMessage(0) & ", ")
      C.Append(CtyMessage(1) & ", ")
      C.Append(SchMessage(0) & ", ")
      C.Append(SchMessage(1) & ", ")
      ' Dates use the default DateTime.ToString format of the current culture.
      C.Append(CtyBillingDate.ToString & ", ")
      C.Append(CtyDiscountDate.ToString & ", ")
      C.Append(CtyFaceDate.ToString & ", ")
      C.Append(CtyPenaltyDate.ToString & ", ")
      C.Append(SchBillingDate.ToString & ", ")
      C.Append(SchDiscountDate.ToString & ", ")
      C.Append(SchFaceDate.ToString & ", ")
      C.Append(SchPenaltyDate.ToString & ", ")
      C.Append(SchYear & ", ")
      ' The last value gets no trailing separator.
      C.Append(CollectorOffice(4))

      Return C.ToString
   End Function
End Class
End Namespace
