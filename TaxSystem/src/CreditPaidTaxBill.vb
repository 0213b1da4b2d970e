Imports System.Data.OleDb

''' <summary>
''' Reverses a tax payment entered by mistake, as CreditPaidPerCapita does for per capita: a
''' TaxDailyCash row with every amount negated and Credit 'X' offsets the payment, and the paid
''' fields of the parcel are cleared. Grid row 0 is the county/boro/twp payment, row 1 the school
''' payment.
''' </summary>
Public Class CreditPaidTaxBill
    Private taxMaster As dbo.TaxMaster
    ''' <summary>
    ''' The payment each grid row would reverse, or Nothing when that part has none.
    ''' </summary>
    Private payment(1) As dbo.TaxDailyCash

    Private Sub CreditPaidTaxBill_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        dgvUnpay.Rows.Add()
        dgvUnpay.Rows.Add()
        dgvUnpay.Rows(0).Cells(1).Value = "County/Boro/Twp"
        dgvUnpay.Rows(1).Cells(1).Value = "School"
        dgvUnpay.ClearSelection()
    End Sub

    Private Sub clearForm()
        ownerName.Text = ""
        addr1.Text = ""
        addr2.Text = ""
        addr3.Text = ""
        propLoc.Text = ""
        paidCBT.Checked = False
        paidSch.Checked = False

        For r = 0 To 1
            dgvUnpay.Rows(r).Cells(0).Value = False
            For c = 2 To 6
                dgvUnpay.Rows(r).Cells(c).Value = ""
            Next
            payment(r) = Nothing
        Next
        taxMaster = Nothing
    End Sub

    ''' <summary>
    ''' 0 for a county/boro/twp payment, 1 for a school payment. EnterPaidTaxes writes only one of
    ''' the two parts into a cash row.
    ''' </summary>
    Friend Shared Function partOf(cash As dbo.TaxDailyCash) As Integer
        For i = 0 To 5
            If cash.SchFace(i) <> 0 OrElse cash.SchDiscount(i) <> 0 OrElse cash.SchPenalty(i) <> 0 Then Return 1
        Next
        If cash.SchPerCapFace <> 0 OrElse cash.SchPerCapDiscount <> 0 OrElse cash.SchPerCapPenalty <> 0 Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Face, discount and penalty of a cash row; the total paid is face - discount + penalty.
    ''' </summary>
    Friend Shared Sub cashAmounts(cash As dbo.TaxDailyCash, ByRef face As Decimal, ByRef disc As Decimal, ByRef pena As Decimal)
        face = cash.TwpPerCapFace + cash.SchPerCapFace
        disc = cash.TwpPerCapDiscount + cash.SchPerCapDiscount
        pena = cash.TwpPerCapPenalty + cash.SchPerCapPenalty
        For i = 0 To 7
            face += cash.CtyFace(i)
            disc += cash.CtyDiscount(i)
            pena += cash.CtyPenalty(i)
        Next
        For i = 0 To 5
            face += cash.SchFace(i)
            disc += cash.SchDiscount(i)
            pena += cash.SchPenalty(i)
        Next
        For i = 0 To 2
            face += cash.FixedFace(i)
            disc += cash.FixedDiscount(i)
            pena += cash.FixedPenalty(i)
        Next
    End Sub

    Friend Shared Function cashTotal(cash As dbo.TaxDailyCash) As Decimal
        Dim face, disc, pena As Decimal
        cashAmounts(cash, face, disc, pena)
        Return face - disc + pena
    End Function

    ''' <summary>
    ''' The payments of a parcel that no credit has reversed yet, oldest first. A credit row cancels
    ''' the newest earlier payment of the same part and installment whose total it negates.
    ''' </summary>
    Friend Shared Function openPayments(parcelNo As String) As List(Of dbo.TaxDailyCash)
        Dim open As New List(Of dbo.TaxDailyCash)
        Dim adp As New OleDbDataAdapter("select Id from TaxDailyCash where ParcelNo=? order by Id;", TaxMenu.conn)
        adp.SelectCommand.Parameters.AddWithValue("@ParcelNo", parcelNo)
        Dim table As New DataTable
        adp.Fill(table)
        adp.Dispose()

        For Each row As DataRow In table.Rows
            Dim cash As New dbo.TaxDailyCash(TaxMenu.conn, CInt(row("Id")))
            If cash.Credit.Equals("X") Then
                For i = open.Count - 1 To 0 Step -1
                    If partOf(open(i)) = partOf(cash) AndAlso open(i).InstallmentNo = cash.InstallmentNo AndAlso
                       cashTotal(open(i)) = -cashTotal(cash) Then
                        open.RemoveAt(i)
                        Exit For
                    End If
                Next
            Else
                open.Add(cash)
            End If
        Next
        Return open
    End Function

    Friend Sub loadParcel()
        Dim parcel As String = p3.Text & "-" & p4.Text & "-" & p5.Text
        clearForm()

        Dim tm As New dbo.TaxMaster(TaxMenu.conn, parcel)
        If Not tm.Valid Then
            MsgBox("Invalid parcel no.")
            Exit Sub
        End If
        taxMaster = tm

        ok.Enabled = Not TaxMenu.readOnlyDatabase
        ownerName.Text = tm(0)
        addr1.Text = tm.Address(0)
        addr2.Text = tm.Address(1)
        addr3.Text = tm.Address(2)
        propLoc.Text = tm.PropDesc(0)
        paidCBT.Checked = tm.PaidBoro.Equals("X")
        paidSch.Checked = tm.PaidSchool.Equals("X")

        ' The newest open payment of each part, offered only while the parcel still shows money
        ' paid on that part.
        For Each cash In openPayments(parcel)
            payment(partOf(cash)) = cash
        Next
        If Not tm.PaidBoro.Equals("X") Then payment(0) = Nothing
        If Not tm.PaidSchool.Equals("X") AndAlso tm.TotPaidSchool = 0 Then payment(1) = Nothing

        For r = 0 To 1
            If payment(r) IsNot Nothing Then
                Dim face, disc, pena As Decimal
                cashAmounts(payment(r), face, disc, pena)
                dgvUnpay.Rows(r).Cells(2).Value = payment(r).DatePaid
                dgvUnpay.Rows(r).Cells(3).Value = face
                dgvUnpay.Rows(r).Cells(4).Value = disc
                dgvUnpay.Rows(r).Cells(5).Value = pena
                dgvUnpay.Rows(r).Cells(6).Value = face - disc + pena
                batchNo.Text = payment(r).BatchNo
            End If
        Next

        If payment(0) Is Nothing And payment(1) Is Nothing Then
            MsgBox("You cannot credit the taxes on this parcel, if they were not paid.")
        End If
    End Sub

    ''' <summary>
    ''' Writes the reversing cash row for one payment, then clears what that payment set on the
    ''' parcel (and on its coupon for an installment). The cash row comes first, so a failed insert
    ''' leaves the tax still marked paid.
    ''' </summary>
    Friend Function creditPayment(tm As dbo.TaxMaster, cash As dbo.TaxDailyCash, batch As String) As Boolean
        Dim credit As New dbo.TaxDailyCash(TaxMenu.conn)
        credit.ParcelNo = cash.ParcelNo
        For i = 0 To 7
            credit.CtyFace(i) = cash.CtyFace(i) * -1
            credit.CtyDiscount(i) = cash.CtyDiscount(i) * -1
            credit.CtyPenalty(i) = cash.CtyPenalty(i) * -1
        Next
        For i = 0 To 5
            credit.SchFace(i) = cash.SchFace(i) * -1
            credit.SchDiscount(i) = cash.SchDiscount(i) * -1
            credit.SchPenalty(i) = cash.SchPenalty(i) * -1
        Next
        For i = 0 To 2
            credit.FixedFace(i) = cash.FixedFace(i) * -1
            credit.FixedDiscount(i) = cash.FixedDiscount(i) * -1
            credit.FixedPenalty(i) = cash.FixedPenalty(i) * -1
        Next
        credit.TwpPerCapFace = cash.TwpPerCapFace * -1
        credit.TwpPerCapDiscount = cash.TwpPerCapDiscount * -1
        credit.TwpPerCapPenalty = cash.TwpPerCapPenalty * -1
        credit.SchPerCapFace = cash.SchPerCapFace * -1
        credit.SchPerCapDiscount = cash.SchPerCapDiscount * -1
        credit.SchPerCapPenalty = cash.SchPerCapPenalty * -1
        credit.Credit = "X"
        credit.BatchNo = batch
        credit.CheckNo = cash.CheckNo
        credit.BillNo = cash.BillNo
        credit.InstallmentCode = cash.InstallmentCode
        credit.InstallmentNo = cash.InstallmentNo
        credit.SchPartial = cash.SchPartial
        ' The credit keeps the payment's date, so a listing by date shows the two together.
        credit.DatePaid = cash.DatePaid
        credit.DatePosted = TaxMenu.taxDates.CashDate
        If Not credit.Insert Then
            MsgBox("Error on insert: " + credit.LastError)
            Return False
        End If

        If partOf(cash) = 0 Then
            tm.PaidBoro = ""
            tm.TotPaidBoro = 0
            tm.DatePaidBoro = TaxMenu.minDate
            tm.DatePostedBoro = TaxMenu.minDate
            tm.CountyCheckNo = ""
            tm.CountyBatchNo = ""
        Else
            ' Earlier installments or a partial stay counted in TotPaidSchool.
            tm.PaidSchool = ""
            tm.TotPaidSchool -= cashTotal(cash)
            tm.DatePaidSchool = TaxMenu.minDate
            tm.DatePostedSchool = TaxMenu.minDate
            tm.SchoolCheckNo = ""
            tm.SchoolBatchNo = ""
            If Not cash.SchPartial.Equals("") Then tm.SchPaidPartial = ""
            Dim n As Integer = cash.InstallmentNo
            If n > 0 Then
                ' Same flag offsets as EnterPaidTaxes: face on PaidCdf(n-1), penalty on PaidCdp(n-2).
                tm.PaidCoupon(n - 1) = ""
                Dim coupons As New dbo.TaxCoupons(TaxMenu.conn, tm.ParcelNo)
                coupons.PaidCdf(n - 1) = ""
                If n > 1 Then coupons.PaidCdp(n - 2) = ""
                coupons.AmountPaid(n - 1) = 0
                coupons.DatePaid(n - 1) = TaxMenu.minDate
                If Not coupons.Update() Then
                    MsgBox("Error (tax coupons): " & coupons.LastError)
                    Return False
                End If
            End If
        End If
        If Not tm.Update() Then
            MsgBox("Error (tax master): " & tm.LastError)
            Return False
        End If
        Return True
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If taxMaster Is Nothing Then
            Exit Sub
        End If

        Dim credited As Boolean = False
        For r = 0 To 1
            If payment(r) IsNot Nothing AndAlso CBool(dgvUnpay.Rows(r).Cells(0).Value) Then
                If Not creditPayment(taxMaster, payment(r), batchNo.Text) Then Exit Sub
                credited = True
            End If
        Next
        If Not credited Then
            MsgBox("'UnPay' is not checked.")
            Exit Sub
        End If

        clearForm()
        p3.Focus()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub p5_Leave(sender As Object, e As EventArgs) Handles p5.Leave
        loadParcel()
    End Sub
End Class
