''' <summary>
''' The school counterpart of DueDatesBoro: the school due dates, the four school millage lines and
''' the school per capita, homestead, percent, factor and cert-range fields of the shared TaxDates
''' record. A dual county keeps one school district, so the same values go to both records.
''' </summary>
Public Class DueDatesSchool

    Private Sub DueDatesSchool_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' getData and putData index rows 0 to 3, so all four rows are created with empty, zero or
        ' unchecked cells before anything is loaded.
        For m = 0 To 3
            dgvMillage.Rows.Add()
            dgvMillage.Rows(m).Cells(0).Value = ""
            dgvMillage.Rows(m).Cells(1).Value = 0
            dgvMillage.Rows(m).Cells(2).Value = False
            dgvMillage.Rows(m).Cells(3).Value = False
        Next

        ' On a read-only database the OK button is disabled, and updateData also returns True
        ' without writing.
        ok.Enabled = Not TaxMenu.readOnlyDatabase

        getData()
    End Sub

    Private Sub getData()
        Dim td As TaxDates = TaxMenu.taxDates

        ' The county number and township name are shown only; putData never writes them back.
        countyNo.Text = td.CountyNo & "  " & td.TwpName

        discountDate.Value = td.SchDiscountDate
        faceDate.Value = td.SchFaceDate
        penaltyDate.Value = td.SchPenaltyDate

        ' The per capita amount always shows two decimals, so 5 displays as 5.00.
        perCap.Text = Format(td.SchPerCapita, "#0.00")
        homesteadAmt.Text = td.SHomestead
        exclusion.Text = td.ExclusionAmount
        disc98.Checked = td.SchPercent.Equals("X")
        discount.Text = td.DiscountPercent
        penalty.Text = td.PenaltyPercent
        ' Factors are stored scaled by 10000 like the millages, so 10500 shows as 1.05.
        factor1.Text = td.Factor(0) / 10000
        factor2.Text = td.Factor(1) / 10000

        For m = 0 To 3
            dgvMillage.Rows(m).Cells(0).Value = td.SchDesc(m)
            ' Millage is stored scaled by 10000, as on the county form.
            dgvMillage.Rows(m).Cells(1).Value = td.SchMillage(m) / 10000
            dgvMillage.Rows(m).Cells(2).Value = td.SRound(m).Equals("R")
            dgvMillage.Rows(m).Cells(3).Value = td.SchHomesteadCalc(m).Equals("H")
        Next

        faceDateRange.Text = td.SchCertFaceRange
        disDateRange.Text = td.SchCertDiscountRange
        penDateRange.Text = td.SchCertPenaltyRange
    End Sub

    Private Sub putData(td As TaxDates)
        td.SchDiscountDate = discountDate.Value
        td.SchFaceDate = faceDate.Value
        td.SchPenaltyDate = penaltyDate.Value

        ' Val reads only the leading number of the text, so text that does not start with a number
        ' is stored as 0.
        td.SchPerCapita = Val(perCap.Text)
        td.SHomestead = Val(homesteadAmt.Text)
        td.ExclusionAmount = Val(exclusion.Text)
        td.SchPercent = IIf(disc98.Checked, "X", "").ToString()
        td.DiscountPercent = Val(discount.Text)
        td.PenaltyPercent = Val(penalty.Text)
        td.Factor(0) = Val(factor1.Text) * 10000
        td.Factor(1) = Val(factor2.Text) * 10000

        For m = 0 To 3
            ' A description cell that was never filled can hold Nothing, which is stored as an
            ' empty description.
            If Not dgvMillage.Rows(m).Cells(0).Value Is Nothing Then
                td.SchDesc(m) = dgvMillage.Rows(m).Cells(0).Value.ToString()
            Else
                td.SchDesc(m) = ""
            End If
            ' The millage is scaled back up, so 12.5 typed in the grid is stored as 125000.
            td.SchMillage(m) = Val(dgvMillage.Rows(m).Cells(1).Value) * 10000
            ' A checked round box stores "R" and a checked homestead box stores "H"; unchecked
            ' boxes store "".
            td.SRound(m) = IIf(CBool(dgvMillage.Rows(m).Cells(2).Value), "R", "").ToString()
            td.SchHomesteadCalc(m) = IIf(CBool(dgvMillage.Rows(m).Cells(3).Value), "H", "").ToString()
        Next

        td.SchCertFaceRange = faceDateRange.Text
        td.SchCertDiscountRange = disDateRange.Text
        td.SchCertPenaltyRange = penDateRange.Text
    End Sub

    ''' <summary>
    ''' The primary record is written first. If the second record then fails, the first stays
    ''' updated and False is returned.
    ''' </summary>
    Friend Function updateData() As Boolean
        If TaxMenu.readOnlyDatabase Then Return True

        putData(TaxMenu.taxDates)
        If Not TaxMenu.taxDates.Update() Then
            MsgBox("Update error: " & TaxMenu.taxDates.LastError)
            Return False
        End If
        If TaxMenu.isDualCounty() Then
            putData(TaxMenu.taxDates2)
            If Not TaxMenu.taxDates2.Update() Then
                MsgBox("Update error: " & TaxMenu.taxDates2.LastError)
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' After a failed update the form stays open, so the entered values are not lost.
        If updateData() Then Me.Close()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
