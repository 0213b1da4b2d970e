Imports System.Data.OleDb

''' <summary>
''' Makes the lien millage file: a copy in TaxLienMillages of the millages, round flags, factors
''' and fixed charges of each county's due-date record, so the lien run (LienFile) still has last
''' year's rates after the new year's millages are entered.
''' </summary>
Public Class LienMillageFile

    Private Sub LienMillageFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        For Each td As dbo.TaxDates In countyRecords()
            ' Millage is stored scaled by 10000, so 123456 shows as 12.3456.
            For m = 0 To 7
                If Not td.CtyDesc(m).Equals("") Then dgvMillage.Rows.Add(td.CountyNo, td.CtyDesc(m), td.CtyMillage(m) / 10000)
            Next
            For k = 0 To 3
                If Not td.SchDesc(k).Equals("") Then dgvMillage.Rows.Add(td.CountyNo, td.SchDesc(k), td.SchMillage(k) / 10000)
            Next
        Next
        ok.Enabled = TaxMenu.taxDates.Valid And Not TaxMenu.readOnlyDatabase
    End Sub

    ''' <summary>
    ''' The due-date records: one, or 2201 and 2202 for the dual county.
    ''' </summary>
    Private Shared Function countyRecords() As List(Of dbo.TaxDates)
        Dim records As New List(Of dbo.TaxDates) From {TaxMenu.taxDates}
        If TaxMenu.isDualCounty() Then records.Add(TaxMenu.taxDates2)
        Return records
    End Function

    ''' <summary>
    ''' Replaces every TaxLienMillages row with the current due-date records, in one transaction, so
    ''' a failure leaves the previous file in place. Returns "" or the error.
    ''' </summary>
    Friend Shared Function createLienMillages() As String
        Dim tr As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand
        Dim lm As dbo.TaxLienMillages
        Try
            tr = TaxMenu.conn.BeginTransaction
            cmd = New OleDbCommand("delete from TaxLienMillages;", TaxMenu.conn)
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            For Each td As dbo.TaxDates In countyRecords()
                lm = New dbo.TaxLienMillages(TaxMenu.conn, tr)
                lm.CountyNo = td.CountyNo
                lm.TwpName = td.TwpName
                For m = 0 To 7
                    lm.CtyDesc(m) = td.CtyDesc(m)
                    lm.CtyMillage(m) = td.CtyMillage(m)
                    lm.County(m) = td.County(m)
                Next
                For k = 0 To 3
                    lm.SchDesc(k) = td.SchDesc(k)
                    lm.SchMillage(k) = td.SchMillage(k)
                    lm.SRound(k) = td.SRound(k)
                Next
                ' Round slots 8 to 10 belong to the three fixed charges.
                For r = 0 To 10
                    lm.Round(r) = td.Round(r)
                Next
                For f = 0 To 2
                    lm.Fix(f) = td.Fix(f)
                Next
                lm.Strt = td.Strt
                lm.Fire = td.Fire
                lm.RefCode = td.RefCode
                lm.Factor(0) = td.Factor(0)
                lm.Factor(1) = td.Factor(1)
                If Not lm.Insert() Then Throw New Exception("Error inserting TaxLienMillages: " & lm.LastError)
            Next
            tr.Commit()
            Return ""
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            Return ex.Message
        Finally
            If tr IsNot Nothing Then tr.Dispose()
        End Try
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim result As String = createLienMillages()
        If result.Equals("") Then
            MsgBox("The lien millage file was created.")
            Me.Close()
        Else
            MsgBox("Unable to create the lien millage file: " & result)
        End If
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
