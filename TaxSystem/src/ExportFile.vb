''' <summary>
''' Exports a range of tax parcels to a CSV file chosen by the user. Clicking OK runs createFile,
''' which loads the TaxMaster records whose ParcelNo falls between two hyphen-joined bounds taken
''' from the form's text boxes and writes a header row. It then writes one row per parcel built from
''' the master record, its coupons, the amounts filled by TaxMenu.calcRates, up to three prior years
''' from TaxYears and up to ten interim bills from TaxInterim. Missing years and bills are padded
''' with placeholder fields so every row has the same 116 columns as the header. All queries share
''' the open TaxMenu.conn connection, and the dates and township come from TaxMenu.taxDates.
''' </summary>
Public Class ExportFile
    Private Sub ExportFile_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form takes its gradient colours from TaxMenu so it matches the menu's look.
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' OK does the whole export. The form stays open afterwards, so another range can be
        ' exported.
        Call createFile()

    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wraps a value in double quotes, with its own quotes doubled, only when it contains a comma,
    ''' a quote or a line break, so it stays a single column. Other values pass through unchanged.
    ''' </summary>
    Private Function csv(ByVal p As String) As String
        ' A carriage return and a line feed are tested separately, so a bare CR or LF also
        ' triggers quoting, not only a CRLF pair. For example, Smith, John becomes "Smith, John",
        ' and a value containing 5" becomes "5""".
        If p.Contains(",") OrElse p.Contains("""") OrElse p.Contains(vbCr) OrElse p.Contains(vbLf) Then
            p = """" & p.Replace("""", """""") & """"
        End If
        Return p
    End Function

    ''' <summary>
    ''' The export is written in one pass. The header and every data row end with a trailing comma,
    ''' so each line carries one extra empty field at the end.
    ''' </summary>
    Private Sub createFile()
        ' open file
        Dim sfd As New SaveFileDialog
        sfd.InitialDirectory = TaxMenu.myDocsPath
        sfd.FileName = "TxExport.csv"
        sfd.CheckPathExists = True
        sfd.OverwritePrompt = True
        sfd.Filter = "Export files (*.csv)|*.csv|All files (*.*)|*.*"
        sfd.DefaultExt = "csv"
        sfd.Title = "Select a location for the TxExport.csv file"
        ' A cancelled dialog or an empty file name skips everything, including the wait cursor and
        ' the database query.
        If sfd.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso sfd.FileName <> "" Then
            Dim csvStream As System.IO.StreamWriter = Nothing
            ' These two-element arrays hold the county value at index 0 and the school value at
            ' index 1. They are reused for every parcel and rewritten by each calcRates call.
            Dim disc(1), face(1), penalty(1) As Decimal
            Cursor = Cursors.WaitCursor
            Try
                Dim record As New dbo.TaxMaster(TaxMenu.conn)
                Dim fromPar = p3.Text & "-" & p4.Text & "-" & p5.Text
                Dim toPar = pt3.Text & "-" & pt4.Text & "-" & pt5.Text
                ' The range test compares ParcelNo as text, so bounds "01-002-003" to "01-005-000"
                ' select by character order. Single quotes in the bounds are doubled so they stay
                ' inside the SQL string literals.
                Dim parcels As List(Of dbo.TaxMaster) = record.GetRecords("ParcelNo>='" & fromPar.Replace("'", "''") & "' and ParcelNo<='" & toPar.Replace("'", "''") & "'")
                If parcels.Count > 0 Then
                    ' The file is only created, and any existing file overwritten, once at least
                    ' one parcel matched. An empty range leaves the disk untouched.
                    csvStream = New System.IO.StreamWriter(sfd.FileName, False)
                    Dim sb As New System.Text.StringBuilder
                    sb.Append("TwpName,")
                    sb.Append("Date,")
                    sb.Append("Parcel,")
                    sb.Append("Name1,")
                    sb.Append("Name2,")
                    sb.Append("Name3,")
                    sb.Append("Addr1,")
                    sb.Append("PropDesc,")
                    sb.Append("CtyDatePaid,")
                    sb.Append("CtyAmountPaid,")
                    sb.Append("SchDatePaid,")
                    sb.Append("SchAmountPaid,")
                    sb.Append("Cpn1DatePaid,")
                    sb.Append("Cpn1AmountPaid,")
                    sb.Append("Cpn2DatePaid,")
                    sb.Append("Cpn2AmountPaid,")
                    sb.Append("Cpn3DatePaid,")
                    sb.Append("Cpn3AmountPaid,")
                    sb.Append("Cpn4DatePaid,")
                    sb.Append("Cpn4AmountPaid,")
                    sb.Append("CtyAssessment,")
                    sb.Append("SchAssessment,")
                    sb.Append("CtyDiscDate,")
                    sb.Append("CtyDiscAmount,")
                    sb.Append("SchDiscDate,")
                    sb.Append("SchDiscAmount,")
                    sb.Append("CtyFaceDate,")
                    sb.Append("CtyFaceAmount,")
                    sb.Append("SchFaceDate,")
                    sb.Append("SchFaceAmount,")
                    sb.Append("CtyPenDate,")
                    sb.Append("CtyPenAmount,")
                    sb.Append("SchPenDate,")
                    sb.Append("SchPenAmount,")
                    ' The header names three prior years with four columns each and ten interim
                    ' bills with seven columns each. This matches the fixed 3 and 10 iterations of
                    ' the row loops below.
                    For j = 1 To 3
                        sb.Append("PriCtyDate" & CStr(j) & ",")
                        sb.Append("PriCtyAmount" & CStr(j) & ",")
                        sb.Append("PriSchDate" & CStr(j) & ",")
                        sb.Append("PriSchAmount" & CStr(j) & ",")
                    Next
                    For i = 1 To 10
                        sb.Append("IntBill" & CStr(i) & ",")
                        sb.Append("IntType" & CStr(i) & ",")
                        sb.Append("IntOwner" & CStr(i) & ",")
                        sb.Append("IntDate" & CStr(i) & ",")
                        sb.Append("IntYear" & CStr(i) & ",")
                        sb.Append("IntDatePaid" & CStr(i) & ",")
                        sb.Append("IntAmount" & CStr(i) & ",")
                    Next
                    csvStream.WriteLine(sb.ToString())

                    For Each taxmaster In parcels
                        stat.Text = taxmaster.ParcelNo
                        ' DoEvents lets the status label repaint with the current parcel while the
                        ' long loop runs on the UI thread.
                        Application.DoEvents()
                        Call TaxMenu.calcRates(taxmaster, disc, face, penalty, Nothing)
                        sb = New System.Text.StringBuilder
                        sb.Append(csv(TaxMenu.taxDates.TwpName) & ",")
                        sb.Append(csv(Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy")) & ",")
                        ' Only the first two characters of CountyNo are used. A CountyNo beginning
                        ' "07" with parcel "01-002-003" gives 07-01-002-003. A CountyNo shorter
                        ' than two characters makes Substring throw, which ends the export through
                        ' the Catch.
                        sb.Append(csv(TaxMenu.taxDates.CountyNo.Substring(0, 2) & "-" & taxmaster.ParcelNo) & ",")
                        sb.Append(csv(taxmaster.OwnerName(0)) & ",")
                        sb.Append(csv(taxmaster.OwnerName(1)) & ",")
                        sb.Append(csv(taxmaster.OwnerName(2)) & ",")
                        sb.Append(csv(taxmaster.Address(0)) & ",")
                        sb.Append(csv(taxmaster.PropDesc(0)) & ",")
                        If taxmaster.PaidBoro.Equals("X") Then
                            sb.Append(csv(Format(taxmaster.DatePaidBoro, "MM/dd/yy")) & ",")
                        Else
                            sb.Append(csv("NOT PAID") & ",")
                        End If
                        sb.Append(csv(CStr(taxmaster.TotPaidBoro)) & ",")
                        ' When the first coupon is marked paid, the school date and amount columns
                        ' are left blank. The two commas keep the column count unchanged.
                        If taxmaster.PaidCoupon(0).Equals("X") = False Then
                            If taxmaster.PaidSchool.Equals("X") Then
                                sb.Append(csv(Format(taxmaster.DatePaidSchool, "MM/dd/yy")) & ",")
                            Else
                                sb.Append(csv("NOT PAID") & ",")
                            End If
                            sb.Append(csv(CStr(taxmaster.TotPaidSchool)) & ",")
                        Else
                            sb.Append(",,")
                        End If
                        Dim coupons As New dbo.TaxCoupons(TaxMenu.conn, taxmaster.ParcelNo)
                        ' Each of the four coupons always produces two fields: the date and amount
                        ' when marked "X", otherwise two empty fields.
                        For t = 0 To 3
                            If taxmaster.PaidCoupon(t).Equals("X") Then
                                sb.Append(csv(Format(coupons.DatePaid(t), "MM/dd/yy")) & ",")
                                sb.Append(csv(CStr(coupons.AmountPaid(t))) & ",")
                            Else
                                sb.Append(",,")
                            End If

                        Next
                        sb.Append(csv(CStr(taxmaster.BoroAssessment(0))) & ",")
                        sb.Append(csv(CStr(taxmaster.SchoolAssessment)) & ",")
                        sb.Append(csv(Format(TaxMenu.taxDates.ReDiscountDate, "MM/dd/yy")) & ",")
                        sb.Append(csv(CStr(disc(0))) & ",")
                        sb.Append(csv(Format(TaxMenu.taxDates.SchDiscountDate, "MM/dd/yy")) & ",")
                        sb.Append(csv(CStr(disc(1))) & ",")
                        sb.Append(csv(Format(TaxMenu.taxDates.ReFaceDate, "MM/dd/yy")) & ",")
                        sb.Append(csv(CStr(face(0))) & ",")
                        sb.Append(csv(Format(TaxMenu.taxDates.SchFaceDate, "MM/dd/yy")) & ",")
                        sb.Append(csv(CStr(face(1))) & ",")
                        sb.Append(csv(Format(TaxMenu.taxDates.RePenaltyDate, "MM/dd/yy")) & ",")
                        sb.Append(csv(CStr(penalty(0))) & ",")
                        sb.Append(csv(Format(TaxMenu.taxDates.SchPenaltyDate, "MM/dd/yy")) & ",")
                        sb.Append(csv(CStr(penalty(1))) & ",")
                        ' The newest three years come first because of the descending sort. The
                        ' iif turns the "X" flags into 1 or 0, which the If statements below read
                        ' as True or False.
                        Dim sql = "select top 3 YearPaid, iif(CtyPaid = 'X', 1, 0) as CountyPaid, CtyDatePaid, CtyAmountPaid, " &
                                "iif(SchPaid = 'X', 1, 0) as SchoolPaid, SchDatePaid, SchAmountPaid " &
                                "from TaxYears where ParcelNo=?" &
                                " order by YearPaid desc;"
                        Dim daa As New System.Data.OleDb.OleDbDataAdapter(sql, TaxMenu.conn)
                        daa.SelectCommand.Parameters.AddWithValue("?", taxmaster.ParcelNo)
                        Dim dtt As New DataTable
                        daa.Fill(dtt)
                        For n = 0 To 2
                            ' Years beyond those found are filled with "--------" and 0 for both
                            ' county and school. A parcel with one prior year therefore still
                            ' emits all twelve prior-year fields.
                            If n < dtt.Rows.Count Then
                                Dim rr As DataRow = dtt.Rows(n)
                                If rr("CountyPaid") Then
                                    sb.Append(csv(Format(rr("CtyDatePaid"), "MM/dd/yy")) & ",")
                                    sb.Append(csv(rr("CtyAmountPaid").ToString()) & ",")
                                Else
                                    sb.Append(csv("NOT PAID") & ",0,")
                                End If
                                If rr("SchoolPaid") Then
                                    sb.Append(csv(Format(rr("SchDatePaid"), "MM/dd/yy")) & ",")
                                    sb.Append(csv(rr("SchAmountPaid").ToString()) & ",")
                                Else
                                    sb.Append(csv("NOT PAID") & ",0,")
                                End If
                            Else
                                sb.Append(csv("--------") & ",0,")
                                sb.Append(csv("--------") & ",0,")
                            End If
                        Next
                        dtt.Dispose()
                        daa.Dispose()

                        ' Up to ten interim bills are taken in BillNo order. The seven fields
                        ' written for each bill line up with the IntBill through IntAmount
                        ' headers.
                        sql = "select top 10 * from TaxInterim where ParcelNo=? order by BillNo;"
                        daa = New System.Data.OleDb.OleDbDataAdapter(sql, TaxMenu.conn)
                        daa.SelectCommand.Parameters.AddWithValue("?", taxmaster.ParcelNo)
                        dtt = New DataTable
                        daa.Fill(dtt)
                        For n = 0 To 9
                            If n < dtt.Rows.Count Then
                                Dim rr As DataRow = dtt.Rows(n)
                                sb.Append(rr("BillNo").ToString() & ",")
                                sb.Append(rr("Type").ToString() & ",")
                                sb.Append(csv(rr("OwnerName").ToString()) & ",")
                                sb.Append(Format(rr("EffectiveDate"), "MM/dd/yy") & ",")
                                sb.Append(rr("Year").ToString() & ",")
                                If rr("Paid").Equals("X") Then
                                    sb.Append(csv(Format(rr("DatePaid"), "MM/dd/yy")) & ",")
                                    sb.Append(csv(rr("TotalPaid").ToString()) & ",")
                                Else
                                    sb.Append(csv("NOT PAID") & ",0,")
                                End If
                            Else
                                ' The filler gives seven fields: three empty, the dash date, a
                                ' zero year, an empty paid date and a zero amount. Rows with fewer
                                ' than ten bills stay aligned.
                                sb.Append(",,,--------,0,,0,")
                            End If

                        Next
                        dtt.Dispose()
                        daa.Dispose()

                        ' Each parcel's row is written as soon as it is built, so rows already
                        ' written remain in the file if a later parcel throws.
                        csvStream.WriteLine(sb.ToString())
                    Next
                    csvStream.Flush()
                    stat.Text = ""
                    Application.DoEvents()
                    MsgBox("Done.")
                Else
                    MsgBox("No parcels were in range.")
                End If
            Catch ex As Exception
                ' Any failure, whether in the database, the formatting or the file, is reported in
                ' a message box, and the remaining parcels are skipped.
                MsgBox("Error: " & ex.Message)
            Finally
                ' The stream exists only if a file was opened. Closing it in Finally releases the
                ' file even after an error.
                If csvStream IsNot Nothing Then
                    csvStream.Close()
                    csvStream.Dispose()
                End If
            End Try
            ' This runs after the Try because the Catch absorbs every exception, so the wait
            ' cursor is always restored.
            Cursor = Cursors.Default
        End If
    End Sub
End Class
