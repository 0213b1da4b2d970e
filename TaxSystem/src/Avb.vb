' Declares entry points of the native avb7.dll library, which work with numbered files, keys,
' records, fields and index files, plus Kernel32 string routines, all callable as shared members
' of one class. Two managed helpers turn pointer results into text: AVBfiditem reads
' AVBfiditemstub's result, and AVBround passes AVBstr's plain text to AVBroundstub and parses the
' reply. The shared AVBAccuracy field decides how small a number AVBstr keeps before writing "0",
' so it affects AVBround too. Option Strict Off lets Integer arguments reach Short parameters
' implicitly, for example in AVBfiditem.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

''' <summary>
''' Declare statements inside a class are implicitly Shared, so every routine here is called as
''' Avb.Name with no instance and keeps no per-object state.
''' </summary>
Public Class Avb

    'AVB Constants
    Public Const NOADV As Integer = &H200    'No advance in avback
    ''' <summary>
    ''' The flag values are distinct bits, so they can be combined with Or into one flags argument;
    ''' READ_ONLY is zero, so it adds no bit and stands for passing no flag at all.
    ''' </summary>
    Public Const EXACT As Integer = &H100    'Exact match on key
    Public Const DESCEND As Integer = &H400    'Descending key traversal
    Public Const READ_ONLY As Integer = &H0    'open read only 
    Public Const LOCKED As Integer = &H1000    'AVBopen file with this set to avoid automatic relocking of file

    Declare Sub AVBautosecure Lib "avb7.dll" (ByVal AsNum As Short)
    Declare Function AVBbackspace Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBclose Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBcloseall Lib "avb7.dll" (ByVal Avbnum As Short) As Integer
    Declare Function AVBcopy Lib "avb7.dll" (ByVal FileNum1 As Short, ByVal FileNum2 As Short) As Integer
    Declare Function AVBcopyfid Lib "avb7.dll" (ByVal FidName As String, ByVal FileNum As Short) As Integer
    Declare Sub AVBcopyfput Lib "avb7.dll" (ByVal Dstr As String, ByVal FidName As String, ByVal FileNum As Short)
    Declare Sub AVBdatafree Lib "avb7.dll" (ByVal AVB As Short)
    Declare Function AVBdataget Lib "avb7.dll" (ByVal AVB As Short, ByVal Idx As Short) As Integer
    Declare Sub AVBdataput Lib "avb7.dll" (ByVal AVB As Short, ByVal Idx As Short, ByVal S As String)
    Declare Function AVBencrypt Lib "avb7.dll" (ByVal FileNum As Short, ByVal Estr As String) As Integer
    Declare Function AVBeof Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBerr Lib "avb7.dll" (ByVal Avbnum As Short) As Integer

    Declare Function AVBfid Lib "avb7.dll" (ByVal FileNum As Short, ByVal Offset As Short, ByVal Index As Integer) As Integer
    ''' <summary>
    ''' The stub's pointer is copied into a managed ANSI string, and Marshal.PtrToStringAnsi gives
    ''' Nothing for a zero pointer. The Integer FileNum is narrowed to Short implicitly, so a value
    ''' outside the Short range raises an OverflowException before the native call.
    ''' </summary>
    Public Shared Function AVBfiditem(ByVal FidName As String, ByVal FileNum As Integer, ByVal Index As Integer) As String
        Return Marshal.PtrToStringAnsi(AVBfiditemstub(FidName, FileNum, Index))
    End Function

    Declare Function AVBfiditemstub Lib "avb7.dll" (ByVal FidName As String, ByVal FileNum As Short, ByVal Index As Integer) As IntPtr


    Declare Function AVBfidoffset Lib "avb7.dll" (ByVal FidName As String, ByVal FileNum As Short) As Integer
    Declare Function AVBfiletype Lib "avb7.dll" (ByVal FileNum As Short, ByVal Nregs As Double) As Integer
    Declare Function AVBfirstrec Lib "avb7.dll" (ByVal FileNum As Short, ByVal KeyNum As Short) As Integer
    Declare Sub AVBfoput Lib "avb7.dll" (ByVal Dstr As String, ByVal Offset As Short, ByVal FileNum As Short, ByVal Index As Integer, ByVal Modif As Short)
    Declare Sub AVBfput Lib "avb7.dll" (ByVal Dstr As String, ByVal FidName As String, ByVal FileNum As Short, ByVal Index As Integer, ByVal Modif As Short)
    Declare Function AVBfree Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBget Lib "avb7.dll" (ByVal Dstr As String, ByVal FileNum As Short, ByVal Length As Short) As Integer
    Declare Function AVBgetfiles Lib "avb7.dll" (ByVal Avbnum As Short, ByVal Hstr As String) As Integer
    Declare Function AVBhost Lib "avb7.dll" (ByVal Avbnum As Short, ByVal Hstr As String) As Integer
    Declare Function AVBhypaddline Lib "avb7.dll" (ByVal FileNum As Short, ByVal Keyword As String, ByVal V As Integer, ByVal Typ As Short) As Integer
    Declare Function AVBhypaddword Lib "avb7.dll" (ByVal FileNum As Short, ByVal Keyword As String, ByVal V As Integer) As Integer
    Declare Function AVBhypclose Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBhypdelete Lib "avb7.dll" (ByVal FileNum As Short, ByVal V As Integer) As Integer
    Declare Function AVBhypmake Lib "avb7.dll" (ByVal FileNum As Short, ByVal HypFileName As String) As Integer
    Declare Function AVBhypopen Lib "avb7.dll" (ByVal FileNum As Short, ByVal HypFileName As String) As Integer
    Declare Function AVBinit Lib "avb7.dll" (ByVal Startup As Short) As Integer
    Declare Function AVBismemo Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBisopen Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBjdpack Lib "avb7.dll" (ByVal Dstr As String, ByVal Prc As Short) As Integer
    Declare Function AVBjdunpack Lib "avb7.dll" (ByVal Pakd As Integer, ByVal Prc As Short) As String
    Declare Function AVBkey Lib "avb7.dll" (ByVal FileNum As Short, ByVal KeyNum As Short, ByVal Desc As Integer) As Integer
    Declare Function AVBlastrec Lib "avb7.dll" (ByVal FileNum As Short, ByVal KeyNum As Short) As Integer
    Declare Function AVBlretry Lib "avb7.dll" (ByVal Hret As Integer, ByVal Rret As Integer) As Integer
    Declare Function AVBmake Lib "avb7.dll" (ByVal dname As String, ByVal fname As String, ByVal iname As String, ByVal FileNum As Short, ByVal Mode As Short, ByVal flags As Short) As Integer
    Declare Function AVBnextrec Lib "avb7.dll" (ByVal FileNum As Short, ByVal KeyNum As Short) As Integer
    Declare Function AVBopen Lib "avb7.dll" (ByVal dname As String, ByVal fname As String, ByVal iname As String, ByVal FileNum As Integer, ByVal Mode As Short, ByVal flags As Short) As Integer
    Declare Function AVBopenmake Lib "avb7.dll" (ByVal dname As String, ByVal fname As String, ByVal iname As String, ByVal FileNum As Short, ByVal Mode As Short, ByVal flags As Short) As Integer
    Declare Function AVBposn Lib "avb7.dll" (ByVal FileNum As Short, ByVal Pstr As String, ByVal KeyNum As Short, ByVal Thread As String, ByVal flags As Short) As Integer
    Declare Function AVBprevrec Lib "avb7.dll" (ByVal FileNum As Short, ByVal KeyNum As Short) As Integer
    Declare Function AVBput Lib "avb7.dll" (ByVal Dstr As String, ByVal FileNum As Short, ByVal Length As Short) As Integer
    Declare Function AVBputfiles Lib "avb7.dll" (ByVal Avbnum As Short) As Integer
    Declare Function AVBputnull Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBputtab Lib "avb7.dll" (ByVal FileNum As Short, ByVal Tabval As Short) As Integer
    Declare Function AVBrclear Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBread Lib "avb7.dll" (ByVal FileNum As Short, ByVal flags As Short) As Integer
    Declare Function AVBrestart Lib "avb7.dll" (ByVal FileNum As Short, ByVal Dptr As Short) As Integer
    Declare Function AVBrlock Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBrsear Lib "avb7.dll" (ByVal FileNum As Short, ByVal Dstr As String, ByVal Nocase As Short) As Integer
    Declare Function AVBrunlock Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBsecure Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBtmpidx Lib "avb7.dll" (ByVal dname As String, ByVal fname As String, ByVal iname As String, ByVal FileNum As Short, ByVal Mode As Short, ByVal flags As Short, ByVal Key As String, ByVal Tmpnew As Short) As Integer
    Declare Function AVBtmpread Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBtmpwrite Lib "avb7.dll" (ByVal FileNum As Short) As Integer
    Declare Function AVBwrite Lib "avb7.dll" (ByVal FileNum As Short, ByVal Lfs As Short, ByVal flags As Short) As Integer
    Declare Function AVBcenter Lib "avb7.dll" (ByVal Lstr As String, ByVal Fl As String) As Integer

    ''' <summary>
    ''' Read by AVBstr as the smallest negative exponent kept: with 5, a number printed as 1E-6
    ''' becomes "0", while 1.5E-5 is still written out in full.
    ''' </summary>
    Public Shared AVBAccuracy As Integer = 5

    Declare Function AVBdateform Lib "avb7.dll" (ByVal Df As String) As String

    Declare Function AVBedit Lib "avb7.dll" (ByVal Num As String, ByVal Ustr As String, ByVal Curr As String) As String
    Declare Function AVBfselect Lib "avb7.dll" (ByVal Path As String, ByVal Pattern As String, ByVal title As String) As Integer
    Declare Function AVBicase Lib "avb7.dll" (ByVal Istr As String) As Integer
    Declare Function AVBljust Lib "avb7.dll" (ByVal Lstr As String, ByVal Fl As String) As Integer
    Declare Function AVBpicture Lib "avb7.dll" (ByVal src As String, ByVal Ustr As String, ByVal Rjust As Short) As Integer
    Declare Function AVBrjust Lib "avb7.dll" (ByVal Lstr As String, ByVal Fl As String) As Integer
    Declare Function AVBroundstub Lib "avb7.dll" (ByVal Num As String, ByVal Rby As Short) As IntPtr
    Declare Function AVBunedit Lib "avb7.dll" (ByVal Dstr As String) As Integer
    Declare Function AVBimpages Lib "avb7.dll" () As Integer

    ''' <summary>
    ''' Rounds by going through text. N is first spelled out without an exponent, because the native
    ''' routine takes a numeric string, and Val then parses the returned text. Val reads only the
    ''' leading numeric part and gives 0 when the text does not start with a number.
    ''' </summary>
    Public Shared Function AVBround(ByVal N As Double, ByVal b As Integer) As Double
        Dim s As String
        s = AVBstr(N)
        ' The engine hands back a pointer to the rounded text, as AVBfiditemstub does.
        Return Val(Marshal.PtrToStringAnsi(AVBroundstub(s, b)))
    End Function


    ''' <summary>
    ''' Rewrites the mantissa and exponent of CStr's output as plain digits. Only the text before
    ''' "E" is kept, and its decimal point is moved by the exponent.
    ''' </summary>
    Public Shared Function AVBstr(ByVal Num As Double) As String
        'Change num to string
        '  avoids scientific notation (1E23
        '  and so on, instead you get 123000000000000000000000
        '  only upto avb-accuracy digits after the decimal point
        Dim S As String
        Dim d, v, p As Integer

        Dim Un As String

        ' CStr gives ordinary digits for most values and switches to an "E" form only for very
        ' large or very small magnitudes, which is the case the rest of the method handles.
        S = CStr(Num)                'Convert to string

        ' InStr is 1-based and returns 0 when there is no "E", so text without an exponent skips
        ' all the reshaping and is returned exactly as CStr produced it.
        d = InStr(S, "E")            'look fo sci. notation
        If d > 0 Then
            ' Everything after the "E" is the signed exponent, such as "+23" or "-05", and CInt
            ' accepts the sign and any leading zeros.
            p = CInt(Mid(S, d + 1))
            If p < -AVBAccuracy Then
                S = "0"
            Else
                S = Left(S, d - 1)
                v = InStr(S, ".")        'already got decimal point?
                ' The point is dropped so S holds only the mantissa digits, e.g. "1.5" becomes
                ' "15"; the exponent then decides where a point goes again, if anywhere.
                If v > 0 Then S = Left(S, v - 1) & Mid(S, v + 1)

                If p < 0 Then        'Need leading decimal point
                    Un = "0."
                    ' p also serves as the loop counter. For p = -5 the loop runs from -5 to -2,
                    ' adding four zeros to make "0.0000", so "15" becomes "0.000015", which is 1.5
                    ' times 10 to the minus 5.
                    For p = p To -2
                        Un = Un & "0"
                    Next
                    S = Un & S
                Else            'Positive power
                    ' The first digit stands before the old point, so p+1 digits belong before the
                    ' new point. For a mantissa 1.23 with power 1, the digits "123" become "12.3".
                    If Len(S) >= p + 1 Then
                        S = Left(S, p + 1) & "." & Mid(S, p + 2)
                    Else        'Need trailing zeroes and maybe a decimal pt
                        ' This counts the zeros needed to reach p+1 digits. For "1.5E+23", S is
                        ' "15", so p becomes 23-2+1 = 22, and appending 22 zeros gives the
                        ' 24-digit 150000000000000000000000.
                        p = p - Len(S) + 1
                        Do While p > 0
                            S = S & "0"
                            p = p - 1
                        Loop
                    End If
                End If
            End If
        End If


        ' The result goes through the function-name variable, which VB returns when the function
        ' ends.
        AVBstr = S
    End Function

    ''' <summary>
    ''' lstrcpy and lstrlen are declared again below with Object parameters. Overload resolution
    ''' picks these String forms when the argument's static type is String.
    ''' </summary>
    Declare Function lstrcpy Lib "Kernel32" (ByVal Str1 As String, ByVal Str2 As String) As Integer
    Declare Function lstrlen Lib "Kernel32" (ByVal Str1 As String) As Integer

    ''' <summary>
    ''' With no extension in the Lib name, Windows appends ".dll" when it loads the library, so
    ''' "AVB7" names the same avb7.dll as the declarations above.
    ''' </summary>
    Declare Function AVBnumcolumns Lib "AVB7" (ByVal fnum As Short) As Short
    ''' <summary>
    ''' length and reps are passed ByRef, so the native call writes the column's length and repeat
    ''' count straight into the caller's variables.
    ''' </summary>
    Declare Function AVBcolumninfo Lib "AVB7" (ByVal fnum As Short, ByVal col As Short, ByVal fname As String, ByVal typ As String, ByRef length As Short, ByRef reps As Integer) As Short

    Declare Function lstrcpy Lib "Kernel32" (ByVal Str1 As Object, ByVal Str2 As Object) As Long
    Declare Function lstrlen Lib "Kernel32" (ByVal Str1 As Object) As Integer


End Class
