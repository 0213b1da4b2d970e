Imports System.Text
Imports System.Data.OleDb

Namespace dbo
''' <summary>
''' Builds insert and update text with @-named parameters for one table, then fills those parameters
''' from a DataRow.
''' </summary>
Public Class SqlBuilder
    Private TableName As String
    Private KeyColumns As List(Of String) = New List(Of String)
    Private AutoColumns As List(Of String) = New List(Of String)
    Private ColumnHash As Hashtable = New Hashtable
    Friend InsertCommand, UpdateCommand As StringBuilder

    Sub New(tableName As String, ColInfo As List(Of ColumnInfo))
        Me.TableName = tableName
        For Each c As ColumnInfo In ColInfo
            Dim columnName As String = c.ColumnName.ToLower()                           ' make key columns the same case when they are added later
            If c.IsKeyColumn Then KeyColumns.Add(columnName)                            ' List of key column names
            If c.IsAutoColumn Then AutoColumns.Add(columnName)                          ' List of auto column names
            ' Hashtable.Add throws on a duplicate key, so two columns whose names differ only in
            ' case fail here.
            ColumnHash.Add(columnName, c)                                               ' Column name has ColumnInfo object
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds both commands on each call, so it must run before they are used.
    ''' </summary>
    Friend Sub BuildSql(Dt As DataTable)

        Dim values, whereClause As StringBuilder
        values = New StringBuilder()                                                    ' ,<values>,...
        whereClause = New StringBuilder(" where ")                                      ' where clause for the key columns
        InsertCommand = New StringBuilder()                                             ' insert into <tablename> (<names, ...
        UpdateCommand = New StringBuilder()                                             ' update <tablename> set <name=value>, ...

        For Each c As DataColumn In Dt.Columns                                    ' For each column
            Dim columnName = c.ColumnName.ToLower()                                     ' .. get the column name
            ' Spaces become underscores so the parameter name is one token, and SetParameter
            ' applies the same rule. "Tax Year" gives @Tax_Year.
            Dim columnValue = "@" + c.ColumnName.Replace(" ", "_")                      ' .. get the name like @<column>
            Dim info As ColumnInfo = ColumnHash(columnName)                             ' .. get the column info
            If info IsNot Nothing AndAlso Not info.DefaultValue.Equals("") Then               ' .. Deal with default
                ' DefaultValue "0" for Amount gives IIF(ISNULL(@Amount), 0, @Amount). DefaultValue
                ' goes in as SQL text, not as a parameter.
                columnValue = "IIF(ISNULL(" + columnValue + "), " + info.DefaultValue + ", " + columnValue + ")"
            End If

            ' Auto and timestamp columns are left out of both the column list and the values list.
            If Not AutoColumns.Contains(columnName) AndAlso Not info.SqlDataType.StartsWith("timestamp") Then                  ' For other than auto columns...
                If InsertCommand.Length > 0 Then InsertCommand.Append(", ")             ' ... if not the first item in insert, add comma
                InsertCommand.Append("`").Append(c.ColumnName).Append("`")              ' ... add the name to the insert
                If values.Length > 0 Then values.Append(", ")                           ' ... if there is other than the first, add a comma
                values.Append(columnValue)                                              ' ... add the column name to the values
            End If

            If KeyColumns.Contains(columnName) Then                                     ' If this is a key column ..
                ' A length of 7 is " where " alone, so " and " joins only from the second key
                ' onward.
                If whereClause.Length > 7 Then whereClause.Append(" and ")              ' ... if multiple columns, join them with and
                whereClause.Append("`").Append(c.ColumnName).Append("`").Append("=").Append(columnValue)
            ElseIf Not info.SqlDataType.StartsWith("timestamp") Then
                If UpdateCommand.Length > 0 Then UpdateCommand.Append(", ")             ' ... if not the first item in update, add comma
                UpdateCommand.Append("`").Append(c.ColumnName).Append("`").Append("=").Append(columnValue)
            End If
        Next

        ' The prefix is added after the loop because the column list is built first. Names are
        ' wrapped in backticks.
        InsertCommand.Insert(0, "insert into `" + TableName + "` (")
        InsertCommand.Append(") values (").Append(values).Append(");")

        UpdateCommand.Insert(0, "update `" + TableName + "` set ")
        UpdateCommand.Append(whereClause).Append(";")

    End Sub
    ''' <summary>
    ''' Non-null dates are passed as their ToString text, which follows the current culture. Other
    ''' values, DBNull included, pass unchanged.
    ''' </summary>
    Private Sub SetParameter(Row As DataRow, ColumnName As String, Cmd As OleDbCommand)
        If Row(ColumnName) IsNot DBNull.Value AndAlso TypeOf (Row(ColumnName)) Is Date Then
            Cmd.Parameters.AddWithValue("@" + ColumnName.Replace(" ", "_"), Row(ColumnName).ToString())      ' ... add the date from the table
        Else

            Cmd.Parameters.AddWithValue("@" + ColumnName.Replace(" ", "_"),  Row(ColumnName))      ' We have to get the actual value from the table
        End If
    End Sub
    ''' <summary>
    ''' OleDb binds parameters by position, so the order here must follow the placeholders in
    ''' InsertCommand.
    ''' </summary>
    Friend Sub SetInsertParameters(Row As DataRow, Cmd As OleDbCommand)
        For Each c As DataColumn In Row.Table.Columns
            If Not AutoColumns.Contains(c.ColumnName.ToLower()) Then                    ' ... set the values of the non-auto columns
                SetParameter(Row, c.ColumnName, Cmd)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Non-key values go first and key values last, matching the set list followed by the where
    ''' clause.
    ''' </summary>
    Friend Sub SetUpdateParameters(Row As DataRow, Cmd As OleDbCommand)
        For Each c As DataColumn In Row.Table.Columns
            If Not KeyColumns.Contains(c.ColumnName.ToLower()) Then                   ' ... set the values for the update
                SetParameter(Row, c.ColumnName, Cmd)
            End If
        Next
        For Each c As DataColumn In Row.Table.Columns
            If KeyColumns.Contains(c.ColumnName.ToLower()) Then                   ' ... and set the values for the key columns
                SetParameter(Row, c.ColumnName, Cmd)
            End If
        Next
    End Sub

End Class
End Namespace
