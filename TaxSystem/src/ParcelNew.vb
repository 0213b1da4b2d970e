''' <summary>
''' Asks for the number of a parcel to add. ParcelData opens ParcelDataEdit with parcelNo and adding
''' set once this closes with OK.
''' </summary>
Public Class ParcelNew
    Public parcelNo As String = ""

    Private Sub ParcelNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' The county parts are shown as in ParcelData, but the parcel key is only p3-p4-p5.
        Dim countyNo As String = TaxMenu.getTaxDates().CountyNo
        If countyNo.Length >= 4 Then
            p1.Text = countyNo.Substring(0, 2)
            p2.Text = countyNo.Substring(2)
        End If
    End Sub

    ''' <summary>
    ''' The parcel key as the other forms build it from the three parts, each part padded with
    ''' leading zeros to its box width: "123", "6", "" gives "00123-06-0".
    ''' </summary>
    Friend Shared Function formatParcelNo(part3 As String, part4 As String, part5 As String) As String
        Return part3.Trim.PadLeft(5, "0"c) & "-" & part4.Trim.PadLeft(2, "0"c) & "-" & part5.Trim.PadLeft(1, "0"c)
    End Function

    ''' <summary>
    ''' Returns why the number cannot be added, or "" when it can.
    ''' </summary>
    Friend Shared Function checkParcelNo(part3 As String, newParcelNo As String) As String
        If Val(part3) = 0 Then Return "Please enter the parcel number."
        If New dbo.TaxMaster(TaxMenu.conn, newParcelNo).Valid Then Return "Parcel #" & newParcelNo & " already exists."
        Return ""
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim newParcelNo As String = formatParcelNo(p3.Text, p4.Text, p5.Text)
        Dim msg As String = checkParcelNo(p3.Text, newParcelNo)
        If Not msg.Equals("") Then
            MsgBox(msg)
            p3.Focus()
            Exit Sub
        End If
        parcelNo = newParcelNo
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
