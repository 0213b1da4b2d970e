''' <summary>
''' A year-beginning checklist form in which each button runs one step and then ticks its own check
''' box: backup, archiving paid amounts into TaxYears, import, millage and due-date dialogs, and
''' interim rotation. The form closes as soon as it loads if TaxMenu reports a read-only database.
''' The archive and rotate steps first read their key list, then open one transaction on
''' TaxMenu.conn and change each record inside it. They commit only after every row succeeds, so any
''' exception rolls the whole step back and shows its message. The buttons do not enforce any order
''' among the steps, although the archive prompt asks for a backup first.
''' </summary>
Public Class YearBegin
    Private Sub YearBegin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.GradientColor1 = TaxMenu.menuColor1
        Me.GradientColor2 = TaxMenu.menuColor2
        ' Closing here, before the form is shown, keeps every year-begin step from running against
        ' a read-only database.
        If TaxMenu.readOnlyDatabase Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ybBackup_Click(sender As Object, e As EventArgs) Handles ybBackup.Click
        Dim backupForm As New Backup
        backupForm.ShowDialog(Me)
        backupForm.Dispose()
        ' The step is ticked whenever the backup dialog closes, whatever happened inside it, and
        ' the tax dates are then reloaded through TaxMenu.
        Me.ybBackup.Checked = True
        TaxMenu.loadTaxDates()
    End Sub

    Private Sub ybArchiveCash_Click(sender As Object, e As EventArgs) Handles ybArchiveCash.Click
        Dim adp As OleDb.OleDbDataAdapter
        Dim cmd As OleDb.OleDbCommand
        Dim description As String = ""
        Dim dt As DataTable
        Dim lastYear As String
        Dim tmas As dbo.TaxMaster
        Dim TransUser As OleDb.OleDbTransaction = Nothing
        Dim taxYear As dbo.TaxYears
        Dim year As String
        Dim dlg As YearBeginDescriptor
        Dim lastYearPaid As Integer
        Dim lastDate As DateTime
        Dim stillOpen As Boolean
        Dim dr As DataRow
        Dim i As Integer
        Dim cpn As dbo.TaxCoupons
        Dim t As Integer

        lastYear = Format(Now.Subtract(New TimeSpan(365, 0, 0, 0, 0)), "yy")
        If MsgBox("This will erase all Daily Cash records and zero-out Tax Master amounts. Be sure to BACK-UP your data before running this option." & vbCrLf & vbCrLf & "Are you sure that you want to procede?",
                  MsgBoxStyle.YesNo,
                  "Are you sure?") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            dlg = New YearBeginDescriptor
            If dlg.ShowDialog(Me) <> DialogResult.OK Then
                dlg.Dispose()
                Exit Sub
            End If
            description = dlg.descriptor.Text
            dlg.Dispose()
            ' The archive year is one past the highest YearPaid. If the query fails, it leaves -1
            ' and the empty Catch swallows the error; a result of zero or less falls back to the
            ' current year minus 2001. For example, a max of 23 gives "24", and the fallback in
            ' 2025 gives 24 and then "25".
            lastYearPaid = -1
            Try
                lastYearPaid = TaxMenu.SqlSelectScalar("select max(YearPaid) from TaxYears;", Nothing)
            Catch
            End Try
            If lastYearPaid <= 0 Then
                lastYearPaid = Now.Year - 2001
            End If
            year = Format(lastYearPaid + 1, "00")
            adp = New OleDb.OleDbDataAdapter(
                "select ParcelNo from TaxMaster;",
                TaxMenu.conn)
            ' Parcel numbers are loaded before the transaction begins, so the adapter's command
            ' runs without one.
            dt = New DataTable
            adp.Fill(dt)
            adp.Dispose()
            TransUser = TaxMenu.conn.BeginTransaction
            For Each dr In dt.Rows
                stat.Text = dr("ParcelNo").ToString
                ' DoEvents lets the status label repaint with each parcel number during the long
                ' loop.
                Application.DoEvents()
                tmas = New dbo.TaxMaster(TaxMenu.conn, TransUser, dr("ParcelNo").ToString)
                taxYear = New dbo.TaxYears(TaxMenu.conn, TransUser, year, tmas.ParcelNo)
                ' If an archive row already exists for this parcel and year, the exception rolls
                ' back every parcel processed so far. A second run for the same year therefore
                ' changes nothing.
                If taxYear.Valid Then
                    Throw New Exception("TaxYears record already exists for parcel #" & tmas.ParcelNo & ", tax year " & year)
                End If
                taxYear.ParcelNo = tmas.ParcelNo
                taxYear.YearPaid = year
                taxYear.CtyAmountPaid = tmas.TotPaidBoro
                taxYear.SchAmountPaid = tmas.TotPaidSchool
                taxYear.CtyAssessment = tmas.BoroAssessment(0)
                taxYear.SchAssessment = tmas.SchoolAssessment
                taxYear.CtyDatePaid = tmas.DatePaidBoro
                taxYear.Descriptor = description
                stillOpen = False
                ' The coupon flag becomes "Y" if any of the six PaidCoupon slots holds "X", and
                ' "N" otherwise.
                For i = 0 To 5
                    If tmas.PaidCoupon(i).Equals("X") Then
                        stillOpen = True
                        Exit For
                    End If
                Next
                taxYear.Coupon = If(stillOpen, "Y", "N")
                lastDate = tmas.DatePaidSchool
                ' When the master has no school paid date, the coupon record's dates are searched
                ' from slot 3 down to 0 and the first real date is taken. With slots 0 and 1 paid
                ' and slots 2 and 3 empty, slot 1's date is used.
                If lastDate <= TaxMenu.minDate Then
                    cpn = New dbo.TaxCoupons(TaxMenu.conn, TransUser, tmas.ParcelNo)
                    If cpn.Valid Then
                        For t = 3 To 0 Step -1
                            If cpn.DatePaid(t) > TaxMenu.minDate Then
                                lastDate = cpn.DatePaid(t)
                                Exit For
                            End If
                        Next
                    End If
                End If
                taxYear.SchDatePaid = lastDate
                taxYear.CtyPaid = tmas.PaidBoro
                taxYear.SchPaid = tmas.PaidSchool
                ' The TaxYears row is inserted before the master is cleared. A failure in either
                ' step throws and rolls back both, so paid amounts are never wiped without an
                ' archived copy.
                If Not taxYear.Insert() Then
                    Throw New Exception("Error inserting TaxYears: " & taxYear.LastError)
                End If
                ' clear out paid taxes from tax master
                tmas.PaidBoro = ""
                tmas.PaidSchool = ""
                tmas.TotPaidBoro = 0
                tmas.TotPaidSchool = 0
                tmas.CountyBatchNo = ""
                tmas.CountyCheckNo = ""
                tmas.SchoolBatchNo = ""
                tmas.SchoolCheckNo = ""
                tmas.DatePaidBoro = TaxMenu.minDate
                tmas.DatePaidSchool = TaxMenu.minDate
                For t = 0 To 5
                    tmas.PaidCoupon(t) = ""
                Next
                tmas.SchPaidPartial = ""
                If Not tmas.Update Then
                    Throw New Exception("Error updating TaxMaster: " & tmas.LastError)
                End If
            Next
            stat.Text = ""
            Application.DoEvents()
            ' The daily cash rows are deleted inside the same transaction after the loop, so they
            ' disappear only together with all the master resets.
            cmd = New OleDb.OleDbCommand("delete from TaxDailyCash;", TaxMenu.conn)
            cmd.Transaction = TransUser
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            TransUser.Commit()
            dt.Dispose()
            ybArchiveCash.Checked = True
        Catch ex As Exception
            ' Rollback runs only once a transaction has begun. Errors before BeginTransaction,
            ' such as in Fill, leave nothing to undo.
            If TransUser IsNot Nothing Then
                TransUser.Rollback()
            End If
            MsgBox(ex.Message)
        Finally
            If TransUser IsNot Nothing Then
                TransUser.Dispose()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ybImport_Click(sender As Object, e As EventArgs) Handles ybImport.Click
        Dim importDlg As New Maintenance
        ' The yearBeginning flag is set before the Maintenance dialog opens, and what it changes
        ' is handled inside that dialog.
        importDlg.yearBeginning = True
        importDlg.ShowDialog(Me)
        importDlg.Dispose()
        ybImport.Checked = True
    End Sub

    Private Sub ybCtyMillage_Click(sender As Object, e As EventArgs) Handles ybCtyMillage.Click
        Dim millDlg As New DueDatesBoro
        millDlg.ShowDialog(Me)
        millDlg.Dispose()
        ' The check box is set whenever the dialog closes, whether or not anything was saved.
        ybCtyMillage.Checked = True
    End Sub

    Private Sub ybRotateInterims_Click(sender As Object, e As EventArgs) Handles ybRotateInterims.Click
        Dim adp As OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim ti As dbo.TaxInterim
        Dim TransUser As OleDb.OleDbTransaction = Nothing
        Dim dr As DataRow
        Dim ex As Exception
        If MsgBox("This will change all 'Current' Cty/Twp/Boro interims to 'Previous' and all 'Previous' interims to 'Prior'. This should only be done once." & vbCrLf & vbCrLf & "Are you sure that you want to procede?",
                  MsgBoxStyle.YesNo,
                  "Are you sure?") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only interims of type 'T' that are not already 'X' are selected, so 'X' rows are
            ' never touched.
            adp = New OleDb.OleDbDataAdapter(
                "select BillNo from TaxInterim" &
                " where Type='T'" &
                " and CurPrev<>'X';",
                TaxMenu.conn)
            dt = New DataTable
            adp.Fill(dt)
            adp.Dispose()
            TransUser = TaxMenu.conn.BeginTransaction
            For Each dr In dt.Rows
                stat.Text = dr("BillNo").ToString
                Application.DoEvents()
                ti = New dbo.TaxInterim(TaxMenu.conn, TransUser, CInt(dr("BillNo")))
                ' The rotation turns 'P' into 'X' and any other value into 'P'. Running it twice
                ' in the same year therefore pushes this year's current interims all the way to
                ' 'X', which is why the prompt warns to run it once.
                If ti.CurPrev = "P" Then
                    ti.CurPrev = "X"
                Else
                    ti.CurPrev = "P"
                End If
                If Not ti.Update Then
                    Throw New Exception("Error updating TaxInterim : " & ti.LastError)
                End If
            Next
            stat.Text = ""
            Application.DoEvents()
            TransUser.Commit()
            dt.Dispose()
            ybRotateInterims.Checked = True
        Catch ex
            If TransUser IsNot Nothing Then
                TransUser.Rollback()
            End If
            MsgBox(ex.Message)
        Finally
            If TransUser IsNot Nothing Then
                TransUser.Dispose()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ybIntMillage_Click(sender As Object, e As EventArgs) Handles ybIntMillage.Click
        Dim millDlg As New DueDatesIntBoro
        millDlg.ShowDialog(Me)
        millDlg.Dispose()
        ' The interim millage step is ticked as soon as its dialog closes, whatever the user did
        ' inside it.
        ybIntMillage.Checked = True
    End Sub
End Class
