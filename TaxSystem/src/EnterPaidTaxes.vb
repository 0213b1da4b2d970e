''' <summary>
''' Records cash payments of county ("Boro") and school taxes one parcel at a time, with an optional
''' chain of further parcels paid on the same check. Typing the parcel into p3, p4 and p5, or an
''' 8-character barcode, calls loadParcel. loadParcel reads the master and coupon records, fills in
''' the amounts owed through calcRates and showTots, and enables only the payment checkboxes that
''' still apply. The checkbox handlers make each group of three act like radio buttons and clear the
''' other group, so only one county or one school choice is selected at a time; the clearing flag
''' stops these handlers from calling each other in a loop. OK, PageDown, or finishing the
''' additional-parcel fields calls processPayment. processPayment validates the entry, writes the
''' coupon and master records, and inserts one daily cash row, in that order, before clearing the
''' form.
''' </summary>
Public Class EnterPaidTaxes
    ''' <summary>
    ''' Replaced on every loadParcel call; processPayment refuses to run while this is Nothing or
    ''' its parcel number is empty.
    ''' </summary>
    Private taxMaster As dbo.TaxMaster
    ''' <summary>
    ''' Per-parcel installment record whose arrays are indexed by installment number minus one;
    ''' loaded alongside taxMaster in loadParcel.
    ''' </summary>
    Private taxCoupons As dbo.TaxCoupons
    ''' <summary>
    ''' Fixed at construction; it decides which entry controls are visible and which one receives
    ''' focus after each posting or error.
    ''' </summary>
    Private useBarcode As Boolean
    ''' <summary>
    ''' True only when the master's PayInstallments is "X" and the coupon record is valid; showTots
    ''' uses it to decide whether an installment number may be entered.
    ''' </summary>
    Private couponsExist As Boolean
    ''' <summary>
    ''' Set from the master's first PaidCoupon flag; when True, processPayment rejects a school
    ''' payment that has no installment number.
    ''' </summary>
    Private mustBePaidAsInstallment As Boolean
    ''' <summary>
    ''' Turned off briefly by commonAddLostFocus while it copies abarcode into barcode, so
    ''' barcode_TextChanged does not also call loadParcel(False) on top of the loadParcel(True) call
    ''' that follows.
    ''' </summary>
    Private allowBarcodeUpdate As Boolean = True

    ''' <summary>
    ''' Sums of county and school amounts already posted in the current chain of additional parcels;
    ''' showTots adds the current selection to them, and ok_Click and PageDown reset them to zero.
    ''' </summary>
    Private runningBoroTotal As Decimal = 0
    Private runningSchoolTotal As Decimal = 0

    ''' <summary>
    ''' Two-slot arrays filled by calcRates in loadParcel; showTots reads slot 0 for the county
    ''' amounts and slot 1 for the school amounts.
    ''' </summary>
    Private discount(1) As Decimal
    Private face(1) As Decimal
    Private penalty(1) As Decimal

    ''' <summary>
    ''' True only while clearCountyChecks or clearSchoolChecks is unchecking boxes, so the fired
    ''' CheckedChanged handlers do not clear the opposite group in turn.
    ''' </summary>
    Private clearing As Boolean = False

    Public Sub New(ByVal useBarcode As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.useBarcode = useBarcode
        ' In barcode mode the three manual parcel boxes and their labels are hidden, and the
        ' barcode box moves into p3's position; the additional-parcel row is handled the same way.
        If useBarcode Then
            p3.Visible = False
            p4.Visible = False
            p5.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            barcode.Top = p3.Top

            ap3.Visible = False
            ap4.Visible = False
            ap5.Visible = False
            Label17.Visible = False
            Label18.Visible = False
            abarcode.Top = ap3.Top
        Else
            barcode.Visible = False
            abarcode.Visible = False
        End If
    End Sub

    Private Sub EnterPaidTaxes_Load(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles MyBase.Load
        ' The county number is split after its second character, so "1234" shows as "12" and "34";
        ' this requires CountyNo to be at least two characters long.
        Me.GradientColor1 = TaxSystem.TaxMenu.formColor1
        Me.GradientColor2 = TaxSystem.TaxMenu.formColor2
        p1.Text = TaxSystem.TaxMenu.taxDates.CountyNo.Substring(0, 2)
        p2.Text = TaxSystem.TaxMenu.taxDates.CountyNo.Substring(2)
        ap1.Text = p1.Text
        ap2.Text = p2.Text
        ' Both dates default to the configured cash date and are copied to every master, coupon
        ' and daily cash row that processPayment writes.
        paymentDate.Value = TaxSystem.TaxMenu.taxDates.CashDate
        postDate.Value = TaxSystem.TaxMenu.taxDates.CashDate
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes and the coupon update (if any), the master update
    ''' and the daily cash insert all succeed; otherwise it shows a message and returns False at the
    ''' first problem. additionalParcels is passed on to clearForm so that the check number and
    ''' accumulated totals survive for the next chained parcel.
    ''' </summary>
    Private Function processPayment(ByVal additionalParcels As Boolean) As Boolean
        Dim payBoroFace, payBoroDiscount, payBoroPenalty As Boolean
        Dim paySchoolFace, paySchoolDiscount, paySchoolPenalty As Boolean
        Dim somethingSelectedToPay As Boolean = False
        payBoroFace = False
        payBoroDiscount = False
        payBoroPenalty = False
        paySchoolFace = False
        paySchoolDiscount = False
        paySchoolPenalty = False
        Dim instNo As Integer
        ' Val reads the leading number of the text, so a blank or non-numeric entry gives 0, which
        ' means no installment.
        instNo = Val(installmentNo.Text)

        ' This runs before anything else so that every later step can dereference taxMaster.
        If taxMaster Is Nothing OrElse taxMaster.ParcelNo.Equals("") Then
            MsgBox("Please enter a parcel number")
            Return False
        End If
        If Not validInstallmentNo() Then
            Return False
        End If

        ' County choices are ignored once the county side is marked "X". Only the first checked
        ' box counts, although the CheckedChanged handlers keep at most one box checked.
        If Not taxMaster.PaidBoro.Equals("X") Then
            If ctyDiscount.Checked Then
                somethingSelectedToPay = True
                payBoroDiscount = True
            ElseIf ctyFace.Checked Then
                somethingSelectedToPay = True
                payBoroFace = True
            ElseIf ctyPenalty.Checked Then
                somethingSelectedToPay = True
                payBoroPenalty = True
            End If
        End If
        If Not taxMaster.PaidSchool.Equals("X") Then
            If schDiscount.Checked Then
                ' A partial school payment must be strictly less than the full amount shown, and
                ' only one partial is allowed per parcel. For example, with sDisAmt 500.00 a
                ' partial of 500 is rejected and a partial of 200 is accepted.
                If Val(partialAmt.Text) > 0 Then
                    If Not taxMaster.SchPaidPartial.Equals("") Then
                        MsgBox("A partial payment has already been made on this account. To pay the rest, just pay the amount and leave the 'partial' amount blank.")
                        Return False
                    ElseIf Val(partialAmt.Text) >= Val(sDisAmt.Text) Then
                        MsgBox("The partial payment amount must be less than the School Discount amount.")
                        Return False
                    End If
                End If

                somethingSelectedToPay = True
                paySchoolDiscount = True
            ElseIf schFace.Checked Then
                If Val(partialAmt.Text) > 0 Then
                    If Not taxMaster.SchPaidPartial.Equals("") Then
                        MsgBox("A partial payment has already been made on this account. To pay the rest, just pay the amount and leave the 'partial' amount blank.")
                        Return False
                    ElseIf Val(partialAmt.Text) >= Val(sFaceAmt.Text) Then
                        MsgBox("The partial payment amount must be less than the School Face amount.")
                        Return False
                    End If
                End If

                somethingSelectedToPay = True
                paySchoolFace = True
            ElseIf schPenalty.Checked Then
                If Val(partialAmt.Text) > 0 Then
                    If Not taxMaster.SchPaidPartial.Equals("") Then
                        MsgBox("A partial payment has already been made on this account. To pay the rest, just pay the amount and leave the 'partial' amount blank.")
                        Return False
                    ElseIf Val(partialAmt.Text) >= Val(sPenAmt.Text) Then
                        MsgBox("The partial payment amount must be less than the School Penalty amount.")
                        Return False
                    End If
                End If

                somethingSelectedToPay = True
                paySchoolPenalty = True
            End If
        End If
        ' For parcels whose first coupon is already paid, a school payment without an installment
        ' number is refused here, before any record is changed.
        If (paySchoolFace OrElse paySchoolDiscount OrElse paySchoolPenalty) AndAlso (mustBePaidAsInstallment AndAlso instNo = 0) Then
            MsgBox("School tax must be paid as an installment for this parcel")
            Return False
        End If

        If somethingSelectedToPay Then
            ' Created up front so the school branches can set BillNo on it, but it is inserted
            ' only after both record updates succeed.
            Dim taxDaily As New dbo.TaxDailyCash(TaxSystem.TaxMenu.conn)
            If payBoroFace Then
                ' Each county branch checks for a zero amount before touching the master, so a
                ' rejected county payment leaves the in-memory record unchanged.
                If Val(faceAmt.Text) = 0 Then
                    MsgBox("The payment amount must not be zero.")
                    Return False
                End If

                ' Each of the three county branches marks the county side fully paid and adds the
                ' amount shown to TotPaidBoro.
                taxMaster.PaidBoro = "X"
                taxMaster.TotPaidBoro += CType(Val(faceAmt.Text), Decimal)
                taxMaster.DatePaidBoro = paymentDate.Value
                taxMaster.DatePostedBoro = postDate.Value
                taxMaster.CountyCheckNo = checkNo.Text
                taxMaster.CountyBatchNo = batchNo.Text

            ElseIf payBoroDiscount Then
                If Val(disAmt.Text) = 0 Then
                    MsgBox("The payment amount must not be zero.")
                    Return False
                End If

                taxMaster.PaidBoro = "X"
                taxMaster.TotPaidBoro += CType(Val(disAmt.Text), Decimal)
                taxMaster.DatePaidBoro = paymentDate.Value
                taxMaster.DatePostedBoro = postDate.Value
                taxMaster.CountyCheckNo = checkNo.Text
                taxMaster.CountyBatchNo = batchNo.Text

            ElseIf payBoroPenalty Then
                If Val(penAmt.Text) = 0 Then
                    MsgBox("The payment amount must not be zero.")
                    Return False
                End If

                taxMaster.PaidBoro = "X"
                taxMaster.TotPaidBoro += CType(Val(penAmt.Text), Decimal)
                taxMaster.DatePaidBoro = paymentDate.Value
                taxMaster.DatePostedBoro = postDate.Value
                taxMaster.CountyCheckNo = checkNo.Text
                taxMaster.CountyBatchNo = batchNo.Text

            End If

            If paySchoolFace OrElse paySchoolDiscount OrElse paySchoolPenalty Then
                taxDaily.BillNo = billNo.Text.Trim
            End If
            If paySchoolFace Then
                ' A face payment marks school fully paid only when there is no installment or it
                ' is the last one, and no partial amount was entered. For example, with
                ' NInstallments 3, installment 2 leaves PaidSchool unchanged while installment 3
                ' sets it.
                If (instNo = 0 OrElse instNo = TaxSystem.TaxMenu.taxDates.NInstallments) AndAlso Val(partialAmt.Text) = 0 Then
                    taxMaster.PaidSchool = "X"
                    taxMaster.DatePaidSchool = paymentDate.Value
                    taxMaster.DatePostedSchool = postDate.Value
                End If

                ' A partial payment adds only the partial amount and records which option it was
                ' made under: "X" for face, "D" for discount, "P" for penalty. loadParcel and
                ' showTots later read this letter to offer only the matching school option and the
                ' remaining balance.
                If Val(partialAmt.Text) > 0 Then
                    taxMaster.TotPaidSchool += CType(Val(partialAmt.Text), Decimal)
                    taxMaster.SchPaidPartial = "X"

                ElseIf Val(sFaceAmt.Text) = 0 Then
                    MsgBox("The payment amount must not be zero.")
                    Return False
                Else
                    taxMaster.TotPaidSchool += CType(Val(sFaceAmt.Text), Decimal)

                End If

                taxMaster.SchoolCheckNo = checkNo.Text
                taxMaster.SchoolBatchNo = batchNo.Text

            ElseIf paySchoolDiscount Then
                ' The discount branch does not look at instNo, because showTots clears the
                ' installment box whenever school discount is the checked option.
                If Val(partialAmt.Text) = 0 Then
                    taxMaster.PaidSchool = "X"
                    taxMaster.DatePaidSchool = paymentDate.Value
                    taxMaster.DatePostedSchool = postDate.Value
                End If

                If Val(partialAmt.Text) > 0 Then
                    taxMaster.TotPaidSchool += CType(Val(partialAmt.Text), Decimal)
                    taxMaster.SchPaidPartial = "D"

                ElseIf Val(sDisAmt.Text) = 0 Then
                    MsgBox("The payment amount must not be zero.")
                    Return False
                Else
                    taxMaster.TotPaidSchool += CType(Val(sDisAmt.Text), Decimal)

                End If

                taxMaster.SchoolCheckNo = checkNo.Text
                taxMaster.SchoolBatchNo = batchNo.Text

            ElseIf paySchoolPenalty Then
                If (instNo = 0 OrElse instNo = TaxSystem.TaxMenu.taxDates.NInstallments) AndAlso Val(partialAmt.Text) = 0 Then
                    taxMaster.PaidSchool = "X"
                    taxMaster.DatePaidSchool = paymentDate.Value
                    taxMaster.DatePostedSchool = postDate.Value
                End If

                If Val(partialAmt.Text) > 0 Then
                    taxMaster.TotPaidSchool += CType(Val(partialAmt.Text), Decimal)
                    taxMaster.SchPaidPartial = "P"

                ElseIf Val(sPenAmt.Text) = 0 Then
                    MsgBox("The payment amount must not be zero.")
                    Return False
                Else
                    taxMaster.TotPaidSchool += CType(Val(sPenAmt.Text), Decimal)

                End If

                taxMaster.SchoolCheckNo = checkNo.Text
                taxMaster.SchoolBatchNo = batchNo.Text

            End If

            ' The master's coupon flag uses slot instNo-1. Face flags use PaidCdf(instNo-1), while
            ' penalty flags sit one slot lower in PaidCdp(instNo-2), matching what
            ' validInstallmentNo reads. For example, a penalty on installment 3 sets PaidCdp(1)
            ' and AmountPaid(2); installment 1 cannot reach this step because validInstallmentNo
            ' rejects penalty for it.
            If instNo > 0 Then
                taxMaster.PaidCoupon(instNo - 1) = "X"

                If paySchoolFace Then

                    If Val(sFaceAmt.Text) = 0 Then
                        MsgBox("The payment amount must not be zero.")
                        Return False
                    Else
                        taxCoupons.PaidCdf(instNo - 1) = "X"
                        taxCoupons.AmountPaid(instNo - 1) = CType(Val(sFaceAmt.Text), Decimal)
                    End If

                End If

                If paySchoolPenalty Then

                    If Val(sPenAmt.Text) = 0 Then
                        MsgBox("The payment amount must not be zero.")
                        Return False
                    Else
                        taxCoupons.PaidCdp(instNo - 2) = "X"
                        taxCoupons.AmountPaid(instNo - 1) = CType(Val(sPenAmt.Text), Decimal)
                    End If

                End If

                taxCoupons.DatePaid(instNo - 1) = paymentDate.Value
                taxCoupons.DatePosted(instNo - 1) = postDate.Value
                taxCoupons.BatchNo(instNo - 1) = batchNo.Text
                ' The coupon record is written before the master, and each write stops the method
                ' with a message if it fails.
                If Not taxCoupons.Update() Then
                    MsgBox("Error (tax coupons): " & taxCoupons.LastError)
                    Return False
                End If
            End If

            If Not taxMaster.Update() Then
                MsgBox("Error (tax master): " & taxMaster.LastError)
                Return False
            End If

            taxDaily.ParcelNo = taxMaster.ParcelNo
            ' County breakdown for the daily row: 8 rate slots, 3 fixed slots and a per-capita
            ' value. The face fields get the full face value, the discount fields get face minus
            ' discount, and the penalty fields get penalty minus face. For example, face 100 and
            ' discount 98 store CtyDiscount 2.
            For index As Integer = 0 To 7
                If payBoroFace OrElse payBoroDiscount OrElse payBoroPenalty Then
                    taxDaily.CtyFace(index) = TaxSystem.TaxMenu.faceRate(index)
                End If
                If payBoroDiscount Then
                    taxDaily.CtyDiscount(index) = TaxSystem.TaxMenu.faceRate(index) - TaxSystem.TaxMenu.discRate(index)
                End If
                If payBoroPenalty Then
                    taxDaily.CtyPenalty(index) = TaxSystem.TaxMenu.penaRate(index) - TaxSystem.TaxMenu.faceRate(index)
                End If
            Next
            For index As Integer = 0 To 2
                If payBoroFace OrElse payBoroDiscount OrElse payBoroPenalty Then
                    taxDaily.FixedFace(index) = TaxSystem.TaxMenu.faceFixed(index)
                End If
                If payBoroDiscount Then
                    taxDaily.FixedDiscount(index) = TaxSystem.TaxMenu.faceFixed(index) - TaxSystem.TaxMenu.discFixed(index)
                End If
                If payBoroPenalty Then
                    taxDaily.FixedPenalty(index) = TaxSystem.TaxMenu.penaFixed(index) - TaxSystem.TaxMenu.faceFixed(index)
                End If
            Next

            If payBoroFace OrElse payBoroDiscount OrElse payBoroPenalty Then
                If payBoroFace OrElse payBoroDiscount OrElse payBoroPenalty Then
                    taxDaily.TwpPerCapFace = TaxSystem.TaxMenu.facePerCapita
                End If
                If payBoroDiscount Then
                    taxDaily.TwpPerCapDiscount = TaxSystem.TaxMenu.facePerCapita - TaxSystem.TaxMenu.discPerCapita
                End If
                If payBoroPenalty Then
                    taxDaily.TwpPerCapPenalty = TaxSystem.TaxMenu.penaPerCapita - TaxSystem.TaxMenu.facePerCapita
                End If
            End If
            ' School breakdown over 6 slots. With an installment, the selected coupon's face and
            ' penalty amounts are copied, and per-capita is added only for installment 1 with no
            ' partial. Without an installment, see the branch below.
            For index As Integer = 0 To 5
                If instNo > 0 Then
                    Select Case instNo - 1
                        Case 0
                            If paySchoolFace OrElse paySchoolPenalty Then
                                taxDaily.SchFace(index) = taxCoupons.FaceAmount1_(index)
                            End If
                            If paySchoolPenalty Then
                                taxDaily.SchPenalty(index) = taxCoupons.PenaltyAmount1_(index)
                            End If
                            ' Only the first coupon carries the school per-capita amount, which
                            ' matches showTots adding SchPerCapFace only for installment 1.
                            If (paySchoolFace OrElse paySchoolDiscount OrElse paySchoolPenalty) AndAlso Val(partialAmt.Text) = 0 Then
                                If paySchoolFace OrElse paySchoolPenalty Then
                                    taxDaily.SchPerCapFace = TaxSystem.TaxMenu.sFacePerCapita
                                End If
                                If paySchoolPenalty Then
                                    taxDaily.SchPerCapPenalty = TaxSystem.TaxMenu.sPenaPerCapita - TaxSystem.TaxMenu.sFacePerCapita
                                End If
                            End If
                        Case 1
                            If paySchoolFace OrElse paySchoolPenalty Then
                                taxDaily.SchFace(index) = taxCoupons.FaceAmount2_(index)
                            End If
                            If paySchoolPenalty Then
                                taxDaily.SchPenalty(index) = taxCoupons.PenaltyAmount2_(index)
                            End If
                        Case 2
                            If paySchoolFace OrElse paySchoolPenalty Then
                                taxDaily.SchFace(index) = taxCoupons.FaceAmount3_(index)
                            End If
                            If paySchoolPenalty Then
                                taxDaily.SchPenalty(index) = taxCoupons.PenaltyAmount3_(index)
                            End If
                        Case 3
                            If paySchoolFace OrElse paySchoolPenalty Then
                                taxDaily.SchFace(index) = taxCoupons.FaceAmount4_(index)
                            End If
                            If paySchoolPenalty Then
                                taxDaily.SchPenalty(index) = taxCoupons.PenaltyAmount4_(index)
                            End If
                        Case 4
                            If paySchoolFace OrElse paySchoolPenalty Then
                                taxDaily.SchFace(index) = taxCoupons.FaceAmount5_(index)
                            End If
                            If paySchoolPenalty Then
                                taxDaily.SchPenalty(index) = taxCoupons.PenaltyAmount5_(index)
                            End If
                        Case 5
                            If paySchoolFace OrElse paySchoolPenalty Then
                                taxDaily.SchFace(index) = taxCoupons.FaceAmount6_(index)
                            End If
                            If paySchoolPenalty Then
                                taxDaily.SchPenalty(index) = taxCoupons.PenaltyAmount6_(index)
                            End If
                    End Select
                Else
                    ' A partial payment is recorded as a single amount in slot 0 under the chosen
                    ' option, not spread across the rate slots.
                    If Val(partialAmt.Text) > 0 Then
                        If paySchoolFace AndAlso index = 0 Then
                            taxDaily.SchFace(index) = Val(partialAmt.Text)
                        End If
                        If paySchoolDiscount AndAlso index = 0 Then
                            taxDaily.SchDiscount(index) = Val(partialAmt.Text)
                        End If
                        If paySchoolPenalty AndAlso index = 0 Then
                            taxDaily.SchPenalty(index) = Val(partialAmt.Text)
                        End If
                    ElseIf Not taxMaster.SchPaidPartial.Equals("") Then
                        ' Completing an earlier partial records the remaining balance shown in the
                        ' amount box, in slot 0, under the option the partial was made with. Any
                        ' letter other than "D" or "P" is treated as face.
                        Select Case taxMaster.SchPaidPartial
                            Case "D"
                                If paySchoolDiscount AndAlso index = 0 Then
                                    taxDaily.SchDiscount(index) = Val(sDisAmt.Text)
                                End If
                            Case "P"
                                If paySchoolPenalty AndAlso index = 0 Then
                                    taxDaily.SchPenalty(index) = Val(sPenAmt.Text)
                                End If
                            Case Else
                                If paySchoolFace AndAlso index = 0 Then
                                    taxDaily.SchFace(index) = Val(sFaceAmt.Text)
                                End If
                        End Select
                    Else
                        ' When no partial payment is involved, the full school breakdown is built
                        ' with the same face, discount and penalty differences used for the
                        ' county.
                        If paySchoolFace OrElse paySchoolDiscount OrElse paySchoolPenalty Then
                            taxDaily.SchFace(index) = TaxSystem.TaxMenu.sFaceRate(index)
                        End If
                        If paySchoolDiscount Then
                            taxDaily.SchDiscount(index) = TaxSystem.TaxMenu.sFaceRate(index) - TaxSystem.TaxMenu.sDiscRate(index)
                        End If
                        If paySchoolPenalty Then
                            taxDaily.SchPenalty(index) = TaxSystem.TaxMenu.sPenaRate(index) - TaxSystem.TaxMenu.sFaceRate(index)
                        End If
                    End If
                    If (paySchoolFace OrElse paySchoolDiscount OrElse paySchoolPenalty) AndAlso Val(partialAmt.Text) = 0 Then
                        If paySchoolFace OrElse paySchoolDiscount OrElse paySchoolPenalty Then
                            taxDaily.SchPerCapFace = TaxSystem.TaxMenu.sFacePerCapita
                        End If
                        If paySchoolDiscount Then
                            taxDaily.SchPerCapDiscount = TaxSystem.TaxMenu.sFacePerCapita - TaxSystem.TaxMenu.sDiscPerCapita
                        End If
                        If paySchoolPenalty Then
                            taxDaily.SchPerCapPenalty = TaxSystem.TaxMenu.sPenaPerCapita - TaxSystem.TaxMenu.sFacePerCapita
                        End If
                    End If
                End If
            Next

            ' The daily row's partial letter uses the same "D", "P" and "X" codes stored in the
            ' master's SchPaidPartial.
            If Val(partialAmt.Text) > 0 Then
                If paySchoolDiscount Then
                    taxDaily.SchPartial = "D"
                ElseIf paySchoolPenalty Then
                    taxDaily.SchPartial = "P"
                Else
                    taxDaily.SchPartial = "X"
                End If
            End If

            taxDaily.DatePaid = paymentDate.Value
            taxDaily.DatePosted = postDate.Value
            taxDaily.CheckNo = checkNo.Text
            taxDaily.BatchNo = batchNo.Text
            taxDaily.InstallmentNo = instNo
            ' InstallmentCode is set to "I" only when an installment number was given.
            If instNo > 0 Then
                taxDaily.InstallmentCode = "I"
            End If

            If Not taxDaily.Insert() Then
                MsgBox("Error (daily cash): " & taxDaily.LastError)
                Return False
            End If

            ' Focus is moved before clearForm runs, so the next parcel can be entered at once.
            If useBarcode Then
                barcode.Focus()
            Else
                p3.Focus()
            End If
            clearForm(False, additionalParcels)

            Return True

        Else
            MsgBox("No payments were checked-off.")
            Return False
        End If
    End Function

    ''' <summary>
    ''' When all is False the payment checkboxes and installment number are kept, so the same choice
    ''' carries over to the next parcel. When additionalParcels is True the check number, the
    ''' additional-parcel fields and the accumulated totals are also kept. totCBT and totSch are
    ''' never cleared here.
    ''' </summary>
    Private Sub clearForm(ByVal all As Boolean, ByVal additionalParcels As Boolean)
        p3.Text = ""
        p4.Text = ""
        p5.Text = ""
        barcode.Text = ""
        parcel.Text = ""
        owner.Text = ""
        address.Text = ""
        location.Text = ""
        paidCBT.Checked = False
        paidSch.Checked = False
        curAssess.Text = ""

        disAmt.Text = ""
        faceAmt.Text = ""
        penAmt.Text = ""
        sDisAmt.Text = ""
        sFaceAmt.Text = ""
        sPenAmt.Text = ""
        partialAmt.Text = ""
        If Not additionalParcels Then
            checkNo.Text = ""

            ap3.Text = ""
            ap4.Text = ""
            ap5.Text = ""
            abarcode.Text = ""
            accCBT.Text = ""
            accSch.Text = ""
            accTot.Text = ""
        End If

        ' Unchecking these boxes fires their CheckedChanged handlers, which recompute the totals
        ' through showTots.
        If all Then
            ctyDiscount.Checked = False
            ctyFace.Checked = False
            ctyPenalty.Checked = False
            schDiscount.Checked = False
            schFace.Checked = False
            schPenalty.Checked = False
            installmentNo.Text = ""
        End If

        If taxMaster IsNot Nothing Then
            taxMaster.Clear()
        End If
    End Sub

    Private Sub ok_Click(ByVal sender As System.Object,
     ByVal e As System.EventArgs) Handles ok.Click
        processPayment(False)
        ' The running totals are reset after every OK attempt, whether or not the payment was
        ' posted.
        runningBoroTotal = 0
        runningSchoolTotal = 0
    End Sub

    Private Sub EnterPaidTaxes_KeyUp(ByVal sender As Object,
    ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' PageDown behaves the same as the OK button; e.Handled keeps the key from reaching the
        ' focused control.
        If e.KeyCode = Keys.PageDown Then
            processPayment(False)
            runningBoroTotal = 0
            runningSchoolTotal = 0
            e.Handled = True
        End If
    End Sub

    Private Sub cancel_Click(ByVal sender As System.Object,
     ByVal e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub p5_LostFocus(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles p5.LostFocus
        ' The OK button is enabled only when the database is writable, before the typed parcel is
        ' loaded.
        ok.Enabled = Not TaxSystem.TaxMenu.readOnlyDatabase
        loadParcel(False)
    End Sub

    ''' <summary>
    ''' Posts the parcel currently shown as part of a chain, and on success loads the parcel typed
    ''' into the additional-parcel fields. totCBT and totSch are read before loadParcel recomputes
    ''' them, because clearForm leaves them holding the amounts just posted. For example, totals of
    ''' 0 plus totCBT 120.50 and totSch 300 give an accTot of 420.5.
    ''' </summary>
    Private Sub commonAddLostFocus()
        If processPayment(True) Then
            runningBoroTotal += CType(Val(totCBT.Text), Decimal)
            runningSchoolTotal += CType(Val(totSch.Text), Decimal)
            accTot.Text = CType(runningBoroTotal + runningSchoolTotal, String)

            p3.Text = ap3.Text
            p4.Text = ap4.Text
            p5.Text = ap5.Text
            ' The flag stays False only while barcode.Text is set, so barcode_TextChanged skips
            ' its own loadParcel call.
            allowBarcodeUpdate = False
            barcode.Text = abarcode.Text
            allowBarcodeUpdate = True
            ' True keeps the check number and accumulated fields, and sends focus to checkNo for
            ' the next payment.
            loadParcel(True)
        End If
    End Sub
    Private Sub ap5_LostFocus(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles ap5.LostFocus
        commonAddLostFocus()
    End Sub

    ''' <summary>
    ''' Builds the parcel key as "p3-p4-p5", for example "12345-67-8", and loads fresh master and
    ''' coupon records. When the parcel is invalid or already fully paid, it shows a message, clears
    ''' the master, returns focus to the entry field that was used and exits, so the previous
    ''' amounts stay on screen.
    ''' </summary>
    Private Sub loadParcel(ByVal additionalParcels As Boolean)
        Dim parcel As String
        parcel = p3.Text & "-" & p4.Text & "-" & p5.Text
        taxMaster = New dbo.TaxMaster(TaxSystem.TaxMenu.conn, parcel)

        If Not taxMaster.Valid Then
            taxMaster.Clear()
            MsgBox("Invalid parcel no.")
            If additionalParcels Then
                If useBarcode Then
                    abarcode.Focus()
                Else
                    ap3.Focus()
                End If
            Else
                If useBarcode Then
                    barcode.Focus()
                Else
                    p3.Focus()
                End If
            End If
            Exit Sub
        End If

        ' In dual-county setups the county boxes show the parcel's own county number instead of
        ' the default set in the Load handler.
        If TaxSystem.TaxMenu.isDualCounty() Then
            p1.Text = taxMaster.CountyNo.Substring(0, 2)
            p2.Text = taxMaster.CountyNo.Substring(2)
        End If

        couponsExist = False
        taxCoupons = New dbo.TaxCoupons(TaxSystem.TaxMenu.conn, parcel)
        ' Uses And, so both conditions are always evaluated.
        If taxMaster.PayInstallments.Equals("X") And taxCoupons.Valid Then
            couponsExist = True
        End If

        Me.parcel.Text = p1.Text & p2.Text & p3.Text & p4.Text & p5.Text
        ' The owner name comes from element 0 of the master's default indexed property.
        owner.Text = taxMaster(0)
        address.Text = taxMaster.Address(0)
        location.Text = taxMaster.PropDesc(0)
        curAssess.Text = taxMaster.AssessmentNo
        billNo.Text = taxMaster.BillNo

        ' Check to see if taxes have already been paid in full
        If taxMaster.PaidBoro.Equals("X") And taxMaster.PaidSchool.Equals("X") Then
            taxMaster.Clear()
            MsgBox("Taxes have already been paid for this parcel")
            If additionalParcels Then
                If useBarcode Then
                    abarcode.Focus()
                Else
                    ap3.Focus()
                End If
            Else
                If useBarcode Then
                    barcode.Focus()
                Else
                    p3.Focus()
                End If
            End If
            Exit Sub
        End If

        ' Fills discount, face and penalty with the county amount in slot 0 and the school amount
        ' in slot 1, which showTots formats for display.
        TaxSystem.TaxMenu.calcRates(taxMaster, discount, face, penalty, Nothing)

        paidCBT.Checked = taxMaster.PaidBoro.Equals("X")
        paidSch.Checked = taxMaster.PaidSchool.Equals("X")
        paidPartial.Checked = Not taxMaster.SchPaidPartial.Equals("")

        mustBePaidAsInstallment = taxMaster.PaidCoupon(0).Equals("X")

        ctyDiscount.Enabled = Not paidCBT.Checked
        ctyFace.Enabled = Not paidCBT.Checked
        ctyPenalty.Enabled = Not paidCBT.Checked
        ' After a partial school payment, only the option the partial was made under stays
        ' enabled, so the rest must be paid the same way.
        If paidPartial.Checked And Not paidSch.Checked Then
            Select Case taxMaster.SchPaidPartial
                Case "D"
                    schDiscount.Enabled = True
                    schFace.Enabled = False
                    schPenalty.Enabled = False
                Case "P"
                    schDiscount.Enabled = False
                    schFace.Enabled = False
                    schPenalty.Enabled = True
                Case Else
                    schDiscount.Enabled = False
                    schFace.Enabled = True
                    schPenalty.Enabled = False
            End Select
        Else
            schDiscount.Enabled = Not paidSch.Checked
            schFace.Enabled = Not paidSch.Checked
            schPenalty.Enabled = Not paidSch.Checked
        End If
        installmentNo.BackColor = If(mustBePaidAsInstallment, Color.LightBlue, Color.White)

        ' Any checkbox carried over from the previous parcel is cleared when its group is disabled
        ' for this parcel.
        If Not ctyDiscount.Enabled Then
            clearCountyChecks()
        End If
        If Not schDiscount.Enabled Then
            clearSchoolChecks()
        End If
        partialAmt.Text = ""

        ' Focus goes to the check number when a usable option is already checked (carried over by
        ' clearForm(False, ...)); otherwise it goes to the first enabled option.
        If additionalParcels Then
            checkNo.Focus()
        ElseIf ctyDiscount.Enabled AndAlso ctyDiscount.Checked Then
            checkNo.Focus()
        ElseIf ctyFace.Enabled AndAlso ctyFace.Checked Then
            checkNo.Focus()
        ElseIf ctyPenalty.Enabled AndAlso ctyPenalty.Checked Then
            checkNo.Focus()
        ElseIf schDiscount.Enabled AndAlso schDiscount.Checked Then
            checkNo.Focus()
        ElseIf schFace.Enabled AndAlso schFace.Checked Then
            checkNo.Focus()
        ElseIf schPenalty.Enabled AndAlso schPenalty.Checked Then
            checkNo.Focus()
        ElseIf ctyDiscount.Enabled Then
            ctyDiscount.Focus()
        ElseIf schDiscount.Enabled Then
            schDiscount.Focus()
        End If
        showTots()
    End Sub

    ''' <summary>
    ''' Recomputes every displayed amount and total from the rate arrays, the coupon record and the
    ''' current checkbox state. Every checkbox handler calls it, through checkChanged.
    ''' </summary>
    Private Sub showTots()
        Dim instNo As Integer = Val(installmentNo.Text)
        Dim index As Integer
        Dim sfaceTot, spenaTot As Decimal

        disAmt.Text = Format(discount(0), "#####0.00")
        faceAmt.Text = Format(face(0), "#####0.00")
        penAmt.Text = Format(penalty(0), "#####0.00")

        If instNo > 0 Then
            sfaceTot = 0
            sDisAmt.Text = ""

            ' Installment totals add slots 0 to 3 of the chosen coupon's face amounts; installment
            ' 1 also adds the per-capita face. The penalty total is that face total plus the
            ' coupon's penalty amounts. For example, faces of 10, 20, 30 and 40 with penalties of
            ' 1, 2, 3 and 4 give 100 and 110.
            Select Case instNo - 1
                Case 0
                    For index = 0 To 3
                        sfaceTot += taxCoupons.FaceAmount1_(index)
                    Next
                    sfaceTot += taxCoupons.SchPerCapFace
                    spenaTot = sfaceTot
                    For index = 0 To 3
                        spenaTot += taxCoupons.PenaltyAmount1_(index)
                    Next

                Case 1
                    For index = 0 To 3
                        sfaceTot += taxCoupons.FaceAmount2_(index)
                    Next
                    spenaTot = sfaceTot
                    For index = 0 To 3
                        spenaTot += taxCoupons.PenaltyAmount2_(index)
                    Next

                Case 2
                    For index = 0 To 3
                        sfaceTot += taxCoupons.FaceAmount3_(index)
                    Next
                    spenaTot = sfaceTot
                    For index = 0 To 3
                        spenaTot += taxCoupons.PenaltyAmount3_(index)
                    Next

                Case 3
                    For index = 0 To 3
                        sfaceTot += taxCoupons.FaceAmount4_(index)
                    Next
                    spenaTot = sfaceTot
                    For index = 0 To 3
                        spenaTot += taxCoupons.PenaltyAmount4_(index)
                    Next

                Case 4
                    For index = 0 To 3
                        sfaceTot += taxCoupons.FaceAmount5_(index)
                    Next
                    spenaTot = sfaceTot
                    For index = 0 To 3
                        spenaTot += taxCoupons.PenaltyAmount5_(index)
                    Next

                Case 5
                    For index = 0 To 3
                        sfaceTot += taxCoupons.FaceAmount6_(index)
                    Next
                    spenaTot = sfaceTot
                    For index = 0 To 3
                        spenaTot += taxCoupons.PenaltyAmount6_(index)
                    Next

            End Select

            sFaceAmt.Text = Math.Round(sfaceTot, 2)
            sPenAmt.Text = Math.Round(spenaTot, 2)

        Else
            ' After a partial payment, only the matching option is shown, as the rate minus
            ' TotPaidSchool. For example, discount(1) 500 with 200 already paid shows 300.00.
            ' Without a partial, all three amounts are shown.
            Select Case If(taxMaster Is Nothing, "", taxMaster.SchPaidPartial)
                Case "D"
                    sDisAmt.Text = Format(discount(1) - taxMaster.TotPaidSchool, "#####0.00")
                    sFaceAmt.Text = ""
                    sPenAmt.Text = ""
                Case "P"
                    sDisAmt.Text = ""
                    sFaceAmt.Text = ""
                    sPenAmt.Text = Format(penalty(1) - taxMaster.TotPaidSchool, "#####0.00")
                Case "X"
                    sDisAmt.Text = ""
                    sFaceAmt.Text = Format(face(1) - taxMaster.TotPaidSchool, "#####0.00")
                    sPenAmt.Text = ""
                Case Else
                    sDisAmt.Text = Format(discount(1), "#####0.00")
                    sFaceAmt.Text = Format(face(1), "#####0.00")
                    sPenAmt.Text = Format(penalty(1), "#####0.00")
            End Select
        End If

        ' The installment box is disabled by default and enabled only for a school face or penalty
        ' payment on a parcel with coupons and no earlier partial.
        instLabel.Enabled = False
        installmentNo.Enabled = False

        ' Each accumulated figure is the running total plus the amount currently selected; when
        ' nothing is selected, only the running total is shown.
        If ctyDiscount.Checked Then
            totCBT.Text = disAmt.Text
            accCBT.Text = Format(Convert.ToDouble(runningBoroTotal) + Val(disAmt.Text), "#####0.00")
        ElseIf ctyFace.Checked Then
            totCBT.Text = faceAmt.Text
            accCBT.Text = Format(Convert.ToDouble(runningBoroTotal) + Val(faceAmt.Text), "#####0.00")
        ElseIf ctyPenalty.Checked Then
            totCBT.Text = penAmt.Text
            accCBT.Text = Format(Convert.ToDouble(runningBoroTotal) + Val(penAmt.Text), "#####0.00")
        Else
            totCBT.Text = ""
            accCBT.Text = Format(runningBoroTotal, "#####0.00")
        End If
        If schDiscount.Checked Then
            totSch.Text = sDisAmt.Text
            accSch.Text = Format(Convert.ToDouble(runningSchoolTotal) + Val(sDisAmt.Text), "#####0.00")
        ElseIf schFace.Checked Then
            totSch.Text = sFaceAmt.Text
            accSch.Text = Format(Convert.ToDouble(runningSchoolTotal) + Val(sFaceAmt.Text), "#####0.00")
            instLabel.Enabled = couponsExist And Not paidPartial.Checked
            installmentNo.Enabled = couponsExist And Not paidPartial.Checked
        ElseIf schPenalty.Checked Then
            totSch.Text = sPenAmt.Text
            accSch.Text = Format(Convert.ToDouble(runningSchoolTotal) + Val(sPenAmt.Text), "#####0.00")
            instLabel.Enabled = couponsExist And Not paidPartial.Checked
            installmentNo.Enabled = couponsExist And Not paidPartial.Checked
        Else
            totSch.Text = ""
            accSch.Text = Format(runningSchoolTotal, "#####0.00")
        End If

        ' Both grand totals are sums of the formatted text values.
        totTot.Text = Format(Val(totCBT.Text) + Val(totSch.Text), "#####0.00")
        accTot.Text = Format(Val(accCBT.Text) + Val(accSch.Text), "#####0.00")

        ' Choosing any option other than school face or penalty erases an installment number that
        ' was typed earlier.
        If Not installmentNo.Enabled Then
            installmentNo.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' After recomputing, focus moves to the installment box when it has just become enabled.
    ''' installmentNo_Leave passes True so that focus does not bounce back to the box being left.
    ''' </summary>
    Private Sub checkChanged(Optional ByVal isInstallmentNo As Boolean = False)
        showTots()
        If installmentNo.Enabled And Not isInstallmentNo Then
            installmentNo.Focus()
        Else
            checkNo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Each assignment fires a CheckedChanged handler when the value changes. The flag stops those
    ''' handlers from clearing the school group in turn.
    ''' </summary>
    Private Sub clearCountyChecks()
        clearing = True
        ctyDiscount.Checked = False
        ctyFace.Checked = False
        ctyPenalty.Checked = False
        clearing = False
    End Sub
    Private Sub clearSchoolChecks()
        clearing = True
        schDiscount.Checked = False
        schFace.Checked = False
        schPenalty.Checked = False
        ' The installment number is cleared together with the school options, because it applies
        ' only to them.
        installmentNo.Text = ""
        clearing = False
    End Sub

    ''' <summary>
    ''' Checking one county option unchecks the other two, which re-enters their handlers with
    ''' Checked False. Any change to a county option then clears the school group, so a county and a
    ''' school payment are never selected together from the form.
    ''' </summary>
    Private Sub ctyDiscount_CheckedChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles ctyDiscount.CheckedChanged
        If ctyDiscount.Checked Then
            ctyFace.Checked = False
            ctyPenalty.Checked = False
        End If
        checkChanged()
        If Not clearing Then
            clearSchoolChecks()
        End If
    End Sub

    Private Sub ctyFace_CheckedChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles ctyFace.CheckedChanged
        If ctyFace.Checked Then
            ctyDiscount.Checked = False
            ctyPenalty.Checked = False
        End If
        checkChanged()
        If Not clearing Then
            clearSchoolChecks()
        End If
    End Sub

    Private Sub ctyPenalty_CheckedChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles ctyPenalty.CheckedChanged
        If ctyPenalty.Checked Then
            ctyFace.Checked = False
            ctyDiscount.Checked = False
        End If
        checkChanged()
        If Not clearing Then
            clearSchoolChecks()
        End If
    End Sub

    Private Sub schDiscount_CheckedChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles schDiscount.CheckedChanged
        If schDiscount.Checked Then
            schFace.Checked = False
            schPenalty.Checked = False
        Else
            ' Unchecking a school option drops any partial amount, because a partial belongs to
            ' the option it was entered under.
            partialAmt.Text = ""
        End If
        checkChanged()
        If Not clearing Then
            clearCountyChecks()
        End If
    End Sub

    Private Sub schFace_CheckedChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles schFace.CheckedChanged
        If schFace.Checked Then
            schDiscount.Checked = False
            schPenalty.Checked = False
        Else
            partialAmt.Text = ""
        End If
        checkChanged()
        If Not clearing Then
            clearCountyChecks()
        End If
    End Sub

    Private Sub schPenalty_CheckedChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles schPenalty.CheckedChanged
        If schPenalty.Checked Then
            schFace.Checked = False
            schDiscount.Checked = False
        Else
            partialAmt.Text = ""
        End If
        checkChanged()
        If Not clearing Then
            clearCountyChecks()
        End If
    End Sub

    ''' <summary>
    ''' Returns True for 0, meaning no installment. Otherwise it requires the number to be no more
    ''' than NInstallments, no penalty on installment 1, this installment not yet paid, and the
    ''' previous installment already paid. An installment counts as paid when either its face flag
    ''' PaidCdf(n-1) or its penalty flag PaidCdp(n-2) is "X". For example, installment 3 checks
    ''' PaidCdf(2) and PaidCdp(1), and its predecessor check reads PaidCdf(1) and PaidCdp(0).
    ''' </summary>
    Private Function validInstallmentNo() As Boolean
        Dim instNo As Integer

        instNo = Val(installmentNo.Text)
        If instNo = 0 Then
            Return True
        End If

        If instNo > TaxSystem.TaxMenu.taxDates.NInstallments Then
            MsgBox("Please enter an installment number between 1 and " &
             TaxSystem.TaxMenu.taxDates.NInstallments & ".")
            Return False
        End If

        If instNo = 1 And schPenalty.Checked Then
            MsgBox("Penalty amounts are not valid for installment #1.")
            Return False
        End If

        If taxCoupons.PaidCdf(instNo - 1).Equals("X") OrElse
         (instNo > 1 AndAlso taxCoupons.PaidCdp(instNo - 2).Equals("X")) Then
            MsgBox("Installment #" & instNo & " has already been paid")
            Return False
        End If
        If instNo > 1 Then
            If Not (taxCoupons.PaidCdf(instNo - 2).Equals("X") OrElse
             (instNo > 2 AndAlso taxCoupons.PaidCdp(instNo - 3).Equals("X"))) Then
                MsgBox("Installments must be made in order. Installment #" &
                 (instNo - 1) & " has not been paid yet.")
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub installmentNo_Leave(ByVal sender As Object,
     ByVal e As System.EventArgs) Handles installmentNo.Leave
        ' On an invalid number the message has already been shown, and the totals are not
        ' recomputed.
        If Not validInstallmentNo() Then
            Exit Sub
        End If

        checkChanged(True)
        checkNo.Focus()
    End Sub

    Private Sub clear_Click(ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles clear.Click
        clearForm(True, False)
        If useBarcode Then
            barcode.Focus()
        Else
            p3.Focus()
        End If
    End Sub

    Private Sub barcode_TextChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles barcode.TextChanged
        ' Fires only when the text is exactly 8 characters: characters 0 to 4 go to p3, 5 and 6 to
        ' p4, and 7 to p5. For example, "12345678" becomes the parcel "12345-67-8".
        If allowBarcodeUpdate AndAlso barcode.Text.Length = 8 Then
            p3.Text = barcode.Text.Substring(0, 5)
            p4.Text = barcode.Text.Substring(5, 2)
            p5.Text = barcode.Text.Substring(7, 1)
            ok.Enabled = Not TaxSystem.TaxMenu.readOnlyDatabase
            loadParcel(False)
        End If
    End Sub

    Private Sub abarcode_TextChanged(ByVal sender As Object,
    ByVal e As System.EventArgs) Handles abarcode.TextChanged
        ' Reaching 8 characters here posts the parcel currently shown and loads the new one at
        ' once, just as leaving ap5 does.
        If abarcode.Text.Length = 8 Then
            ap3.Text = abarcode.Text.Substring(0, 5)
            ap4.Text = abarcode.Text.Substring(5, 2)
            ap5.Text = abarcode.Text.Substring(7, 1)
            commonAddLostFocus()
        End If
    End Sub

End Class
