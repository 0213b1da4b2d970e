Imports System.Drawing.Printing
Imports System.Windows.Forms

''' <summary>
''' PrintObject's column formats and its print-to-file pass, and one report (per capita payments)
''' printed to a file from records in a fresh database.
''' </summary>
Public Class PrintObjectTests
    Implements IDisposable
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "PrintObject" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If TaxMenu.conn IsNot Nothing Then TaxMenu.conn.Close()
        IO.Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub AmountsAreRightAlignedWithCommasOnlyWhenAsked()
        Dim po As New PrintObject(False, "")
        Assert.Equal("     1,234.50", po.formatNum(1234.5D, 13, True))
        Assert.Equal("    1234.50", po.formatNum(1234.5D, 11, False))
        Assert.Equal("   1234.50", po.formatNum(1234.5D, 10))
        Assert.Equal(" -1,234.57", po.formatNum(-1234.567D, 10, True))
        Assert.Equal("       0.00", po.formatNum(0, 11, False))
        Assert.Equal("1234567.00", po.formatNum(1234567D, 5))
        Assert.Equal("      125,000", po.formatInt(124999.5D, 13, True))
        Assert.Equal("        42", po.formatInt(42, 10))
    End Sub

    <Fact>
    Public Sub TextIsPaddedOrCutToItsWidth()
        Dim po As New PrintObject(False, "")
        Assert.Equal("SMITH", po.formatLeftText("SMITH JOHN", 5))
        Assert.Equal("LOT 1     ", po.formatLeftText("LOT 1", 10))
        Assert.Equal("     ", po.formatLeftText(Nothing, 5))
        Assert.Equal("TOWNSHIP  ", po.formatText("TOWNSHIP", 10))
    End Sub

    Private po As PrintObject
    Private rows As Integer

    Private Sub testPage(sender As Object, ev As PrintPageEventArgs)
        po.newPage(ev.Graphics, ev.MarginBounds)
        po.printFont = TaxMenu.getRegularFont(10)
        po.printText("DATE: 01/02/2025")
        po.printTextCentered("TITLE")
        po.setCursor(7, -1)
        po.printTextLine("PAGE: " & po.pageNo)
        While rows < 100 And Not po.atBottom(3)
            rows += 1
            po.printTextLine("ROW " & rows)
        End While
        ev.HasMorePages = rows < 100
        po.pageNo += 1
    End Sub

    <Fact>
    Public Sub PrintToFileRunsEveryPageAndKeepsTheColumns()
        Dim fileName As String = IO.Path.Combine(Folder, "report.txt")
        Dim doc As New PrintDocument
        po = New PrintObject(True, fileName)
        AddHandler po.BeginPrint, Sub(s, e) po.pageNo = 1
        AddHandler po.PrintPage, AddressOf testPage
        po.Print(doc, True, Nothing)

        Dim lines As String() = IO.File.ReadAllLines(fileName)
        Dim headers = lines.Where(Function(l) l.StartsWith("DATE:")).ToList()
        ' 10 point lines on a letter page: 100 rows need two pages, the second header says so.
        Assert.Equal(2, headers.Count)
        Assert.Equal(100, lines.Count(Function(l) l.StartsWith("ROW ")))
        Assert.Equal("ROW 100", lines.Last())
        ' The page number sits 7 inches in and the title in the middle of the 6.5 inch line, in
        ' columns of the fixed-pitch font (about 12 characters per inch at 10 points).
        Assert.InRange(headers(1).IndexOf("PAGE: 2"), 83, 89)
        Dim title As Integer = headers(0).IndexOf("TITLE")
        Assert.InRange(title, 35, 39)
    End Sub

    <Fact>
    Public Sub PerCapitaPaymentsPrintToAFile()
        Assert.Equal("", TaxMenu.openDatabase(Folder))
        Dim td As New dbo.TaxDates(TaxMenu.conn)
        td.CountyNo = "4601"
        td.TwpName = "TEST TWP"
        Assert.True(td.Insert(), td.LastError)
        TaxMenu.loadTaxDates()
        For acct = 1 To 2
            Dim pc As New dbo.TaxPerCapita(TaxMenu.conn)
            pc.AccountNo = acct
            pc.Type = "1"
            pc.Name = "PAYER " & acct
            pc.BillNo = 700 + acct
            Assert.True(pc.Insert(), pc.LastError)
            Dim cash As New dbo.TaxPerCapitaCash(TaxMenu.conn)
            cash.AccountNo = acct
            cash.Type = "1"
            cash.FaceAmount(0) = 1000 * acct
            cash.DiscountAmount(0) = 20 * (2 - acct)
            ' The second column has no label: it prints no line but counts in the grand total.
            cash.FaceAmount(1) = 5 * (acct - 1)
            cash.DatePaid = Now.Date
            cash.CheckNo = "55" & acct
            cash.BatchNo = "B7"
            Assert.True(cash.Insert(), cash.LastError)
        Next
        Dim head As dbo.TaxPerCapitaHead = TaxMenu.getFirstPerCapitaHead()
        head.CtyDesc(0) = "TWP PER CAPITA"
        Assert.True(head.Update(), head.LastError)
        PerCapitaMenu.PerCapitaType = "1"

        ' The dialogs are answered from a timer while the form is shown: Print, then the printer
        ' choice (a file), then the "Done." message.
        Dim fileName As String = IO.Path.Combine(Folder, "PerCapPayments.txt")
        Dim report As New PrintPerCapPayments, printed As Boolean = False, done As Boolean = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is SelectPrinter Then
                        CType(f.Controls.Find("printToFile", True)(0), CheckBox).Checked = True
                        f.Controls.Find("printToFileName", True)(0).Text = fileName
                        CType(f.Controls.Find("ok", True)(0), Button).PerformClick()
                        Return
                    ElseIf f IsNot report Then
                        done = True
                        f.Close()
                        Return
                    End If
                Next
                If done Then
                    timer.Stop()
                    report.Close()
                ElseIf Not printed Then
                    printed = True
                    ' Posted, so the report's dialogs run after this tick returns.
                    report.BeginInvoke(New Action(AddressOf CType(report.Controls.Find("ok", True)(0), Button).PerformClick))
                End If
            End Sub
        timer.Start()
        report.ShowDialog()
        report.Dispose()

        Dim text As String = IO.File.ReadAllText(fileName)
        Assert.Contains("PER CAPITA CASH RECEIPTS", text)
        ' Detail amounts without commas, totals with them.
        Assert.Matches("\n +1 +PAYER 1 .* +1000\.00 +20\.00 +0\.00 +980\.00 +551 ", text)
        Assert.Contains("TOTAL NUMBER OF ACCOUNTS LISTED   2", text)
        Assert.Matches("TWP PER CAPITA +3,000\.00 +20\.00 +0\.00 +2,980\.00", text)
        Assert.Matches("GRAND TOTAL +3,005\.00 +20\.00 +0\.00 +2,985\.00", text)
    End Sub
End Class
