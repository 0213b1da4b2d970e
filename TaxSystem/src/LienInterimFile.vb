' Builds a fixed-width interim lien file and an optional printed report from TaxInterim records
' that are unpaid and have a lien year, and can also mark those records as liened. Both doLienFile
' and the page handler walk the records in parcel order. They sum the InterimMenu face and penalty
' rates into county, township, school and MCCC buckets, and emit one entry for each parcel when
' the parcel number changes and once more after the last record. The bucket fields are shared by
' the file pass and the print pass, so each pass clears them first. The report reads the tiList
' that the file pass loaded, so the file is always built before printing.
Imports System.Data.OleDb
Imports System.Text
Imports System.IO
Imports System.Drawing.Printing

Public Class LienInterimFile
    Inherits Valvolio.Forms.PForm

    ''' <summary>
    ''' Selects the .txt save name and filter in ok_Click; with False the .dat name is offered
    ''' instead.
    ''' </summary>
    Private Const Format_2017 As Boolean = True
    ''' <summary>
    ''' Created in doLienFile before any line is written so lienEntry can use its number and text
    ''' formatting, then replaced by the printing instance for the report.
    ''' </summary>
    Private printObj As PrintObject
    Private printToFile As Boolean
    Private printToFileName As String
    ''' <summary>
    ''' rowIdx is the next record of tiList for the page handler and persists across PrintPage
    ''' calls, so each page resumes where the last one stopped; totBills counts parcels printed.
    ''' </summary>
    Private rowIdx, totBills As Integer
    Private tiList As List(Of TaxSystem.dbo.TaxInterim)
    ''' <summary>
    ''' Running sums for the current parcel. Output subtracts face from each pena sum, so the
    ''' penalty part is pena minus face.
    ''' </summary>
    Private ctyFace, ctyPena, twpFace, twpPena As Decimal
    Private schFace, schPena, mcccFace, mcccPena As Decimal
    ''' <summary>
    ''' Report grand totals; the Pena totals hold only the penalty part (pena minus face), added in
    ''' printInterim.
    ''' </summary>
    Private totCtyFace, totCtyPena, totTwpFace, totTwpPena As Decimal
    Private totSchFace, totSchPena, totMcccFace, totMcccPena As Decimal
    ''' <summary>
    ''' True until the page handler takes its first record of a run, so the stale curParcel and
    ''' prevTi cannot trigger a parcel break; it is set True again after the last parcel is flushed.
    ''' </summary>
    Private firstLien As Boolean
    Private prevTi As TaxSystem.dbo.TaxInterim = Nothing
    Private curParcel As String = "~~~"

    Private Sub PrintLienFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' Marking interims as liened updates the database, so the link is disabled for a read-only
        ' database.
        codeAsLiened.Enabled = Not TaxMenu.readOnlyDatabase

        countyCode.Text = TaxMenu.taxDates.CountyNo
        ' Defaults to the year before the current one; ok_Click only checks that it is not empty.
        lienYear.Text = Now.Year - 1
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim saveFile As New SaveFileDialog
        Dim result As Windows.Forms.DialogResult

        ' Only emptiness is checked; the text goes into each file record and into the trailing "I"
        ' field as typed.
        If lienYear.Text = "" Then
            MsgBox("Please enter a Lien Year")
            Exit Sub
        End If

        If Format_2017 Then
            saveFile.FileName = "TxIntLn.txt"
            saveFile.Filter = "Lien files (TxIntLn.txt)|TxIntLn.txt|All files (*.*)|*.*"
            saveFile.DefaultExt = "txt"
        Else
            saveFile.FileName = "TxIntLn.dat"
            saveFile.Filter = "Lien files (TxIntLn.dat)|TxIntLn.dat|All files (*.*)|*.*"
            saveFile.DefaultExt = "dat"
        End If
        saveFile.OverwritePrompt = True
        saveFile.FilterIndex = 0
        saveFile.AddExtension = True
        saveFile.CheckPathExists = True
        result = saveFile.ShowDialog(Me)
        Select Case result
            ' OK and Yes both proceed; any other dialog result leaves without writing.
            Case Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Yes
                If Not saveFile.FileName = "" Then
                    ' doLienFile catches its own errors and shows its own messages, so the cursor
                    ' is restored after it returns.
                    Me.Cursor = Cursors.WaitCursor
                    doLienFile(saveFile.FileName)
                    Me.Cursor = Cursors.Default
                End If
            Case Else
        End Select
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub codeAsLiened_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles codeAsLiened.LinkClicked
        If MsgBox("Remove lien year and mark those interims as liened. Are you sure?", MsgBoxStyle.YesNo, "Are you sure?") = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If

        Dim cmd As OleDbCommand

        ' Order matters: rows are marked 'L' while a non-empty LienYear still finds them, then
        ' LienYear is cleared on every row, so the reverse order would mark nothing. Selection is
        ' on LienYear alone, so rows with Paid 'X' are marked too.
        Try
            cmd = New OleDbCommand("update TaxInterim set LienCode = 'L' where LienYear <> '';", TaxMenu.conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd = New OleDbCommand("update TaxInterim set LienYear='';", TaxMenu.conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            MsgBox("Done.")
        Catch e1 As Exception
            MsgBox("Error: " + e1.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one lienEntry line for each parcel whose face sum is positive. A parcel's line is
    ''' written only when a record with a different parcel number arrives, using lastTI (the
    ''' parcel's last record) for its text. The final parcel is flushed after the loop. The file is
    ''' then renamed after the county, and the user may print the report.
    ''' </summary>
    Private Sub doLienFile(fName As String)
        Dim fileCreated As Boolean = True
        Dim lastTI As TaxSystem.dbo.TaxInterim = Nothing
        Dim lastParcel As String = "~~~"
        Dim firstRec As Boolean = True
        Dim ti As TaxSystem.dbo.TaxInterim
        Dim disc, face, pena As Decimal

        Try
            ti = New TaxSystem.dbo.TaxInterim(TaxMenu.conn)
            ' Sorting by ParcelNo keeps a parcel's records adjacent, which the consecutive-parcel
            ' grouping below depends on.
            tiList = ti.GetRecords("Paid <> 'X' and LienYear <> '' order by ParcelNo")
        Catch e As Exception
            MsgBox("Unable to create Lien File: " & e.Message)
            Exit Sub
        End Try

        Dim lienFile As StreamWriter = Nothing
        fileCreated = False
        ' lienEntry formats through printObj, so a non-printing instance must exist before the
        ' first line.
        printObj = New PrintObject(False, "")

        Try
            lienFile = New StreamWriter(fName, False)

            If tiList.Count > 0 Then
                ctyFace = 0
                ctyPena = 0
                twpFace = 0
                twpPena = 0
                schFace = 0
                schPena = 0
                mcccFace = 0
                mcccPena = 0

                For Each ti In tiList
                    ' The loop reads InterimMenu.faceRate and penaRate right after calcRates runs
                    ' for this record.
                    Call InterimMenu.calcRates(ti, disc, face, pena)
                    ' The break test runs before the current record is added, so the sums still
                    ' belong to the previous parcel when its entry is written; firstRec blocks a
                    ' break against the "~~~" placeholder.
                    If Not lastParcel = ti.ParcelNo And Not firstRec Then
                        stat.Text = ti.ParcelNo
                        Application.DoEvents()

                        ' A parcel with no positive face in any bucket produces no line, but its
                        ' sums are still cleared.
                        If ctyFace > 0 Or mcccFace > 0 Or twpFace > 0 Or schFace > 0 Then
                            lienFile.WriteLine(lienEntry(lastTI))
                        End If
                        ctyFace = 0
                        ctyPena = 0
                        twpFace = 0
                        twpPena = 0
                        schFace = 0
                        schPena = 0
                        mcccFace = 0
                        mcccPena = 0
                    End If
                    firstRec = False
                    lastParcel = ti.ParcelNo
                    lastTI = ti
                    ' Type "T" records spread slots 0 to 7: slot 0 goes to county, slot 1 to MCCC
                    ' when the county setting's second entry is "Y", and the remaining slots
                    ' through 7 to township. With the flag off, slots 1 to 7 all go to township.
                    ' Any other type puts slots 0 to 3 into school.
                    If ti.Type.Equals("T") Then
                        Dim startD As Integer = 1
                        ctyFace += InterimMenu.faceRate(0)
                        ctyPena += InterimMenu.penaRate(0)
                        If TaxMenu.taxDates.County(1).Equals("Y") Then
                            mcccFace += InterimMenu.faceRate(1)
                            mcccPena += InterimMenu.penaRate(1)
                            startD = 2
                        End If
                        For i As Integer = startD To 7
                            twpFace += InterimMenu.faceRate(i)
                            twpPena += InterimMenu.penaRate(i)
                        Next
                    Else
                        For i As Integer = 0 To 3
                            schFace += InterimMenu.faceRate(i)
                            schPena += InterimMenu.penaRate(i)
                        Next
                    End If
                Next

                ' After the loop ti still holds the last record, so the status shows the final
                ' parcel while its pending sums are written.
                If Not firstRec Then
                    stat.Text = ti.ParcelNo
                    Application.DoEvents()

                    If ctyFace > 0 Or mcccFace > 0 Or twpFace > 0 Or schFace > 0 Then
                        lienFile.WriteLine(lienEntry(lastTI))
                    End If
                End If

                lienFile.Close()
                lienFile.Dispose()
                lienFile = Nothing

                Dim fn As String
                ' Replaces TxIntLn with the first two characters of the county code, so county
                ' "4512" turns ...\TxIntLn.txt into ...\45IntLn.txt. Replace is case-sensitive, so
                ' a chosen name without that exact text leaves fn equal to fName and no rename
                ' happens.
                fn = fName.Replace("TxIntLn", countyCode.Text.Substring(0, 2) & "IntLn")
                If Not String.Equals(fn, fName, StringComparison.OrdinalIgnoreCase) Then
                    Try
                        ' An existing file with the target name is deleted first because File.Move
                        ' does not overwrite.
                        File.Delete(fn)
                    Catch ex As FileNotFoundException
                        ' didn't exist.
                    End Try
                    Try
                        File.Move(fName, fn)
                    Catch ex As FileNotFoundException
                        ' didn't exist.
                    End Try
                End If
                ' Reached only when writing and renaming complete; an exception skips it, so no
                ' report is printed.
                fileCreated = True
            Else
                MsgBox("There are no interims to lien")
            End If
        Catch e As Exception
            MsgBox("Unable to create Lien File: " & e.Message)
        Finally
            If Not lienFile Is Nothing Then
                lienFile.Close()
                lienFile.Dispose()
            End If
        End Try

        stat.Text = ""
        Application.DoEvents()

        If MsgBox("Done creating lien file. Do you want to print the lien report now?", MsgBoxStyle.OkCancel, "Print Now?") = MsgBoxResult.Ok Then
        Else
            ' Declining clears fileCreated, so only an OK answer after a completed file leads to
            ' printing.
            fileCreated = False
        End If
        If fileCreated Then
            Dim pd As System.Drawing.Printing.PrintDocument
            ' The dialog chooses printer or file output; its choices are copied before disposal
            ' because the new PrintObject needs them.
            Dim dlg As SelectPrinter = New SelectPrinter("InterimsToLien.txt")

            dlg.ShowDialog(Me)
            If Not dlg.okClicked Then
                dlg.Dispose()
                Exit Sub
            End If

            printToFile = dlg.printToFile.Checked
            printToFileName = dlg.printToFileName.Text
            dlg.Dispose()

            pd = New System.Drawing.Printing.PrintDocument
            pd.PrinterSettings.PrinterName = TaxMenu.printerName
            pd.DefaultPageSettings.Margins = New Drawing.Printing.Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
            pd.DocumentName = "Interims to Lien"

            printObj = New PrintObject(printToFile, printToFileName)
            ' pd_BeginPrintLien resets the shared state before pd_PrintLien draws the pages.
            AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintLien
            AddHandler printObj.PrintPage, AddressOf pd_PrintLien
            printObj.zoom = TaxMenu.printZoom
            printObj.Print(pd, TaxMenu.printPreview, Me)
            ' The zoom chosen during printing or preview is kept for the next print.
            TaxMenu.printZoom = printObj.zoom

            pd.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Builds one fixed-width record from the parcel sums held in the shared fields, so it must run
    ''' before they are cleared; ti supplies only the text fields. Field order: county code padded
    ''' to 4, parcel number, lien year, eight amounts 11 wide, owner, ti(0) to ti(2), a 5-space
    ''' filler, first property description, and "I" plus the lien year.
    ''' </summary>
    Private Function lienEntry(ti As TaxSystem.dbo.TaxInterim) As String
        Dim s As New StringBuilder

        ' Pads to 4 characters, e.g. "45" gets two spaces and "4512" none.
        s.Append(countyCode.Text & Space(4 - countyCode.Text.Length))
        ' Drops the characters at positions 5 and 8, e.g. "12345-67-890" becomes "1234567890"; the
        ' parcel number needs at least 9 characters.
        s.Append(ti.ParcelNo.Substring(0, 5) & ti.ParcelNo.Substring(6, 2) & ti.ParcelNo.Substring(9))
        s.Append(lienYear.Text)
        ' Amounts go out as county, township, school, MCCC, each as face then penalty (pena minus
        ' face).
        s.Append(printObj.formatNum(ctyFace, 11, False))
        s.Append(printObj.formatNum(ctyPena - ctyFace, 11, False))
        s.Append(printObj.formatNum(twpFace, 11, False))
        s.Append(printObj.formatNum(twpPena - twpFace, 11, False))
        s.Append(printObj.formatNum(schFace, 11, False))
        s.Append(printObj.formatNum(schPena - schFace, 11, False))
        s.Append(printObj.formatNum(mcccFace, 11, False))
        s.Append(printObj.formatNum(mcccPena - mcccFace, 11, False))
        s.Append(printObj.formatLeftText(ti.OwnerName, 35))
        s.Append(printObj.formatLeftText(ti(0), 25))
        s.Append(printObj.formatLeftText(ti(1), 25))
        s.Append(printObj.formatLeftText(ti(2), 25))
        s.Append(printObj.formatLeftText("", 5))
        s.Append(printObj.formatLeftText(ti.PropDesc(0), 35))
        s.Append(printObj.formatLeftText("I" & lienYear.Text, 5))

        Return s.ToString
    End Function

    ''' <summary>
    ''' Clears the page number, bill count, grand totals, parcel sums and row index so a print run
    ''' starts from the first record of tiList. curParcel and prevTi stay stale, which firstLien
    ''' being True makes harmless.
    ''' </summary>
    Private Sub pd_BeginPrintLien(ByVal sender As Object, ByVal ev As PrintEventArgs)
        printObj.pageNo = 1
        totBills = 0
        totCtyFace = 0
        totCtyPena = 0
        totTwpFace = 0
        totTwpPena = 0
        totSchFace = 0
        totSchPena = 0
        totMcccFace = 0
        totMcccPena = 0
        ctyFace = 0
        ctyPena = 0
        twpFace = 0
        twpPena = 0
        schFace = 0
        schPena = 0
        mcccFace = 0
        mcccPena = 0
        rowIdx = 0
        firstLien = True
    End Sub

    ''' <summary>
    ''' Draws one page: the heading, the column titles, then parcel blocks from rowIdx on. Sums and
    ''' rowIdx are fields, so a parcel whose records straddle a page break keeps accumulating and is
    ''' printed on the next page. Grand totals are printed once after the last parcel, on an extra
    ''' page if they don't fit.
    ''' </summary>
    Private Sub pd_PrintLien(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim returnBill As Boolean = False
        Dim disc, face, pena As Decimal

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        Dim f As Font = TaxMenu.getRegularFont(10)
        Dim fbold As Font = TaxMenu.getBoldFont(6)
        Dim fd As Font = TaxMenu.getRegularFont(6)

        printObj.printFont = fbold
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered("INTERIMS TO LIEN")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("===============")
        printObj.printTextLine("")

        printObj.printTextLine("     NAME & ADDRESS                          LOCATION                                   COUNTY       TWP/BORO           MCCC         SCHOOL         TOTAL")
        printObj.printFont = fd
        While rowIdx < tiList.Count
            ' Checked before each record because that record may trigger a five-line printInterim
            ' block.
            If printObj.atBottom(12) Then
                Exit While
            End If
            Dim ti As TaxSystem.dbo.TaxInterim = tiList(rowIdx)

            Call InterimMenu.calcRates(ti, disc, face, pena)
            ' Same break logic as doLienFile: the previous parcel is printed with its sums before
            ' the current record is added.
            If Not curParcel = ti.ParcelNo And Not firstLien Then
                stat.Text = ti.ParcelNo
                Application.DoEvents()

                If ctyFace > 0 Or mcccFace > 0 Or twpFace > 0 Or schFace > 0 Then
                    printInterim(prevTi)
                    ' Only parcels with a positive face are counted, matching the lines written to
                    ' the file.
                    totBills += 1
                End If
                ctyFace = 0
                ctyPena = 0
                twpFace = 0
                twpPena = 0
                schFace = 0
                schPena = 0
                mcccFace = 0
                mcccPena = 0
            End If

            firstLien = False
            curParcel = ti.ParcelNo
            prevTi = ti
            ' Same slot split as doLienFile, so report amounts match the file.
            If ti.Type.Equals("T") Then
                Dim startD As Integer = 1
                ctyFace += InterimMenu.faceRate(0)
                ctyPena += InterimMenu.penaRate(0)
                If TaxMenu.taxDates.County(1).Equals("Y") Then
                    mcccFace += InterimMenu.faceRate(1)
                    mcccPena += InterimMenu.penaRate(1)
                    startD = 2
                End If
                For i As Integer = startD To 7
                    twpFace += InterimMenu.faceRate(i)
                    twpPena += InterimMenu.penaRate(i)
                Next
            Else
                For i As Integer = 0 To 3
                    schFace += InterimMenu.faceRate(i)
                    schPena += InterimMenu.penaRate(i)
                Next
            End If
            rowIdx += 1
        End While

        ' Records remain, so another page is requested.
        If rowIdx < tiList.Count Then
            ev.HasMorePages = True
        Else
            If Not firstLien Then
                stat.Text = prevTi.ParcelNo
                Application.DoEvents()

                If ctyFace > 0 Or mcccFace > 0 Or twpFace > 0 Or schFace > 0 Then
                    printInterim(prevTi)
                    totBills += 1
                End If
                ' Resetting firstLien stops the last parcel printing again if the totals move to
                ' another page, where the loop doesn't run because rowIdx already equals the
                ' count.
                firstLien = True
            End If

            ' If the totals don't fit, another page is requested; that call prints only the
            ' heading and then the totals.
            If printObj.atBottom(8) Then
                ev.HasMorePages = True
            Else
                printObj.printTextLine("")
                Dim sb As New StringBuilder
                ' Three rows follow: face totals, penalty totals, and their sum for each column.
                ' The last column adds all four buckets, e.g. county 100 and township 50 face give
                ' 150.
                sb.Append(printObj.formatLeftText("TOTAL NUMBER OF BILLS LISTED    " & totBills, 82))
                sb.Append(printObj.formatNum(totCtyFace, 13, True) & "  ")
                sb.Append(printObj.formatNum(totTwpFace, 13, True) & "  ")
                sb.Append(printObj.formatNum(totMcccFace, 13, True) & "  ")
                sb.Append(printObj.formatNum(totSchFace, 13, True) & "  ")
                sb.Append(printObj.formatNum(totCtyFace + totTwpFace + totMcccFace + totSchFace, 13, True) & "  ")
                printObj.printTextLine(sb.ToString)
                sb = New StringBuilder
                sb.Append(printObj.formatLeftText("", 82))
                sb.Append(printObj.formatNum(totCtyPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totTwpPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totMcccPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totSchPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totCtyPena + totTwpPena + totMcccPena + totSchPena, 13, True) & "  ")
                printObj.printTextLine(sb.ToString)
                sb = New StringBuilder
                sb.Append(printObj.formatLeftText("", 82))
                sb.Append(printObj.formatNum(totCtyFace + totCtyPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totTwpFace + totTwpPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totMcccFace + totMcccPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totSchFace + totSchPena, 13, True) & "  ")
                sb.Append(printObj.formatNum(totCtyFace + totTwpFace + totMcccFace + totSchFace + totCtyPena + totTwpPena + totMcccPena + totSchPena, 13, True) & "  ")
                printObj.printTextLine(sb.ToString)
            End If
        End If

        stat.Text = ""
        Application.DoEvents()

        ' Incremented after each page, so the next heading shows the next number.
        printObj.pageNo += 1
    End Sub

    ''' <summary>
    ''' Prints a parcel's five-line block from the shared sums and adds them to the grand totals.
    ''' Row 2 shows face for each bucket plus a total, row 3 the penalty (pena minus face), and row
    ''' 4 pena itself, e.g. face 100 and pena 110 print 100, 10 and 110. Only rows 2 and 3 feed the
    ''' grand totals; the totals block derives face plus penalty from them.
    ''' </summary>
    Private Sub printInterim(ti As TaxSystem.dbo.TaxInterim)
        Dim s As New StringBuilder
        Dim tot As Decimal

        ' Splits the county code after two characters, e.g. "4512" with parcel P gives "45-12-P";
        ' the code needs at least two characters.
        s.Append(printObj.formatLeftText(countyCode.Text.Substring(0, 2) & "-" & countyCode.Text.Substring(2) & "-" & ti.ParcelNo, 41))
        s.Append(printObj.formatLeftText(ti.PropDesc(0), 41))
        printObj.printTextLine(s.ToString)

        s = New StringBuilder
        s.Append(printObj.formatLeftText(ti.OwnerName, 41))
        s.Append(printObj.formatLeftText(ti.PropDesc(1), 41))
        tot = 0
        ' Columns run county, township, MCCC, school, then total, matching the report heading,
        ' unlike the file's order.
        s.Append(printObj.formatNum(ctyFace, 13, True) & "  ")
        s.Append(printObj.formatNum(twpFace, 13, True) & "  ")
        s.Append(printObj.formatNum(mcccFace, 13, True) & "  ")
        totCtyFace += ctyFace
        tot += ctyFace
        totMcccFace += mcccFace
        tot += mcccFace
        totTwpFace += twpFace
        tot += twpFace
        s.Append(printObj.formatNum(schFace, 13, True) & "  ")
        totSchFace += schFace
        tot += schFace
        s.Append(printObj.formatNum(tot, 13, True) & "  ")
        printObj.printTextLine(s.ToString)

        s = New StringBuilder
        s.Append(printObj.formatLeftText(ti(0), 41))
        s.Append(printObj.formatLeftText(ti.PropDesc(2), 41))
        tot = 0
        s.Append(printObj.formatNum(ctyPena - ctyFace, 13, True) & "  ")
        s.Append(printObj.formatNum(twpPena - twpFace, 13, True) & "  ")
        s.Append(printObj.formatNum(mcccPena - mcccFace, 13, True) & "  ")
        totCtyPena += ctyPena - ctyFace
        tot += ctyPena - ctyFace
        totTwpPena += twpPena - twpFace
        tot += twpPena - twpFace
        totMcccPena += mcccPena - mcccFace
        tot += mcccPena - mcccFace
        s.Append(printObj.formatNum(schPena - schFace, 13, True) & "  ")
        totSchPena += schPena - schFace
        tot += schPena - schFace
        s.Append(printObj.formatNum(tot, 13, True) & "  ")
        printObj.printTextLine(s.ToString)

        s = New StringBuilder
        s.Append(printObj.formatLeftText(ti(1), 41))
        s.Append(printObj.formatLeftText(ti.PropDesc(3), 41))
        tot = 0
        s.Append(printObj.formatNum(ctyPena, 13, True) & "  ")
        tot += ctyPena
        s.Append(printObj.formatNum(twpPena, 13, True) & "  ")
        tot += twpPena
        s.Append(printObj.formatNum(mcccPena, 13, True) & "  ")
        tot += mcccPena
        s.Append(printObj.formatNum(schPena, 13, True) & "  ")
        tot += schPena
        s.Append(printObj.formatNum(tot, 13, True) & "  ")
        printObj.printTextLine(s.ToString)

        s = New StringBuilder
        s.Append(printObj.formatLeftText(ti(2), 41))
        printObj.printTextLine(s.ToString)
        ' A blank line separates parcel blocks.
        printObj.printTextLine("")
    End Sub
End Class
