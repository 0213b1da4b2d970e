Imports System.Drawing.Printing
Imports StringBuilder = System.Text.StringBuilder

''' <summary>
''' Prints the name, address and description changes ParcelDataEdit logged in TaxMasterChangeLog and
''' not yet processed: the values before the change beside those now on file. With the clearing
''' option the listed changes are then marked Processed, so the next listing starts after them.
''' </summary>
Public Class PrintChanges
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    Friend changes As List(Of dbo.TaxMasterChangeLog)
    ''' <summary>
    ''' Holds the position in changes across PrintPage calls, so each page resumes where the last
    ''' one stopped.
    ''' </summary>
    Dim rowIdx As Integer

    Private Sub PrintChanges_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        clearFile.Enabled = Not TaxMenu.readOnlyDatabase
    End Sub

    ''' <summary>
    ''' The unprocessed changes, by parcel and then in the order they were made.
    ''' </summary>
    Friend Function loadChanges() As List(Of dbo.TaxMasterChangeLog)
        changes = New dbo.TaxMasterChangeLog(TaxMenu.conn).GetRecords("not Processed order by ParcelNo, ChangeDate, Id")
        Return changes
    End Function

    ''' <summary>
    ''' Marks every listed change Processed and returns how many were saved.
    ''' </summary>
    Friend Function clearChanges() As Integer
        Dim n As Integer = 0
        For Each c As dbo.TaxMasterChangeLog In changes
            c.Processed = True
            If c.Update() Then
                n += 1
            Else
                MsgBox("Error: " & c.LastError)
                Exit For
            End If
        Next
        Return n
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim selPrt As New SelectPrinter("Changes.txt")
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        loadChanges()
        If changes.Count = 0 Then
            MsgBox("There are no changes to print.")
            Exit Sub
        End If
        printReport(printToFile, printToFileName)
        If TaxMenu.printPreview = False Or printToFile = True Then MsgBox("Done.")

        ' The file is cleared only on request, after the listing, and only for the changes listed.
        If clearFile.Checked AndAlso Not TaxMenu.readOnlyDatabase Then
            If MsgBox("Mark the " & changes.Count & " changes listed as processed?", MsgBoxStyle.YesNo, "Clear Change File") = MsgBoxResult.Yes Then
                MsgBox(clearChanges() & " changes cleared.")
            End If
        End If
    End Sub

    Friend Sub printReport(toFile As Boolean, fileName As String)
        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Name/Address Changes"

        printObj = New PrintObject(toFile, fileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintChanges
        AddHandler printObj.PrintPage, AddressOf pd_PrintChanges
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        ' The zoom chosen in preview is kept for the next report.
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub pd_BeginPrintChanges(ByVal sender As Object, ByVal ev As PrintEventArgs)
        ' Runs for each print pass, so printing after a preview starts again from the first row.
        printObj.pageNo = 1
        rowIdx = 0
    End Sub

    Private Sub pd_PrintChanges(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(7.2F)
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered("NAME / ADDRESS CHANGES")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("======================")
        printObj.printTextLine("")
        printObj.printTextLine("PARCEL#     CHANGED     BEFORE THE CHANGE                          NOW ON FILE")
        printObj.printTextLine("-------     -------     -----------------                          -----------")
        printObj.printFont = TaxMenu.getRegularFont(7.2F)

        Do While rowIdx < changes.Count
            ' A change takes at most 12 lines, so it is never split across pages.
            If printObj.atBottom(12) Then Exit Do
            Dim c As dbo.TaxMasterChangeLog = changes(rowIdx)
            Dim tm As New dbo.TaxMaster(TaxMenu.conn, c.ParcelNo)
            stat.Text = c.ParcelNo
            Application.DoEvents()

            ' Before and after side by side: three name lines, three address lines, four
            ' description lines. Lines blank on both sides are left out.
            Dim before As New List(Of String), after As New List(Of String)
            For i As Integer = 0 To 2
                before.Add(c(i)) : after.Add(tm(i))
            Next
            For i As Integer = 0 To 2
                before.Add(c.Address(i)) : after.Add(tm.Address(i))
            Next
            For i As Integer = 0 To 3
                before.Add(c.PropDesc(i)) : after.Add(tm.PropDesc(i))
            Next
            Dim first As Boolean = True
            For i As Integer = 0 To before.Count - 1
                If before(i).Trim.Equals("") AndAlso after(i).Trim.Equals("") Then Continue For
                Dim ln As New StringBuilder
                If first Then
                    ln.Append(printObj.formatLeftText(c.ParcelNo, 12))
                    ln.Append(printObj.formatLeftText(Format(c.ChangeDate, "MM/dd/yyyy"), 12))
                    first = False
                Else
                    ln.Append(Space(24))
                End If
                ln.Append(printObj.formatLeftText(before(i), 43))
                ln.Append(after(i))
                printObj.printTextLine(ln.ToString)
            Next
            If first Then printObj.printTextLine(printObj.formatLeftText(c.ParcelNo, 12) & Format(c.ChangeDate, "MM/dd/yyyy"))
            If Not c.Additional.Trim.Equals("") Then printObj.printTextLine(Space(24) & "INFO: " & c.Additional)
            printObj.printTextLine("")
            rowIdx += 1
        Loop

        If rowIdx < changes.Count Then
            ev.HasMorePages = True
        ElseIf printObj.atBottom(3) Then
            ' The total goes on a page of its own when it does not fit.
            ev.HasMorePages = True
        Else
            printObj.printTextLine("CHANGES LISTED  " & changes.Count)
            ev.HasMorePages = False
        End If

        stat.Text = ""
        Application.DoEvents()
        printObj.pageNo += 1
    End Sub

End Class
