Imports System.Drawing.Printing

''' <summary>
''' Asked before each report: the printer, or a text file to print to, the left-margin adjustment
''' and whether to preview. OK stores the choices in TaxMenu, where the report reads them next.
''' </summary>
Public Class SelectPrinter
    Public okClicked As Boolean = False

    Public Sub New(defaultFileName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        printToFileName.Text = IO.Path.Combine(TaxMenu.myDocsPath, defaultFileName)
    End Sub

    Private Sub SelectPrinter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        For Each p As String In PrinterSettings.InstalledPrinters
            printers.Items.Add(p)
        Next
        ' The last printer chosen, else the default printer.
        If TaxMenu.printerName IsNot Nothing AndAlso printers.Items.Contains(TaxMenu.printerName) Then
            printers.SelectedItem = TaxMenu.printerName
        ElseIf printers.Items.Count > 0 Then
            printers.SelectedItem = New PrinterSettings().PrinterName
        End If
        ' Without a printer only a file can be printed to.
        printToFile.Checked = printers.Items.Count = 0
        printToFile.Enabled = printers.Items.Count > 0
        adjX.Value = TaxMenu.printAdjX
        preview.Checked = TaxMenu.printPreview
        enableFields()
    End Sub

    Private Sub enableFields()
        printers.Enabled = Not printToFile.Checked
        printToFileName.Enabled = printToFile.Checked
        preview.Enabled = Not printToFile.Checked
    End Sub

    Private Sub printToFile_CheckedChanged(sender As Object, e As EventArgs) Handles printToFile.CheckedChanged
        enableFields()
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        If printToFile.Checked And printToFileName.Text.Trim.Equals("") Then
            MsgBox("Please enter a file name")
            printToFileName.Focus()
            Return
        End If
        If printers.SelectedItem IsNot Nothing Then TaxMenu.printerName = printers.SelectedItem.ToString
        TaxMenu.printAdjX = CInt(adjX.Value)
        TaxMenu.printPreview = preview.Checked
        okClicked = True
        Me.Close()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub
End Class
