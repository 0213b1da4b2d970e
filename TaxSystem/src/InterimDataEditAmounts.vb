Public Class InterimDataEditAmounts
    Private _taxInterim As TaxSystem.dbo.TaxInterim
    Private _tia As dbo.TaxInterimAmount
    ''' <summary>
    ''' Set once in the constructor from the result of GetRecord for the bill number; it later
    ''' decides whether saving calls Update or Insert, and whether the delete link touches the
    ''' stored record.
    ''' </summary>
    Private _dataExists As Boolean = False
    ''' <summary>
    ''' This field initializer runs when the form is constructed, and its Fix entries become the
    ''' labels of the three fixed rows.
    ''' </summary>
    Dim td As dbo.TaxDates = TaxMenu.getTaxDates()

    Sub New(taxInterim As TaxSystem.dbo.TaxInterim)
        InitializeComponent()
        _taxInterim = taxInterim
        _tia = New TaxSystem.dbo.TaxInterimAmount(TaxMenu.conn)
        If _tia.GetRecord(_taxInterim.BillNo) Then
            _dataExists = True

        End If
    End Sub

    Private Sub InterimDataEditAmounts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2
        Text &= " - " & _taxInterim.BillNo
        ShowData()
    End Sub

    Private Sub ShowData()
        Dim cr As Decimal = 0, sr As Decimal = 0, ir As Decimal = 0
        InterimMenu.calcRates(_taxInterim, cr, sr, ir)
        Dim dgv As DataGridViewRow
        ' A bill of type "T" fills dgvCtyData with eight rows and dgvFixed with three rows. Any
        ' other type fills only dgvSchData with four rows, so the other two grids stay empty.
        If _taxInterim.Type.Equals("T") Then
            For i = 0 To 7
                dgvCtyData.Rows.Add()
                dgv = dgvCtyData.Rows(i)
                ' Column 0 shows a 1-based row number, so i = 0 displays 1. Columns 1 to 3 come
                ' from InterimMenu's shared rate arrays, not from the stored amount record.
                dgv.Cells(0).Value = i + 1
                dgv.Cells(1).Value = InterimMenu.faceRate(i)
                dgv.Cells(2).Value = InterimMenu.discRate(i)
                dgv.Cells(3).Value = InterimMenu.penaRate(i)
            Next


            ' The fixed rows are added one by one at indexes 0, 1 and 2. Each row pairs td.Fix(n)
            ' with the matching fixedFace, fixedDisc and fixedPena entry.
            dgvFixed.Rows.Add()
            dgv = dgvFixed.Rows(0)
            dgv.Cells(0).Value = td.Fix(0)
            dgv.Cells(1).Value = InterimMenu.fixedFace(0)
            dgv.Cells(2).Value = InterimMenu.fixedDisc(0)
            dgv.Cells(3).Value = InterimMenu.fixedPena(0)


            dgvFixed.Rows.Add()
            dgv = dgvFixed.Rows(1)
            dgv.Cells(0).Value = td.Fix(1)
            dgv.Cells(1).Value = InterimMenu.fixedFace(1)
            dgv.Cells(2).Value = InterimMenu.fixedDisc(1)
            dgv.Cells(3).Value = InterimMenu.fixedPena(1)

            dgvFixed.Rows.Add()
            dgv = dgvFixed.Rows(2)
            dgv.Cells(0).Value = td.Fix(2)
            dgv.Cells(1).Value = InterimMenu.fixedFace(2)
            dgv.Cells(2).Value = InterimMenu.fixedDisc(2)
            dgv.Cells(3).Value = InterimMenu.fixedPena(2)
        Else

            For i = 0 To 3
                dgvSchData.Rows.Add()
                dgv = dgvSchData.Rows(i)
                dgv.Cells(0).Value = i + 1
                dgv.Cells(1).Value = InterimMenu.faceRate(i)
                dgv.Cells(2).Value = InterimMenu.discRate(i)
                dgv.Cells(3).Value = InterimMenu.penaRate(i)
            Next
        End If

        If _dataExists Then

        End If
    End Sub

    Private Sub btUpdate_Click(sender As Object, e As EventArgs) Handles btUpdate.Click
        ' A new record is cleared before it is filled, because the same _tia object is reused for
        ' the Insert.
        If Not _dataExists Then _tia.Clear()
        _tia.BillNo = _taxInterim.BillNo
        _tia.EditDate = Now
        Dim dgv As DataGridViewRow
        For i = 0 To 7
            ' The row-count guard skips a grid that ShowData left empty. For a bill that is not
            ' type "T", none of these eight slots are written.
            If i < dgvCtyData.Rows.Count Then

                dgv = dgvCtyData.Rows(i)
                ' Cell 1 is stored through the default indexed property of _tia.
                _tia(i) = dgv.Cells(1).Value
                _tia.CtyDiscount(i) = dgv.Cells(2).Value
                _tia.CtyPenalty(i) = dgv.Cells(3).Value
            End If
        Next
        For i = 0 To 3
            If i < dgvSchData.Rows.Count Then

                dgv = dgvSchData.Rows(i)
                _tia.SchFace(i) = dgv.Cells(1).Value
                _tia.SchDiscount(i) = dgv.Cells(2).Value
                _tia.SchPenalty(i) = dgv.Cells(3).Value
            End If
        Next
        ' Fixed rows map by position: row 0 goes to the Fire fields, row 1 to the Street fields
        ' and row 2 to FixedFace3 and its partners. Each mapping depends on its own row existing.
        If dgvFixed.Rows.Count > 0 Then
            dgv = dgvFixed.Rows(0)
            _tia.FireFace = dgv.Cells(1).Value
            _tia.FireDiscount = dgv.Cells(2).Value
            _tia.FirePenalty = dgv.Cells(3).Value
        End If
        If dgvFixed.Rows.Count > 1 Then
            dgv = dgvFixed.Rows(1)
            _tia.StreetFace = dgv.Cells(1).Value
            _tia.StreetDiscount = dgv.Cells(2).Value
            _tia.StreetPenalty = dgv.Cells(3).Value
        End If
        If dgvFixed.Rows.Count > 2 Then
            dgv = dgvFixed.Rows(2)
            _tia.FixedFace3 = dgv.Cells(1).Value
            _tia.FixedDiscount3 = dgv.Cells(2).Value
            _tia.FixedPenalty3 = dgv.Cells(3).Value
        End If
        ' Saving updates the record when one was found and inserts one otherwise, then closes the
        ' form.
        If _dataExists Then
            _tia.Update()
        Else
            _tia.Insert()
        End If
        Close()
    End Sub

    Private Sub delete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles delete.LinkClicked
        ' When no record exists, this only closes the form, and grid edits are discarded either
        ' way.
        If _dataExists Then _tia.Delete()
        Close()
    End Sub
End Class
