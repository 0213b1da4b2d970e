Imports System.Drawing.Printing

Public Class PrintUnpaidInterimLetters
    Dim printObj As PrintObject
    Dim printToFile As Boolean
    Dim printToFileName As String

    Dim dt As DataTable
    ''' <summary>
    ''' Holds the position in dt across PrintPage calls; each page is one letter.
    ''' </summary>
    Dim rowIdx As Integer
    Dim letterText As String

    Private Sub PrintUnpaidInterimLetters_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2
        ' The letter types and their texts are the ones kept by "Create Memo File for Letter"
        ' (UnpaidLetterMemo).
        Dim da As New OleDb.OleDbDataAdapter("select * from refUnpaidLetterTypes order by Letter;", TaxMenu.conn)
        Dim types As New DataTable
        da.Fill(types)
        da.Dispose()
        memoType.DisplayMember = "Description"
        memoType.ValueMember = "Letter"
        memoType.DataSource = types
    End Sub

    ''' <summary>
    ''' The bills unpaid on runDate that owe something, as PrintUnpaidInterims selects them:
    ''' issued by runDate, paid after it or not marked paid, not liened and with an assessment
    ''' difference. Credits (a face of zero or less) get no letter, so they are left out here.
    ''' </summary>
    Public Shared Function selectUnpaid(runDate As Date, byParcel As Boolean) As List(Of dbo.TaxInterim)
        Dim bills As New List(Of dbo.TaxInterim)
        Dim disc, face, pen As Decimal
        Dim da As New OleDb.OleDbDataAdapter("select BillNo from TaxInterim where BillDate <= ? and (DatePaid > ? " &
            "or Paid<>'X') and (LienCode<>'L' and AssessmentDiff<>0) order by " &
            IIf(byParcel, "ParcelNo, BillNo", "BillNo").ToString & ";", TaxMenu.conn)
        da.SelectCommand.Parameters.AddWithValue("?", runDate)
        da.SelectCommand.Parameters.AddWithValue("?", runDate)
        Dim rows As New DataTable
        da.Fill(rows)
        da.Dispose()
        For Each row As DataRow In rows.Rows
            Dim ti As New dbo.TaxInterim(TaxMenu.conn, CInt(row.Item("BillNo")))
            InterimMenu.calcRates(ti, disc, face, pen)
            If face > 0 Then bills.Add(ti)
        Next
        Return bills
    End Function

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If memoType.SelectedValue Is Nothing Then
            MsgBox("Please create a letter with 'Create Memo File for Letter' first.")
            Return
        End If
        Dim ul As New dbo.TaxUnpaidLetters(TaxMenu.conn, memoType.SelectedValue.ToString)
        letterText = IIf(ul.Valid, ul.Txt, "").ToString

        Dim selPrt As New SelectPrinter("UnpaidInterimLetters.txt")
        selPrt.ShowDialog(Me)
        If selPrt.okClicked = False Then
            selPrt.Dispose()
            Exit Sub
        End If
        printToFile = selPrt.printToFile.Checked
        printToFileName = selPrt.printToFileName.Text
        selPrt.Dispose()

        dt = New DataTable
        dt.Columns.Add("BillNo", GetType(Integer))
        For Each ti As dbo.TaxInterim In selectUnpaid(runDate.Value, orderParcel.Checked)
            dt.Rows.Add(ti.BillNo)
        Next
        If dt.Rows.Count = 0 Then
            MsgBox("There are no matching records to print.")
            Return
        End If

        Dim pd As New PrintDocument()
        pd.PrinterSettings.PrinterName = TaxMenu.printerName
        pd.DefaultPageSettings.Margins = New Margins(0 + TaxMenu.printAdjX, 25, 50, 25)
        pd.DocumentName = "Unpaid Interim Letters"

        printObj = New PrintObject(printToFile, printToFileName)
        AddHandler printObj.BeginPrint, AddressOf pd_BeginPrintLetters
        AddHandler printObj.PrintPage, AddressOf pd_PrintLetter
        printObj.zoom = TaxMenu.printZoom
        printObj.Print(pd, TaxMenu.printPreview, Me)
        ' The zoom chosen in preview is kept for the next report.
        TaxMenu.printZoom = printObj.zoom
        pd.Dispose()

        ' The message shows after printing or writing to a file, not after an on-screen preview.
        If TaxMenu.printPreview = False Or printToFile = True Then MsgBox("Done.")
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub pd_BeginPrintLetters(ByVal sender As Object, ByVal ev As PrintEventArgs)
        ' Starts again from the first letter, so a preview followed by a real print repeats them
        ' all.
        printObj.pageNo = 1
        rowIdx = 0
    End Sub

    ''' <summary>
    ''' One letter to a page: the owner's name and address, the bill, the letter text wrapped to
    ''' the page and the amount due on the run date in the bill's current period.
    ''' </summary>
    Private Sub pd_PrintLetter(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim head As dbo.TaxInterimHead = TaxMenu.getFirstInterimHead()
        Dim ti As New dbo.TaxInterim(TaxMenu.conn, CInt(dt.Rows(rowIdx).Item("BillNo")))
        Dim disc, face, pen As Decimal
        Dim i As Integer

        InterimMenu.calcRates(ti, disc, face, pen)

        printObj.newPage(ev.Graphics, ev.MarginBounds)
        printObj.printFont = TaxMenu.getBoldFont(10)
        printObj.printTextCenteredLine(IIf(head.TwpName.Equals(""), TaxMenu.taxDates.TwpName, head.TwpName).ToString)
        printObj.printTextCenteredLine("UNPAID INTERIM TAX NOTICE")
        printObj.printFont = TaxMenu.getRegularFont(10)
        printObj.printTextLine("")
        printObj.printTextLine(Format(runDate.Value, "MMMM d, yyyy"))
        printObj.printTextLine("")
        printObj.printTextLine(ti.OwnerName)
        For i = 0 To 4
            If Not ti(i).Trim.Equals("") Then printObj.printTextLine(ti(i))
        Next
        printObj.printTextLine("")
        printObj.printTextLine("RE: INTERIM BILL # " & Format(ti.Year, "00") & Format(ti.BillNo, "00000") &
            "   PARCEL # " & ti.ParcelNo & "   BILL DATE " & Format(ti.BillDate, "MM/dd/yyyy"))
        If Not ti.PropDesc(0).Trim.Equals("") Then printObj.printTextLine("    " & ti.PropDesc(0))
        printObj.printTextLine("")

        ' The letter text keeps its own line breaks; longer lines wrap at a space within 80
        ' characters.
        For Each para As String In letterText.Replace(Chr(13), "").Split(Chr(10))
            Do While para.Length > 80
                Dim cut As Integer = para.LastIndexOf(" "c, 80)
                If cut <= 0 Then cut = 80
                printObj.printTextLine(para.Substring(0, cut))
                para = para.Substring(cut).TrimStart()
            Loop
            printObj.printTextLine(para)
        Next
        printObj.printTextLine("")

        Dim due As Decimal
        Select Case EnterPaidInterims.periodFor(ti, runDate.Value)
            Case "2"
                due = disc
            Case "1"
                due = face
            Case Else
                due = pen
        End Select
        printObj.printTextLine(printObj.formatLeftText("AMOUNT DUE AS OF " & Format(runDate.Value, "MM/dd/yyyy"), 44) &
            printObj.formatNum(due, 13, True))

        rowIdx += 1
        ev.HasMorePages = rowIdx < dt.Rows.Count
        printObj.pageNo += 1
    End Sub

End Class
