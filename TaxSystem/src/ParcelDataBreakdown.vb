Public Class ParcelDataBreakdown
    ''' <summary>
    ''' Record passed to the constructor; the load handler reads only its CountyNo, to pick the
    ''' county's tax dates.
    ''' </summary>
    Private taxMaster As dbo.TaxMaster
    Public Sub New(ByVal taxMaster As dbo.TaxMaster)
        InitializeComponent()
        Me.taxMaster = taxMaster
    End Sub

    ''' <summary>
    ''' Fills the county and school grids from the shared TaxMenu arrays, adding a row only for
    ''' slots whose label is not blank. rowCount is the index of the next row, which assumes each
    ''' grid starts empty.
    ''' </summary>
    Private Sub ParcelDataBreakdown_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rowCount = 0
        Dim taxDates = TaxMenu.getTaxDates(taxMaster.CountyNo)
        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2
        ' Eight county slots. The date at index i pairs with discRate, faceRate and penaRate at
        ' the same index, so a blank slot skips all four values together.
        For i = 0 To 7
            If Not taxDates(i).Trim.Equals("") Then
                dgvCounty.Rows.Add()
                dgvCounty.Rows(rowCount).Cells(0).Value = taxDates(i)
                dgvCounty.Rows(rowCount).Cells(1).Value = TaxMenu.discRate(i)
                dgvCounty.Rows(rowCount).Cells(2).Value = TaxMenu.faceRate(i)
                dgvCounty.Rows(rowCount).Cells(3).Value = TaxMenu.penaRate(i)
                rowCount = rowCount + 1
            End If
        Next
        ' Fixed-charge rows follow the rate rows, so rowCount carries on from the previous loop.
        For i = 0 To 2
            If Not taxDates.Fix(i).Trim.Equals("") Then
                dgvCounty.Rows.Add()
                dgvCounty.Rows(rowCount).Cells(0).Value = taxDates.Fix(i)
                dgvCounty.Rows(rowCount).Cells(1).Value = TaxMenu.discFixed(i)
                dgvCounty.Rows(rowCount).Cells(2).Value = TaxMenu.faceFixed(i)
                dgvCounty.Rows(rowCount).Cells(3).Value = TaxMenu.penaFixed(i)
                rowCount = rowCount + 1
            End If
        Next
        ' The per-capita row is added only when its face amount is nonzero; a nonzero discount or
        ' penalty alone adds no row.
        If TaxMenu.facePerCapita <> 0 Then
            dgvCounty.Rows.Add()
            dgvCounty.Rows(rowCount).Cells(0).Value = "Per Capita"
            dgvCounty.Rows(rowCount).Cells(1).Value = TaxMenu.discPerCapita
            dgvCounty.Rows(rowCount).Cells(2).Value = TaxMenu.facePerCapita
            dgvCounty.Rows(rowCount).Cells(3).Value = TaxMenu.penaPerCapita
            rowCount = rowCount + 1
        End If

        ' Reset because the school grid's rows are numbered from zero, separately from the county
        ' grid.
        rowCount = 0
        For i = 0 To 3
            If Not taxDates.SchDesc(i).Trim.Equals("") Then
                dgvSchool.Rows.Add()
                dgvSchool.Rows(rowCount).Cells(0).Value = taxDates.SchDesc(i)
                dgvSchool.Rows(rowCount).Cells(1).Value = TaxMenu.sDiscRate(i)
                dgvSchool.Rows(rowCount).Cells(2).Value = TaxMenu.sFaceRate(i)
                dgvSchool.Rows(rowCount).Cells(3).Value = TaxMenu.sPenaRate(i)
                rowCount = rowCount + 1
            End If
        Next
        If TaxMenu.sFacePerCapita <> 0 Then
            dgvSchool.Rows.Add()
            dgvSchool.Rows(rowCount).Cells(0).Value = "Per Capita"
            dgvSchool.Rows(rowCount).Cells(1).Value = TaxMenu.sDiscPerCapita
            dgvSchool.Rows(rowCount).Cells(2).Value = TaxMenu.sFacePerCapita
            dgvSchool.Rows(rowCount).Cells(3).Value = TaxMenu.sPenaPerCapita
            rowCount = rowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Closes the form; the grids are display-only and nothing is saved.
    ''' </summary>
    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
