Public Class EnterPaidInterims
    Private taxInterim As dbo.TaxInterim

    ''' <summary>
    ''' The bill's totals from InterimMenu.calcRates: discount is the amount payable in the
    ''' discount period and penalty the face plus penalty, as calcRates returns them.
    ''' </summary>
    Private discount As Decimal
    Private face As Decimal
    Private penalty As Decimal

    Private Sub EnterPaidInterims_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.GradientColor1 = TaxMenu.formColor1
        Me.GradientColor2 = TaxMenu.formColor2
        paymentDate.Value = TaxMenu.taxDates.CashDate
        postDate.Value = TaxMenu.taxDates.CashDate
        ' Paying stays disabled on a read-only database.
        ok.Enabled = Not TaxMenu.readOnlyDatabase
    End Sub

    ''' <summary>
    ''' The period a bill paid on datePaid falls in: "2" discount up to the bill's discount date,
    ''' "1" face up to its face date, "3" penalty after that. These are the PaidPeriod codes the
    ''' cash receipts register selects on.
    ''' </summary>
    Public Shared Function periodFor(ti As dbo.TaxInterim, datePaid As Date) As String
        If datePaid.Date <= ti.DiscountDate.Date Then Return "2"
        If datePaid.Date <= ti.FaceDate.Date Then Return "1"
        Return "3"
    End Function

    ''' <summary>
    ''' Marks the bill paid in period paidPeriod ("1" face, "2" discount, "3" penalty) and stores
    ''' the per-line amounts from InterimMenu.calcRates in the columns PrintInterimReceipts reads:
    ''' the face of every line, the discount taken (face less discounted amount) only for a
    ''' discount payment and the penalty (penalty amount less face) only for a penalty payment.
    ''' TotalPaid is the amount due in that period.
    ''' </summary>
    Public Shared Function postPayment(ti As dbo.TaxInterim, paidPeriod As String, datePaid As Date,
                                       datePosted As Date, checkNo As String) As Boolean
        Dim disc, fce, pen As Decimal
        Dim i As Integer
        InterimMenu.calcRates(ti, disc, fce, pen)

        If ti.Type.Equals("T") Then
            For i = 0 To 7
                ti.CtyFace(i) = InterimMenu.faceRate(i)
                ti.CtyDiscount(i) = If(paidPeriod = "2", InterimMenu.faceRate(i) - InterimMenu.discRate(i), 0D)
                ti.CtyPenalty(i) = If(paidPeriod = "3", InterimMenu.penaRate(i) - InterimMenu.faceRate(i), 0D)
            Next
            ' calcRates keeps the fixed charges in the order fire, street, third charge.
            ti.FireFace = InterimMenu.fixedFace(0)
            ti.FireDiscount = If(paidPeriod = "2", InterimMenu.fixedFace(0) - InterimMenu.fixedDisc(0), 0D)
            ti.FirePenalty = If(paidPeriod = "3", InterimMenu.fixedPena(0) - InterimMenu.fixedFace(0), 0D)
            ti.StreetFace = InterimMenu.fixedFace(1)
            ti.StreetDiscount = If(paidPeriod = "2", InterimMenu.fixedFace(1) - InterimMenu.fixedDisc(1), 0D)
            ti.StreetPenalty = If(paidPeriod = "3", InterimMenu.fixedPena(1) - InterimMenu.fixedFace(1), 0D)
            ti.FixedFace3 = InterimMenu.fixedFace(2)
            ti.FixedDiscount3 = If(paidPeriod = "2", InterimMenu.fixedFace(2) - InterimMenu.fixedDisc(2), 0D)
            ti.FixedPenalty3 = If(paidPeriod = "3", InterimMenu.fixedPena(2) - InterimMenu.fixedFace(2), 0D)
        Else
            For i = 0 To 3
                ti.SchFace(i) = InterimMenu.faceRate(i)
                ti.SchDiscount(i) = If(paidPeriod = "2", InterimMenu.faceRate(i) - InterimMenu.discRate(i), 0D)
                ti.SchPenalty(i) = If(paidPeriod = "3", InterimMenu.penaRate(i) - InterimMenu.faceRate(i), 0D)
            Next
        End If

        Select Case paidPeriod
            Case "2"
                ti.TotalPaid = disc
            Case "3"
                ti.TotalPaid = pen
            Case Else
                ti.TotalPaid = fce
        End Select
        ti.Paid = "X"
        ti.PaidPeriod = paidPeriod
        ti.DatePaid = datePaid
        ti.DatePosted = datePosted
        ti.CheckNo = checkNo
        Return ti.Update()
    End Function

    Private Sub loadBill()
        clearForm(False)
        taxInterim = New dbo.TaxInterim(TaxMenu.conn, CInt(Val(billNo.Text)))
        If Not taxInterim.Valid Then
            taxInterim = Nothing
            MsgBox("Invalid bill no.")
            ' The box is cleared so that leaving it again does not repeat the message.
            billNo.Text = ""
            billNo.Focus()
            Return
        End If
        If taxInterim.Paid.Equals("X") Then
            MsgBox("Bill #" & taxInterim.BillNo & " was already paid on " & Format(taxInterim.DatePaid, "MM/dd/yyyy") & ".")
            taxInterim = Nothing
            billNo.Text = ""
            billNo.Focus()
            Return
        End If

        InterimMenu.calcRates(taxInterim, discount, face, penalty)

        parcel.Text = taxInterim.ParcelNo
        owner.Text = taxInterim.OwnerName
        address.Text = taxInterim(2)
        billType.Text = IIf(taxInterim.Type.Equals("S"), "School", "County/Boro/Twp").ToString
        disAmt.Text = Format(discount, "#####0.00")
        faceAmt.Text = Format(face, "#####0.00")
        penAmt.Text = Format(penalty, "#####0.00")
        discDate.Text = Format(taxInterim.DiscountDate, "MM/dd/yyyy")
        faceDate.Text = Format(taxInterim.FaceDate, "MM/dd/yyyy")

        ' The period is chosen from the payment date and the bill's own dates; it can be changed
        ' before paying.
        Select Case periodFor(taxInterim, paymentDate.Value)
            Case "2"
                payDiscount.Checked = True
            Case "1"
                payFace.Checked = True
            Case Else
                payPenalty.Checked = True
        End Select
        checkNo.Focus()
    End Sub

    Private Sub clearForm(all As Boolean)
        If all Then
            billNo.Text = ""
            checkNo.Text = ""
        End If
        parcel.Text = ""
        owner.Text = ""
        address.Text = ""
        billType.Text = ""
        disAmt.Text = ""
        faceAmt.Text = ""
        penAmt.Text = ""
        discDate.Text = ""
        faceDate.Text = ""
        payDiscount.Checked = False
        payFace.Checked = False
        payPenalty.Checked = False
    End Sub

    Private Sub billNo_Leave(sender As Object, e As EventArgs) Handles billNo.Leave
        If billNo.Text.Trim.Equals("") Then Return
        If taxInterim IsNot Nothing AndAlso taxInterim.BillNo = CInt(Val(billNo.Text)) Then Return
        loadBill()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If taxInterim Is Nothing OrElse taxInterim.BillNo <> CInt(Val(billNo.Text)) Then
            loadBill()
            If taxInterim Is Nothing Then Return
        End If
        Dim paidPeriod As String
        If payDiscount.Checked Then
            paidPeriod = "2"
        ElseIf payFace.Checked Then
            paidPeriod = "1"
        ElseIf payPenalty.Checked Then
            paidPeriod = "3"
        Else
            MsgBox("No payments were checked-off.")
            Return
        End If

        If Not postPayment(taxInterim, paidPeriod, paymentDate.Value, postDate.Value, checkNo.Text) Then
            MsgBox("Error (tax interim): " & taxInterim.LastError)
            Return
        End If
        MsgBox("Bill #" & taxInterim.BillNo & " was paid: " & Format(taxInterim.TotalPaid, "#####0.00"))
        taxInterim = Nothing
        clearForm(True)
        billNo.Focus()
    End Sub

    Private Sub clear_Click(sender As Object, e As EventArgs) Handles clear.Click
        taxInterim = Nothing
        clearForm(True)
        billNo.Focus()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

End Class
