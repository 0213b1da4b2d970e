' Fills a grid with at most three TaxYears rows for one parcel, newest year first. Load only
' enables the oneShot timer; its first tick disables the timer and runs the query, so the query
' runs once, after the form has loaded.
Imports System.Data.OleDb

Public Class ParcelDataPriorYears
    Dim parcelNo As String

    Public Sub New(_parcelNo As String)
        InitializeComponent()
        parcelNo = _parcelNo
    End Sub


    Private Sub ParcelDataPriorYears_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2
        oneShot.Enabled = True
    End Sub

    Private Sub oneShot_Tick(sender As Object, e As EventArgs) Handles oneShot.Tick
        oneShot.Enabled = False
        showGrid()
    End Sub


    Private Sub showGrid()
        ' The county and school paid columns become 1 when they hold 'X' and 0 otherwise, so the
        ' grid gets a number instead of the raw flag.
        Dim sql As String = "select top 3 YearPaid, CtyAssessment, iif(CtyPaid = 'X', 1, 0) as CountyPaid, CtyDatePaid, CtyAmountPaid, SchAssessment, iif(SchPaid = 'X', 1, 0) as SchoolPaid, SchDatePaid, SchAmountPaid from TaxYears where ParcelNo=? order by YearPaid desc;"
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        da = New OleDbDataAdapter(sql, TaxMenu.conn)
        ' OleDb matches each ? placeholder by position, not by the parameter name; a Nothing
        ' parcel number is sent as an empty string.
        da.SelectCommand.Parameters.AddWithValue("@ParcelNo", If(parcelNo, ""))
        dt = New DataTable
        da.Fill(dt)
        Me.dgvYears.DataSource = dt
        da.Dispose()
    End Sub
End Class
