' Shared helpers that turn values read from a data row into typed values, returning the caller's
' default when the field is DBNull.Value, plus a string truncator. Each Cvt function checks only
' for DBNull, and any other value goes through a cast, so an incompatible value throws instead of
' falling back to the default.
Namespace dbo
    Public Class DBobj

        ''' <summary>
        ''' Text forms of booleans, suited to passing as the TrueValue of CvtCBool.
        ''' </summary>
        Public Shared BooleanFalse As String = "N"
        Public Shared BooleanTrue As String = "Y"

        Public Shared Function CvtBool(Obj As Object, DefaultValue As Boolean) As Boolean
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, Boolean)
        End Function

        ''' <summary>
        ''' Only an exact, case-sensitive match with TrueValue gives True, so "y" tested against "Y"
        ''' gives False.
        ''' </summary>
        Public Shared Function CvtCBool(Obj As Object, TrueValue As String, DefaultValue As Boolean) As Boolean
            If Obj Is DBNull.Value Then Return DefaultValue Else Return Obj.ToString().Equals(TrueValue)
        End Function

        Public Shared Function CvtByte(Obj As Object, DefaultValue As Byte) As Byte
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, Byte)
        End Function

        Public Shared Function CvtShort(Obj As Object, DefaultValue As Short) As Short
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, Short)
        End Function

        Public Shared Function CvtInt(Obj As Object, DefaultValue As Integer) As Integer
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, Integer)
        End Function

        Public Shared Function CvtLong(Obj As Object, DefaultValue As Long) As Long
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, Long)
        End Function

        Public Shared Function CvtDbl(Obj As Object, DefaultValue As Double) As Double
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, Double)
        End Function

        Public Shared Function CvtDec(Obj As Object, DefaultValue As Decimal) As Decimal
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, Decimal)
        End Function

        Public Shared Function CvtString(Obj As Object, DefaultValue As String) As String
            If Obj Is DBNull.Value Then Return DefaultValue Else Return Obj.ToString()
        End Function

        Public Shared Function CvtDateTime(Obj As Object, DefaultValue As DateTime) As DateTime
            If Obj Is DBNull.Value Then Return DefaultValue Else Return CType(Obj, DateTime)
        End Function

        ''' <summary>
        ''' Unlike the others there is no CType here; the Object is converted implicitly on return.
        ''' </summary>
        Public Shared Function CvtTimeSpan(Obj As Object, DefaultValue As TimeSpan) As TimeSpan
            If Obj Is DBNull.Value Then Return DefaultValue Else Return Obj
        End Function

        ''' <summary>
        ''' With Length 3, "abcd" gives "abc" and "ab" comes back unchanged; a string exactly Length
        ''' long takes the Substring branch and is returned whole.
        ''' </summary>
        Public Shared Function StringTruncate(S As String, Length As Integer) As String
            If S.Length < Length Then Return S Else Return S.Substring(0, Length)
        End Function

    End Class
End Namespace
