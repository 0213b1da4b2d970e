''' <summary>
''' Edits the bill headings and bill dates for either the county or the school roll, chosen by the
''' cbt check box (checked gives "C", cleared gives "S"). Loading adds fixed grid rows, then sets
''' cbt, whose change handler loads a dbo.TaxBillHeadings for that roll into the grids and pickers,
''' along with discount, face and penalty dates from TaxMenu.taxDates. The OK handler copies the
''' controls back, saves taxDates, then updates or inserts the headings depending on bh.Valid.
''' </summary>
Public Class TaxBillHeadings

    Private Sub TaxBillHeadings_Load(sender As Object, e As EventArgs) Handles Me.Load

        GradientColor1 = TaxMenu.menuColor1
        GradientColor2 = TaxMenu.menuColor2

        ' These row counts (2, 4, 4, 5) must match the index ranges both handlers loop over, or
        ' Rows(i) is out of range.
        For i = 1 To 2
            dgvHeading.Rows.Add()
        Next

        For i = 1 To 4
            dgvAddress.Rows.Add()
            dgvSpecial.Rows.Add()
        Next

        For i = 1 To 5
            dgvOther.Rows.Add()
        Next

        ' With a read-only database nothing on this form can be saved.
        ok.Enabled = Not TaxMenu.readOnlyDatabase

        ' This comes after the rows are added because, if it changes the check state,
        ' cbt_CheckedChanged fills those rows by index.
        cbt.Checked = True


    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click

        ' IIf returns Object, so ToString yields the plain "C" or "S" code.
        Dim ct = IIf(cbt.Checked, "C", "S").ToString
        Dim bh = New dbo.TaxBillHeadings(TaxMenu.conn, ct)

        bh.CountySchool = ct

        For i = 0 To 1
            ' Each cell needs a value here, since ToString is called on Value directly.
            bh(i) = dgvHeading.Rows(i).Cells(0).Value.ToString
        Next

        For i = 0 To 3
            bh.Address(i) = dgvAddress.Rows(i).Cells(0).Value.ToString
            bh.Special(i) = dgvSpecial.Rows(i).Cells(0).Value.ToString
        Next

        For i = 0 To 4
            bh.Hours(i) = dgvOther.Rows(i).Cells(0).Value.ToString
        Next


        ' Only the school roll stores an installment count; Val reads leading digits, so "3x"
        ' saves 3 and empty text saves 0.
        If ct = "S" Then
            TaxMenu.taxDates.SchDiscountDate = discDate.Value
            TaxMenu.taxDates.SchFaceDate = faceDate.Value
            TaxMenu.taxDates.SchPenaltyDate = penaltyDate.Value
            TaxMenu.taxDates.NInstallments = CInt(Val(noInstalls.Text))
        Else
            TaxMenu.taxDates.ReDiscountDate = discDate.Value
            TaxMenu.taxDates.ReFaceDate = faceDate.Value
            TaxMenu.taxDates.RePenaltyDate = penaltyDate.Value
        End If

        TaxMenu.taxDates.Update()


        bh.DueDate(0) = instBy1.Value
        bh.DueDate(1) = instBy2.Value
        bh.DueDate(2) = instBy3.Value
        bh.DueDate(3) = instBy4.Value
        bh.DueDate(4) = instBy5.Value
        bh.DueDate(5) = instBy6.Value


        bh.AfterDate(0) = instAfter1.Value
        bh.AfterDate(1) = instAfter2.Value
        bh.AfterDate(2) = instAfter3.Value
        bh.AfterDate(3) = instAfter4.Value
        bh.AfterDate(4) = instAfter5.Value
        bh.AfterDate(5) = instAfter6.Value

        ' Valid picks between updating the existing headings row and inserting a new one.
        If bh.Valid Then
            bh.Update()
        Else
            bh.Insert()
        End If

        MsgBox("Updated")

    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click

        Me.Close()

    End Sub

    Private Sub cbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbt.CheckedChanged

        Dim ct = IIf(cbt.Checked, "C", "S").ToString

        Dim bh = New dbo.TaxBillHeadings(TaxMenu.conn, ct)

        For i = 0 To 1
            dgvHeading.Rows(i).Cells(0).Value = bh(i)
        Next

        For i = 0 To 3
            dgvAddress.Rows(i).Cells(0).Value = bh.Address(i)
            dgvSpecial.Rows(i).Cells(0).Value = bh.Special(i)
        Next

        For i = 0 To 4
            dgvOther.Rows(i).Cells(0).Value = bh.Hours(i)
        Next


        ' For the county roll the installment box is disabled and cleared, matching ok_Click,
        ' which ignores it for "C".
        If ct = "S" Then
            discDate.Value = TaxMenu.taxDates.SchDiscountDate
            faceDate.Value = TaxMenu.taxDates.SchFaceDate
            penaltyDate.Value = TaxMenu.taxDates.SchPenaltyDate
            noInstalls.Enabled = True
            noInstalls.Text = CStr(TaxMenu.taxDates.NInstallments)
        Else
            discDate.Value = TaxMenu.taxDates.ReDiscountDate
            faceDate.Value = TaxMenu.taxDates.ReFaceDate
            penaltyDate.Value = TaxMenu.taxDates.RePenaltyDate
            noInstalls.Enabled = False
            noInstalls.Text = ""
        End If

        instBy1.Value = bh.DueDate(0)
        instBy2.Value = bh.DueDate(1)
        instBy3.Value = bh.DueDate(2)
        instBy4.Value = bh.DueDate(3)
        instBy5.Value = bh.DueDate(4)
        instBy6.Value = bh.DueDate(5)

        instAfter1.Value = bh.AfterDate(0)
        instAfter2.Value = bh.AfterDate(1)
        instAfter3.Value = bh.AfterDate(2)
        instAfter4.Value = bh.AfterDate(3)
        instAfter5.Value = bh.AfterDate(4)
        instAfter6.Value = bh.AfterDate(5)


    End Sub

End Class
