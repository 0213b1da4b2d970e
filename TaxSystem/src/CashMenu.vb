''' <summary>
''' Main cash-office menu form, with handlers that each open one modal dialog for entry, printing or
''' export and dispose it when it closes. The form shares state with TaxMenu: it reads the menu
''' colours, writes the cash date into TaxMenu.taxDates (and taxDates2 for a dual county), and
''' reloads the tax dates after either due-date dialog. Choosing the interim menu sets
''' gotoInterimMenu before closing, so it can be told apart from a plain exit. One handler copies a
''' chosen file into the documents folder as the special cash data file.
''' </summary>
Public Class CashMenu

    ''' <summary>
    ''' Stays True until Load finishes, so any cashDate change raised during form setup is ignored
    ''' instead of being stored or saved.
    ''' </summary>
    Private startingUp As Boolean = True
    ''' <summary>
    ''' Left False by menuExit and set only by interimMenu_Click, so after the form closes it shows
    ''' whether the interim menu was requested.
    ''' </summary>
    Friend gotoInterimMenu As Boolean = False

    Private Sub CashMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GradientColor1 = TaxMenu.menuColor1
        GradientColor2 = TaxMenu.menuColor2


        ' Sets the cash date to today in memory only; it is saved only when the user changes the
        ' date picker.
        TaxMenu.taxDates.CashDate = Now.Date

        startingUp = False

    End Sub

    Private Sub menuExit_Click(sender As Object, e As EventArgs) Handles menuExit.Click
        Me.Close()
    End Sub

    Private Sub menuDueDatesBoro_Click(sender As Object, e As EventArgs) Handles menuDueDatesBoro.Click
        Dim dlg = New DueDatesBoro()
        dlg.ShowDialog(Me)
        dlg.Dispose()
        ' Reloads after the dialog closes, so TaxMenu's shared tax dates reflect whatever the
        ' dialog saved.
        TaxMenu.loadTaxDates()
    End Sub

    Private Sub menuDueDatesSchool_Click(sender As Object, e As EventArgs) Handles menuDueDatesSchool.Click

        ' An empty CountyNo means the Boro/County dates have not been set up, and the school dates
        ' depend on them, so the school dialog is refused.
        If TaxMenu.taxDates.CountyNo.Equals("") Then
            MsgBox("You must set up the Due Dates, etc. for Boro/County first")
            Exit Sub
        End If
        Dim dlg = New DueDatesSchool()
        dlg.ShowDialog(Me)
        dlg.Dispose()
        TaxMenu.loadTaxDates()


    End Sub

    Private Sub menuParcelData_Click(sender As Object, e As EventArgs) Handles menuParcelData.Click
        ' The flag is False for plain parcel entry and True for the barcode menu item below;
        ' EnterPaidTaxes follows the same pattern.
        Dim dlg = New ParcelData(False)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuParcelBarcode_Click(sender As Object, e As EventArgs) Handles menuParcelBarcode.Click
        Dim dlg = New ParcelData(True)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuEnterTaxes_Click(sender As Object, e As EventArgs) Handles menuEnterTaxes.Click
        Dim dlg = New EnterPaidTaxes(False)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuBarcode_Click(sender As Object, e As EventArgs) Handles menuBarcode.Click
        Dim dlg = New EnterPaidTaxes(True)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuCredit_Click(sender As Object, e As EventArgs) Handles menuCredit.Click
        Dim dlg As Form = New CreditPaidTaxBill
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuDailyPayments_Click(sender As Object, e As EventArgs) Handles menuDailyPayments.Click
        Dim dlg As Form = New PrintDailyPayments()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuPrintAddressChanges_Click(sender As Object, e As EventArgs) Handles menuPrintAddressChanges.Click
        Dim dlg = New PrintChanges
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuPrintUnpaid_Click(sender As Object, e As EventArgs) Handles menuPrintUnpaid.Click
        Dim dlg = New PrintUnpaid()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuPrintUnpaidLetter_Click(sender As Object, e As EventArgs) Handles menuPrintUnpaidLetter.Click
        Dim dlg = New PrintUnpaidLetters()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub printCreateLetterMemo_Click(sender As Object, e As EventArgs) Handles printCreateLetterMemo.Click
        Dim dlg = New UnpaidLetterMemo()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuTaxBills_Click(sender As Object, e As EventArgs) Handles menuTaxBills.Click
        Dim dlg = New PrintTaxBills()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub cashDate_ValueChanged(sender As Object, e As EventArgs) Handles cashDate.ValueChanged

        ' Once loading is done, each picker change updates the cash date on both tax-date sets
        ' when the county is dual.
        If startingUp = False Then
            TaxMenu.taxDates.CashDate = cashDate.Value
            If TaxMenu.isDualCounty() = True Then
                TaxMenu.taxDates2.CashDate = cashDate.Value
            End If
            ' The change is written back only when the database is writable; otherwise it lives
            ' only in memory.
            If Not TaxMenu.readOnlyDatabase Then TaxMenu.taxDates.Update()
        End If

    End Sub

    Private Sub interimMenu_Click(sender As Object, e As EventArgs) Handles interimMenu.Click
        gotoInterimMenu = True
        Me.Close()

    End Sub

    Private Sub menuCopyDisk_Click(sender As Object, e As EventArgs) Handles menuCopyDisk.Click
        Dim dlg1 As New OpenFileDialog

        dlg1.Title = "Locate the Mortgage Company File"
        dlg1.CheckFileExists = True
        dlg1.InitialDirectory = "a:\"


        dlg1.ShowDialog(Me)
        ' A cancelled dialog leaves FileName empty, so nothing is deleted or copied.
        If Not dlg1.FileName = "" Then
            ' The destination is assembled from TaxMenu.myDocsPath, "SpCash" and "dat", so each
            ' import replaces the same file.
            Dim destName As String = Valvolio.Funcs.AssembleFileName(TaxMenu.myDocsPath, "SpCash", "dat")
            Try
                ' The read-only flag is cleared so Delete can succeed; any error here, such as the
                ' file not existing yet, is swallowed so the copy still runs.
                IO.File.SetAttributes(destName, IO.File.GetAttributes(destName) And Not IO.FileAttributes.ReadOnly)
                IO.File.Delete(destName)
            Catch

            End Try
            Try
                ' File.Copy is called without overwrite, so it depends on the delete above; if the
                ' old file remains, the copy fails and the error message is shown.
                IO.File.Copy(dlg1.FileName, destName)
                MsgBox("The file was copied successfully.")
            Catch ex As Exception
                MsgBox("Error copying file: " & ex.Message)
            End Try

        End If

    End Sub

    Private Sub menuSpecialCash_Click(sender As Object, e As EventArgs) Handles menuSpecialCash.Click
        Dim dlg = New SpCashUpdate
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuTaxDuplicate_Click(sender As Object, e As EventArgs) Handles menuTaxDuplicate.Click
        Dim dlg = New PrintTaxDuplicate
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuPrintNotes_Click(sender As Object, e As EventArgs) Handles menuPrintNotes.Click
        Dim dlg = New PrintParcelNotes
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuCreateCertFile_Click(sender As Object, e As EventArgs) Handles menuCreateCertFile.Click
        ' Opens the dialog behind the create-certification-file menu item.
        Dim dlg = New ExportFile
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub flashBalance_Click(sender As Object, e As EventArgs) Handles flashBalance.Click
        Dim dlg = New PrintFlashBalance
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuMonthlyReport_Click(sender As Object, e As EventArgs) Handles menuMonthlyReport.Click
        ' Like the other report items, it is shown modally over this form and disposed once it
        ' closes.
        Dim dlg = New PrintMonthlyReport()
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub
End Class
