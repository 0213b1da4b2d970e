''' <summary>
''' Lists interim tax bills from the TaxInterim table in a grid and lets the user search, add, edit
''' or delete them, optionally restricted to the parcel number passed to the constructor. Load sets
''' up the search controls and starts a one-shot timer, whose tick does the first grid fill.
''' showGrid builds a parameterized query from the chosen search mode and text and is rerun after
''' every add, edit, delete or search change. Edits and additions open InterimDataEdit modally with
''' the same parcel number, and the grid is refreshed when it closes.
''' </summary>
Public Class InterimData
    Private parcelNo As String

    Public Sub New(ByVal parcelNo As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.parcelNo = parcelNo
    End Sub

    Private Sub InterimData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.mainColor1
        GradientColor2 = TaxMenu.mainColor2

        ' The county number is split after its second character into the two fixed parcel-prefix
        ' boxes, so it must be at least two characters long or Substring throws.
        p1.Text = TaxMenu.taxDates.CountyNo.Substring(0, 2)
        p2.Text = TaxMenu.taxDates.CountyNo.Substring(2)
        search.Left = p1.Left
        searchType.SelectedIndex = 0

        delete.Enabled = Not TaxMenu.readOnlyDatabase
        ' Starts the timer so the first query runs after Load has finished.
        oneShot.Enabled = True
    End Sub

    Private Sub oneShot_Tick(sender As Object, e As EventArgs) Handles oneShot.Tick
        oneShot.Enabled = False
        showGrid()
    End Sub

    Private Sub showGrid()
        Dim order = "ParcelNo"
        Dim tSearch$ = ""
        Dim term$ = search.Text
        Dim values As New List(Of String)

        Me.Cursor = Cursors.WaitCursor
        ' Subtracting one maps the list index onto the cases: index 0 (parcel) becomes -1 and
        ' falls to Case Else, index 1 becomes bill number, index 2 becomes owner name.
        Select Case searchType.SelectedIndex - 1
            Case 0  ' bill no
                ' The bill number goes into the SQL text through Val rather than as a parameter,
                ' so non-numeric text such as "abc" becomes 0 and matches every bill.
                tSearch = "where BillNo >= " & Val(term) & " "
                order = "BillNo"
            Case 1  ' owner name
                tSearch = "where OwnerName like ? "
                values.Add(term & "%")
                order = "BillNo"
            Case Else   ' parcel no
                tSearch = "where ParcelNo >= ? "
                values.Add(term)
                order = "ParcelNo, BillNo"
        End Select
        ' An empty parcelNo shows bills for all parcels; otherwise its placeholder comes after the
        ' search placeholder, matching the order in values.
        If Not parcelNo.Equals("") Then
            tSearch &= " and ParcelNo = ? "
            values.Add(parcelNo)
        End If

        Dim sql$
        Try
            ' The address and description lines are joined with carriage return and line feed into
            ' single cells, and a paid date before 1970 is shown as NOT PAID.
            sql = "select " &
                "BillNo, " &
                "Type, " &
                "BillDate, " &
                "ParcelNo, " &
                "OwnerName, " &
                "Address1 & chr(13) & chr(10) & Address2 & chr(13) & chr(10) & Address3 as Address, " &
                "PropDesc1 & chr(13) & chr(10) & PropDesc2 & chr(13) & chr(10) & PropDesc3 & chr(13) & chr(10) & PropDesc4 as Description, " &
                "TotalPaid, " &
                "iif(ti.DatePaid < #1/1/1970#, 'NOT PAID' , ti.DatePaid) as DatePaid " &
                "from TaxInterim ti " &
                tSearch &
                "order by " & order & ";"
            Dim da = New OleDb.OleDbDataAdapter(sql, TaxMenu.conn)
            For Each value In values
                ' OleDb binds parameters by position, not name, so values must be added in the
                ' same order as the ? placeholders.
                da.SelectCommand.Parameters.AddWithValue("?", value)
            Next
            Dim dt = New DataTable
            da.Fill(dt)
            da.Dispose()
            dgvBill.DataSource = dt

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try

        dgvBill.ResumeLayout()
        ' Clears the selection so no bill appears chosen after a refresh.
        dgvBill.ClearSelection()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub editBill()
        ' should we edit a selected bill?
        If dgvBill.CurrentRow Is Nothing Then Exit Sub
        Dim i = dgvBill.CurrentRow.Index
        If i >= 0 Then
            ' Reads the bill number from the selected row and opens the editor in edit mode, then
            ' requeries so changes appear.
            Dim billNo = dgvBill.Rows(i).Cells("billNo").Value.ToString
            Dim f = New InterimDataEdit(parcelNo, billNo)
            f.adding = False
            f.ShowDialog(Me)
            f.Dispose()
            showGrid()
        End If
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        editBill()
    End Sub

    Private Sub dgvBill_DoubleClick(sender As Object, e As EventArgs) Handles dgvBill.DoubleClick
        editBill()
    End Sub

    Private Sub addNewInterim_Click(sender As Object, e As EventArgs) Handles addNewInterim.Click
        ' Bill number "0" with adding set tells the editor to create a new bill.
        Dim f As New InterimDataEdit(parcelNo, "0") With {
            .adding = True
        }
        f.ShowDialog(Me)
        f.Dispose()
        showGrid()
    End Sub

    Private Sub search_Leave(sender As Object, e As EventArgs) Handles search.Leave
        showGrid()
    End Sub

    Private Sub p5_Leave(sender As Object, e As EventArgs) Handles p5.Leave
        ' Rebuilds the parcel search text from the three parcel boxes, for example p3 "123", p4
        ' "4", p5 "0" gives "123-4-0", while zero or empty p4 and p5 leave just "123".
        search.Text = p3.Text
        If Val(p4.Text) > 0 Or Val(p5.Text) > 0 Then
            search.Text &= "-" & p4.Text & "-" & p5.Text
        ElseIf Val(p4.Text) > 0 Then
            search.Text &= "-" & p4.Text
        End If
        showGrid()
    End Sub

    Private Sub searchType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles searchType.SelectedIndexChanged
        search.Text = ""
        p3.Text = ""
        p4.Text = ""
        p5.Text = ""
        ' Index 0 is parcel search, which shows the split parcel boxes; the other modes use the
        ' single free-text box instead.
        Dim pNo = searchType.SelectedIndex = 0
        p1.Visible = pNo
        p2.Visible = pNo
        p3.Visible = pNo
        p4.Visible = pNo
        p5.Visible = pNo
        Label3.Visible = pNo
        Label4.Visible = pNo
        Label5.Visible = pNo
        Label6.Visible = pNo
        search.Visible = Not pNo
        If pNo Then
            p3.Focus()
        Else
            search.Focus()
        End If
    End Sub

    Private Sub delete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles delete.LinkClicked
        If dgvBill.CurrentRow Is Nothing Then Exit Sub
        Dim i = dgvBill.CurrentRow.Index
        If i >= 0 Then
            Dim billNo$ = dgvBill.Rows(i).Cells("billNo").Value.ToString
            ' The bill is loaded first so an invalid selection gets a message instead of a delete,
            ' and deletion still waits for a Yes answer.
            Dim b As New dbo.TaxInterim(TaxMenu.conn, CInt(Val(billNo)))
            If b.Valid Then
                If MsgBox("Delete Bill #" & billNo & ". Are you sure?", vbYesNo, "Are You Sure?") = MsgBoxResult.Yes Then
                    b.Delete()
                    showGrid()
                End If
            Else
                MsgBox("Please select an Interim bill to delete from the grid.")
            End If
        End If
    End Sub
End Class
