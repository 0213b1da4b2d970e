Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Text

''' <summary>
''' Prints a text report line by line for the report forms. The form's BeginPrint and PrintPage
''' handlers run once per pass: in the preview, again when the preview is printed, and when
''' printing to a file, where every printed line is written to the file as text instead.
''' Positions are kept in hundredths of an inch from the top left of the margins.
''' </summary>
Public Class PrintObject
    Public Event BeginPrint As PrintEventHandler
    Public Event PrintPage As PrintPageEventHandler

    ''' <summary>
    ''' Zoom of the print preview. After Print it holds the zoom the user left the preview at.
    ''' </summary>
    Public zoom As Double = 1.0
    Public pageNo As Integer
    Public printFont As Font

    Private toFile As Boolean, fileName As String
    Private writer As IO.StreamWriter
    Private g As Graphics, bounds As Rectangle
    Private curX As Single, curY As Single
    Private lineText As New StringBuilder
    Private textFormat As New StringFormat(StringFormat.GenericTypographic) With {
        .FormatFlags = StringFormat.GenericTypographic.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces}

    Public Sub New(printToFile As Boolean, printToFileName As String)
        toFile = printToFile
        fileName = printToFileName
    End Sub

    ''' <summary>
    ''' Shows doc in a print preview (from which the user may print it) or prints it straight away.
    ''' When printing to a file, neither: the pages are drawn offscreen and their lines written to
    ''' the file.
    ''' </summary>
    Public Sub Print(doc As PrintDocument, preview As Boolean, owner As IWin32Window)
        If toFile Then
            printFile(doc)
            Return
        End If
        AddHandler doc.BeginPrint, AddressOf doc_BeginPrint
        AddHandler doc.PrintPage, AddressOf doc_PrintPage
        Try
            If preview Then
                Dim dlg As New PrintPreviewDialog
                dlg.Document = doc
                If zoom > 0 Then dlg.PrintPreviewControl.Zoom = zoom
                dlg.WindowState = FormWindowState.Maximized
                dlg.ShowDialog(owner)
                zoom = dlg.PrintPreviewControl.Zoom
                dlg.Dispose()
            Else
                doc.Print()
            End If
        Finally
            RemoveHandler doc.BeginPrint, AddressOf doc_BeginPrint
            RemoveHandler doc.PrintPage, AddressOf doc_PrintPage
        End Try
    End Sub

    Private Sub doc_BeginPrint(sender As Object, ev As PrintEventArgs)
        RaiseEvent BeginPrint(sender, ev)
    End Sub

    Private Sub doc_PrintPage(sender As Object, ev As PrintPageEventArgs)
        RaiseEvent PrintPage(sender, ev)
    End Sub

    ''' <summary>
    ''' Runs the handlers on a letter-size page at 100 dots per inch (no printer need be installed)
    ''' with doc's margins, until a page asks for no more. Where the margins cannot be read without
    ''' a valid printer (Mono), the default margins are used.
    ''' </summary>
    Private Sub printFile(doc As PrintDocument)
        Dim m As New Margins()
        Try
            m = doc.DefaultPageSettings.Margins
        Catch ex As InvalidPrinterException
        End Try
        Dim page As New Rectangle(0, 0, 850, 1100)
        Dim marginBounds As New Rectangle(m.Left, m.Top, page.Width - m.Left - m.Right, page.Height - m.Top - m.Bottom)
        Dim bmp As New Bitmap(page.Width, page.Height)
        bmp.SetResolution(100, 100)
        Dim pg As Graphics = Graphics.FromImage(bmp)
        Dim ev As PrintPageEventArgs
        writer = New IO.StreamWriter(fileName, False)
        Try
            RaiseEvent BeginPrint(doc, New PrintEventArgs())
            Do
                pg.Clear(Color.White)
                ev = New PrintPageEventArgs(pg, marginBounds, page, doc.DefaultPageSettings)
                RaiseEvent PrintPage(doc, ev)
                If lineText.Length > 0 Then endLine()
            Loop While ev.HasMorePages And Not ev.Cancel
        Finally
            writer.Close()
            writer = Nothing
            pg.Dispose()
            bmp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Starts a page: the cursor goes to the top left of the margins.
    ''' </summary>
    Public Sub newPage(graphics As Graphics, marginBounds As Rectangle)
        g = graphics
        bounds = marginBounds
        curX = bounds.Left
        curY = bounds.Top
    End Sub

    ''' <summary>
    ''' True when fewer than lines lines of printFont are left above the bottom margin.
    ''' </summary>
    Public Function atBottom(lines As Integer) As Boolean
        Return curY + lines * printFont.GetHeight(g) > bounds.Bottom
    End Function

    ''' <summary>
    ''' Moves the cursor to x inches from the left margin and, unless y is -1, y inches from the top.
    ''' </summary>
    Public Sub setCursor(x As Double, Optional y As Double = -1)
        curX = bounds.Left + CSng(x * 100)
        If y >= 0 Then curY = bounds.Top + CSng(y * 100)
    End Sub

    Public Sub printText(s As String)
        drawText(curX, s)
    End Sub

    Public Sub printTextLine(s As String)
        drawText(curX, s)
        endLine()
    End Sub

    Public Sub printTextCentered(s As String)
        drawText(bounds.Left + (bounds.Width - textWidth(s)) / 2, s)
    End Sub

    Public Sub printTextCenteredLine(s As String)
        printTextCentered(s)
        endLine()
    End Sub

    Private Function textWidth(s As String) As Single
        Return g.MeasureString(s, printFont, PointF.Empty, textFormat).Width
    End Function

    ''' <summary>
    ''' Draws s at x on the current line and leaves the cursor after it. For the file the position
    ''' becomes a column in characters of printFont (the report fonts are fixed pitch).
    ''' </summary>
    Private Sub drawText(x As Single, s As String)
        g.DrawString(s, printFont, Brushes.Black, x, curY, textFormat)
        If writer IsNot Nothing Then
            Dim col As Integer = CInt(Math.Round((x - bounds.Left) / textWidth("0")))
            If lineText.Length < col Then lineText.Append(" "c, col - lineText.Length)
            lineText.Append(s)
        End If
        curX = x + textWidth(s)
    End Sub

    Private Sub endLine()
        If writer IsNot Nothing Then writer.WriteLine(lineText.ToString())
        lineText.Clear()
        curX = bounds.Left
        curY += printFont.GetHeight(g)
    End Sub

    ''' <summary>
    ''' An amount with two decimals, right-aligned in width characters. commas groups the
    ''' thousands, as the printed reports do; the fixed-width lien file records leave them out.
    ''' An amount wider than width is not cut. Example: 1234.5 with 10 gives "  1,234.50" (True)
    ''' or "   1234.50" (False).
    ''' </summary>
    Public Function formatNum(value As Decimal, width As Integer, Optional commas As Boolean = False) As String
        Return value.ToString(If(commas, "#,##0.00", "0.00"), CultureInfo.InvariantCulture).PadLeft(width)
    End Function

    ''' <summary>
    ''' As formatNum, rounded to a whole number.
    ''' </summary>
    Public Function formatInt(value As Decimal, width As Integer, Optional commas As Boolean = False) As String
        Return value.ToString(If(commas, "#,##0", "0"), CultureInfo.InvariantCulture).PadLeft(width)
    End Function

    ''' <summary>
    ''' Text left-aligned in exactly width characters: padded with spaces or cut.
    ''' </summary>
    Public Function formatLeftText(s As String, width As Integer) As String
        If s Is Nothing Then s = ""
        If s.Length > width Then Return s.Substring(0, width)
        Return s.PadRight(width)
    End Function

    Public Function formatText(s As String, width As Integer) As String
        Return formatLeftText(s, width)
    End Function
End Class
