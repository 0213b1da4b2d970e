' Produces a printed "Parcels to Lien" report and, unless only totals are wanted, a fixed-width
' lien text file, both for parcels whose boro and/or school tax is still unpaid. ok_Click sets
' lmf, then doLienFile queries the candidate parcels into tmList, prints them through PrintObject,
' and afterwards walks tmList again to write one file record per parcel. pd_BeginPrintLien resets
' rowIdx and the running totals, and pd_PrintLien fills one page per call, resuming at rowIdx.
' Both passes call TaxMenu.calcRates, then adjustSchoolUnpaid, then apply the same skip tests, and
' read TaxMenu.faceRate and penaRate straight after, so report and file list the same parcels and
' amounts.
Imports System.Text
Imports Valvolio
Imports Valvolio.Forms


Partial Class LienFile
    Private Const Format_2017 As Boolean = True
    ''' <summary>
    ''' Lien millage record chosen in ok_Click; doLienFile and the print handlers read it for
    ''' calcRates, the County(1) flag, CountyNo and TwpName, so it must be set before doLienFile
    ''' runs.
    ''' </summary>
    Private lmf As dbo.TaxLienMillages
    ''' <summary>
    ''' The report printer while printing; doLienFile then replaces it with a non-file PrintObject
    ''' used only for formatNum and formatLeftText while writing the lien file.
    ''' </summary>
    Private printObj As PrintObject
    Private printToFile As Boolean, printToFileName As String
    ''' <summary>
    ''' Index in tmList of the next parcel to print; it persists between PrintPage calls so each
    ''' page resumes where the previous one stopped.
    ''' </summary>
    Private rowIdx As Integer
    ''' <summary>
    ''' Running report totals, reset in pd_BeginPrintLien, added to only for parcels actually
    ''' listed, and printed after the last parcel.
    ''' </summary>
    Private totParcels As Integer
    Private totCtyFace As Decimal, totCtyPena As Decimal
    Private totTwpFace As Decimal, totTwpPena As Decimal
    Private totSchFace As Decimal, totSchPena As Decimal
    Private totMcccFace As Decimal, totMcccPena As Decimal
    ''' <summary>
    ''' Candidate parcels ordered by ParcelNo, shared by the report pass and the file pass.
    ''' </summary>
    Private tmList As List(Of dbo.TaxMaster)
    Private tiList As List(Of dbo.TaxInterim)

    Private Sub LienFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Defaults the lien year to the year before the current one; the Integer result is
        ' converted implicitly to text.
        lienYear.Text = Now.Year - 1
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim dlg As YearEndCountySelect

        ' The lien year is checked only for being blank; its text goes into every file record as
        ' typed.
        If lienYear.Text = "" Then
            MsgBox("Please enter a Lien Year")
            Return
        End If
        ' The county picker appears only for dual-county setups with cbt checked; cancelling it
        ' returns before anything is queried or printed.
        If TaxMenu.isDualCounty() And cbt.Checked Then
            dlg = New YearEndCountySelect
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                lmf = New dbo.TaxLienMillages(TaxMenu.conn, dlg.county.SelectedValue.ToString)
            Else
                Return
            End If
            dlg.Dispose()
        Else
            ' Otherwise the first lien head supplies the millages.
            lmf = TaxMenu.getFirstLienHead()
        End If

        ' Buttons stay disabled for the whole run because doLienFile and the print handler call
        ' Application.DoEvents, which would otherwise let a second click start another run
        ' mid-way.
        Me.Cursor = Cursors.WaitCursor
        ok.Enabled = False
        cancel.Enabled = False
        doLienFile()
        cancel.Enabled = True
        ok.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub doLienFile()
        Dim doc As Printing.PrintDocument, printerSel As SelectPrinter, tm As dbo.TaxMaster
        Dim selDist As String
        Dim td As dbo.TaxDates
        Dim cFace As Decimal(), bFace As Decimal(), bPena As Decimal()
        Dim data As StringBuilder, dlg As SaveFileDialog, lienFileName As String
        Dim sw As IO.StreamWriter, twp As Decimal
        Dim ln As String, mcccFace As Decimal, mcccPena As Decimal

        ' The WHERE text picks candidates: boro parcels not marked paid, not exonerated and with
        ' some positive assessment or fixed bill; school parcels not paid, not exonerated and not
        ' exempt. With both boxes checked either condition qualifies a parcel.
        If cbt.Checked And school.Checked Then
            selDist = "(PaidBoro <> 'X' and (not BoroExonerated) and (BoroAssessment>0 or BoroAssessment2>0 or FixedBillAmount>0 or FixedBillAmount2>0 or FixedBillAmount3>0)) or (PaidSchool <> 'X' and (not SchoolExonerated) and ExemptSchool <> 'E')"
        ElseIf cbt.Checked Then
            selDist = "PaidBoro <> 'X' and (not BoroExonerated) and (BoroAssessment>0 or BoroAssessment2>0 or FixedBillAmount>0 or FixedBillAmount2>0 or FixedBillAmount3>0) "
        ElseIf school.Checked Then
            selDist = "PaidSchool <> 'X' and (not SchoolExonerated) and ExemptSchool <> 'E'"
        Else
            MsgBox("Please select County, School, or Both")
            Return
        End If

        ' For dual counties the candidates are narrowed to the chosen county.
        If TaxMenu.isDualCounty() And cbt.Checked Then
            td = TaxMenu.getTaxDates()
            ' Single quotes are doubled so the county number stays inside the SQL literal. Parcels
            ' with a blank or null CountyNo are also included. The selection is bracketed so the
            ' county applies to both halves of a boro-or-school selection.
            selDist = "(" & selDist & ") and (CountyNo='' or CountyNo is null or CountyNo='" & Replace(lmf.CountyNo, "'", "''") & "')"
        End If

        ' A failed query stops the run before any printer dialog appears.
        Try
            tm = New dbo.TaxMaster(TaxMenu.conn)
            tmList = tm.GetRecords(selDist & " order by ParcelNo")
        Catch ex As Exception
            MsgBox("Unable to create Lien File: " & ex.Message)
            Return
        End Try
        ' Cancelling the printer selection returns before printing, and so also before the lien
        ' file step.
        printerSel = New SelectPrinter("ParcelsToLien.txt")
        printerSel.ShowDialog(Me)
        If Not printerSel.okClicked Then
            printerSel.Dispose()
            Return
        End If
        ' The choices are read before Dispose, since the dialog's controls are needed for them.
        printToFile = printerSel.printToFile.Checked
        printToFileName = printerSel.printToFileName.Text
        printerSel.Dispose()
        doc = New Printing.PrintDocument
        doc.PrinterSettings.PrinterName = TaxMenu.printerName
        ' Only the left margin is shifted, by TaxMenu.printAdjX.
        doc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        doc.DocumentName = "Parcels to Lien" & IIf(totalsOnly.Checked, " (Totals)", "").ToString()
        printObj = New PrintObject(printToFile, printToFileName)
        ' BeginPrint resets rowIdx and the totals before each print run; PrintPage then draws one
        ' page per call until HasMorePages stays False.
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintLien
        AddHandler printObj.PrintPage, AddressOf pd_PrintLien
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(doc, TaxMenu.printPreview, Me)
        ' The zoom chosen in preview is kept so the next report opens at the same zoom.
        TaxMenu.printZoom = printObj.zoom
        doc.Dispose()

        ' The lien file is offered only for the full report, and only after the user confirms.
        If Not totalsOnly.Checked Then
            sw = Nothing
            ' Slot 0 of each array pairs with boro (tested with PaidBoro) and slot 1 with school
            ' (tested with PaidSchool); calcRates fills them per parcel.
            cFace = New Decimal(1) {}
            bFace = New Decimal(1) {}
            bPena = New Decimal(1) {}
            dlg = New SaveFileDialog
            If MsgBox("Done printing. Do you want to create the lien file now?", vbOKCancel, "Create Lien File Now?") <> vbOK Then
                Return
            End If
            If True Then
                dlg.FileName = "TxLiens.txt"
                dlg.Filter = "Lien files (TxLiens.txt)|TxLiens.txt|All files (*.*)|*.*"
                dlg.DefaultExt = "txt"
            Else
                dlg.FileName = "TxLiens.dat"
                dlg.Filter = "Lien files (TxLiens.dat)|TxLiens.dat|All files (*.*)|*.*"
                dlg.DefaultExt = "dat"
            End If
            dlg.OverwritePrompt = True
            dlg.FilterIndex = 0
            dlg.AddExtension = True
            dlg.CheckPathExists = True

            ' Accepts DialogResult.OK (1) or Yes (6); any other result leaves without writing.
            Select Case dlg.ShowDialog(Me)
                Case 1, 6
                    ' ok
                Case Else
                    Return
            End Select

            If dlg.FileName.Equals("") Then Return
            lienFileName = dlg.FileName
            printObj = New PrintObject(False, "")

            Try
                ' False overwrites any existing file instead of appending.
                sw = New IO.StreamWriter(lienFileName, False)
                If tmList.Count > 0 Then

                    For Each tm In tmList
                        ' CountyNo is filled before it is written at the start of the record.
                        TaxMenu.fillMasterCountyNo(tm)
                        TaxMenu.calcRates(tm, cFace, bFace, bPena, lmf)
                        ' adjustSchoolUnpaid must run after calcRates, because it replaces the
                        ' school slot calcRates just filled.
                        adjustSchoolUnpaid(tm, bFace, bPena)
                        ' With both boxes checked a parcel is skipped only when neither side is
                        ' owed; for example bFace(0)=0 with bFace(1)=300 and PaidSchool not "X"
                        ' keeps the parcel.
                        If cbt.Checked And school.Checked Then
                            If (bFace(0) <= 0 Or tm.PaidBoro.Equals("X")) And (bFace(1) <= 0 Or tm.PaidSchool.Equals("X")) Then
                                Continue For
                            End If
                        ElseIf cbt.Checked Then
                            If bFace(0) <= 0 Then Continue For
                        ElseIf school.Checked Then
                            If bFace(1) <= 0 Then Continue For
                        End If
                        ' The status label shows the current parcel; DoEvents lets it repaint
                        ' during the loop.
                        stat.Text = tm.ParcelNo
                        Application.DoEvents()
                        data = New StringBuilder
                        data.Append(tm.CountyNo)
                        ' Characters at index 5 and 8 of the parcel number are dropped; for
                        ' example "12345-67-890" becomes "1234567890". A parcel number shorter
                        ' than nine characters throws, which the outer Catch reports and which
                        ' ends the file at that point.
                        data.Append(tm.ParcelNo.Substring(0, 5) & tm.ParcelNo.Substring(6, 2) & tm.ParcelNo.Substring(9))
                        data.Append(lienYear.Text)
                        mcccFace = 0 : mcccPena = 0
                        ' mcccFace and mcccPena stay 0 unless the county flag is "Y". The MCCC
                        ' fields written below are then zero.
                        If cbt.Checked AndAlso Not tm.PaidBoro.Equals("X") Then
                            If lmf.County(1).Equals("Y") Then mcccFace = TaxMenu.faceRate(1) : mcccPena = TaxMenu.penaRate(1)
                            ' The boro group is four 11-wide fields: county face, county penalty,
                            ' township face, township penalty; a paid or unselected boro side
                            ' writes four zeros.
                            data.Append(printObj.formatNum(TaxMenu.faceRate(0), 11, False))
                            data.Append(printObj.formatNum(TaxMenu.penaRate(0) - TaxMenu.faceRate(0), 11, False))
                            ' The township face is what is left of the boro face after the county
                            ' and MCCC shares. For example, bFace(0)=1000, faceRate(0)=200 and
                            ' mcccFace=50 give 750.
                            twp = bFace(0) - (TaxMenu.faceRate(0) + mcccFace)
                            data.Append(printObj.formatNum(twp, 11, False))
                            ' penaRate and bPena hold face plus penalty, so the face is taken off
                            ' to leave only the penalty. For example, bPena(0)=1100,
                            ' penaRate(0)=220, mcccPena=55 and twp=750 give 1100-275-750=75.
                            data.Append(printObj.formatNum(bPena(0) - (TaxMenu.penaRate(0) + mcccPena) - twp, 11, False))
                        Else
                            data.Append(printObj.formatNum(0, 11, False))
                            data.Append(printObj.formatNum(0, 11, False))
                            data.Append(printObj.formatNum(0, 11, False))
                            data.Append(printObj.formatNum(0, 11, False))
                        End If
                        ' The school group is face then penalty alone, the penalty being bPena(1)
                        ' less bFace(1).
                        If school.Checked And Not tm.PaidSchool.Equals("X") Then
                            data.Append(printObj.formatNum(bFace(1), 11, False))
                            data.Append(printObj.formatNum(bPena(1) - bFace(1), 11, False))
                        Else
                            data.Append(printObj.formatNum(0, 11, False))
                            data.Append(printObj.formatNum(0, 11, False))
                        End If
                        If True Then
                            ' The MCCC face and penalty fields are written for every record.
                            data.Append(printObj.formatNum(mcccFace, 11, False))
                            data.Append(printObj.formatNum(mcccPena - mcccFace, 11, False))
                        End If

                        ' Text fields follow at fixed widths 35, 25, 25, 25, 5, 35 and a blank 5,
                        ' keeping each record the same length when CountyNo has one length
                        ' throughout.
                        data.Append(printObj.formatLeftText(tm.OwnerName(0), 35))
                        data.Append(printObj.formatLeftText(tm.OwnerName(1), 25))
                        data.Append(printObj.formatLeftText(tm.OwnerName(2), 25))
                        data.Append(printObj.formatLeftText(tm.Address(0), 25))
                        data.Append(printObj.formatLeftText(tm.ZipCode, 5))
                        data.Append(printObj.formatLeftText(tm.PropDesc(0), 35))
                        data.Append(printObj.formatLeftText("", 5))
                        sw.WriteLine(data.ToString())
                    Next
                    ' The writer is closed before the rename and set to Nothing so the Finally
                    ' block does not close it again.
                    sw.Close()
                    sw.Dispose()
                    sw = Nothing
                    ' The output is renamed to start with the first two characters of the county
                    ' number. The old target is deleted first because File.Move throws when the
                    ' destination exists, unless the name holds no "TxLiens" and so is the file
                    ' just written. Errors from either step are ignored, so the file can stay
                    ' under the name the user chose.
                    ln = lienFileName.Replace("TxLiens", TaxMenu.getTaxDates(lmf.CountyNo).CountyNo.Substring(0, 2) & "TxLiens")
                    Try
                        If ln <> lienFileName Then IO.File.Delete(ln)
                    Catch
                    End Try
                    Try
                        IO.File.Move(lienFileName, ln)
                    Catch
                    End Try
                Else
                    ' This message appears only when the query found nothing; if every parcel is
                    ' skipped an empty file is still written.
                    MsgBox("There are no properties to lien")
                End If
            Catch ex As Exception
                MsgBox("Unable to create Lien File: " & ex.Message)
            Finally
                ' Closes the writer when an exception left it open, keeping whatever records were
                ' already written.
                If sw IsNot Nothing Then
                    sw.Close()
                    sw.Dispose()
                End If
            End Try
            stat.Text = ""
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Only with school checked, replaces the school slot of the caller's arrays with what is still
    ''' unpaid; the arrays are references, so the ByVal parameters still change the caller's
    ''' elements. Installment payers whose first coupon is paid get the sum of their unpaid coupons;
    ''' everyone else has TotPaidSchool taken from both the face and the face-plus-penalty figures.
    ''' </summary>
    Private Sub adjustSchoolUnpaid(ByVal tm As dbo.TaxMaster, ByVal face As Decimal(), ByVal penalty As Decimal())
        Dim nFace As Decimal, nPena As Decimal
        Dim cFace As Decimal, cPena As Decimal, coup As dbo.TaxCoupons

        nFace = 0 : nPena = 0
        If school.Checked Then
            If tm.PayInstallments.Equals("X") And tm.PaidCoupon(0).Equals("X") Then
                coup = New dbo.TaxCoupons(TaxMenu.conn, tm.ParcelNo)
                nFace = 0 : nPena = 0
                ' Each of the six coupons holds four amounts; only coupons not marked "X" are
                ' added.
                For i = 0 To 5
                    If Not tm.PaidCoupon(i).Equals("X") Then
                        cFace = 0 : cPena = 0
                        Select Case i
                            Case 0 : For j = 0 To 3 : cFace += coup(j) : Next
                            Case 1 : For j = 0 To 3 : cFace += coup.FaceAmount2_(j) : cPena += coup.PenaltyAmount2_(j) : Next
                            Case 2 : For j = 0 To 3 : cFace += coup.FaceAmount3_(j) : cPena += coup.PenaltyAmount3_(j) : Next
                            Case 3 : For j = 0 To 3 : cFace += coup.FaceAmount4_(j) : cPena += coup.PenaltyAmount4_(j) : Next
                            Case 4 : For j = 0 To 3 : cFace += coup.FaceAmount5_(j) : cPena += coup.PenaltyAmount5_(j) : Next
                            Case 5 : For j = 0 To 3 : cFace += coup.FaceAmount6_(j) : cPena += coup.PenaltyAmount6_(j) : Next
                        End Select
                        nFace += cFace
                        ' nPena keeps face plus penalty, the same convention as bPena; for example
                        ' an unpaid coupon of face 100 and penalty 10 plus one of face 100 and no
                        ' penalty give nFace 200 and nPena 210.
                        nPena += cFace + cPena
                    End If
                Next
            Else
                ' For example face 500, face-plus-penalty 550 and 200 paid give 300 and 350, so
                ' the penalty of 50 is untouched.
                nFace = face(1) - tm.TotPaidSchool
                nPena = penalty(1) - tm.TotPaidSchool
            End If
            face(1) = nFace
            penalty(1) = nPena
        End If


    End Sub

    ''' <summary>
    ''' Runs before the first page, so a repeated print run starts again from the first parcel with
    ''' zero totals.
    ''' </summary>
    Private Sub pd_BeginPrintLien(ByVal sender As Object, ByVal ev As Printing.PrintEventArgs)
        printObj.pageNo = 1
        totParcels = 0
        totCtyFace = 0
        totCtyPena = 0
        totTwpFace = 0
        totTwpPena = 0
        totSchFace = 0
        totSchPena = 0
        totMcccFace = 0
        totMcccPena = 0
        rowIdx = 0

    End Sub

    ''' <summary>
    ''' Draws one page: the header, then five text lines and a blank per parcel (location, face row,
    ''' penalty row, face-plus-penalty row, address with assessments), in columns county, township,
    ''' MCCC, school and total. The final page adds three totals rows.
    ''' </summary>
    Private Sub pd_PrintLien(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)
        Dim tm As dbo.TaxMaster, cFace As Decimal(), bFace As Decimal(), bPena As Decimal()
        Dim hiliteIt As Boolean = False
        Dim pf10 As Font, pfB6 As Font, pf6 As Font, line As StringBuilder
        Dim parcelFace As Decimal, parcelPena As Decimal, twpFace As Decimal, twpPena As Decimal
        Dim mcccFace As Decimal, mcccPena As Decimal
        Dim prop As Decimal

        ' The arrays are reused for each parcel on this page; calcRates refills them every time.
        cFace = New Decimal(1) {}
        bFace = New Decimal(1) {}
        bPena = New Decimal(1) {}
        printObj.newPage(ev.Graphics, ev.MarginBounds)
        pf10 = TaxMenu.getRegularFont(10.0F)
        pfB6 = TaxMenu.getBoldFont(6.0F)
        pf6 = TaxMenu.getRegularFont(6.0F)

        printObj.printFont = pfB6
        printObj.printTextLine(lmf.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered("PARCELS TO LIEN")
        printObj.setCursor(7.0R, -1.0R)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("===============")

        printObj.printTextLine("")
        printObj.printTextLine("     NAME & ADDRESS                          LOCATION                                   COUNTY       TWP/BORO           MCCC         SCHOOL         TOTAL")
        printObj.printFont = pf6
        While rowIdx < tmList.Count
            tm = tmList(rowIdx)
            TaxMenu.fillMasterCountyNo(tm)
            ' The bottom check comes before the parcel is processed, so a parcel is never split
            ' across pages; rowIdx is left pointing at it for the next page.
            If printObj.atBottom(12) Then Exit While
            stat.Text = tm.ParcelNo
            Application.DoEvents()
            TaxMenu.calcRates(tm, cFace, bFace, bPena, lmf)
            adjustSchoolUnpaid(tm, bFace, bPena)
            ' Same skip rules as the file pass; skipped parcels advance rowIdx but are not counted
            ' in totParcels.
            If cbt.Checked And school.Checked Then
                If (bFace(0) <= 0 Or tm.PaidBoro.Equals("X")) And (bFace(1) <= 0 Or tm.PaidSchool.Equals("X")) Then
                    rowIdx += 1 : Continue While
                End If
            ElseIf cbt.Checked Then
                If bFace(0) <= 0 Then rowIdx += 1 : Continue While
            ElseIf school.Checked Then
                If bFace(1) <= 0 Then rowIdx += 1 : Continue While
            End If
            line = New StringBuilder
            ' CountyNo is split after its second character; for example CountyNo "1234" and parcel
            ' "5" print as "12-34-5".
            line.Append(printObj.formatLeftText(tm.CountyNo.Substring(0, 2) & "-" & tm.CountyNo.Substring(2) & "-" & tm.ParcelNo, 41))
            line.Append(printObj.formatLeftText(tm.PropDesc(0), 41))
            ' With totals only, lines are built but not printed, while the totals still accumulate
            ' so the final rows match the full report.
            If Not totalsOnly.Checked Then printObj.printTextLine(line.ToString)
            line = New StringBuilder
            line.Append(printObj.formatLeftText(tm.OwnerName(0), 41))
            line.Append(printObj.formatLeftText(tm.PropDesc(1), 41))
            ' parcelFace and parcelPena hold this parcel's total across all columns, for the TOTAL column.
            parcelFace = 0 : mcccFace = 0 : mcccPena = 0 : twpFace = 0 : twpPena = 0
            If cbt.Checked AndAlso Not tm.PaidBoro.Equals("X") Then
                If lmf.County(1).Equals("Y") Then mcccFace = TaxMenu.faceRate(1) : mcccPena = TaxMenu.penaRate(1)
                line.Append(printObj.formatNum(TaxMenu.faceRate(0), 13, True) & "  ")
                twpFace = bFace(0) - (TaxMenu.faceRate(0) + mcccFace)
                line.Append(printObj.formatNum(twpFace, 13, True) & "  ")
                line.Append(printObj.formatNum(mcccFace, 13, True) & "  ")
                totCtyFace += TaxMenu.faceRate(0) : totTwpFace += twpFace : totMcccFace += mcccFace
                ' The whole boro face is added, which equals the county, township and MCCC faces
                ' together.
                parcelFace += bFace(0)
            Else
                line.Append(printObj.formatNum(0, 13, True) & "  ")
                line.Append(printObj.formatNum(0, 13, True) & "  ")
                line.Append(printObj.formatNum(0, 13, True) & "  ")
            End If
            If school.Checked And Not tm.PaidSchool.Equals("X") Then
                line.Append(printObj.formatNum(bFace(1), 13, True) & "  ")
                totSchFace += bFace(1)
                parcelFace += bFace(1)
            Else
                line.Append(printObj.formatNum(0, 13, True) & "  ")
            End If
            line.Append(printObj.formatNum(parcelFace, 13, True) & "  ")
            If Not totalsOnly.Checked Then printObj.printTextLine(line.ToString)
            line = New StringBuilder
            line.Append(printObj.formatLeftText(tm.OwnerName(1), 41))
            line.Append(printObj.formatLeftText(tm.PropDesc(2), 41))
            parcelPena = 0
            If cbt.Checked And Not tm.PaidBoro.Equals("X") Then
                line.Append(printObj.formatNum(TaxMenu.penaRate(0) - TaxMenu.faceRate(0), 13, True) & "  ")
                ' Here twpPena holds the township face plus penalty, and only twpPena less twpFace
                ' is printed as penalty; for example bPena(0)=1100, penaRate(0)=220 and
                ' mcccPena=55 give twpPena 825, printing 75 with a twpFace of 750.
                twpPena = bPena(0) - (TaxMenu.penaRate(0) + mcccPena)
                line.Append(printObj.formatNum(twpPena - twpFace, 13, True) & "  ")
                line.Append(printObj.formatNum(mcccPena - mcccFace, 13, True) & "  ")
                totCtyPena += TaxMenu.penaRate(0) - TaxMenu.faceRate(0)
                totMcccPena += mcccPena - mcccFace
                totTwpPena += twpPena - twpFace
                parcelPena += bPena(0) - bFace(0)
            Else
                line.Append(printObj.formatNum(0, 13, True) & "  ")
                line.Append(printObj.formatNum(0, 13, True) & "  ")
                line.Append(printObj.formatNum(0, 13, True) & "  ")
            End If
            If school.Checked And Not tm.PaidSchool.Equals("X") Then
                line.Append(printObj.formatNum(bPena(1) - bFace(1), 13, True) & "  ")
                totSchPena += bPena(1) - bFace(1)
                parcelPena += bPena(1) - bFace(1)
            Else
                line.Append(printObj.formatNum(0, 13, True) & "  ")
            End If
            line.Append(printObj.formatNum(parcelPena, 13, True) & "  ")
            If Not totalsOnly.Checked Then printObj.printTextLine(line.ToString)
            line = New StringBuilder
            line.Append(printObj.formatLeftText(tm.OwnerName(2), 41))
            line.Append(printObj.formatLeftText(tm.PropDesc(3), 41))
            ' The third row shows face plus penalty per column, and prop sums them for the total
            ' column.
            prop = 0
            If cbt.Checked And Not tm.PaidBoro.Equals("X") Then
                line.Append(printObj.formatNum(TaxMenu.penaRate(0), 13, True) & "  ") : prop += TaxMenu.penaRate(0)
                line.Append(printObj.formatNum(twpPena, 13, True) & "  ") : prop += twpPena
                line.Append(printObj.formatNum(mcccPena, 13, True) & "  ") : prop += mcccPena
            Else
                line.Append(printObj.formatNum(0, 13, True) & "  ")
                line.Append(printObj.formatNum(0, 13, True) & "  ")
                line.Append(printObj.formatNum(0, 13, True) & "  ")
            End If
            If school.Checked And Not tm.PaidSchool.Equals("X") Then
                line.Append(printObj.formatNum(bPena(1), 13, True) & "  ") : prop += bPena(1)
            Else
                line.Append(printObj.formatNum(0, 13, True) & "  ")
            End If
            line.Append(printObj.formatNum(prop, 13, True) & "  ")
            If Not totalsOnly.Checked Then printObj.printTextLine(line.ToString)

            line = New StringBuilder
            line.Append(printObj.formatLeftText(tm.Address(0), 41))
            line.Append(printObj.formatLeftText("B-" & printObj.formatInt(tm.BoroAssessment(0), 13, True) & " S-" & printObj.formatInt(tm.SchoolAssessment, 13, True), 41))
            If Not totalsOnly.Checked Then
                printObj.printTextLine(line.ToString)
                printObj.printTextLine("")
            End If
            totParcels += 1
            rowIdx += 1
        End While
        ' Parcels left over go to the next page.
        If rowIdx < tmList.Count Then
            ev.HasMorePages = True
        Else
            ' When the last parcel fills the page, the totals move to an extra page of their own.
            If printObj.atBottom(12) Then
                ev.HasMorePages = True
            Else
                ' print final totals
                If totalsOnly.Checked Then printObj.printTextLine("")
                line = New StringBuilder
                line.Append(printObj.formatLeftText("TOTAL NUMBER OF PARCELS LISTED    " & totParcels, 82))
                line.Append(printObj.formatNum(totCtyFace, 13, True) & "  ")
                line.Append(printObj.formatNum(totTwpFace, 13, True) & "  ")
                line.Append(printObj.formatNum(totMcccFace, 13, True) & "  ")
                line.Append(printObj.formatNum(totSchFace, 13, True) & "  ")
                ' The grand total adds the four face totals; the two rows below repeat this for
                ' penalties and for face plus penalty.
                line.Append(printObj.formatNum(totCtyFace + totTwpFace + totMcccFace + totSchFace, 13, True) & "  ")
                printObj.printTextLine(line.ToString)

                line = New StringBuilder
                line.Append(printObj.formatLeftText("", 82))
                line.Append(printObj.formatNum(totCtyPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totTwpPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totMcccPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totSchPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totCtyPena + totTwpPena + totMcccPena + totSchPena, 13, True) & "  ")
                printObj.printTextLine(line.ToString)

                line = New StringBuilder
                line.Append(printObj.formatLeftText("", 82))
                line.Append(printObj.formatNum(totCtyFace + totCtyPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totTwpFace + totTwpPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totMcccFace + totMcccPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totSchFace + totSchPena, 13, True) & "  ")
                line.Append(printObj.formatNum(totCtyFace + totTwpFace + totMcccFace + totSchFace +
                                               totCtyPena + totTwpPena + totMcccPena + totSchPena, 13, True) & "  ")
                printObj.printTextLine(line.ToString)
            End If
        End If
        stat.Text = ""
        Application.DoEvents()
        ' Advanced after every page so the next page prints the next number.
        printObj.pageNo += 1
    End Sub

End Class
