''' <summary>
''' Menu for the per capita work. The shared PerCapitaType holds the chosen type ("1" or "2") and is
''' changed through the radio buttons. Each button opens its dialog modally and disposes it once it
''' closes. Editing an account checks the typed number before the editor opens, and the chosen type
''' is passed to the editor.
''' </summary>
Public Class PerCapitaMenu
    ''' <summary>
    ''' The per capita type the per capita forms work on: "1" county/township, "2" school.
    ''' </summary>
    Public Shared PerCapitaType As String = "1"

    Private Sub PerCapitaMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.menuColor1
        GradientColor2 = TaxMenu.menuColor2
        ' The shared type outlives the form, so reopening the menu shows the last choice. Any
        ' value other than "1" selects school.
        countyType.Checked = PerCapitaType.Equals("1")
        schoolType.Checked = Not countyType.Checked
    End Sub

    Private Sub countyType_CheckedChanged(sender As Object, e As EventArgs) Handles countyType.CheckedChanged
        ' Only countyType's event is handled: checking schoolType unchecks it, which sets "2".
        PerCapitaType = IIf(countyType.Checked, "1", "2").ToString()
    End Sub

    Private Sub enterPaid_Click(sender As Object, e As EventArgs) Handles enterPaid.Click
        Dim dlg As New EnterPaidPerCapita
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub creditPaid_Click(sender As Object, e As EventArgs) Handles creditPaid.Click
        Dim dlg As New CreditPaidPerCapita
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub printPayments_Click(sender As Object, e As EventArgs) Handles printPayments.Click
        Dim dlg As New PrintPerCapPayments
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the account typed in acctNo, of the chosen type.
    ''' </summary>
    Private Sub editAccount_Click(sender As Object, e As EventArgs) Handles editAccount.Click
        ' Val reads leading digits, so "12ab" gives 12. Empty or non-numeric text gives 0, which
        ' is rejected here.
        If Val(acctNo.Text) <= 0 Then
            MsgBox("Please enter an account number")
            acctNo.Focus()
            Return
        End If
        If Not New dbo.TaxPerCapita(TaxMenu.conn, CInt(Val(acctNo.Text)), PerCapitaType).Valid Then
            MsgBox("Account #" & acctNo.Text & " was not found.")
            acctNo.Focus()
            Return
        End If
        ' The editor gets the number as Val read it, so " 007" becomes "7".
        Dim dlg As New PerCapitaDataEdit(CInt(Val(acctNo.Text)).ToString(), PerCapitaType)
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub addAccount_Click(sender As Object, e As EventArgs) Handles addAccount.Click
        ' Account "0" with adding set opens the editor for a new account.
        Dim dlg As New PerCapitaDataEdit("0", PerCapitaType)
        dlg.adding = True
        dlg.ShowDialog(Me)
        dlg.Dispose()
    End Sub

    Private Sub menuExit_Click(sender As Object, e As EventArgs) Handles menuExit.Click
        Me.Close()
    End Sub
End Class
