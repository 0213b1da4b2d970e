' Describes one table column; SqlBuilder keys these by lower-cased name and uses the flags to
' leave auto columns out of inserts and to put key columns in the where clause.
Namespace dbo
    Public Class ColumnInfo
        Public ColumnName As String
        Public DataType As String
        Public Length As Integer
        Public SqlDataType As String
        ''' <summary>
        ''' Empty means no default; otherwise SqlBuilder substitutes this SQL text when the
        ''' parameter is null.
        ''' </summary>
        Public DefaultValue As String
        Public IsKeyColumn, IsAutoColumn As Boolean

        Public Sub New(ColumnName As String, DataType As String, SqlDataType As String, Length As Integer, Optional DefaultValue As String = "", Optional IsKeyColumn As Boolean = False, Optional IsAutoColumn As Boolean = False)
            Me.ColumnName = ColumnName
            Me.DataType = DataType
            Me.Length = Length
            Me.SqlDataType = SqlDataType
            Me.DefaultValue = DefaultValue
            Me.IsKeyColumn = IsKeyColumn
            Me.IsAutoColumn = IsAutoColumn
        End Sub
    End Class

End Namespace
