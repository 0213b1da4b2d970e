' Menu form for interim tax bills: each menu item opens its dialog modally with this form as owner
' and disposes it on return, while the cash-date picker writes the chosen date back to the shared
' tax date settings. The shared calcRates routine works out the face, discount and penalty totals
' for one interim record and leaves the per-line breakdown in the shared arrays below, so callers
' read those arrays right after calling it. Bills with a stored amount record are copied from that
' record; any other bill is calculated from the assessment difference, millage, homestead and
' effective dates.
Imports TaxSystem.dbo
Public Class InterimMenu
    ''' <summary>
    ''' Per-line results from the last calcRates call, indexed 0 to 7 for town and boro lines;
    ''' school bills fill only 0 to 3 and leave the rest at their reset values.
    ''' </summary>
    Public Shared intName(7) As String
    Public Shared intCounty(7) As Boolean
    Public Shared faceRate(7) As Decimal
    Public Shared discRate(7) As Decimal
    Public Shared penaRate(7) As Decimal
    ''' <summary>
    ''' Three flat-amount slots filled by calcRates: index 0 from the fire amounts, 1 from the
    ''' street amounts, 2 from the third fixed amount; each stays zero when its face is zero.
    ''' </summary>
    Public Shared fixedFace(2) As Decimal
    Public Shared fixedDisc(2) As Decimal
    Public Shared fixedPena(2) As Decimal
    ''' <summary>
    ''' Set only by the cash menu item just before closing, so code that showed this form can tell a
    ''' switch to the cash menu from a plain exit.
    ''' </summary>
    Friend gotoCashMenu As Boolean = False
    ''' <summary>
    ''' Stays True until Load finishes so cashDate_ValueChanged ignores changes made while the form
    ''' is first set up.
    ''' </summary>
    Private startingUp As Boolean = True

    Private Sub InterimMenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.GradientColor1 = TaxMenu.menuColor1
        Me.GradientColor2 = TaxMenu.menuColor2
        ' Resets the session cash date to today whenever the menu opens, before the picker handler
        ' is allowed to overwrite it.
        TaxMenu.taxDates.CashDate = DateAndTime.Now.Date
        Me.startingUp = False
    End Sub


    Private Sub menuExit_Click(sender As Object, e As EventArgs) Handles menuExit.Click
        Me.Close()
    End Sub

    Private Sub menuAddInterims_Click(sender As Object, e As EventArgs) Handles menuAddInterims.Click
        Dim interimDat As New InterimData("")
        interimDat.ShowDialog(Me)
        interimDat.Dispose()
    End Sub

    Private Sub menuPrintInterimReg_Click(sender As Object, e As EventArgs) Handles menuPrintInterimReg.Click
        ' The first argument picks the mode of the same print dialog: True here for the register,
        ' False in the bills item below.
        Dim PrintBill As New PrintInterimBills(True, Nothing)
        PrintBill.ShowDialog(Me)
        PrintBill.Dispose()
    End Sub

    Private Sub menuPrintBills_Click(sender As Object, e As EventArgs) Handles menuPrintBills.Click
        Dim PrintBill As New PrintInterimBills(False, Nothing)
        PrintBill.ShowDialog(Me)
        PrintBill.Dispose()
    End Sub

    Private Sub menuPrintLaser_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub menuPaidInterims_Click(sender As Object, e As EventArgs) Handles menuPaidInterims.Click
        Dim EPAY As New EnterPaidInterims
        EPAY.ShowDialog(Me)
        EPAY.Dispose()
    End Sub


    Private Sub menuCashReceiptsRegister_Click(sender As Object, e As EventArgs) Handles menuCashReceiptsRegister.Click
        Dim pir As New PrintInterimReceipts
        pir.ShowDialog(Me)
        pir.Dispose()
    End Sub

    Private Sub menuPrintUnpaid_Click(sender As Object, e As EventArgs) Handles menuPrintUnpaid.Click
        Dim Punpaid As New PrintUnpaidInterims
        Punpaid.ShowDialog(Me)
        Punpaid.Dispose()
    End Sub

    Private Sub menuPrintUnpLetters_Click(sender As Object, e As EventArgs) Handles menuPrintUnpLetters.Click
        Dim pUnpLetters As New PrintUnpaidInterimLetters
        pUnpLetters.ShowDialog(Me)
        pUnpLetters.Dispose()
    End Sub

    Private Sub cashMenu_Click(sender As Object, e As EventArgs) Handles cashMenu.Click
        ' Closes the form rather than opening a dialog; the flag is the only signal left to the
        ' caller.
        gotoCashMenu = True
        Me.Close()
    End Sub

    Private Sub menuMillage_Click(sender As Object, e As EventArgs) Handles menuMillage.Click
        Dim millDates As New DueDatesIntBoro
        millDates.ShowDialog(Me)
        millDates.Dispose()
    End Sub

    Private Sub menuSMillage_Click(sender As Object, e As EventArgs) Handles menuSMillage.Click
        Dim millSchoolDates As New DueDatesIntSchool
        millSchoolDates.ShowDialog(Me)
        millSchoolDates.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the three totals through ByRef and, as a side effect, overwrites all the shared
    ''' arrays, so two calls can't be interleaved. A record with a BillNo above zero and a stored
    ''' amount record is copied and rounded to two places; anything else falls through to the manual
    ''' calculation.
    ''' </summary>
    Public Shared Sub calcRates(taxInterim As TaxInterim, ByRef discount As Decimal, ByRef face As Decimal, ByRef penalty As Decimal)

        'calculates the bill amount, discount amount and penalty amount for any given TaxInterim record

        Dim RoundPrev As String = ""
        Dim millage As Decimal
        Dim intHead As TaxInterimHead = TaxMenu.getFirstInterimHead
        Dim previousHead As TaxInterimHead = TaxMenu.getPriorYearInterimHead
        Dim taxIntAmt As New TaxInterimAmount(TaxMenu.conn)
        Dim bAmt As Decimal
        Dim numPeriods, numPeriodsSch As Integer
        Dim baseAmt, extendAmt As Decimal
        Dim i, j, k As Integer
        Dim stateCounty As String

        ' Clears every slot first so lines not used by this bill type, such as school slots 4 to
        ' 7, never keep values from an earlier record.
        For i = 0 To 7
            intName(i) = ""
            intCounty(i) = False
            faceRate(i) = 0
            discRate(i) = 0
            penaRate(i) = 0
        Next

        For i = 0 To 2
            fixedFace(i) = 0
            fixedDisc(i) = 0
            fixedPena(i) = 0
        Next
        face = 0
        discount = 0
        penalty = 0
        ' GetRecord is only tried when BillNo is positive; if it finds nothing, control falls
        ' through to the manual calculation below.
        If (taxInterim.BillNo > 0) AndAlso taxIntAmt.GetRecord(taxInterim.BillNo) Then
            If taxInterim.Type.Equals("T") Then
                'Do Towns and Boros
                For j = 0 To 7
                    RoundPrev = intHead.Round(j)
                    intName(j) = intHead(j).Trim
                    stateCounty = intHead.County(j)
                    If (stateCounty = "Y") Then
                        intCounty(j) = True
                    ElseIf (stateCounty = "N") Then
                        intCounty(j) = False
                    Else
                        intCounty(j) = j = 0
                    End If
                    faceRate(j) = taxIntAmt(j)
                    face = face + faceRate(j)
                    discRate(j) = taxIntAmt.CtyDiscount(j)
                    discount = discount + discRate(j)
                    penaRate(j) = taxIntAmt.CtyPenalty(j)
                    penalty = penalty + penaRate(j)
                Next
                ' Each fixed charge is copied only when its face is nonzero, so a zero face leaves
                ' its discount and penalty at zero too.
                If taxIntAmt.FireFace <> 0 Then
                    fixedFace(0) = taxIntAmt.FireFace
                    face = face + fixedFace(0)
                    fixedDisc(0) = taxIntAmt.FireDiscount
                    discount = discount + fixedDisc(0)
                    fixedPena(0) = taxIntAmt.FirePenalty
                    penalty = penalty + fixedPena(0)
                End If
                If taxIntAmt.StreetFace <> 0 Then
                    fixedFace(1) = taxIntAmt.StreetFace
                    face = face + fixedFace(1)
                    fixedDisc(1) = taxIntAmt.StreetDiscount
                    discount = discount + fixedDisc(1)
                    fixedPena(1) = taxIntAmt.StreetPenalty
                    penalty = penalty + fixedPena(1)
                End If
                If taxIntAmt.FixedFace3 <> 0 Then
                    fixedFace(2) = taxIntAmt.FixedFace3
                    face = face + fixedFace(2)
                    fixedDisc(2) = taxIntAmt.FixedDiscount3
                    discount = discount + fixedDisc(2)
                    fixedPena(2) = taxIntAmt.FixedPenalty3
                    penalty = penalty + fixedPena(2)
                End If
            Else
                ' do Schools
                bAmt = taxInterim.AssessmentDiff
                ' Homestead is subtracted only when it is positive and no larger than the amount,
                ' or added when it is negative and not below it; otherwise the amount is left as
                ' is.
                If (taxInterim.Homestead > 0) AndAlso (taxInterim.Homestead <= bAmt) Then
                    bAmt -= taxInterim.Homestead
                ElseIf (taxInterim.Homestead < 0) AndAlso (taxInterim.Homestead >= bAmt) Then
                    bAmt += taxInterim.Homestead
                End If
                If (intHead.Factor(0) <> 0) AndAlso (intHead.Factor(1) <> 0) Then
                    If taxInterim.SingleRound.Equals("X") Then

                        bAmt = TaxMenu.roundIt(bAmt / (intHead.Factor(0) / 10000D) * (intHead.Factor(1) / 10000D), "R")
                    Else
                        bAmt = TaxMenu.roundIt(TaxMenu.roundIt(bAmt / (intHead.Factor(0) / 10000D), "R") * (intHead.Factor(1) / 10000D), "R")
                    End If
                End If
                For k = 0 To 3
                    RoundPrev = intHead.SRoundPrev(k)
                    intName(k) = intHead(k).Trim
                    intCounty(k) = intHead.County(k).Equals("Y")
                    faceRate(k) = taxIntAmt.SchFace(k)
                    face = face + faceRate(k)
                    discRate(k) = taxIntAmt.SchDiscount(k)
                    discount = discount + discRate(k)
                    penaRate(k) = taxIntAmt.SchPenalty(k)
                    penalty = penalty + penaRate(k)
                Next
            End If
            ' Only this stored-amount path rounds the totals to two places before returning.
            discount = Math.Round(discount, 2)
            face = Math.Round(face, 2)
            penalty = Math.Round(penalty, 2)
            Exit Sub
        End If


        'do manually adding interims

        baseAmt = taxInterim.AssessmentDiff
        extendAmt = baseAmt
        ' extendAmt is the assessment after homestead; for example base 5000 and homestead 1000
        ' give 4000. A negative base only takes the homestead when -Homestead is above it, and
        ' baseAmt itself stays unchanged for lines that don't use homestead.
        If taxInterim.Homestead <> 0 Then
            If (extendAmt >= 0) AndAlso (taxInterim.Homestead <= extendAmt) Then
                extendAmt = extendAmt - taxInterim.Homestead
            ElseIf (extendAmt < 0) AndAlso (-taxInterim.Homestead > extendAmt) Then
                extendAmt = extendAmt + taxInterim.Homestead
            End If
        End If
        If taxInterim.Type.Equals("T") Then

            'do towns and Boros manual calcs

            If taxInterim.PartialYear Then
                ' Months billed: a partial year counts both end months, so April to June gives 6 -
                ' 4 + 1 = 3; a full year runs to December, so an April start gives 12 - 4 + 1 = 9
                ' and the line bills 9/12 of its annual amount.
                numPeriods = taxInterim.EffectiveDateEnd.Date.Month - taxInterim.EffectiveDate.Date.Month + 1
            Else
                numPeriods = 12 - taxInterim.EffectiveDate.Date.Month + 1
            End If
            For j = 0 To 7

                ' CurPrev picks the millage and rounding source: "P" the previous columns of the
                ' current head, "X" the prior-year head, anything else the current columns.
                Select Case taxInterim.CurPrev
                    Case "P"
                        millage = intHead.CtyPrevMillage(j)
                        RoundPrev = intHead.RoundPrev(j)
                    Case "X"
                        millage = previousHead.CtyPrevMillage(j)
                        RoundPrev = previousHead.Round(j)
                    Case Else
                        millage = intHead.CtyMillage(j)
                        RoundPrev = intHead.Round(j)
                End Select
                intName(j) = intHead(j).Trim

                stateCounty = intHead.County(j)
                If (stateCounty = "Y") Then
                    intCounty(j) = True
                ElseIf (stateCounty = "N") Then
                    intCounty(j) = False
                Else
                    intCounty(j) = j = 0
                End If

                ' Lines whose HomesteadCalc is "H" or "X" use the homestead-reduced amount; all
                ' others use the full assessment difference.
                If (TaxMenu.taxDates.HomesteadCalc(j) = "H") OrElse (TaxMenu.taxDates.HomesteadCalc(j) = "X") Then
                    ' Millage is held scaled by 10000, so millage 250 on 4000 gives 4000 * 0.025 =
                    ' 100.
                    bAmt = extendAmt * (millage / 10000D)
                Else
                    bAmt = baseAmt * (millage / 10000D)
                End If

                ' With SingleRound "X" the amount is rounded only once, in the prorated step
                ' below; otherwise it is also rounded here before proration.
                If (Not taxInterim.SingleRound.Equals("X")) Then bAmt = TaxMenu.roundIt(bAmt, "")
                faceRate(j) = TaxMenu.roundIt(bAmt * numPeriods / 12, RoundPrev)
                face = face + faceRate(j)
                ' Discount is face less 2 percent of face, so face 100.00 gives 100.00 - 2.00 =
                ' 98.00.
                discRate(j) = faceRate(j) - TaxMenu.roundIt(faceRate(j) * 2 / 100, RoundPrev)
                discount = discount + discRate(j)
                ' Penalty is face plus 10 percent of face, so face 100.00 gives 110.00.
                penaRate(j) = faceRate(j) + TaxMenu.roundIt(faceRate(j) * 10 / 100, RoundPrev)
                penalty = penalty + penaRate(j)
            Next
            ' Manual fixed charges take their face from the interim record, with discount and
            ' penalty worked out by the same 2 and 10 percent rules; the penalty uses the rounding
            ' code left by the last line of the loop above.
            If taxInterim.FireFace <> 0 Then
                fixedFace(0) = taxInterim.FireFace
                face = face + fixedFace(0)
                fixedDisc(0) = fixedFace(0) - TaxMenu.roundIt(fixedFace(0) * 2 / 100, "")
                discount = discount + fixedDisc(0)
                fixedPena(0) = fixedFace(0) + TaxMenu.roundIt(fixedFace(0) * 10 / 100, RoundPrev)
                penalty = penalty + fixedPena(0)
            End If
            If taxInterim.StreetFace <> 0 Then
                fixedFace(1) = taxInterim.StreetFace
                face = face + fixedFace(1)
                fixedDisc(1) = fixedFace(1) - TaxMenu.roundIt(fixedFace(1) * 2 / 100, "")
                discount = discount + fixedDisc(1)
                fixedPena(1) = fixedFace(1) + TaxMenu.roundIt(fixedFace(1) * 10 / 100, RoundPrev)
                penalty = penalty + fixedPena(1)
            End If
            If taxInterim.FixedFace3 <> 0 Then
                fixedFace(2) = taxInterim.FixedFace3
                face = face + fixedFace(2)
                fixedDisc(2) = fixedFace(2) - TaxMenu.roundIt(fixedFace(2) * 2 / 100, "")
                discount = discount + fixedDisc(2)
                fixedPena(2) = fixedFace(2) + TaxMenu.roundIt(fixedFace(2) * 10 / 100, RoundPrev)
                penalty = penalty + fixedPena(2)
            End If
        Else

            'do Schools manual calcs
            If taxInterim.PartialYear Then
                ' School months are counted toward June. A full-year start in September gives 6 -
                ' 9 + 1 = -2, which the next line turns into 10; a March start gives 4.
                numPeriodsSch = taxInterim.EffectiveDateEnd.Month - taxInterim.EffectiveDate.Month + 1
            Else
                numPeriodsSch = 6 - taxInterim.EffectiveDate.Date.Month + 1
            End If
            ' Adds 12 when the count is zero or negative, so a period that runs past the year end
            ' still counts as a positive number of months.
            If numPeriodsSch <= 0 Then numPeriodsSch = numPeriodsSch + 12
            ' When both factors are nonzero the base is divided by the first factor and multiplied
            ' by the second, each scaled by 10000; with SingleRound "X" it is rounded once,
            ' otherwise after each step. If either factor is zero the base is left unscaled.
            Select Case taxInterim.CurPrev
                Case "P"
                    If (intHead.PrevFactor(0) <> 0) AndAlso (intHead.PrevFactor(1) <> 0) Then
                        If taxInterim.SingleRound.Equals("X") Then
                            baseAmt = TaxMenu.roundIt(baseAmt / (intHead.PrevFactor(0) / 10000D) * (intHead.PrevFactor(1) / 10000D), "R")
                        Else
                            baseAmt = TaxMenu.roundIt(TaxMenu.roundIt(baseAmt / (intHead.PrevFactor(0) / 10000D), "R") * (intHead.PrevFactor(1) / 10000D), "R")
                        End If
                    End If
                Case "X"
                    If (intHead.PriorFactor(0) <> 0) AndAlso (intHead.PriorFactor(1) <> 0) Then
                        If taxInterim.SingleRound.Equals("X") Then
                            baseAmt = TaxMenu.roundIt(baseAmt / (intHead.PriorFactor(0) / 10000D) * (intHead.PriorFactor(1) / 10000D), "R")
                        Else
                            baseAmt = TaxMenu.roundIt(TaxMenu.roundIt(baseAmt / (intHead.PriorFactor(0) / 10000D), "R") * (intHead.PriorFactor(1) / 10000D), "R")
                        End If
                    End If
                Case Else
                    If (intHead.Factor(0) <> 0) AndAlso (intHead.Factor(1) <> 0) Then
                        If taxInterim.SingleRound.Equals("X") Then
                            baseAmt = TaxMenu.roundIt(baseAmt / (intHead.Factor(0) / 10000D) * (intHead.Factor(1) / 10000D), "R")
                        Else
                            baseAmt = TaxMenu.roundIt(TaxMenu.roundIt(baseAmt / (intHead.Factor(0) / 10000D), "R") * (intHead.Factor(1) / 10000D), "R")
                        End If
                    End If
            End Select
            ' Only four school lines exist, so slots 4 to 7 keep the zeros and empty names set at
            ' the start.
            For k = 0 To 3
                Select Case taxInterim.CurPrev
                    Case "P"
                        millage = intHead.SchPrevMillage(k)
                        RoundPrev = intHead.SRound(k)
                    Case "X"
                        millage = previousHead.SchPrevMillage(k)
                        RoundPrev = previousHead.SRound(k)
                    Case Else
                        millage = intHead.SchMillage(k)
                        RoundPrev = intHead.SRoundPrev(k)
                End Select

                intName(k) = intHead(k).Trim
                intCounty(k) = intHead.County(k).Equals("Y")
                If (TaxMenu.taxDates.HomesteadCalc(k) = "H") OrElse (TaxMenu.taxDates.HomesteadCalc(k) = "X") Then
                    bAmt = extendAmt * (millage / 10000D)
                Else
                    bAmt = baseAmt * (millage / 10000D)
                End If

                If (Not taxInterim.SingleRound.Equals("X")) Then bAmt = TaxMenu.roundIt(bAmt, "")
                ' School proration still divides by 12, so ten months bill 10/12 of the line
                ' amount.
                faceRate(k) = TaxMenu.roundIt(bAmt * numPeriodsSch / 12, RoundPrev)
                face = face + faceRate(k)
                discRate(k) = faceRate(k) - TaxMenu.roundIt(faceRate(k) * 2 / 100, RoundPrev)
                discount = discount + discRate(k)
                penaRate(k) = faceRate(k) + TaxMenu.roundIt(faceRate(k) * 10 / 100, RoundPrev)
                penalty = penalty + penaRate(k)
            Next

        End If

    End Sub



    ''' <summary>
    ''' Writes the picked date to the primary date settings, to the second county's settings when
    ''' dual county is on, and saves the primary settings only when the database is writable.
    ''' </summary>
    Private Sub cashDate_ValueChanged(sender As Object, e As EventArgs) Handles cashDate.ValueChanged
        If (Not Me.startingUp) Then
            TaxMenu.taxDates.CashDate = Me.cashDate.Value
            If TaxMenu.isDualCounty Then TaxMenu.taxDates2.CashDate = Me.cashDate.Value
            If Not TaxMenu.readOnlyDatabase Then TaxMenu.taxDates.Update()
        End If
    End Sub

End Class
