''' <summary>
''' Edits one per capita tax record, or enters a new one when the public adding flag is set before
''' the form loads. Load calls showAccount, which runs getData to copy the record into the controls
''' and then recalculateAmounts to fill the face, discount and penalty boxes from the header rates.
''' ok_Click checks the input and saves the record. When adding, it first takes the next account
''' number from the header record and saves the header, then inserts; otherwise it updates the
''' record in place. The previous and next links move acct to a neighbouring account of the same
''' type and reload it through showAccount.
''' </summary>
Public Class PerCapitaDataEdit
    Dim acct As Integer
    Dim acctType As String
    Dim taxPerCap As dbo.TaxPerCapita
    ''' <summary>
    ''' Stays True until Load finishes, so cbt_CheckedChanged does not recalculate while the
    ''' controls are first being filled.
    ''' </summary>
    Dim startingUp As Boolean = True
    ''' <summary>
    ''' The caller must set this before the form is shown, because Load reads it to choose between a
    ''' blank record and loading acct.
    ''' </summary>
    Public adding As Boolean = False

    Public Sub New(_acct As String, _type As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        acct = _acct
        acctType = _type
    End Sub

    Private Sub PerCapitaDataEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' The two code checkboxes are made visible only in dual-county setups.
        If TaxMenu.isDualCounty() Then
            bucksCode.Visible = True
            lutheranCode.Visible = True
        End If

        If adding Then
            showNextPcNo()
        Else
            clear.Enabled = False
        End If

        ok.Enabled = Not TaxMenu.readOnlyDatabase

        showAccount()
        ' Cleared last, so events raised while loading do not trigger a recalculation.
        startingUp = False
    End Sub

    Private Sub showNextPcNo()
        Dim pcInfo As dbo.TaxPerCapitaHead = TaxMenu.getFirstPerCapitaHead()

        If Not pcInfo.Valid Then
            MsgBox("Internal error: Invalid per capita header record.")
            Return
        End If

        ' Type "1" shows the county counter and any other type shows the school counter. This is
        ' the number ok_Click will assign on save.
        Me.Text = "Per Capita Data: NEW ACCT #" & IIf(acctType.Equals("1"), pcInfo.CtyAccountNo, pcInfo.SchAccountNo).ToString()
    End Sub

    Private Sub showAccount()
        If Not adding Then
            Me.Text = "Per Capita Data: " & acct
        End If

        getData()

        recalculateAmounts()

    End Sub

    Private Sub getData()
        If adding Then
            taxPerCap = New TaxSystem.dbo.TaxPerCapita(TaxMenu.conn)
            ' A new record starts with the minimum date, which ok_Click also writes back when the
            ' picker is blank.
            taxPerCap.DatePaid = TaxMenu.minDate
        Else
            taxPerCap = New TaxSystem.dbo.TaxPerCapita(TaxMenu.conn, acct, acctType)
            If Not taxPerCap.Valid Then
                MsgBox("There was an internal error: Account #" & acct & " was not found.")
                Me.Close()
                Return
            End If
        End If

        name1.Text = taxPerCap.Name
        ' The default indexer holds the three address lines, 0 to 2.
        addr1.Text = taxPerCap(0)
        addr2.Text = taxPerCap(1)
        addr3.Text = taxPerCap(2)
        specCode.Text = taxPerCap.SpecialCode
        headCount.Text = taxPerCap.HeadCount
        billNo.Text = taxPerCap.BillNo

        ' A date is shown only when the paid flag is X. Otherwise a custom format of one space
        ' makes the picker look empty, and ok_Click treats the Custom format as no date.
        If taxPerCap.Paid.Equals("X") Then
            datePaid.Format = DateTimePickerFormat.Short
            datePaid.Value = taxPerCap.DatePaid
        Else
            datePaid.Format = DateTimePickerFormat.Custom
            datePaid.CustomFormat = " "
        End If

        amountPaid.Text = Format(taxPerCap.AmountPaid, "#####0.00")

        bucksCode.Checked = taxPerCap.BucksCode.Equals("B")
        lutheranCode.Checked = taxPerCap.LutheranCode.Equals("L")

        checkNo.Text = ""
        ' The check number comes from the newest cash row for this account and type, meaning the
        ' one with the highest Id.
        Dim s = "select top 1 CheckNo from TaxPerCapitaCash where AccountNo=" & taxPerCap.AccountNo & " and Type='" & taxPerCap.Type & "' order by Id desc;"

        ' Any exception from the lookup or its conversion leaves the check number blank.
        Try
            checkNo.Text = TaxMenu.SqlSelectScalar(s, Nothing).ToString()
        Catch
        End Try
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click

        If name1.Text.Trim.Equals("") Or addr1.Text.Trim.Equals("") Then
            name1.Focus()
            MsgBox("Please enter the Name & Address")
            Return
        End If

        ' Val reads only a leading number, so text such as "abc" gives 0 and is rejected.
        If Val(headCount.Text) <= 0 Then
            MsgBox("Please enter a valid head Count")
            headCount.Focus()
            Return
        End If

        Dim pcInfo As dbo.TaxPerCapitaHead

        If adding Then
            pcInfo = TaxMenu.getFirstPerCapitaHead()
            If Not pcInfo.Valid Then
                MsgBox("Internal error: Invalid per capita header record.")
                Return
            End If
        End If

        ' The header counter is incremented and saved before the record is inserted. If the header
        ' update fails, nothing is inserted. Example: with CtyAccountNo 500 and type "1", the
        ' record gets 500 and the header moves to 501.
        If adding Then
            If PerCapitaMenu.PerCapitaType.Equals("1") Then
                taxPerCap.AccountNo = pcInfo.CtyAccountNo
                taxPerCap.Type = "1"
                pcInfo.CtyAccountNo += 1
            Else
                taxPerCap.AccountNo = pcInfo.SchAccountNo
                taxPerCap.Type = "2"
                pcInfo.SchAccountNo += 1
            End If
            If Not pcInfo.Update() Then
                MsgBox("Update header error: " & pcInfo.LastError)
                Return
            End If
        End If

        '******** update the class and database *****
        recalculateAmounts()

        taxPerCap.Name = name1.Text
        taxPerCap(0) = addr1.Text
        taxPerCap(1) = addr2.Text
        taxPerCap(2) = addr3.Text
        taxPerCap.HeadCount = Val(headCount.Text)
        taxPerCap.SpecialCode = specCode.Text
        taxPerCap.BillNo = billNo.Text
        ' The Custom format means the picker is still blank, so the minimum date is stored instead
        ' of a payment date.
        If datePaid.Format = DateTimePickerFormat.Custom Then
            taxPerCap.DatePaid = TaxMenu.minDate
        Else
            taxPerCap.DatePaid = datePaid.Value
        End If
        taxPerCap.AmountPaid = Val(amountPaid.Text)
        ' Checked boxes are saved as B and L and unchecked ones as empty strings, which matches
        ' the checks in getData.
        taxPerCap.BucksCode = IIf(bucksCode.Checked, "B", "").ToString()
        taxPerCap.LutheranCode = IIf(lutheranCode.Checked, "L", "").ToString()
        If adding Then
            If Not taxPerCap.Insert() Then
                MsgBox("Insert error: " & taxPerCap.LastError)
                Return
            End If
            MsgBox("Account #" & taxPerCap.AccountNo & " was entered successfully.")
        Else
            If Not taxPerCap.Update() Then
                MsgBox("Update error: " & taxPerCap.LastError)
                Return
            End If
            MsgBox("Account #" & taxPerCap.AccountNo & " was updated successfully.")
        End If

        ' After an insert the form stays open for the next entry, and the title shows the advanced
        ' counter.
        If adding Then
            showNextPcNo()
        End If
        name1.Focus()
    End Sub

    Private Sub recalculateAmounts()
        Dim pcInfo As dbo.TaxPerCapitaHead = TaxMenu.getFirstPerCapitaHead()

        If PerCapitaMenu.PerCapitaType.Equals("1") Then
            ' The face amount is the head count times the sum of the first two rates of the chosen
            ' type. Example: 3 heads at rates 5.00 and 5.00 gives 30.00.
            faceAmt.Text = Format(Math.Round(Val(headCount.Text) * (pcInfo.CtyRate(0) + pcInfo.CtyRate(1)), 2), "####0.00")
        Else
            faceAmt.Text = Format(Math.Round(Val(headCount.Text) * (pcInfo.SchRate(0) + pcInfo.SchRate(1)), 2), "####0.00")
        End If

        ' Both values are derived from the rounded face text, so 30.00 gives 29.40 and 33.00.
        discAmt.Text = Format(Math.Round(Val(faceAmt.Text) * 0.98, 2), "####0.00")
        penAmt.Text = Format(Math.Round(Val(faceAmt.Text) * 1.1, 2), "####0.00")
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Me.Close()
    End Sub

    Private Sub clear_Click(sender As Object, e As EventArgs) Handles clear.Click
        ' Head count, codes and paid date keep their values.
        name1.Text = ""
        addr1.Text = ""
        addr2.Text = ""
        addr3.Text = ""
        faceAmt.Text = ""
        discAmt.Text = ""
        penAmt.Text = ""
        amountPaid.Text = ""
        checkNo.Text = ""
        name1.Focus()
    End Sub

    Private Sub cbt_CheckedChanged(sender As Object, e As EventArgs)
        If Not startingUp Then
            recalculateAmounts()
        End If
    End Sub

    Private Sub headCount_Leave(sender As Object, e As EventArgs) Handles headCount.Leave
        recalculateAmounts()
    End Sub

    Private Sub doPreviousInterim()
        ' Finds the nearest lower account number of the same type. If the lookup returns Nothing,
        ' a message is shown and acct is unchanged.
        Dim s = "select top 1 AccountNo from TaxPerCapita where AccountNo < " & acct & " and Type='" & acctType & "' order by AccountNo desc;"
        Dim prevAcct As String = TaxMenu.SqlSelectScalar(s, Nothing)
        If prevAcct IsNot Nothing Then
            acct = prevAcct
            showAccount()
        Else
            MsgBox("No more accounts.")
        End If
    End Sub

    Private Sub doNextInterim()
        ' Works like the previous lookup but takes the smallest higher account number.
        Dim s = "select top 1 AccountNo from TaxPerCapita where AccountNo > " & acct & " and Type='" & acctType & "' order by AccountNo;"
        Dim nextAcct As String = TaxMenu.SqlSelectScalar(s, Nothing)
        If nextAcct IsNot Nothing Then
            acct = nextAcct
            showAccount()
        Else
            MsgBox("No more accounts.")
        End If
    End Sub

    Private Sub prevInterim_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles prevInterim.LinkClicked
        doPreviousInterim()
    End Sub

    Private Sub nextInterim_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles nextInterim.LinkClicked
        doNextInterim()
    End Sub

    Private Sub datePaid_ValueChanged(sender As Object, e As EventArgs) Handles datePaid.ValueChanged
        ' Choosing any date makes the picker visible again, so that date is saved with the record.
        datePaid.Format = DateTimePickerFormat.Short
    End Sub
End Class
