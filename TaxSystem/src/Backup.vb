''' <summary>
''' Copies the database file into a folder the user picks, under a dated name, and restores such a
''' copy over the database. The callers reload the due dates afterwards (TaxMenu.loadTaxDates).
''' </summary>
Public Class Backup
    ''' <summary>
    ''' The folder of the last backup, offered again the next time.
    ''' </summary>
    Private Shared lastFolder As String = ""

    Private Sub Backup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        folder.Text = If(lastFolder.Equals(""), IO.Path.Combine(TaxMenu.myDocsPath, "TaxBackup"), lastFolder)
        restore.Enabled = Not TaxMenu.readOnlyDatabase
    End Sub

    Private Sub browse_Click(sender As Object, e As EventArgs) Handles browse.Click
        Dim dlg As New FolderBrowserDialog
        dlg.SelectedPath = folder.Text
        If dlg.ShowDialog(Me) = DialogResult.OK Then folder.Text = dlg.SelectedPath
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the database to toFolder as "TaxSystem yyyy-MM-dd HHmmss.mdb" and returns that name.
    ''' </summary>
    Friend Shared Function backupDatabase(toFolder As String) As String
        Dim target As String = IO.Path.Combine(toFolder, "TaxSystem " & Format(Now, "yyyy-MM-dd HHmmss") & ".mdb")
        IO.Directory.CreateDirectory(toFolder)
        IO.File.Copy(TaxMenu.dbPath, target, False)
        lastFolder = toFolder
        Return target
    End Function

    ''' <summary>
    ''' Copies fromFile over the database. The shared connection holds the file open, so it is closed
    ''' first and the database is opened again afterwards, also when the copy fails.
    ''' </summary>
    Friend Shared Function restoreDatabase(fromFile As String) As String
        TaxMenu.conn.Close()
        Try
            IO.File.Copy(fromFile, TaxMenu.dbPath, True)
            ' A copy kept on read-only media would otherwise open as a read-only database.
            IO.File.SetAttributes(TaxMenu.dbPath, IO.FileAttributes.Normal)
        Finally
            restoreDatabase = TaxMenu.openDatabase(IO.Path.GetDirectoryName(TaxMenu.dbPath))
        End Try
    End Function

    Private Sub backupNow_Click(sender As Object, e As EventArgs) Handles backupNow.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            stat.Text = "Saved to " & backupDatabase(folder.Text)
        Catch ex As Exception
            MsgBox("Unable to back up the database: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub restore_Click(sender As Object, e As EventArgs) Handles restore.Click
        Dim dlg As New OpenFileDialog
        Dim errors As String
        dlg.InitialDirectory = folder.Text
        dlg.Filter = "Backups (TaxSystem*.mdb)|TaxSystem*.mdb|All files (*.*)|*.*"
        dlg.CheckFileExists = True
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
        If MsgBox("This will replace ALL of your data with the backup " & dlg.FileName & "." & vbCrLf & vbCrLf & "Are you sure that you want to procede?",
                  MsgBoxStyle.YesNo, "Are you sure?") <> MsgBoxResult.Yes Then Return
        Try
            Me.Cursor = Cursors.WaitCursor
            errors = restoreDatabase(dlg.FileName)
            stat.Text = "Restored from " & dlg.FileName
            If Not errors.Equals("") Then MsgBox("The database could not be brought up to date:" & vbCrLf & errors)
        Catch ex As Exception
            MsgBox("Unable to restore the database: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            dlg.Dispose()
        End Try
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
