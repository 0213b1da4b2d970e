''' <summary>
''' Lets the user find parcels in TaxMaster by parcel number, owner name or street, then edit a
''' chosen parcel or add a new one. Load fills the first two parcel-number boxes from the county
''' number, sets the search mode and arms a one-shot timer that does the first grid fill. After
''' that, leaving the search box or the last parcel box, or entering a full barcode, rebuilds the
''' search text and reruns the query. Double-click or OK opens the edit dialog for the current row,
''' and the add link opens it only after a new parcel number is accepted.
''' </summary>
Public Class ParcelData
    Dim useBarcode As Boolean
    Dim td As dbo.TaxDates = TaxMenu.getTaxDates()

    ' ***************************************************************************** 
    ' * Barcode turns on a text box to enter data into that gets put into the
    ' * search box here
    ' ***************************************************************************** 
    Public Sub New(useBarcode As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.useBarcode = useBarcode
        ' In barcode mode the scanner box replaces the three typed parcel parts and their labels,
        ' taking the slot of the first part.
        If useBarcode Then
            p3.Visible = False
            p4.Visible = False
            p5.Visible = False
            Label5.Visible = False
            Label6.Visible = False
            barcode.Top = p3.Top
        Else
            barcode.Visible = False
        End If
    End Sub
    Private Sub ParcelData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2

        ' Default the parcel number to the county number
        If td.CountyNo.Length >= 4 Then
            ' A county number such as "1234" gives p1 "12" and p2 "34", because Substring(2) takes
            ' the rest of the string.
            p1.Text = td.CountyNo.Substring(0, 2)
            p2.Text = td.CountyNo.Substring(2)
        End If

        ' The search box takes the parcel boxes' left edge so it can stand in for them in the name
        ' and street modes.
        search.Left = p1.Left
        ' Selecting index 0 runs SelectedIndexChanged if the index changes, which sets up the
        ' parcel-number mode.
        searchType.SelectedIndex = 0

        ' The timer delays the first query until the load handler has finished.
        oneShot.Enabled = True
    End Sub


    Private Sub oneShot_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles oneShot.Tick
        oneShot.Enabled = False     ' turn it off first so it only runs once
        showGrid()
    End Sub
    Private Sub showGrid()
        Dim sql As String
        Dim da As OleDb.OleDbDataAdapter
        Dim dt As DataTable
        Dim wh As String = ""
        Dim orderBy As String = "ParcelNo"
        Dim name As String = search.Text

        Cursor = Cursors.WaitCursor
        ' Index 1 searches owner name and index 2 street name, sorted by the first description
        ' line; any other index searches and sorts by parcel number.
        Select Case searchType.SelectedIndex
            Case 1
                wh = "where OwnerName1 like ? "
                orderBy = "OwnerName1"
            Case 2
                wh = "where StreetName like ? "
                orderBy = "PropDesc1"
            Case Else
                wh = "where ParcelNo like ? "
                orderBy = "ParcelNo"
        End Select
        dgvParcel.SuspendLayout()
        Try
            ' Owner lines plus address, and the four description lines, are each joined with CR LF
            ' into one multi-line column.
            sql = "select ParcelNo, OwnerName1, OwnerName2 & chr(13) & chr(10) & OwnerName3 & chr(13) & chr(10) & Address1 as Address, " &
                    "PropDesc1 & chr(13) & chr(10) & PropDesc2 & chr(13) & chr(10) & PropDesc3 & chr(13) & chr(10) & PropDesc4 as Description from TaxMaster " &
                    wh & "order by " & orderBy & ";"
            da = New OleDb.OleDbDataAdapter(sql, TaxMenu.conn)
            ' The trailing % makes this a prefix match: "12345-06" finds every parcel that starts
            ' with it, and empty text matches all non-null values.
            da.SelectCommand.Parameters.AddWithValue("@search", name & "%")
            dt = New DataTable
            da.Fill(dt)
            da.Dispose()
            dgvParcel.DataSource = dt
        Catch ex As Exception
            ' On failure the grid keeps its previous rows.
            MsgBox("Error: " & ex.Message)
        End Try
        dgvParcel.ResumeLayout()
        dgvParcel.ClearSelection()
        Cursor = Cursors.Default
    End Sub

    Private Sub editParcel()
        If dgvParcel.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer = dgvParcel.CurrentRow.Index
        If i < 0 Then Exit Sub
        ' The parcel number comes from the grid column named "parcel" in the current row.
        Dim pNo As String = dgvParcel.Rows(i).Cells("parcel").Value.ToString
        Dim frmEdit As New ParcelDataEdit(pNo)

        frmEdit.ShowDialog(Me)
        frmEdit.Dispose()
        ' The parts and search text are cleared after editing, but the grid is not requeried here.
        p3.Text = ""
        p4.Text = ""
        p5.Text = ""
        search.Text = ""

    End Sub
    Private Sub dgvParcel_DoubleClick(sender As Object, e As EventArgs) Handles dgvParcel.DoubleClick
        editParcel()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        editParcel()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Close()
    End Sub

    Private Sub search_KeyPress(sender As Object, e As KeyPressEventArgs) Handles search.KeyPress
        ' Enter becomes Tab, so focus moves on and the Leave handler runs the search, and the key
        ' itself is swallowed.
        If e.KeyChar = vbCr Then
            SendKeys.SendWait("{TAB}")
            e.Handled = True
        End If
    End Sub

    Private Sub search_Leave(sender As Object, e As EventArgs) Handles search.Leave
        showGrid()
    End Sub

    Private Sub LeaveCommon()
        ' Common leaving stuff for changing search parcel parts
        search.Text = p3.Text
        ' With p3 "12345", p4 "06" and p5 "1" the result is "12345-06-1". With p5 empty it is
        ' "12345-06-". If both parts are zero, only p3 is used.
        If Val(p4.Text) > 0 Or Val(p5.Text) > 0 Then
            search.Text = search.Text & "-" & p4.Text & "-" & p5.Text
        ElseIf Val(p4.Text) > 0 Then
            search.Text &= "-" & p4.Text
        End If
        showGrid()

    End Sub

    Private Sub p5_Leave(sender As Object, e As EventArgs) Handles p5.Leave
        ' continue on and show the grid. This is the last enterable textbox
        LeaveCommon()
    End Sub

    Private Sub barcode_TextChanged(sender As Object, e As EventArgs) Handles barcode.TextChanged
        ' The code acts once the scan reaches eight characters: "12345671" splits into "12345",
        ' "67" and "1".
        If barcode.Text.Length = 8 Then
            'process the barcode data
            p3.Text = barcode.Text.Substring(0, 5)
            p4.Text = barcode.Text.Substring(5, 2)
            p5.Text = barcode.Text.Substring(7, 1)
            LeaveCommon()
        End If
    End Sub

    Private Sub searchType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles searchType.SelectedIndexChanged
        search.Text = ""
        p3.Text = ""
        p4.Text = ""
        p5.Text = ""
        ' Parcel mode shows the parcel boxes and hides the free-text search box. The barcode box
        ' can only appear in this mode.
        Dim frst = searchType.SelectedIndex = 0
        p1.Visible = frst
        p2.Visible = frst
        p3.Visible = frst And Not useBarcode
        p4.Visible = frst And Not useBarcode
        p5.Visible = frst And Not useBarcode
        barcode.Visible = frst And useBarcode
        Label3.Visible = frst
        Label4.Visible = frst
        Label5.Visible = frst And Not useBarcode
        Label6.Visible = frst And Not useBarcode
        search.Visible = Not frst
        If frst Then
            p3.Focus()
        Else
            search.Focus()
        End If
    End Sub

    Private Sub addParcel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles addParcel.LinkClicked
        Dim newPar As New ParcelNew
        If newPar.ShowDialog(Me) = DialogResult.OK Then
            ' they entered a parcel, open the edit window
            Dim parEdit As New ParcelDataEdit(newPar.parcelNo)
            ' The edit form is flagged as adding before it is shown.
            parEdit.adding = True
            parEdit.ShowDialog(Me)
            parEdit.Dispose()
        End If
        newPar.Dispose()
    End Sub
End Class
