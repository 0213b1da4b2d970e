''' <summary>
''' Asks which county of the dual county (2201 or 2202) a year-end run is for; county's
''' SelectedValue is the chosen CountyNo.
''' </summary>
Public Class YearEndCountySelect

    Private Sub YearEndCountySelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim counties As New DataTable

        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        counties.Columns.Add("CountyNo")
        counties.Columns.Add("Name")
        For Each td As dbo.TaxDates In {TaxMenu.taxDates, TaxMenu.taxDates2}
            counties.Rows.Add(td.CountyNo, td.CountyNo & "  " & td(0))
        Next
        county.DisplayMember = "Name"
        county.ValueMember = "CountyNo"
        county.DataSource = counties
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click

        ' The button's DialogResult of OK survives Close and reaches the caller.
        Me.Close()

    End Sub
End Class
