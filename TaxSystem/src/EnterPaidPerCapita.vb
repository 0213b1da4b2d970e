' Records a payment against a per capita tax account. Leaving the account box looks up the account
' for the current per capita type, fills in its details and prices it with the two rates of the
' head record read at load: face value, a 98% discount figure and a 110% penalty figure. OK
' inserts a cash row that splits the amount into the two rate parts, then marks the account paid.
' If that update fails, the cash row is deleted and the paid flag is restored.
Imports System.Math

Public Class EnterPaidPerCapita
    ''' <summary>
    ''' Holds the account on display; changeAcct replaces it on each lookup, and amtChange and
    ''' ok_Click test its Valid flag.
    ''' </summary>
    Dim taxPerCap As New dbo.TaxPerCapita
    ''' <summary>
    ''' Supplies the two-part city or school rates; it is read once in Load and used for every
    ''' account.
    ''' </summary>
    Dim th As dbo.TaxPerCapitaHead
    ''' <summary>
    ''' While True, changeAcct and amtChange exit at once, so control events raised before th is
    ''' loaded do no pricing.
    ''' </summary>
    Dim startingUp As Boolean = True

    Private Sub EnterPaidPerCapita_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        th = TaxMenu.getFirstPerCapitaHead()
        datePaid.Value = TaxMenu.taxDates.CashDate
        ' Lets pending control events run while startingUp is still True, so they return without
        ' pricing.
        Application.DoEvents()
        startingUp = False
    End Sub

    Private Sub changeAcct()
        If startingUp Or acct.Text.Equals("") Then
            Exit Sub
        End If
        Dim faceAmount, discountAmount, penaltyAmount As Decimal

        faceAmount = 0
        discountAmount = 0
        penaltyAmount = 0
        ' Val reads any leading number in the text, so non-numeric input looks up account 0.
        taxPerCap = New dbo.TaxPerCapita(TaxMenu.conn, Val(acct.Text), PerCapitaMenu.PerCapitaType)
        If taxPerCap.Valid Then
            propName.Text = taxPerCap.Name
            propAdd1.Text = taxPerCap.Address(0)
            propAdd2.Text = taxPerCap.Address(1)
            propAdd3.Text = taxPerCap.Address(2)
            headCount.Text = taxPerCap.HeadCount
            ' A paid account shows its stored payment date; an unpaid one shows the cash date.
            paid.Checked = taxPerCap.Paid.Equals("X")
            If paid.Checked Then
                datePaid.Value = taxPerCap.DatePaid
            Else
                datePaid.Value = TaxMenu.taxDates.CashDate
            End If
            amtChange()
            ' Already-paid accounts cannot be paid again, and a read-only database never allows
            ' OK.
            Me.ok.Enabled = Not paid.Checked AndAlso Not TaxMenu.readOnlyDatabase
            checkNo.Focus()
        Else
            MsgBox("Per Capita Account No. " & Val(acct.Text) & " not found.")
        End If
    End Sub

    Private Sub acct_Leave(sender As Object, e As EventArgs) Handles acct.Leave
        ' Enabled ahead of the lookup; changeAcct may disable it again for a paid account.
        ok.Enabled = Not TaxMenu.readOnlyDatabase
        changeAcct()
    End Sub

    Private Sub clearForm()
        acct.Text = ""
        propName.Text = ""
        propAdd1.Text = ""
        propAdd2.Text = ""
        propAdd3.Text = ""
        headCount.Text = ""
        discAmt.Text = ""
        faceAmt.Text = ""
        penAmt.Text = ""
        paid.Checked = False
        ok.Enabled = False
        datePaid.Value = TaxMenu.taxDates.CashDate
        checkNo.Text = ""
        amtDue.Text = ""
    End Sub

    Private Sub amtChange()
        Dim amt As Decimal = 0D

        If startingUp Then Exit Sub

        If PerCapitaMenu.PerCapitaType.Equals("1") Then
            ' Example: a head count of 3 with rates 5.00 and 5.00 gives a face of 30.00, a
            ' discount figure of 29.40 and a penalty figure of 33.00.
            faceAmt.Text = Format(Round(Val(headCount.Text) * (th.CtyRate(0) + th.CtyRate(1)), 2), "####0.00")
        Else
            faceAmt.Text = Format(Round(Val(headCount.Text) * (th.SchRate(0) + th.SchRate(1)), 2), "####0.00")
        End If

        discAmt.Text = Format(Round(Val(faceAmt.Text) * 0.98, 2), "####0.00")
        penAmt.Text = Format(Round(Val(faceAmt.Text) * 1.1, 2), "####0.00")

        ' With no valid account loaded, the amount due stays 0.00.
        If taxPerCap.Valid Then
            If discount.Checked Then
                amt = Val(discAmt.Text)
            ElseIf penalty.Checked Then
                amt = Val(penAmt.Text)
            Else
                amt = Val(faceAmt.Text)
            End If
        End If
        amtDue.Text = Format(amt, "#####0.00")
    End Sub

    Private Sub checkChanged()
        checkNo.Focus()
    End Sub

    Private Sub discount_CheckedChanged(sender As Object, e As EventArgs) Handles discount.CheckedChanged
        amtChange()
        checkChanged()
    End Sub

    Private Sub face_CheckedChanged(sender As Object, e As EventArgs) Handles face.CheckedChanged
        amtChange()
        checkChanged()
    End Sub

    Private Sub penalty_CheckedChanged(sender As Object, e As EventArgs) Handles penalty.CheckedChanged
        amtChange()
        checkChanged()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If taxPerCap.Valid Then
            If Not taxPerCap.Paid.Equals("X") Then
                Dim h As Integer = Val(headCount.Text)

                ' Kept so the in-memory paid flag can be put back if either database write fails.
                Dim oldPaid As String = taxPerCap.Paid
                taxPerCap.Paid = "X"
                taxPerCap.DatePaid = datePaid.Value()
                taxPerCap.AmountPaid = Val(amtDue.Text)

                Dim ptc As New dbo.TaxPerCapitaCash(TaxMenu.conn)

                ptc.AccountNo = Val(acct.Text)
                ptc.Type = PerCapitaMenu.PerCapitaType
                If PerCapitaMenu.PerCapitaType.Equals("1") Then
                    ' Each rate part is rounded on its own, so the parts can differ by a cent from
                    ' the rounded face total.
                    ptc(0) = Math.Round(h * th.CtyRate(0), 2)
                    ptc(1) = Math.Round(h * th.CtyRate(1), 2)
                Else
                    ptc(0) = Math.Round(h * th.SchRate(0), 2)
                    ptc(1) = Math.Round(h * th.SchRate(1), 2)
                End If

                If discount.Checked Then
                    ' Stores the adjustment per part: 2% off for discount, 10% added for penalty,
                    ' and none for face.
                    ptc.DiscountAmount(0) = Math.Round(ptc(0) * 0.02, 2)
                    ptc.DiscountAmount(1) = Math.Round(ptc(1) * 0.02, 2)
                ElseIf penalty.Checked Then
                    ptc.PenaltyAmount(0) = Math.Round(ptc(0) * 0.1, 2)
                    ptc.PenaltyAmount(1) = Math.Round(ptc(1) * 0.1, 2)
                End If

                ptc.DatePaid = datePaid.Value
                ptc.CheckNo = checkNo.Text
                ptc.BatchNo = batchNo.Text
                ' The cash row is written first; if it fails, the account record is left
                ' untouched.
                If Not ptc.Insert Then
                    taxPerCap.Paid = oldPaid
                    MsgBox("Error (per capita cash): " & ptc.LastError)
                    Exit Sub
                End If

                ' If the account update fails, the cash row just inserted is removed to undo the
                ' payment.
                If Not taxPerCap.Update Then
                    ptc.Delete()
                    taxPerCap.Paid = oldPaid
                    MsgBox("Update error: " & taxPerCap.LastError)
                    Exit Sub
                End If
            End If
        End If
        ' Also runs when the account was invalid or already paid, readying the form for the next
        ' entry.
        clearForm()
        acct.Focus()
    End Sub

    Private Sub cbt_CheckedChanged(sender As Object, e As EventArgs)
        changeAcct()
    End Sub

End Class
