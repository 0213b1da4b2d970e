Imports System.Drawing.Printing

''' <summary>
''' Prints the notes kept in TaxMasterNotes (parcel notes, interim notes or both) by parcel, with
''' the owner's name and each note's full text.
''' </summary>
Public Class PrintParcelNotes
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    Dim notes As List(Of dbo.TaxMasterNotes)
    ''' <summary>
    ''' The note and the line within it where the next page resumes; a long note may run over a
    ''' page.
    ''' </summary>
    Dim rowIdx As Integer
    Dim lineIdx As Integer

    Private Sub PrintParcelNotes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
    End Sub

    ''' <summary>
    ''' The notes of the chosen type, by parcel and then oldest first.
    ''' </summary>
    Friend Function loadNotes() As List(Of dbo.TaxMasterNotes)
        Dim sel As String = "ParcelNo is not null"
        If typeParcel.Checked Then sel = "NoteType = 'P'"
        If typeInterim.Checked Then sel = "NoteType = 'I'"
        notes = New dbo.TaxMasterNotes(TaxMenu.conn).GetRecords(sel & " order by ParcelNo, DateCreated, Id")
        Return notes
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        Dim selPrt As New SelectPrinter("ParcelNotes.txt")
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        loadNotes()
        If notes.Count = 0 Then
            MsgBox("There are no notes to print.")
            Exit Sub
        End If

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Parcel Notes"

        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintNotes
        AddHandler printObj.PrintPage, AddressOf pd_PrintNotes
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()

        If TaxMenu.printPreview = False Or printToFile = True Then MsgBox("Done.")
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub pd_BeginPrintNotes(ByVal sender As Object, ByVal ev As PrintEventArgs)
        ' Runs for each print pass, so printing after a preview starts again from the first note.
        printObj.pageNo = 1
        rowIdx = 0
        lineIdx = 0
    End Sub

    Private Sub pd_PrintNotes(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(7.2F)
        printObj.printTextLine(TaxMenu.taxDates.TwpName)
        printObj.printText("DATE: " & Format(TaxMenu.taxDates.CashDate, "MM/dd/yyyy"))
        printObj.printTextCentered("PARCEL NOTES")
        printObj.setCursor(7, -1)
        printObj.printTextLine("PAGE: " & printObj.pageNo)
        printObj.printTextCenteredLine("============")
        printObj.printTextLine("")
        printObj.printTextLine("PARCEL#     DATE        TYPE  OWNER NAME")
        printObj.printTextLine("-------     ----        ----  ----------")
        printObj.printFont = TaxMenu.getRegularFont(7.2F)

        Do While rowIdx < notes.Count
            Dim n As dbo.TaxMasterNotes = notes(rowIdx)
            Dim lines As List(Of String) = PrintUnpaidLetters.wrapText(n.Notes, 90)
            If lineIdx = 0 Then
                ' A note starts only with room for its heading and a few lines of text.
                If printObj.atBottom(5) Then Exit Do
                stat.Text = n.ParcelNo
                Application.DoEvents()
                Dim tm As New dbo.TaxMaster(TaxMenu.conn, n.ParcelNo)
                printObj.printTextLine(printObj.formatLeftText(n.ParcelNo, 12) & printObj.formatLeftText(Format(n.DateCreated, "MM/dd/yyyy"), 12) &
                    printObj.formatLeftText(n.NoteType, 6) & tm(0))
            End If
            Do While lineIdx < lines.Count
                If printObj.atBottom(2) Then Exit Do
                printObj.printTextLine(Space(12) & lines(lineIdx))
                lineIdx += 1
            Loop
            If lineIdx < lines.Count Then Exit Do
            printObj.printTextLine("")
            lineIdx = 0
            rowIdx += 1
        Loop

        If rowIdx < notes.Count OrElse printObj.atBottom(3) Then
            ev.HasMorePages = True
        Else
            printObj.printTextLine("NOTES LISTED  " & notes.Count)
            ev.HasMorePages = False
        End If

        stat.Text = ""
        Application.DoEvents()
        printObj.pageNo += 1
    End Sub

End Class
