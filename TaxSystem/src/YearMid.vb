' Runs the mid-year tasks. Each handler opens a dialog or runs one step, then ticks its own box to
' mark the step as done. The form closes on load when the database is read-only. Rotating school
' interims reads the bill numbers first, then updates each bill through the shared connection
' inside one transaction.
Imports System.Data.OleDb
Public Class YearMid
    Private Sub YearMid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.menuColor1
        GradientColor2 = TaxMenu.menuColor2
        ' Closing here means no step can change a read-only database.
        If TaxMenu.readOnlyDatabase Then Me.Close()
    End Sub
    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
    Private Sub ymBackup_Click(sender As Object, e As EventArgs) Handles ymBackup.Click
        Dim bu As New Backup
        bu.ShowDialog(Me)
        bu.Dispose()
        ' The box is ticked once the dialog closes, whatever happened inside it. Tax dates are
        ' then reloaded on the menu.
        ymBackup.Checked = True
        TaxMenu.loadTaxDates()
    End Sub

    Private Sub ymImport_Click(sender As Object, e As EventArgs) Handles ymImport.Click
        Dim maint As New Maintenance
        ' The flag is set before ShowDialog so Maintenance has it when the dialog opens.
        maint.yearMid = True
        maint.ShowDialog(Me)
        maint.Dispose()
        ymImport.Checked = True
    End Sub

    Private Sub ymCoupons_Click(sender As Object, e As EventArgs) Handles ymCoupons.Click
        Dim maint As New Maintenance
        maint.yearMidCoupons = True
        maint.ShowDialog(Me)
        maint.Dispose()
        ymCoupons.Checked = True
    End Sub

    Private Sub ymSchMillage_Click(sender As Object, e As EventArgs) Handles ymSchMillage.Click
        Dim dd As New DueDatesSchool
        dd.ShowDialog(Me)
        dd.Dispose()
        ymSchMillage.Checked = True
    End Sub

    Private Sub ymRotateInterims_Click(sender As Object, e As EventArgs) Handles ymRotateInterims.Click
        If Not MsgBox("This will change all 'Current' School interims to 'Previous' and all 'Previous' interims to 'Prior'. This should only be done once." & vbCrLf & vbCrLf & "Are you sure that you want to procede?", vbYesNo, "Are you sure?") = vbYes Then Exit Sub
        Dim tr As OleDbTransaction = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rows already at 'X' are skipped. A second run would still move 'P' to 'X' and every
            ' other value to 'P', hence the one-time warning.
            Dim da As New OleDbDataAdapter("select BillNo from TaxInterim where Type='S' and CurPrev<>'X';", TaxMenu.conn)
            Dim dt As New DataTable
            da.Fill(dt)
            da.Dispose()
            ' Every update shares one transaction. Any failed update rolls back all bills, leaves
            ' the box unchecked, and shows the error message.
            tr = TaxMenu.conn.BeginTransaction
            For Each r As DataRow In dt.Rows
                ' Showing each bill number and pumping messages keeps the label repainting during
                ' a long loop.
                stat.Text = r("BillNo").ToString()
                Application.DoEvents()
                Dim ti As New dbo.TaxInterim(TaxMenu.conn, tr, CInt(r("BillNo")))
                ' 'P' becomes 'X'. Any other value, such as a current interim, becomes 'P'. 'X'
                ' never reaches here because the query excludes it.
                Select Case ti.CurPrev
                    Case "P"
                        ti.CurPrev = "X"
                    Case Else
                        ti.CurPrev = "P"
                End Select
                If Not ti.Update() Then
                    Throw New Exception("Error updating TaxInterim : " & ti.LastError)
                End If
            Next
            stat.Text = ""
            Application.DoEvents()
            tr.Commit()
            dt.Dispose()
            ymRotateInterims.Checked = True
        Catch ex As Exception
            ' The transaction is still Nothing if the select or Fill failed, so there is nothing
            ' to roll back.
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox("The school interims were not rotated." & vbCrLf & vbCrLf & ex.Message, vbOKOnly, "Error")
        Finally
            If tr IsNot Nothing Then tr.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ymIntMillage_Click(sender As Object, e As EventArgs) Handles ymIntMillage.Click
        Dim dd As New DueDatesIntSchool
        dd.ShowDialog(Me)
        dd.Dispose()
        ymIntMillage.Checked = True
    End Sub

    Private Sub YearMid_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.F8 Then
            If MsgBox("This option will DELETE your Tax Master data!" & vbCrLf & vbCrLf &
                      "Are you sure that is what you want to do?", vbOKCancel, "DELETE: ARE YOU SURE?") = MsgBoxResult.Ok Then
                ' This runs only after OK; choosing Cancel leaves the table untouched.
                Maintenance.deleteFromTable("TaxMaster")
            End If
        End If
    End Sub
End Class
