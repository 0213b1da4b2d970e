' A Windows form that shows, steps through, adds and saves interim tax bills. Load picks the mode
' from the adding flag and calls showBill. showBill has getData copy the bill record into the
' controls, then runs recalculateAmounts, which writes the rate inputs into the shared taxInterim
' object and shows the discount, face and penalty totals from InterimMenu.calcRates. The
' startingUp flag makes the change handlers skip recalculation while controls are being filled.
' ok_Click copies every control back into taxInterim and inserts or updates it. When adding, it
' first takes a bill number from the interim header and afterwards may copy the new assessment
' onto the parcel's master record.
Imports System.Data.OleDb
Imports Valvolio

Public Class InterimDataEdit
    ''' <summary>
    ''' Parcel filter for previous/next navigation; an empty string lets navigation move through
    ''' every bill.
    ''' </summary>
    Private parcelNo As String
    ''' <summary>
    ''' Parcel number in "p3-p4-p5" form. getData sets it only for a stored parcel of at least 10
    ''' characters, and p5_Leave sets it when the parcel is typed. It is the key for the notes
    ''' lookup and the master assessment update.
    ''' </summary>
    Private parcelEditNo As String
    ''' <summary>
    ''' Bill shown, kept as text because it is pasted straight into the navigation SQL and read with
    ''' Val when loading.
    ''' </summary>
    Private billNo As String

    ''' <summary>
    ''' Set by a field initializer, so it is filled before the constructor body reads the three Fix
    ''' labels from it.
    ''' </summary>
    Private td As dbo.TaxDates = TaxMenu.getTaxDates

    ''' <summary>
    ''' Replaced on every showBill. recalculateAmounts writes into it even when nothing is saved,
    ''' and the amounts dialog is handed this same object.
    ''' </summary>
    Private taxInterim As dbo.TaxInterim

    ''' <summary>
    ''' Stays True until Load has finished its first showBill, and is set again while navigation
    ''' reloads the controls. Handlers that test it then return at once, so filling a text box does
    ''' not start a recalculation.
    ''' </summary>
    Private startingUp As Boolean = True

    ''' <summary>
    ''' Load reads this and the constructor never sets it, so a caller must set it after New and
    ''' before the form is shown.
    ''' </summary>
    Public adding As Boolean = False

    Public Sub New(ByVal parcelNo As String, ByVal billNo As String)
        InitializeComponent()
        Me.parcelNo = parcelNo
        Me.billNo = billNo
        Me.Fixed1.Text = td.Fix(0)
        Me.Fixed2.Text = td.Fix(1)
        Me.Fixed3.Text = td.Fix(2)
    End Sub

    Private Sub InterimDataEdit_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.GradientColor1 = TaxMenu.formColor1
        Me.GradientColor2 = TaxMenu.formColor2

        ' In add mode navigation is turned off; for a stored bill, Clear and the tax-type choice
        ' are turned off, so an existing bill's type cannot change.
        If adding Then
            showNextBillNo()
            prevInterim.Enabled = False
            nextInterim.Enabled = False
        Else
            clear.Enabled = False
            typeGroup.Enabled = False
        End If
        ok.Enabled = Not TaxMenu.readOnlyDatabase

        Call showBill()
        startingUp = False
    End Sub

    ''' <summary>
    ''' Only shows the number in the title; ok_Click reads the header again and takes the number at
    ''' save time.
    ''' </summary>
    Private Sub showNextBillNo()
        Dim head As TaxSystem.dbo.TaxInterimHead = TaxMenu.getFirstInterimHead()

        If Not head.Valid Then
            MsgBox("Internal error: Invalid interim header record.")
            Return
        End If

        Me.Text = "Interim Data: NEW BILL #" & head.NextBillNo
    End Sub

    ''' <summary>
    ''' Order matters: the controls must be filled before recalculateAmounts reads them, and
    ''' showButtonStatus needs the parcelEditNo that getData sets.
    ''' </summary>
    Private Sub showBill()
        If Not adding Then Me.Text = "Interim Data: " & billNo
        Call getData()
        Call recalculateAmounts()
        showButtonStatus()
    End Sub

    Private Sub getData()
        If adding Then
            taxInterim = New dbo.TaxInterim(TaxMenu.conn)
        Else
            ' Val turns a non-numeric bill string into 0; when no record loads, the form reports
            ' it and closes.
            taxInterim = New dbo.TaxInterim(TaxMenu.conn, CInt(Val(billNo)))
            If Not taxInterim.Valid Then
                MsgBox("There was an internal error: Bill #" & billNo & " was not found.")
                Me.Close()
                Return
            End If
        End If
        ' Every type code other than "S" shows as the cbt choice, which recalculateAmounts later
        ' saves as "T".
        If taxInterim.Type.Equals("S") Then
            school.Checked = True
        Else
            cbt.Checked = True
        End If
        name1.Text = taxInterim.OwnerName
        name2.Text = taxInterim(0)
        name3.Text = taxInterim(1)
        addr1.Text = taxInterim(2)
        addr2.Text = taxInterim(3)
        addr3.Text = taxInterim(4)
        pdesc1.Text = taxInterim.PropDesc(0)
        pdesc2.Text = taxInterim.PropDesc(1)
        pdesc3.Text = taxInterim.PropDesc(2)
        pdesc4.Text = taxInterim.PropDesc(3)
        ' Codes map to list positions: "X" to 2, "P" to 1, and anything else, including "C", to 0.
        ' ok_Click and recalculateAmounts map back the same way, writing "C" for position 0.
        Select Case taxInterim.CurPrev
            Case "X"
                curPrev.SelectedIndex = 2
            Case "P"
                curPrev.SelectedIndex = 1
            Case Else
                curPrev.SelectedIndex = 0
        End Select
        effDate.Value = taxInterim.EffectiveDate
        partialInterim.Checked = taxInterim.PartialYear
        effDateEnd.Value = taxInterim.EffectiveDateEnd
        checkPartial()

        billDate.Value = taxInterim.BillDate
        discDate.Value = taxInterim.DiscountDate
        faceDate.Value = taxInterim.FaceDate
        ' A stored year of 0 means none was saved, so the sort year falls back to the bill date's
        ' year minus 2000.
        If taxInterim.Year = 0 Then
            sortYear.Text = taxInterim.BillDate.Year - 2000
        Else
            sortYear.Text = taxInterim.Year
        End If

        assessOld.Text = Format(taxInterim.OldAssessment, "#########0")
        assessNew.Text = Format(taxInterim.NewAssessment, "#########0")
        assessChange.Text = Format(taxInterim.AssessmentDiff, "#########0")
        homesteadAmt.Text = Format(taxInterim.Homestead, "######0.00")
        ' Expects "nnnnn-nn-n" and skips the dashes at positions 5 and 8: "12345-67-8" gives p3
        ' "12345", p4 "67", p5 "8". A shorter number leaves the three boxes and parcelEditNo as
        ' they were.
        If taxInterim.ParcelNo.Length >= 10 Then
            p3.Text = taxInterim.ParcelNo.Substring(0, 5)
            p4.Text = taxInterim.ParcelNo.Substring(6, 2)
            p5.Text = taxInterim.ParcelNo.Substring(9, 1)

            Me.parcelEditNo = p3.Text & "-" & p4.Text & "-" & p5.Text
        End If

        liened.Checked = taxInterim.LienCode.Equals("L")

        fire.Text = Format(taxInterim.FireFace, "#####0.00")
        street.Text = Format(taxInterim.StreetFace, "#####0.00")
        Fixed3amount.Text = Format(taxInterim.FixedFace3, "#####0.00")
        schoolNo.Text = taxInterim.SchoolNum
        ' A new bill's paid date starts at TaxMenu.minDate, not at the value in the fresh record.
        If adding Then
            datePaid.Value = TaxMenu.minDate
        Else
            datePaid.Value = taxInterim.DatePaid
        End If
        amountPaid.Text = Format(taxInterim.TotalPaid, "#####0.00")
        checkNo.Text = taxInterim.CheckNo
        fiscalYear.Text = taxInterim.LienYear

        ' New bills default to the new rounding; stored bills use it only when SingleRound holds
        ' "X".
        If adding Then
            newRounding.Checked = True
        Else
            newRounding.Checked = taxInterim.SingleRound.Equals("X")
        End If
    End Sub

    Private Sub CommonUpdate()

    End Sub

    Private Sub ok_Click(sender As System.Object, e As System.EventArgs) Handles ok.Click
        ' At least one of the first two name lines must have text other than spaces.
        If name1.Text.Trim.Equals("") And name2.Text.Trim.Equals("") Then
            MsgBox("Please enter a valid Name & Address")
            Return
        End If

        ' The header's counter is raised and saved before the bill is inserted, so the number is
        ' used up even when the insert then fails.
        If adding Then
            Dim head As TaxSystem.dbo.TaxInterimHead = TaxMenu.getFirstInterimHead()

            If Not head.Valid Then
                MsgBox("Internal error: Invalid interim header record.")
                Return
            End If

            taxInterim.BillNo = head.NextBillNo
            head.NextBillNo += 1
            If Not head.Update Then
                MsgBox("Update header error: " & head.LastError)
                Return
            End If
        End If

        ' Also sets Type, which the copying below never writes, and it brings the shown amounts up
        ' to date before the save.
        recalculateAmounts()

        taxInterim.OwnerName = name1.Text
        taxInterim(0) = name2.Text
        taxInterim(1) = name3.Text
        taxInterim(2) = addr1.Text
        taxInterim(3) = addr2.Text
        taxInterim(4) = addr3.Text
        taxInterim.PropDesc(0) = pdesc1.Text
        taxInterim.PropDesc(1) = pdesc2.Text
        taxInterim.PropDesc(2) = pdesc3.Text
        taxInterim.PropDesc(3) = pdesc4.Text

        Select Case curPrev.SelectedIndex
            Case 1
                taxInterim.CurPrev = "P"
            Case 2
                taxInterim.CurPrev = "X"
            Case Else
                taxInterim.CurPrev = "C"
        End Select
        taxInterim.EffectiveDate = effDate.Value.Date
        ' A blank or non-numeric sort year is worked out from the effective date's year minus
        ' 2000.
        If sortYear.Text.Trim.Equals("") OrElse Not IsNumeric(sortYear.Text) Then
            taxInterim.Year = taxInterim.EffectiveDate.Year - 2000
        Else
            taxInterim.Year = CInt(sortYear.Text)
        End If
        taxInterim.PartialYear = partialInterim.Checked
        taxInterim.EffectiveDateEnd = effDateEnd.Value
        taxInterim.BillDate = billDate.Value.Date
        taxInterim.DiscountDate = discDate.Value.Date
        taxInterim.FaceDate = faceDate.Value.Date
        taxInterim.OldAssessment = Val(assessOld.Text)
        taxInterim.NewAssessment = Val(assessNew.Text)
        taxInterim.AssessmentDiff = Val(assessChange.Text)
        taxInterim.Homestead = Val(homesteadAmt.Text)
        ' Empty parcel boxes save as "--".
        taxInterim.ParcelNo = p3.Text & "-" & p4.Text & "-" & p5.Text
        taxInterim.LienCode = IIf(liened.Checked, "L", "").ToString
        taxInterim.FireFace = Val(fire.Text)
        taxInterim.StreetFace = Val(street.Text)
        taxInterim.FixedFace3 = Val(Fixed3amount.Text)
        taxInterim.SchoolNum = schoolNo.Text
        taxInterim.SingleRound = IIf(newRounding.Checked, "X", "").ToString
        taxInterim.DatePaid = datePaid.Value
        taxInterim.TotalPaid = Val(amountPaid.Text)
        taxInterim.CheckNo = checkNo.Text
        taxInterim.LienYear = fiscalYear.Text

        If adding Then
            If Not taxInterim.Insert Then
                MsgBox("Insert error: " & taxInterim.LastError)
            Else
                MsgBox("Bill #" & taxInterim.BillNo & " was entered successfully.")
            End If
        Else
            If Not taxInterim.Update Then
                MsgBox("Update error: " & taxInterim.LastError)
            Else
                MsgBox("Bill #" & taxInterim.BillNo & " was updated successfully.")
            End If
        End If

        ' The form stays in add mode, so pressing OK again takes another number and inserts
        ' another bill from the same fields.
        If adding Then showNextBillNo()

        ' Only for new bills, and only when a master record exists for the parcel. A different new
        ' assessment is logged through DoChangeLog and then written to the master's
        ' CurrentAssessment.
        If adding Then
            Dim tx As dbo.TaxMaster = New dbo.TaxMaster(TaxMenu.conn, parcelEditNo)
            If tx.Valid Then
                If tx.CurrentAssessment <> CDec(Val(assessNew.Text)) Then
                    TaxMenu.DoChangeLog(parcelEditNo, tx.CurrentAssessment, assessNew.Text, "TaxMaster", "CurrentAssessment")
                    tx.CurrentAssessment = Val(assessNew.Text)
                    tx.Update()
                End If
            End If
        End If


        curPrev.Focus()
    End Sub

    Private Sub cancel_Click(sender As System.Object, e As System.EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub curPrev_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles curPrev.SelectedIndexChanged
        If startingUp Then Return
        recalculateAmounts()
    End Sub

    ''' <summary>
    ''' Change is new minus old: old 50000 and new 62000 give 12000. Setting assessChange fires its
    ''' TextChanged handler, which recalculates as well.
    ''' </summary>
    Private Sub reCalcAsses()
        If startingUp Then Return
        assessChange.Text = Format(Val(assessNew.Text) - Val(assessOld.Text), "#########0")
        recalculateAmounts()
    End Sub

    Private Sub assessOld_Leave(sender As System.Object, e As System.EventArgs) Handles assessOld.Leave
        If startingUp Then Return
        reCalcAsses()
    End Sub

    Private Sub assessNew_Leave(sender As System.Object, e As System.EventArgs) Handles assessNew.Leave
        If startingUp Then Return
        reCalcAsses()
        assessChange.Text = Val(assessNew.Text) - Val(assessOld.Text)
    End Sub

    ''' <summary>
    ''' Homestead does not enter the change figure; reCalcAsses is used here just to recalculate the
    ''' amounts.
    ''' </summary>
    Private Sub homesteadAmt_Leave(sender As System.Object, e As System.EventArgs) Handles homesteadAmt.Leave
        If startingUp Then Return
        reCalcAsses()
    End Sub

    ''' <summary>
    ''' Runs each time the last parcel box is left, even while startingUp is set. It overwrites the
    ''' name, address and description boxes from the master record without checking that the parcel
    ''' was found.
    ''' </summary>
    Private Sub p5_Leave(sender As System.Object, e As System.EventArgs) Handles p5.Leave
        Dim tx As dbo.TaxMaster = New dbo.TaxMaster(TaxMenu.conn, p3.Text & "-" & p4.Text & "-" & p5.Text)
        Me.parcelEditNo = p3.Text & "-" & p4.Text & "-" & p5.Text

        name1.Text = tx(0)
        name2.Text = tx(1)
        name3.Text = tx(2)
        addr1.Text = tx.Address(0)
        addr2.Text = tx.Address(1)
        addr3.Text = tx.Address(2)
        pdesc1.Text = tx.PropDesc(0)
        pdesc2.Text = tx.PropDesc(1)
        pdesc3.Text = tx.PropDesc(2)
        pdesc4.Text = tx.PropDesc(3)
    End Sub

    ''' <summary>
    ''' calcRates reads the bill's fields, so every input it depends on is copied from the controls
    ''' first. The three totals start at zero and are shown after the call.
    ''' </summary>
    Private Sub recalculateAmounts()
        Dim disc As Decimal
        disc = 0
        Dim face As Decimal
        face = 0
        Dim pen As Decimal
        pen = 0

        Select Case curPrev.SelectedIndex
            Case 1
                taxInterim.CurPrev = "P"
            Case 2
                taxInterim.CurPrev = "X"
            Case Else
                taxInterim.CurPrev = "C"
        End Select

        ' cbt saves as "T" and school as "S", matching the "S" test in getData.
        taxInterim.Type = IIf(cbt.Checked, "T", "S").ToString

        taxInterim.OldAssessment = Val(assessOld.Text)
        taxInterim.NewAssessment = Val(assessNew.Text)
        taxInterim.AssessmentDiff = Val(assessChange.Text)
        taxInterim.Homestead = Val(homesteadAmt.Text)

        taxInterim.EffectiveDate = effDate.Value.Date

        taxInterim.PartialYear = partialInterim.Checked
        taxInterim.EffectiveDateEnd = effDateEnd.Value

        taxInterim.SingleRound = IIf(newRounding.Checked, "X", "").ToString

        InterimMenu.calcRates(taxInterim, disc, face, pen)

        discAmt.Text = disc
        faceAmt.Text = face
        penAmt.Text = pen
    End Sub

    Private Sub assessChange_TextChanged(sender As System.Object, e As System.EventArgs) Handles assessChange.TextChanged
        If startingUp Then Return
        Call recalculateAmounts()
    End Sub

    Private Sub cbt_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbt.CheckedChanged
        If startingUp Then Return
        Call recalculateAmounts()
    End Sub

    ''' <summary>
    ''' Empties the fields for another new bill. Dates, type, school number, the third fixed amount
    ''' and the current/previous choice keep their values, and rounding goes back to new.
    ''' </summary>
    Private Sub clear_Click(sender As System.Object, e As System.EventArgs) Handles clear.Click
        p3.Text = ""
        p4.Text = ""
        p5.Text = ""

        name1.Text = ""
        name2.Text = ""
        name3.Text = ""
        addr1.Text = ""
        addr2.Text = ""
        addr3.Text = ""

        pdesc1.Text = ""
        pdesc2.Text = ""
        pdesc3.Text = ""
        pdesc4.Text = ""

        liened.Checked = False

        assessNew.Text = ""
        assessOld.Text = ""
        assessChange.Text = ""
        homesteadAmt.Text = ""
        fire.Text = ""
        street.Text = ""
        faceAmt.Text = ""
        discAmt.Text = ""
        penAmt.Text = ""
        amountPaid.Text = ""
        checkNo.Text = ""
        fiscalYear.Text = ""
        newRounding.Checked = True
        curPrev.Focus()
    End Sub

    Private Sub doPreviousInterim()
        startingUp = True
        ' Finds the highest bill number below the current one, limited to the parcel when parcelNo
        ' is set, with single quotes doubled. When no row comes back the result is Nothing and the
        ' bill stays as it is.
        Dim sel As String = "select top 1 BillNo from TaxInterim where BillNo < " & billNo & IIf(parcelNo <> "", " and ParcelNo='" & Replace(parcelNo, "'", "''") & "'", "").ToString & " order by BillNo desc;"
        Dim n As String = TaxMenu.SqlSelectScalar(sel, Nothing)
        If n IsNot Nothing Then
            billNo = n
            showBill()
        Else
            MsgBox("No more interims.")
        End If
        startingUp = False
    End Sub

    Private Sub doNextInterim()
        startingUp = True
        ' Same query as doPreviousInterim, but it takes the lowest bill number above the current
        ' one.
        Dim sel As String = "select top 1 BillNo from TaxInterim where BillNo > " & billNo & IIf(parcelNo <> "", " and ParcelNo='" & Replace(parcelNo, "'", "''") & "'", "").ToString & " order by BillNo;"
        Dim n As String = TaxMenu.SqlSelectScalar(sel, Nothing)
        If n IsNot Nothing Then
            billNo = n
            showBill()
        Else
            MsgBox("No more interims.")
        End If
        startingUp = False
    End Sub

    Private Sub prevInterim_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles prevInterim.LinkClicked
        doPreviousInterim()
    End Sub

    Private Sub nextInterim_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles nextInterim.LinkClicked
        doNextInterim()
    End Sub

    Private Sub notes_Click(sender As System.Object, e As System.EventArgs) Handles notes.Click
        Dim dan As ParcelDataAllNotes = New ParcelDataAllNotes
        ' Notes are opened with type "I" for the parcel. The button colour is checked again
        ' afterwards, since notes may have been added or removed.
        dan.noteType = "I"
        dan.parcelNo = Me.parcelEditNo
        dan.ShowDialog(Me)
        dan.Dispose()
        Me.showButtonStatus()
    End Sub

    ''' <summary>
    ''' The Notes button turns red when any TaxMasterNotes row exists for the parcel. A Nothing
    ''' parcel is searched as "", and any query error leaves the normal colour.
    ''' </summary>
    Private Sub showButtonStatus()
        Me.notes.ForeColor = Me.ok.ForeColor
        Try
            Dim da As OleDbDataAdapter = New OleDbDataAdapter("select top 1 Id from TaxMasterNotes where ParcelNo = ?;", TaxMenu.conn)
            da.SelectCommand.Parameters.AddWithValue("?", If(Me.parcelEditNo, ""))
            Dim tmp As DataTable = New DataTable
            da.Fill(tmp)
            If tmp.Rows.Count > 0 Then
                Me.notes.ForeColor = Color.Red
            End If
            tmp.Dispose()
            da.Dispose()
        Catch
        End Try
    End Sub

    Private Sub btEditValues_Click(sender As System.Object, e As System.EventArgs) Handles btEditValues.Click
        Dim ea As InterimDataEditAmounts = New InterimDataEditAmounts(Me.taxInterim)
        ea.ShowDialog(Me)
        ea.Dispose()
        ' The amounts dialog saves the bill's stored amounts, which calcRates reads; only the amounts
        ' are refreshed, so what is typed on this form stays.
        recalculateAmounts()
    End Sub

    ''' <summary>
    ''' The end date can be edited only for a partial-year bill.
    ''' </summary>
    Private Sub checkPartial()
        effDateEnd.Enabled = partialInterim.Checked
    End Sub

    Private Sub partialInterim_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles partialInterim.CheckedChanged
        checkPartial()
    End Sub

    Private Sub printBill_Click(sender As System.Object, e As System.EventArgs) Handles printBill.Click
        ' Prints by the bill number the form holds. In add mode that is still the number given to
        ' the constructor, not the newly inserted bill.
        Dim pib As PrintInterimBills = New PrintInterimBills(False, billNo)
        pib.ShowDialog(Me)
        pib.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike the other change handlers, this one and the rounding handler do not test startingUp.
    ''' </summary>
    Private Sub effDate_Leave(sender As System.Object, e As System.EventArgs) Handles effDate.Leave
        recalculateAmounts()
    End Sub

    Private Sub newRounding_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles newRounding.CheckedChanged
        recalculateAmounts()
    End Sub

End Class
