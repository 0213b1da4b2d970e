' Edits the tax due dates, rates and millage settings of one county-number record in a form, and
' saves them back. On load, it seeds a grid of eight millage rows and a grid of three fixed-charge
' rows. getData then copies the TaxDates object held in editTaxDates into the controls, and
' updateData copies the controls back, updates or inserts the record, and deletes the other
' TaxDates rows. For county 22 with sub-number 01 or 02, checkForDualCounty makes sure records
' 2201 and 2202 both exist, and the previous/next links save the shown record before switching
' between them. Flag fields are single-letter strings mapped to checkboxes in both directions.
Imports System.Data.OleDb

Imports TaxSystem.dbo

Public Class DueDatesBoro

    ''' <summary>
    ''' The record being edited. It starts as TaxMenu.taxDates and is switched to TaxMenu.taxDates2
    ''' by the county links, so getData and updateData always work on whichever record is currently
    ''' shown.
    ''' </summary>
    Private editTaxDates As TaxDates = TaxMenu.taxDates

    Private Sub BoroDueDates_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' The rows must exist before getData runs, because getData writes cells by fixed row
        ' index: rows 0 to 7 for millage and rows 0 to 2 for fixed charges.
        For m = 0 To 7
            dgvMillage.Rows.Add()
            dgvMillage.Rows(m).Cells(0).Value = ""
            dgvMillage.Rows(m).Cells(1).Value = False
            dgvMillage.Rows(m).Cells(2).Value = 0D
            dgvMillage.Rows(m).Cells(3).Value = False
        Next
        For m = 0 To 2
            dgvFixed.Rows.Add()
            dgvFixed.Rows(m).Cells(0).Value = ""
            dgvFixed.Rows(m).Cells(2).Value = False
        Next

        ' In a read-only database, OK is disabled, and updateData would also return without
        ' saving.
        ok.Enabled = Not TaxMenu.readOnlyDatabase

        ' This order matters: getData fills pc1 and pc2, which checkForDualCounty then reads.
        getData()
        checkForDualCounty()
    End Sub

    'For the specific case of the dual county, there has to be an additional record
    Private Sub checkForDualCounty()
        ' Only county numbers 2201 and 2202 count as the dual county. For those, both records are
        ' loaded or created so the links can move between them.
        If pc1.Text.Equals("22") And (pc2.Text.Equals("01") Or pc2.Text.Equals("02")) Then
            prevCounty.Visible = True
            nextCounty.Visible = True

            Dim countyNum As String = "2201"

            ' When the held record is not Valid, a fresh TaxDates for the number is made. It is
            ' inserted unless the database is read-only, and it replaces the shared record and the
            ' one being edited.
            Dim td As New TaxDates(TaxMenu.conn, countyNum)
            If Not TaxMenu.taxDates.Valid Then
                td.CountyNo = countyNum
                If Not TaxMenu.readOnlyDatabase Then td.Insert()
                TaxMenu.taxDates = td
                editTaxDates = td
            End If

            countyNum = "2202"
            td = New TaxDates(TaxMenu.conn, countyNum)
            If Not TaxMenu.taxDates2.Valid Then
                td.CountyNo = countyNum
                If Not TaxMenu.readOnlyDatabase Then td.Insert()
                TaxMenu.taxDates2 = td
            End If

            ' Both are marked Valid even when the insert was skipped for a read-only database, so
            ' later saves take the Update path.
            TaxMenu.taxDates.Valid = True
            TaxMenu.taxDates2.Valid = True
        End If

    End Sub

    ''' <summary>
    ''' Maps a stored code to the text of the bill-type dropdown: "A" to "D" give items 1 to 4, and
    ''' any other code, including empty, gives item 0. translateFromBillType reverses this.
    ''' </summary>
    Private Function translateToBillType(code As String) As String
        Dim col As DataGridViewComboBoxColumn = dgvFixed.Columns(1)

        Select Case code
            Case "A"
                Return col.Items(1).ToString()
            Case "B"
                Return col.Items(2).ToString()
            Case "C"
                Return col.Items(3).ToString()
            Case "D"
                Return col.Items(4).ToString()
            Case Else
                Return col.Items(0).ToString()
        End Select
    End Function

    Private Sub getData()
        ' A county number must have four characters to be split into its two-character parts.
        ' Anything shorter leaves the controls as seeded.
        If editTaxDates.CountyNo.Length < 4 Then Return

        Try

            twpName.Text = editTaxDates.TwpName
            pc1.Text = editTaxDates.CountyNo.Substring(0, 2)
            pc2.Text = editTaxDates.CountyNo.Substring(2)

            discountDate.Value = editTaxDates.ReDiscountDate
            faceDate.Value = editTaxDates.ReFaceDate
            penaltyDate.Value = editTaxDates.RePenaltyDate

            perCap.Text = Format(editTaxDates.TwpPerCapita, "#0.00")
            homesteadAmt.Text = editTaxDates.Homestead
            disc98.Checked = editTaxDates.TwpPercent.Equals("X")

            For m = 0 To 7
                dgvMillage.Rows(m).Cells(0).Value = editTaxDates.CtyDesc(m)
                dgvMillage.Rows(m).Cells(1).Value = editTaxDates.County(m).Equals("Y")
                ' Millage is stored scaled by 10000. For example, a stored 125000 shows as 12.5,
                ' and updateData multiplies by 10000 to store it again.
                dgvMillage.Rows(m).Cells(2).Value = editTaxDates.CtyMillage(m) / 10000
                dgvMillage.Rows(m).Cells(3).Value = editTaxDates.Round(m).Equals("R")
                ' Both "H" and "X" show as checked, but updateData writes back only "H" or "". A
                ' stored "X" therefore becomes "H" after a save.
                dgvMillage.Rows(m).Cells(4).Value = editTaxDates.HomesteadCalc(m).Equals("H") Or editTaxDates.HomesteadCalc(m).Equals("X")
            Next

            ' Round entries 0 to 7 belong to the millage rows, and entries 8, 9 and 10 to the
            ' three fixed rows (Strt, Fire and RefCode).
            dgvFixed.Rows(0).Cells(0).Value = editTaxDates.Fix(0)
            dgvFixed.Rows(0).Cells(1).Value = translateToBillType(editTaxDates.Strt)
            dgvFixed.Rows(0).Cells(2).Value = editTaxDates.Round(8).Equals("R")

            dgvFixed.Rows(1).Cells(0).Value = editTaxDates.Fix(1)
            dgvFixed.Rows(1).Cells(1).Value = translateToBillType(editTaxDates.Fire)
            dgvFixed.Rows(1).Cells(2).Value = editTaxDates.Round(9).Equals("R")

            dgvFixed.Rows(2).Cells(0).Value = editTaxDates.Fix(2)
            dgvFixed.Rows(2).Cells(1).Value = translateToBillType(editTaxDates.RefCode)
            dgvFixed.Rows(2).Cells(2).Value = editTaxDates.Round(10).Equals("R")


            discount.Text = editTaxDates.CtyDiscountPercent
            penalty.Text = editTaxDates.CtyPenaltyPercent

            omitSchool.Checked = editTaxDates.OmitCertSchoolTaxes.Equals("Y")

            faceDateRange.Text = editTaxDates.CertFaceRange
            disDateRange.Text = editTaxDates.CertDiscountRange
            penDateRange.Text = editTaxDates.CertPenaltyRange

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Function translateFromBillType(ddText As Object) As String
        Dim col As DataGridViewComboBoxColumn = dgvFixed.Columns(1)

        translateFromBillType = ""
        If col.Items.Count > 0 And Not ddText Is Nothing Then
            ' IndexOf returns -1 for text not in the list, and item 0 is at index 0. Both give an
            ' empty code, as does a Nothing value.
            Select Case col.Items.IndexOf(ddText.ToString())
                Case 1
                    translateFromBillType = "A"
                Case 2
                    translateFromBillType = "B"
                Case 3
                    translateFromBillType = "C"
                Case 4
                    translateFromBillType = "D"
                Case Else
                    translateFromBillType = ""
            End Select
        End If
    End Function

    Private Function updateData() As Boolean
        ' In read-only mode, it returns True without touching the record, so OK simply closes the
        ' form.
        If TaxMenu.readOnlyDatabase Then Return True


        If pc1.Text.Length < 2 Or pc2.Text.Length < 2 Then
            MsgBox("Invalid county number")
            pc1.Focus()
            Return False
        End If

        editTaxDates.Conn = TaxMenu.conn
        ' A changed county number marks the record not Valid. The save below then inserts a new
        ' row under the new number instead of updating the old one.
        If Not editTaxDates.CountyNo.Equals(pc1.Text & pc2.Text) Then
            editTaxDates.Valid = False
            editTaxDates.CountyNo = pc1.Text & pc2.Text
        End If

        editTaxDates.TwpName = twpName.Text

        editTaxDates.ReDiscountDate = discountDate.Value
        editTaxDates.ReFaceDate = faceDate.Value
        editTaxDates.RePenaltyDate = penaltyDate.Value

        ' Val reads only the leading numeric part of the text, so blank or non-numeric input
        ' becomes 0.
        editTaxDates.TwpPerCapita = Val(perCap.Text)
        editTaxDates.Homestead = Val(homesteadAmt.Text)
        editTaxDates.TwpPercent = IIf(disc98.Checked, "X", "").ToString()

        editTaxDates.CtyDiscountPercent = discount.Text
        editTaxDates.CtyPenaltyPercent = penalty.Text

        For m = 0 To 7
            If Not dgvMillage.Rows(m).Cells(0).Value Is Nothing Then
                editTaxDates.CtyDesc(m) = dgvMillage.Rows(m).Cells(0).Value.ToString()
            Else
                editTaxDates.CtyDesc(m) = ""
            End If
            ' CBool turns the checkbox cell value into a Boolean. The flag is then stored as "Y"
            ' or "N".
            editTaxDates.County(m) = If(CBool(dgvMillage.Rows(m).Cells(1).Value), "Y", "N")
            editTaxDates.CtyMillage(m) = Val(dgvMillage.Rows(m).Cells(2).Value) * 10000
            editTaxDates.Round(m) = IIf(CBool(dgvMillage.Rows(m).Cells(3).Value), "R", "").ToString()
            editTaxDates.HomesteadCalc(m) = IIf(CBool(dgvMillage.Rows(m).Cells(4).Value), "H", "").ToString()
        Next

        If Not dgvFixed.Rows(0).Cells(0).Value Is Nothing Then
            editTaxDates.Fix(0) = dgvFixed.Rows(0).Cells(0).Value.ToString().Trim()
        Else
            editTaxDates.Fix(0) = ""
        End If
        ' An unselected dropdown cell is Nothing, which translateFromBillType turns into an empty
        ' code.
        editTaxDates.Strt = translateFromBillType(dgvFixed.Rows(0).Cells(1).Value)
        editTaxDates.Round(8) = IIf(CBool(dgvFixed.Rows(0).Cells(2).Value), "R", "").ToString()

        If Not dgvFixed.Rows(1).Cells(0).Value Is Nothing Then
            editTaxDates.Fix(1) = dgvFixed.Rows(1).Cells(0).Value.ToString().Trim()
        Else
            editTaxDates.Fix(1) = ""
        End If
        editTaxDates.Fire = translateFromBillType(dgvFixed.Rows(1).Cells(1).Value)
        editTaxDates.Round(9) = IIf(CBool(dgvFixed.Rows(1).Cells(2).Value), "R", "").ToString()

        If Not dgvFixed.Rows(2).Cells(0).Value Is Nothing Then
            editTaxDates.Fix(2) = dgvFixed.Rows(2).Cells(0).Value.ToString().Trim()
        Else
            editTaxDates.Fix(2) = ""
        End If
        editTaxDates.RefCode = translateFromBillType(dgvFixed.Rows(2).Cells(1).Value)
        editTaxDates.Round(10) = IIf(CBool(dgvFixed.Rows(2).Cells(2).Value), "R", "").ToString()

        editTaxDates.OmitCertSchoolTaxes = IIf(omitSchool.Checked, "Y", "N").ToString()

        editTaxDates.CertFaceRange = faceDateRange.Text
        editTaxDates.CertDiscountRange = disDateRange.Text
        editTaxDates.CertPenaltyRange = penDateRange.Text

        ' After a successful insert, the record is marked Valid, so the next save of the same
        ' record updates it. On either error, a message is shown and the method still goes on and
        ' returns True.
        If editTaxDates.Valid Then
            If Not editTaxDates.Update Then MsgBox("Update error: " & editTaxDates.LastError)
        Else
            editTaxDates.CountyNo = pc1.Text & pc2.Text
            If Not editTaxDates.Insert Then
                MsgBox("Insert error: " & editTaxDates.LastError)
            Else
                editTaxDates.Valid = True
            End If
        End If

        Try
            Dim sql As String
            Dim countyParam As String = Nothing

            ' Only the current record is kept in TaxDates: for the dual county, both 2201 and 2202
            ' survive, and otherwise every row whose CountyNo differs from the saved one is
            ' deleted.
            If editTaxDates.CountyNo.Equals("2201") Or editTaxDates.CountyNo.Equals("2202") Then
                sql = "delete from TaxDates where CountyNo <> '2201' and CountyNo<> '2202';"
            Else
                sql = "delete from TaxDates where CountyNo <> ?;"
                countyParam = editTaxDates.CountyNo
            End If

            Dim dcmd As OleDbCommand = New OleDbCommand(sql, TaxMenu.conn)
            ' OleDb binds parameters by position to the ?, so the parameter name here has no
            ' effect.
            If countyParam IsNot Nothing Then dcmd.Parameters.AddWithValue("@CountyNo", countyParam)
            dcmd.ExecuteNonQuery()
            dcmd.Dispose()
        Catch

        End Try
        Return True
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If updateData() Then Me.Close()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving the second part of the county number re-checks for the dual county, so the links
    ''' appear once 22 plus 01 or 02 has been typed.
    ''' </summary>
    Private Sub pc2_Leave(sender As Object, e As EventArgs) Handles pc2.Leave
        checkForDualCounty()
    End Sub

    Private Sub prevCounty_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles prevCounty.LinkClicked
        updateData()
        ' The shown record is saved first. The link moves back only when the second dual-county
        ' record is shown, by comparing county numbers.
        If editTaxDates.CountyNo.Equals(TaxMenu.taxDates2.CountyNo) Then
            editTaxDates = TaxMenu.taxDates
            getData()
        Else
            MsgBox("No more counties.")
        End If
    End Sub

    Private Sub nextCounty_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles nextCounty.LinkClicked
        updateData()
        ' Moves forward only from the first dual-county record to the second, after saving the
        ' shown one.
        If editTaxDates.CountyNo.Equals(TaxMenu.taxDates.CountyNo) Then
            editTaxDates = TaxMenu.taxDates2
            getData()
        Else
            MsgBox("No more counties.")
        End If
    End Sub

    ''' <summary>
    ''' Moves the current row up by removing the row above it and reinserting that row at the
    ''' current index. For example, with row 3 current, row 2 is taken out, the current row slides
    ''' to 2, and the removed row goes back in at 3. Row order decides which Round and CtyMillage
    ''' slot each row saves to.
    ''' </summary>
    Private Sub moveUp_Click(sender As Object, e As EventArgs) Handles moveUp.Click
        If dgvMillage.CurrentCell Is Nothing Then Return
        Dim row As Integer = dgvMillage.CurrentCell.RowIndex
        If row > 0 Then
            Dim dgvr As DataGridViewRow
            dgvr = dgvMillage.Rows(row - 1)
            dgvMillage.Rows.RemoveAt(row - 1)
            dgvMillage.Rows.Insert(row, dgvr)
            dgvMillage.Refresh()
        End If
    End Sub

    Private Sub moveDn_Click(sender As Object, e As EventArgs) Handles moveDn.Click
        If dgvMillage.CurrentCell Is Nothing Then Return
        Dim row As Integer = dgvMillage.CurrentCell.RowIndex
        ' The grid has eight rows, so the last row, index 7, cannot move down. Otherwise, the row
        ' below is reinserted above the current row, which moves the current row down by one.
        If row < 7 Then
            Dim dgvr As DataGridViewRow
            dgvr = dgvMillage.Rows(row + 1)
            dgvMillage.Rows.RemoveAt(row + 1)
            dgvMillage.Rows.Insert(row, dgvr)
            dgvMillage.Refresh()
        End If
    End Sub
End Class
