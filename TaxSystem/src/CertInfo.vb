' Edits the tax certificate's return-address block and footer file, and manages a list of frequent
' certificate requestors. The constructor loads the first tax collector record into the return
' fields. RefreshFrequentTable fills the combobox with an "N/A" entry followed by one entry per
' requestor row. Because of that entry, combobox index i maps to row i-1 of the frequent table.
' Saving a requestor reloads that table, so combobox indices stay aligned with it.
Imports TaxSystem.dbo

Public Class CertInfo

	Private taxCollector As TaxCollectorInfo
	Private tcValid As Boolean
    Dim frequent As DataTable

    Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

		' Refresh the frequent requestors combobox
		RefreshFrequentTable()
		' Index 0 is "N/A". The selection handler sees idx -1 and leaves the requestor fields
		' empty.
		cbReqSelector.SelectedIndex = 0

		' Get tax collector info, if it exists
		taxCollector = TaxMenu.getFirstTaxCollectorInfo()
		tcValid = taxCollector.Valid

		' populate tax collector info
		If tcValid Then
			retName.Text = taxCollector.CollectorName
			retAddr1.Text = taxCollector(0)
			retAddr2.Text = taxCollector(1)
			retAddr3.Text = taxCollector.CityStateZip
			retPhone.Text = taxCollector.Phone
			retEmail.Text = taxCollector.Email
			retWebsite.Text = taxCollector.Website
			htmlFooter.Text = taxCollector.CertTextFile
		End If
	End Sub

	Private Sub RefreshFrequentTable()
		cbReqSelector.Items.Clear()
		' Rows come back in the same order they are added to the combobox, which keeps indices
		' aligned.
		frequent = TaxMenu.SqlSelect("select ID, ReqName from TaxCertRequestor order by ReqName;", Nothing)
		cbReqSelector.Items.Add("N/A")
		For Each row As DataRow In frequent.Rows
			cbReqSelector.Items.Add(row("ReqName"))
		Next
	End Sub

	Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
		Me.Close()
	End Sub

	Private Sub update_Click(ByVal sender As Object, ByVal e As EventArgs) Handles update.Click
		' Update tax collector record
		taxCollector.CollectorName = retName.Text
		taxCollector(0) = retAddr1.Text
		taxCollector(1) = retAddr2.Text
		taxCollector.CityStateZip = retAddr3.Text
		taxCollector.Phone = retPhone.Text
		taxCollector.Email = retEmail.Text
		taxCollector.Website = retWebsite.Text
		taxCollector.CertTextFile = htmlFooter.Text
		' Valid decides whether this saves by updating the existing collector record or inserting
		' a new one.
		If taxCollector.Valid Then
			taxCollector.Update()
		Else
			taxCollector.Insert()
		End If
	End Sub

	Private Sub btBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btBrowse.Click
		Dim htmlfile As New OpenFileDialog()
		htmlfile.Title = "Select a Text or HTML file to use as a footer on the Cert."
		htmlfile.Filter = "Text files (*.txt)|*.txt"
		htmlfile.Filter = "HTML files (*.html)|*.html|Text Files (*.txt)|*.txt"
		If htmlfile.ShowDialog(Me) = DialogResult.OK Then
			' Only the file's path is stored, not its contents.
			htmlFooter.Text = htmlfile.FileName
		End If
	End Sub

	Private Sub cbReqSelector_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbReqSelector.SelectedIndexChanged
		' Subtracting one skips "N/A". For example, combobox item 3 reads table row 2.
		Dim idx As Integer = cbReqSelector.SelectedIndex - 1
		Dim req As New TaxCertRequestor(TaxMenu.conn)
		If idx >= 0 AndAlso idx < frequent.Rows.Count Then
			req.GetRecord(CInt(frequent.Rows(idx)("ID")))
			reqName.Text = req.ReqName
			reqCompany.Text = req.ReqCompany
			reqPhone.Text = req.ReqPhone
			reqEmail.Text = req.ReqEmail
		End If
	End Sub

	Private Sub btSaveRequestor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSaveRequestor.Click
		' try to find the requestor by name
		Dim idx As Integer = -1
		Dim req As New TaxCertRequestor(TaxMenu.conn)
		For Each row As DataRow In frequent.Rows
			' Names must match exactly, including case, and the first match wins. Any other name
			' is saved as a new requestor.
			If reqName.Text.Equals(row("ReqName").ToString) Then
				idx = CInt(row("ID"))
				Exit For
			End If
		Next

		' update existing record or insert a new one
		If idx >= 0 Then
			req.GetRecord(idx)
		Else
			req.Clear()
		End If
		req.ReqName = reqName.Text
		req.ReqCompany = reqCompany.Text
		req.ReqPhone = reqPhone.Text
		req.ReqEmail = reqEmail.Text
		If idx >= 0 Then
			req.Update()
		Else
			req.Insert()
		End If

		' refresh the cbReqSelector and select the requestor
		RefreshFrequentTable()
		' Starting at 1 accounts for "N/A". If the name is found in the third row, idx becomes 3.
		' If it is not found, idx ends at Rows.Count+1, which equals Items.Count, so the check
		' below leaves the selection alone.
		idx = 1
		For Each row As DataRow In frequent.Rows
			If reqName.Text.Equals(row("ReqName").ToString) Then
				Exit For
			End If
			idx += 1
		Next
		If idx < cbReqSelector.Items.Count Then
			cbReqSelector.SelectedIndex = idx
		End If
	End Sub

End Class
