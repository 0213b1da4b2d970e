Imports System.Drawing.Printing

''' <summary>
''' Prints one letter per parcel with unpaid taxes (the PrintUnpaid selection): the collector's
''' heading, the owner's name and address, the letter text saved for the chosen letter type by
''' "Create Memo File for Letter" (UnpaidLetterMemo), and the amounts still owed.
''' </summary>
Public Class PrintUnpaidLetters
    ''' <summary>
    ''' The PrintObject made by each printLetters call; both page handlers write through it, and its
    ''' page number is reset at the start of every print pass.
    ''' </summary>
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    ''' <summary>
    ''' The letter text wrapped to 80 columns once per run; every letter prints the same lines.
    ''' </summary>
    Dim letterText As List(Of String)
    ''' <summary>
    ''' Read once per run by getFirstTaxCollectorInfo and used for both the heading and the
    ''' signature of each letter.
    ''' </summary>
    Dim collector As dbo.TaxCollectorInfo
    ''' <summary>
    ''' The parcels that owe something, with their amounts (index 0 county/boro/twp, 1 school).
    ''' </summary>
    Dim letters As List(Of dbo.TaxMaster)
    ''' <summary>
    ''' Kept in step with letters: owed(i) belongs to letters(i), row 0 county/boro/twp and row 1
    ''' school, with columns discount, face and penalty.
    ''' </summary>
    Dim owed As List(Of Decimal(,))
    ''' <summary>
    ''' Index of the next letter to print; each page advances it by one, and BeginPrint sets it back
    ''' to 0.
    ''' </summary>
    Dim rowIdx As Integer

    Private Sub PrintUnpaidLetters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        letterDate.Value = TaxMenu.taxDates.CashDate

        ' Description is shown while SelectedValue carries Letter, as in UnpaidLetterMemo.
        Dim da As New OleDb.OleDbDataAdapter("select * from refUnpaidLetterTypes order by Letter;", TaxMenu.conn)
        Dim dt As New DataTable
        da.Fill(dt)
        da.Dispose()
        memoType.DisplayMember = "Description"
        memoType.ValueMember = "Letter"
        memoType.DataSource = dt
        ' With no letter types the list stays empty and SelectedValue is Nothing, which ok_Click
        ' checks before anything else.
        If memoType.Items.Count > 0 Then memoType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Splits text into lines of at most width characters, breaking at spaces where it can; each
    ''' line break in the text starts a new line.
    ''' </summary>
    Friend Shared Function wrapText(text As String, width As Integer) As List(Of String)
        Dim lines As New List(Of String)
        ' Removing CR first lets both CRLF and LF line endings split paragraphs the same way; text
        ' with no LF is a single paragraph.
        For Each para As String In text.Replace(vbCr, "").Split(CChar(vbLf))
            ' An empty paragraph still adds an empty line after the loop, so blank lines between
            ' paragraphs are kept.
            para = para.TrimEnd()
            Do While para.Length > width
                ' LastIndexOf searches backward from index width, so a space just past the last
                ' allowed character can still be the break. Example with width 10 and "aaaa bbbbbb
                ' cc": the space at 4 is found, giving "aaaa", then "bbbbbb cc".
                Dim cut As Integer = para.LastIndexOf(" "c, width)
                ' With no space to break at, the word is cut hard at width, so para always gets
                ' shorter and the loop ends.
                If cut <= 0 Then cut = width
                lines.Add(para.Substring(0, cut).TrimEnd())
                para = para.Substring(cut).TrimStart()
            Loop
            lines.Add(para)
        Next
        Return lines
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If memoType.SelectedValue Is Nothing Then
            MsgBox("Please create a letter type with ""Create Memo File for Letter"" first.")
            Exit Sub
        End If
        ' Loads the saved text for the chosen Letter code; Valid is False when no text has been
        ' saved for it.
        Dim ul As New dbo.TaxUnpaidLetters(TaxMenu.conn, memoType.SelectedValue.ToString)
        If Not ul.Valid OrElse ul.Txt.Trim.Equals("") Then
            MsgBox("This letter has no text yet. Enter it with ""Create Memo File for Letter"".")
            Exit Sub
        End If
        ' At least one of cbt and school must be checked, since both choose which parcels and
        ' amounts printLetters uses.
        If Not cbt.Checked And Not school.Checked Then
            MsgBox("Please select County, School, or Both")
            Exit Sub
        End If

        ' The printer is asked for only after the checks pass, so cancelling here prints nothing.
        Dim selPrt As New SelectPrinter("UnpaidLetters.txt")
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        ' These are read before Dispose; the printer, margin adjustment and preview choice are
        ' already stored in TaxMenu by SelectPrinter's OK.
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        Dim n As Integer = printLetters(ul.Txt, printToFile, printToFileName)
        If n = 0 Then
            MsgBox("There are no unpaid parcels to write to.")
        ElseIf TaxMenu.printPreview = False Or printToFile = True Then
            MsgBox(n & " letters printed.")
        End If
    End Sub

    ''' <summary>
    ''' Prints a letter with the given text to every parcel that owes; returns the number of
    ''' letters.
    ''' </summary>
    Friend Function printLetters(txt As String, toFile As Boolean, fileName As String) As Integer
        ' Two entries each, 0 county/boro/twp and 1 school, reused for every parcel that
        ' PrintUnpaid.unpaidAmounts fills.
        Dim discount(1), face(1), penalty(1) As Decimal
        letterText = wrapText(txt, 80)
        collector = TaxMenu.getFirstTaxCollectorInfo()
        letters = New List(Of dbo.TaxMaster)
        owed = New List(Of Decimal(,))
        ' Only parcels for which unpaidAmounts returns True get a letter, with the same part
        ' choice used to select them.
        For Each tm As dbo.TaxMaster In PrintUnpaid.unpaidParcels(cbt.Checked, school.Checked, False)
            If PrintUnpaid.unpaidAmounts(tm, cbt.Checked, school.Checked, discount, face, penalty) Then
                letters.Add(tm)
                ' The values are copied into a new array because the three arrays are overwritten
                ' for the next parcel.
                owed.Add(New Decimal(,) {{discount(0), face(0), penalty(0)}, {discount(1), face(1), penalty(1)}})
            End If
        Next
        ' Returning before building a document means nothing is printed or previewed; ok_Click
        ' reports the zero.
        If letters.Count = 0 Then Return 0

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        ' Only the left margin takes the printAdjX offset; the right, top and bottom margins are
        ' fixed.
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Unpaid Tax Letters"

        printObj = New PrintObject(toFile, fileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintLetters
        AddHandler printObj.PrintPage, AddressOf pd_PrintLetters
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()
        Return letters.Count
    End Function

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub pd_BeginPrintLetters(ByVal sender As Object, ByVal ev As PrintEventArgs)
        ' Runs for each print pass, so printing after a preview starts again from the first letter.
        printObj.pageNo = 1
        rowIdx = 0
    End Sub

    Private Sub printIf(s As String)
        If Not s.Trim.Equals("") Then printObj.printTextLine(s)
    End Sub

    ''' <summary>
    ''' One letter per page.
    ''' </summary>
    Private Sub pd_PrintLetters(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Each PrintPage call prints exactly one letter, the one at rowIdx.
        Dim tm As dbo.TaxMaster = letters(rowIdx)
        Dim amt As Decimal(,) = owed(rowIdx)
        stat.Text = tm.ParcelNo
        ' DoEvents lets the status label repaint while the print loop runs.
        Application.DoEvents()

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printTextCenteredLine(collector.CollectorName)
        printObj.printFont = TaxMenu.getRegularFont(10)
        ' Blank heading lines are left out so the centred heading closes up.
        For Each s As String In New String() {collector(0), collector(1), collector.CityStateZip, collector.Phone}
            If Not s.Trim.Equals("") Then printObj.printTextCenteredLine(s)
        Next
        printObj.printTextLine("")
        printObj.printTextLine("")
        printObj.printTextLine(Format(letterDate.Value, "MMMM d, yyyy"))
        printObj.printTextLine("")
        ' The three tm(i) lines, then three address lines and the zip code, each left out when
        ' blank by printIf.
        For i As Integer = 0 To 2
            printIf(tm(i))
        Next
        For i As Integer = 0 To 2
            printIf(tm.Address(i))
        Next
        printIf(tm.ZipCode)
        printObj.printTextLine("")
        printObj.printTextLine("RE: PARCEL " & tm.ParcelNo & "   " & tm.PropDesc(0))
        printObj.printTextLine("")
        For Each s As String In letterText
            printObj.printTextLine(s)
        Next
        printObj.printTextLine("")
        ' The headings line up with the rows below: a 30-character label, then three 13-wide
        ' amounts with one space between them, e.g. "     DISCOUNT" is 13 characters.
        printObj.printTextLine(Space(30) & "     DISCOUNT          FACE       PENALTY")
        Dim titles() As String = {"COUNTY/BORO/TWP TAX", "SCHOOL TAX"}
        For i As Integer = 0 To 1
            ' A part whose face amount is zero or less gets no line.
            If amt(i, 1) > 0 Then
                printObj.printTextLine(printObj.formatLeftText(titles(i), 30) & printObj.formatNum(amt(i, 0), 13, True) & " " &
                    printObj.formatNum(amt(i, 1), 13, True) & " " & printObj.formatNum(amt(i, 2), 13, True))
            End If
        Next
        printObj.printTextLine("")
        printObj.printTextLine("Sincerely,")
        printObj.printTextLine("")
        printObj.printTextLine(collector.CollectorName)
        printObj.printTextLine(TaxMenu.taxDates.TwpName & " Tax Collector")

        rowIdx += 1
        ' Another page is asked for while letters remain, which gives one page per letter.
        ev.HasMorePages = rowIdx < letters.Count
        stat.Text = ""
        Application.DoEvents()
        printObj.pageNo += 1
    End Sub

End Class
