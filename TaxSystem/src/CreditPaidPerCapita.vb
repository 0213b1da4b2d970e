' Reverses a recorded per capita tax payment. Leaving the account box looks up the account and its
' latest non-credit cash entry, keeps that entry in the shared row field and shows its totals in
' the grid's single row. OK then posts a credit entry with every amount negated and marks the
' account unpaid. The lookup must run first, because OK does nothing while row is Nothing. Both
' handlers build the account from the shared connection and the per capita type held by the menus.
Imports System.Data.OleDb
Public Class CreditPaidPerCapita
    ''' <summary>
    ''' Holds the latest non-credit cash entry for the shown account. Only acct_Leave sets it, and
    ''' only when the account is paid; failed lookups and clearForm reset it to Nothing.
    ''' </summary>
    Dim row As DataRow = Nothing

    Private Sub CreditPaidPerCapita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' The grid holds exactly one row, and the other methods index Rows(0) directly, so that
        ' row must exist before any lookup or clear.
        dgvUnpay.Rows.Add()
        dgvUnpay.ClearSelection()


    End Sub

    Private Sub clearForm()
        pcName.Text = ""
        pcAddr1.Text = ""
        pcAddr2.Text = ""
        pcAddr3.Text = ""
        acct.Text = ""
        perCapPaid.Text = ""
        paid.Checked = False

        dgvUnpay.Rows(0).Cells(0).Value = False
        dgvUnpay.Rows(0).Cells(1).Value = ""
        dgvUnpay.Rows(0).Cells(2).Value = ""
        dgvUnpay.Rows(0).Cells(3).Value = ""
        dgvUnpay.Rows(0).Cells(4).Value = ""
        dgvUnpay.Rows(0).Cells(5).Value = ""

        row = Nothing
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If row Is Nothing Then
            Exit Sub
        End If

        ' Cell 0 is the UnPay checkbox, which the user must tick to confirm the reversal.
        If Not CType(dgvUnpay.Rows(0).Cells(0).Value, Boolean) Then
            MsgBox("'UnPay' is not checked.")
            Exit Sub
        End If

        Dim pc As New TaxSystem.dbo.TaxPerCapita(TaxMenu.conn, Val(acct.Text), PerCapitaMenu.PerCapitaType)
        If Not pc.Valid Then
            Exit Sub
        End If

        Dim credit As New TaxSystem.dbo.TaxPerCapitaCash(TaxMenu.conn)
        credit.AccountNo = pc.AccountNo
        credit.Type = pc.Type
        ' Negating each installment's face, discount and penalty makes this entry offset the
        ' original one. Credit "X" excludes it from the lookup in acct_Leave, so it is never
        ' picked up as a payment.
        credit.FaceAmount(0) = CDec(row.Item("FaceAmount1")) * -1
        credit.FaceAmount(1) = CDec(row.Item("FaceAmount2")) * -1
        credit.DiscountAmount(0) = CDec(row.Item("DiscountAmount1")) * -1
        credit.DiscountAmount(1) = CDec(row.Item("DiscountAmount2")) * -1
        credit.PenaltyAmount(0) = CDec(row.Item("PenaltyAmount1")) * -1
        credit.PenaltyAmount(1) = CDec(row.Item("PenaltyAmount2")) * -1
        credit.Credit = "X"
        credit.BatchNo = batchNo.Text
        Try
            ' Uses the date shown in grid cell 1. If that value cannot be converted to a date, the
            ' current cash date is used instead.
            credit.DatePaid = CDate(dgvUnpay.Rows(0).Cells(1).Value)
        Catch
            credit.DatePaid = TaxMenu.taxDates.CashDate
        End Try
        If Not credit.Insert Then
            MsgBox("Error on insert: " + credit.LastError)
            Exit Sub
        End If

        ' The account is reset only after the credit insert succeeds, so a failed insert leaves it
        ' marked paid.
        pc.AmountPaid = 0
        pc.Paid = ""
        pc.DatePaid = TaxMenu.minDate
        pc.Update()

        clearForm()
        acct.Focus()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub acct_Leave(sender As Object, e As EventArgs) Handles acct.Leave
        Dim pc As New TaxSystem.dbo.TaxPerCapita(TaxMenu.conn, Val(acct.Text), PerCapitaMenu.PerCapitaType)

        If Not pc.Valid Then
            row = Nothing
            Exit Sub
        End If

        ok.Enabled = Not TaxMenu.readOnlyDatabase
        pcName.Text = pc.Name
        pcAddr1.Text = pc.Address(0)
        pcAddr2.Text = pc.Address(1)
        pcAddr3.Text = pc.Address(2)
        paid.Checked = pc.Paid.Equals("X")
        perCapPaid.Text = Format(pc.AmountPaid, "####0.00")

        ' Selects the highest-Id entry for this account and type that is not itself a credit. The
        ' account number passes through Val, so only its numeric value reaches the SQL text.
        Dim sql As String = "select top 1 * from TaxPerCapitaCash where AccountNo=" + CStr(Val(acct.Text)) +
                            " and Type=? and Credit<>'X' order by Id desc;"
        Dim adp As New OleDbDataAdapter(sql, TaxMenu.conn)
        adp.SelectCommand.Parameters.AddWithValue("@Type", If(pc.Type, ""))
        Dim table As New DataTable
        adp.Fill(table)

        ' Requires both the paid flag and an existing entry. Otherwise row is cleared, so OK does
        ' nothing.
        If paid.Checked And table.Rows.Count > 0 Then
            row = table.Rows(0)
            dgvUnpay.Rows(0).Cells(1).Value = row.Item("DatePaid")
            dgvUnpay.Rows(0).Cells(2).Value = CDec(row.Item("FaceAmount1")) + CDec(row.Item("FaceAmount2"))
            dgvUnpay.Rows(0).Cells(3).Value = CDec(row.Item("DiscountAmount1")) + CDec(row.Item("DiscountAmount2"))
            dgvUnpay.Rows(0).Cells(4).Value = CDec(row.Item("PenaltyAmount1")) + CDec(row.Item("PenaltyAmount2"))
            ' Net equals face minus discount plus penalty. For example, 10.00 face with a 0.20
            ' discount and no penalty gives 9.80.
            dgvUnpay.Rows(0).Cells(5).Value = (CDec(dgvUnpay.Rows(0).Cells(2).Value) - CDec(dgvUnpay.Rows(0).Cells(3).Value)) +
                                              CDec(dgvUnpay.Rows(0).Cells(4).Value)
            batchNo.Text = row.Item("BatchNo").ToString

        Else
            row = Nothing
            MsgBox("You cannot unpay the Per Capita tax, if it was not paid.")
        End If
    End Sub

    Private Sub cbt_CheckedChanged(sender As Object, e As EventArgs)
        acct.Focus()
    End Sub

    Private Sub school_CheckedChanged(sender As Object, e As EventArgs)
        acct.Focus()
    End Sub
End Class
