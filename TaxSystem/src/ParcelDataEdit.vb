' Shows one parcel's tax master record in a form, lets the user edit it, and saves it back. Load
' builds the fixed grid rows. showParcel then refreshes the title, the Notes and Prior Years
' button colors, and all fields through getData. getData loads a TaxMaster and a TaxCoupons for
' the current parcelNo into the fields that the save, breakdown, certificate and interim-split
' code reuse. OK runs updateData, which logs name, address, description and assessment changes
' before overwriting the loaded values and then inserts or updates the record. Previous/next
' navigation only swaps parcelNo and reloads, so unsaved edits are dropped. splitIntoInterims
' writes two interim bills in one transaction and then flags the master.
Imports System.Data.OleDb
Imports TaxSystem.dbo

Public Class ParcelDataEdit
    ''' <summary>
    ''' Current parcel number, used by every query and child dialog. Navigation replaces it, and
    ''' each replacement is followed by showParcel so the loaded objects match it.
    ''' </summary>
    Private parcelNo As String
    ''' <summary>
    ''' Must be set by the caller after construction and before the form loads. Load reads it to
    ''' disable navigation, getData reads it to skip the not-found check, and updateData reads it to
    ''' choose Insert over Update.
    ''' </summary>
    Public adding As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so the fixed labels in New can already
    ''' use this value.
    ''' </summary>
    Private td As TaxDates = TaxMenu.getTaxDates()
    ''' <summary>
    ''' Both objects are rebuilt on every getData call. updateData, doBreakdown, cert_Click and
    ''' splitIntoInterims all work on whichever parcel was loaded last.
    ''' </summary>
    Private parcelMaster As TaxMaster
    Private parcelCoupons As TaxCoupons

    ''' <summary>
    ''' Only stores the parcel number and sets labels; no data is read until the Load event.
    ''' </summary>
    Public Sub New(ByVal _parcelNo As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        parcelNo = _parcelNo

        ' Labels for entries 0 to 2 pair with the fixed1 to fixed3 text boxes that show
        ' FixedBillAmount(0) to (2).
        fixedlabel1.Text = td.Fix(0)
        fixedlabel2.Text = td.Fix(1)
        fixedlabel3.Text = td.Fix(2)

    End Sub

    Private Sub ParcelDataEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Widening by 80 and moving left by 40 (half of 80) keeps the form centered on the same
        ' point while showing the second assessment column.
        If TaxMenu.isDualCounty() Then
            Width += 80
            Left -= 40
            assessment2.HeaderText = "Bucks Ast"
            assessment2.Visible = True
        End If

        ' Navigation reloads another parcel without saving, which would abandon the new record
        ' being entered.
        If adding Then
            prevParcel.Enabled = False
            nextParcel.Enabled = False
        End If

        GradientColor1 = TaxMenu.formColor1
        GradientColor2 = TaxMenu.formColor2

        ' Rows are added only once, here; getData just fills values and assumes row 0 is county
        ' and row 1 is school.
        dgvAssessment.Rows.Add()
        dgvAssessment.Rows.Add()
        dgvAssessment.Rows(0).Cells(0).Value = "County"
        dgvAssessment.Rows(1).Cells(0).Value = "School"

        dgvRates.Rows.Add()
        dgvRates.Rows.Add()
        dgvRates.Rows(0).Cells(0).Value = "Boro/Twp/Cty"
        dgvRates.Rows(1).Cells(0).Value = "School"

        ' One coupon row per installment, numbered from 1. For example, three installments give
        ' rows labeled 1, 2, 3 at indexes 0 to 2, and getData addresses these indexes directly.
        For i As Integer = 0 To td.NInstallments - 1
            dgvCoupon.Rows.Add()
            dgvCoupon.Rows(i).Cells(0).Value = i + 1
        Next

        ' Runs after the grid rows exist, because getData writes into them by index.
        showParcel()

    End Sub

    ''' <summary>
    ''' Shared by Load and by previous/next navigation, so everything a parcel change must refresh
    ''' is done here.
    ''' </summary>
    Private Sub showParcel()
        Text = "Parcel Data: " & parcelNo

        ' Runs before getData, so the button colors reflect the new parcelNo even if getData later
        ' fails.
        showButtonStatus()

        dgvAssessment.ClearSelection()
        dgvRates.ClearSelection()
        dgvCoupon.ClearSelection()

        getData()

    End Sub

    ''' <summary>
    ''' Colors the Notes and Prior Years buttons red when at least one matching row exists. Each
    ''' starts from the OK button's color, so red from the previous parcel is cleared. A failed
    ''' query is ignored and leaves the normal color.
    ''' </summary>
    Private Sub showButtonStatus()
        notes.ForeColor = ok.ForeColor
        Try
            ' OleDb binds the ? placeholder by position, so the parameter name is only a label.
            ' "top 1" is enough because only existence matters.
            Dim ad As New OleDbDataAdapter("select top 1 Id from TaxMasterNotes where ParcelNo = ?;", TaxMenu.conn)
            ' A Nothing parcel number is sent as an empty string rather than as a missing value.
            ad.SelectCommand.Parameters.AddWithValue("ParcelNo", If(parcelNo, ""))
            Dim t As New DataTable
            ad.Fill(t)
            If t.Rows.Count > 0 Then
                notes.ForeColor = Color.Red
            End If
            t.Dispose()
            ad.Dispose()
        Catch
        End Try

        priorYears.ForeColor = ok.ForeColor
        Try
            Dim ad As New OleDbDataAdapter("select top 1 YearPaid from TaxYears where ParcelNo = ?;", TaxMenu.conn)
            ad.SelectCommand.Parameters.AddWithValue("ParcelNo", If(parcelNo, ""))
            Dim t As New DataTable
            ad.Fill(t)
            If t.Rows.Count > 0 Then
                priorYears.ForeColor = Color.Red
            End If
            t.Dispose()
            ad.Dispose()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Fills every control from freshly loaded objects. Any exception is shown in a message box,
    ''' leaving the controls filled only up to the failing step.
    ''' </summary>
    Private Sub getData()
        Try
            parcelMaster = New TaxMaster(TaxMenu.conn, parcelNo)
            parcelCoupons = New TaxCoupons(TaxMenu.conn, parcelNo)

            ' An existing parcel that cannot be found closes the form. When adding, an invalid
            ' (not yet stored) master is expected and kept.
            If Not adding AndAlso Not parcelMaster.Valid Then
                MsgBox("There was an internal error: Parcel #" & parcelNo & " was not found.")
                Close()
                Exit Sub
            End If
            If adding Then
                ' minDate is the "no payment" marker: the pay-date cells below show blank when a
                ' date equals it.
                parcelMaster.DatePaidBoro = TaxMenu.minDate
                parcelMaster.DatePaidSchool = TaxMenu.minDate
            End If

            ' Reset before querying so that a previous parcel's interim state does not carry over
            ' during navigation.
            interim.Checked = False
            interimLink.Enabled = False
            ' count(*) always returns one row, so the decision rests on the counted value rather
            ' than on the row count.
            Dim ad As New OleDbDataAdapter("select count(*) from TaxInterim where ParcelNo=?;", TaxMenu.conn)
            ad.SelectCommand.Parameters.AddWithValue("ParcelNo", If(parcelNo, ""))
            Dim t As New DataTable
            ad.Fill(t)
            If t.Rows.Count > 0 Then
                If CInt(t.Rows(0)(0)) > 0 Then
                    interim.Checked = True
                    interimLink.Enabled = True
                    Dim et As String = ""
                    Try
                        ' Takes the newest interim by BillDate. The label becomes the bill date,
                        ' followed by " PD " and the paid date when Paid is "X". Any failure here
                        ' leaves the label empty, not stale.
                        Dim tb As DataTable = TaxMenu.SqlSelect("select top 1 BillDate, Paid, DatePaid from TaxInterim where ParcelNo='" & Replace(parcelNo, "'", "''") & "' order by BillDate Desc;", Nothing)
                        If tb.Rows.Count > 0 Then
                            With tb.Rows(0)
                                et = CType(.Item("BillDate"), Date).ToShortDateString
                                If .Item("Paid").Equals("X") Then
                                    et &= " PD " & CType(.Item("DatePaid"), Date).ToShortDateString
                                End If
                            End With
                        End If
                    Catch

                    End Try
                    InterimDate.Text = et
                End If
            End If
            t.Dispose()
            ad.Dispose()

            ' The default indexer holds the three owner-name lines, 0 to 2.
            name1.Text = parcelMaster(0)
            name2.Text = parcelMaster(1)
            name3.Text = parcelMaster(2)

            addr1.Text = parcelMaster.Address(0)
            addr2.Text = parcelMaster.Address(1)
            addr3.Text = parcelMaster.Address(2)

            propDesc1.Text = parcelMaster.PropDesc(0)
            propDesc2.Text = parcelMaster.PropDesc(1)
            propDesc3.Text = parcelMaster.PropDesc(2)
            propDesc4.Text = parcelMaster.PropDesc(3)

            mortgageCode.Text = parcelMaster.MortgageCode
            bill.Text = parcelMaster.BillNo
            twpCt.Text = parcelMaster.TownshipHeadCount
            fireCd.Text = parcelMaster.UseFixedAmount(1)
            ' "#######0.00" always shows two decimals and at least one integer digit, so 5 shows
            ' as "5.00" and 0 as "0.00".
            gal.Text = Format(parcelMaster.WaterGallons, "#######0.00")
            schCt.Text = parcelMaster.SchoolHeadCount

            fixed1.Text = Format(parcelMaster.FixedBillAmount(0), "#######0.00")
            fixed2.Text = Format(parcelMaster.FixedBillAmount(1), "#######0.00")
            fixed3.Text = Format(parcelMaster.FixedBillAmount(2), "#######0.00")

            tUnit.Text = Format(parcelMaster.TrashUnits, "#######0.00")
            sUnit.Text = Format(parcelMaster.SewerUnits, "#######0.00")

            ' Single-letter flags are compared exactly. Only "X" checks the box, and updateData
            ' writes a checked box back as "X" and an unchecked one as "".
            bankrupt.Checked = parcelMaster.BankruptCode.Equals("X")

            exoBoroCheck.Checked = parcelMaster.BoroExonerated
            exoBoroDate.Value = parcelMaster.BoroExonerationDate

            exoSchoolCheck.Checked = parcelMaster.SchoolExonerated
            exoSchoolDate.Value = parcelMaster.SchoolExonerationDate

            ' Whole-number format, with no decimals shown.
            CurrentAssesment.Text = Format(parcelMaster.CurrentAssessment, "#######0")

            ' Cells are addressed by column name. The second assessment is filled even when its
            ' column is hidden, so updateData reads a real value back in either mode.
            dgvAssessment.Rows(0).Cells("assessment").Value = parcelMaster.BoroAssessment(0)
            dgvAssessment.Rows(0).Cells("assessment2").Value = parcelMaster.BoroAssessment(1)
            dgvAssessment.Rows(0).Cells("exempt").Value = parcelMaster.ExemptCounty.Equals("E")
            ' The county homestead box accepts "X" or "Y". On save, a checked box is written as
            ' "X", so a stored "Y" is saved as "X" and recorded by DoChangeLog as a change.
            dgvAssessment.Rows(0).Cells("homest").Value = (parcelMaster.Homestead.Equals("X") OrElse parcelMaster.Homestead.Equals("Y"))
            dgvAssessment.Rows(0).Cells("farmst").Value = parcelMaster.Farmstead.Equals("X")
            dgvAssessment.Rows(0).Cells("amtPaid").Value = parcelMaster.TotPaidBoro
            ' Blank when the paid date equals the minDate marker, otherwise in two-digit-year
            ' MM/dd/yy form.
            dgvAssessment.Rows(0).Cells("payDate").Value = IIf(parcelMaster.DatePaidBoro.Date = TaxMenu.minDate, "", Format(parcelMaster.DatePaidBoro, "MM/dd/yy"))
            dgvAssessment.Rows(0).Cells("check").Value = parcelMaster.CountyCheckNo
            dgvAssessment.Rows(0).Cells("batchNo").Value = parcelMaster.CountyBatchNo

            dgvAssessment.Rows(1).Cells("assessment").Value = parcelMaster.SchoolAssessment
            ' The school row has no second assessment, so its cell is fixed at 0.
            dgvAssessment.Rows(1).Cells("assessment2").Value = 0
            dgvAssessment.Rows(1).Cells("exempt").Value = parcelMaster.ExemptSchool.Equals("E")
            dgvAssessment.Rows(1).Cells("homest").Value = parcelMaster.SchoolHomestead.Equals("X")
            dgvAssessment.Rows(1).Cells("farmst").Value = parcelMaster.SchoolFarmstead.Equals("X")
            dgvAssessment.Rows(1).Cells("amtPaid").Value = parcelMaster.TotPaidSchool
            dgvAssessment.Rows(1).Cells("payDate").Value = IIf(parcelMaster.DatePaidSchool.Date = TaxMenu.minDate, "", Format(parcelMaster.DatePaidSchool, "MM/dd/yy"))
            dgvAssessment.Rows(1).Cells("check").Value = parcelMaster.SchoolCheckNo
            dgvAssessment.Rows(1).Cells("batchNo").Value = parcelMaster.SchoolBatchNo

            ' Rates are zeroed first so that, if calcRates throws, the previous parcel's figures
            ' are not left showing.
            dgvRates.Rows(0).Cells(0).Value = "Boro/Twp/Cty"
            dgvRates.Rows(0).Cells(1).Value = 0
            dgvRates.Rows(0).Cells(2).Value = 0
            dgvRates.Rows(0).Cells(3).Value = 0

            dgvRates.Rows(1).Cells(0).Value = "School"
            dgvRates.Rows(1).Cells(1).Value = 0
            dgvRates.Rows(1).Cells(2).Value = 0
            dgvRates.Rows(1).Cells(3).Value = 0

            ' calcRates reads the loaded master, not the grid, so edits made in the form do not
            ' change these rates until the parcel is reloaded.
            calcRates()

            ' Without a coupon record the checkbox is unchecked and disabled, so a save then
            ' writes PayInstallments as "".
            If parcelCoupons.Valid Then
                payInstallments.Checked = parcelMaster.PayInstallments.Equals("X")
                payInstallments.Enabled = True
            Else
                payInstallments.Checked = False
                payInstallments.Enabled = False
            End If

            ' The coupon grid follows the stored PayInstallments flag, not the current checkbox
            ' state.
            If parcelMaster.PayInstallments.Equals("X") Then
                Dim face, pen As Decimal
                ' The first installment's face is the four coupon amounts at indexes 0 to 3 plus
                ' the school per-capita face. It has no penalty amount, and its penalty-paid cell
                ' is set False.
                If td.NInstallments > 0 Then
                    face = 0.0
                    For i As Integer = 0 To 3
                        face += parcelCoupons(i)
                    Next
                    face = face + parcelCoupons.SchPerCapFace
                    dgvCoupon.Rows(0).Cells(0).Value = 1
                    dgvCoupon.Rows(0).Cells(1).Value = face
                    dgvCoupon.Rows(0).Cells(2).Value = parcelCoupons.PaidCdf(0).Equals("X")
                    dgvCoupon.Rows(0).Cells(4).Value = False
                End If
                ' Installments 2 to 6 each sum four face parts and four penalty parts. Column 3
                ' shows face plus penalty: faces totalling 180 and penalties totalling 10 show 180
                ' and 190. PaidCdp is read one index below PaidCdf because row 0 has no penalty
                ' flag.
                If td.NInstallments > 1 Then
                    face = 0.0
                    pen = 0.0
                    For i As Integer = 0 To 3
                        face = face + parcelCoupons.FaceAmount2_(i)
                        pen = pen + parcelCoupons.PenaltyAmount2_(i)
                    Next
                    dgvCoupon.Rows(1).Cells(0).Value = 2
                    dgvCoupon.Rows(1).Cells(1).Value = face
                    dgvCoupon.Rows(1).Cells(2).Value = parcelCoupons.PaidCdf(1).Equals("X")
                    dgvCoupon.Rows(1).Cells(3).Value = face + pen
                    dgvCoupon.Rows(1).Cells(4).Value = parcelCoupons.PaidCdp(0).Equals("X")
                End If
                If td.NInstallments > 2 Then
                    face = 0.0
                    pen = 0.0
                    For i As Integer = 0 To 3
                        face = face + parcelCoupons.FaceAmount3_(i)
                        pen = pen + parcelCoupons.PenaltyAmount3_(i)
                    Next
                    dgvCoupon.Rows(2).Cells(0).Value = 3
                    dgvCoupon.Rows(2).Cells(1).Value = face
                    dgvCoupon.Rows(2).Cells(2).Value = parcelCoupons.PaidCdf(2).Equals("X")
                    dgvCoupon.Rows(2).Cells(3).Value = face + pen
                    dgvCoupon.Rows(2).Cells(4).Value = parcelCoupons.PaidCdp(1).Equals("X")
                End If
                If td.NInstallments > 3 Then
                    face = 0.0
                    pen = 0.0
                    For i As Integer = 0 To 3
                        face = face + parcelCoupons.FaceAmount4_(i)
                        pen = pen + parcelCoupons.PenaltyAmount4_(i)
                    Next
                    dgvCoupon.Rows(3).Cells(0).Value = 4
                    dgvCoupon.Rows(3).Cells(1).Value = face
                    dgvCoupon.Rows(3).Cells(2).Value = parcelCoupons.PaidCdf(3).Equals("X")
                    dgvCoupon.Rows(3).Cells(3).Value = face + pen
                    dgvCoupon.Rows(3).Cells(4).Value = parcelCoupons.PaidCdp(2).Equals("X")
                End If
                If td.NInstallments > 4 Then
                    face = 0.0
                    pen = 0.0
                    For i As Integer = 0 To 3
                        face = face + parcelCoupons.FaceAmount5_(i)
                        pen = pen + parcelCoupons.PenaltyAmount5_(i)
                    Next
                    dgvCoupon.Rows(4).Cells(0).Value = 5
                    dgvCoupon.Rows(4).Cells(1).Value = face
                    dgvCoupon.Rows(4).Cells(2).Value = parcelCoupons.PaidCdf(4).Equals("X")
                    dgvCoupon.Rows(4).Cells(3).Value = face + pen
                    dgvCoupon.Rows(4).Cells(4).Value = parcelCoupons.PaidCdp(3).Equals("X")
                End If
                If td.NInstallments > 5 Then
                    face = 0.0
                    pen = 0.0
                    For i As Integer = 0 To 3
                        face = face + parcelCoupons.FaceAmount6_(i)
                        pen = pen + parcelCoupons.PenaltyAmount6_(i)
                    Next
                    dgvCoupon.Rows(5).Cells(0).Value = 6
                    dgvCoupon.Rows(5).Cells(1).Value = face
                    dgvCoupon.Rows(5).Cells(2).Value = parcelCoupons.PaidCdf(5).Equals("X")
                    dgvCoupon.Rows(5).Cells(3).Value = face + pen
                    dgvCoupon.Rows(5).Cells(4).Value = parcelCoupons.PaidCdp(4).Equals("X")
                End If
            Else

                ' When not paying by installments, every row keeps its number but has its amounts
                ' blanked and its paid flags cleared.
                For i As Integer = 0 To td.NInstallments - 1
                    dgvCoupon.Rows(i).Cells(0).Value = i + 1
                    dgvCoupon.Rows(i).Cells(1).Value = ""
                    dgvCoupon.Rows(i).Cells(2).Value = False
                    dgvCoupon.Rows(i).Cells(3).Value = ""
                    dgvCoupon.Rows(i).Cells(4).Value = False
                Next
            End If
            If TaxMenu.isDualCounty Then
                countyLabel.Visible = True
                ' The label shows the first entry of whichever TaxDates has a matching CountyNo.
                ' Any parcel whose county does not match the second set falls back to the first.
                If parcelMaster.CountyNo.Equals(TaxMenu.taxDates2.CountyNo) Then
                    countyLabel.Text = TaxMenu.taxDates2(0)
                Else
                    countyLabel.Text = TaxMenu.taxDates(0)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub calcRates()
        ' Each array has two elements (indexes 0 and 1): index 0 feeds the Boro/Twp/Cty row and
        ' index 1 the School row.
        Dim discount(1), face(1), penalty(1) As Decimal
        TaxMenu.calcRates(parcelMaster, discount, face, penalty, Nothing)
        dgvRates.Rows(0).Cells(1).Value = discount(0)
        dgvRates.Rows(0).Cells(2).Value = face(0)
        dgvRates.Rows(0).Cells(3).Value = penalty(0)
        dgvRates.Rows(1).Cells(1).Value = discount(1)
        dgvRates.Rows(1).Cells(2).Value = face(1)
        dgvRates.Rows(1).Cells(3).Value = penalty(1)
    End Sub

    ''' <summary>
    ''' Saves the form's values into the loaded master. The old values must still be in the master
    ''' while change logs are written, which is why the logging comes before every assignment. Any
    ''' failure is shown in a message box and nothing further is saved.
    ''' </summary>
    Private Sub updateData()
        Dim changes As Boolean = False
        ' A read-only database skips the save silently; ok_Click still closes the form.
        If TaxMenu.readOnlyDatabase Then
            Exit Sub
        End If
        Try
            ' Any difference in the three name, three address or four description lines triggers
            ' one change-log record holding the old values.
            If Not parcelMaster(0) = name1.Text OrElse _
                    Not parcelMaster(1) = name2.Text OrElse _
                    Not parcelMaster(2) = name3.Text Then
                changes = True
            End If
            If Not parcelMaster.Address(0) = addr1.Text OrElse _
                    Not parcelMaster.Address(1) = addr2.Text OrElse _
                    Not parcelMaster.Address(2) = addr3.Text Then
                changes = True
            End If
            If Not parcelMaster.PropDesc(0) = propDesc1.Text OrElse _
                    Not parcelMaster.PropDesc(1) = propDesc2.Text OrElse _
                    Not parcelMaster.PropDesc(2) = propDesc3.Text OrElse _
                    Not parcelMaster.PropDesc(3) = propDesc4.Text Then
                changes = True
            End If
            If changes Then
                Dim tcl As New TaxMasterChangeLog(TaxMenu.conn)

                Dim cl As New ChangeLog
                ' The extra text is recorded only if the dialog returns OK. The log record is
                ' inserted either way.
                If cl.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    tcl.Additional = cl.info.Text
                End If
                cl.Dispose()

                tcl.ParcelNo = parcelNo
                tcl.CountyNo = parcelMaster.CountyNo
                ' One loop covers four description lines; names and addresses have only three, so
                ' they are guarded by i < 3.
                For i As Integer = 0 To 3
                    If i < 3 Then
                        tcl(i) = parcelMaster(i)
                    End If
                    If i < 3 Then
                        tcl.Address(i) = parcelMaster.Address(i)
                    End If
                    tcl.PropDesc(i) = parcelMaster.PropDesc(i)
                Next
                If Not tcl.Insert Then
                    ' Thrown before any master field is overwritten, so a failed log insert leaves
                    ' the record unchanged.
                    Throw New Exception("Error updating tax master change log: " & tcl.LastError)
                End If
            End If

            ' Each call pairs the stored old value with the grid's new value for one column.
            ' Checkbox cells are converted to "E", "X" or "" exactly as they are saved below, so
            ' unchanged flags compare equal.
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.BoroAssessment(0), dgvAssessment.Rows(0).Cells("assessment").Value, "TaxMaster", "BoroAssessment")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.BoroAssessment(1), dgvAssessment.Rows(0).Cells("assessment2").Value, "TaxMaster", "BoroAssessment2")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.ExemptCounty, IIf(dgvAssessment.Rows(0).Cells("exempt").Value, "E", "").ToString, "TaxMaster", "ExemptCounty")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.Homestead, IIf(dgvAssessment.Rows(0).Cells("homest").Value, "X", "").ToString, "TaxMaster", "Homestead")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.Farmstead, IIf(dgvAssessment.Rows(0).Cells("farmst").Value, "X", "").ToString, "TaxMaster", "Farmstead")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.SchoolAssessment, dgvAssessment.Rows(1).Cells("assessment").Value, "TaxMaster", "SchoolAssessment")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.ExemptSchool, IIf(dgvAssessment.Rows(1).Cells("exempt").Value, "E", "").ToString, "TaxMaster", "ExemptSchool")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.SchoolHomestead, IIf(dgvAssessment.Rows(1).Cells("homest").Value, "X", "").ToString, "TaxMaster", "SchoolHomestead")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.SchoolFarmstead, IIf(dgvAssessment.Rows(1).Cells("farmst").Value, "X", "").ToString, "TaxMaster", "SchoolFarmstead")
            TaxMenu.DoChangeLog(parcelNo, parcelMaster.CurrentAssessment, CurrentAssesment.Text, "TaxMaster", "CurrentAssessment")

            parcelMaster(0) = name1.Text
            parcelMaster(1) = name2.Text
            parcelMaster(2) = name3.Text

            parcelMaster.Address(0) = addr1.Text
            parcelMaster.Address(1) = addr2.Text
            parcelMaster.Address(2) = addr3.Text

            parcelMaster.PropDesc(0) = propDesc1.Text
            parcelMaster.PropDesc(1) = propDesc2.Text
            parcelMaster.PropDesc(2) = propDesc3.Text
            parcelMaster.PropDesc(3) = propDesc4.Text

            parcelMaster.MortgageCode = mortgageCode.Text
            parcelMaster.BillNo = bill.Text
            ' Val parses the leading number and gives 0 for non-numeric text. CInt then rounds, so
            ' "12.75" becomes 13.
            parcelMaster.TownshipHeadCount = CInt(Val(twpCt.Text))
            parcelMaster.UseFixedAmount(1) = fireCd.Text
            parcelMaster.WaterGallons = CInt(Val(gal.Text))
            parcelMaster.SchoolHeadCount = CInt(Val(schCt.Text))

            parcelMaster.FixedBillAmount(0) = Val(fixed1.Text)
            parcelMaster.FixedBillAmount(1) = Val(fixed2.Text)
            parcelMaster.FixedBillAmount(2) = Val(fixed3.Text)

            parcelMaster.TrashUnits = Val(tUnit.Text)
            parcelMaster.SewerUnits = Val(sUnit.Text)
            parcelMaster.BankruptCode = IIf(bankrupt.Checked, "X", "").ToString()

            parcelMaster.BoroExonerated = exoBoroCheck.Checked
            ' Exoneration dates are saved whether or not the matching box is checked.
            parcelMaster.BoroExonerationDate = exoBoroDate.Value

            parcelMaster.SchoolExonerated = exoSchoolCheck.Checked
            parcelMaster.SchoolExonerationDate = exoSchoolDate.Value

            parcelMaster.CurrentAssessment = Val(CurrentAssesment.Text)

            parcelMaster.BoroAssessment(0) = Val(dgvAssessment.Rows(0).Cells("assessment").Value)
            parcelMaster.BoroAssessment(1) = Val(dgvAssessment.Rows(0).Cells("assessment2").Value)
            parcelMaster.ExemptCounty = IIf(dgvAssessment.Rows(0).Cells("exempt").Value, "E", "").ToString
            parcelMaster.Homestead = IIf(dgvAssessment.Rows(0).Cells("homest").Value, "X", "").ToString
            parcelMaster.Farmstead = IIf(dgvAssessment.Rows(0).Cells("farmst").Value, "X", "").ToString

            parcelMaster.SchoolAssessment = Val(dgvAssessment.Rows(1).Cells("assessment").Value)
            parcelMaster.ExemptSchool = IIf(dgvAssessment.Rows(1).Cells("exempt").Value, "E", "").ToString
            parcelMaster.SchoolHomestead = IIf(dgvAssessment.Rows(1).Cells("homest").Value, "X", "").ToString
            parcelMaster.SchoolFarmstead = IIf(dgvAssessment.Rows(1).Cells("farmst").Value, "X", "").ToString

            parcelMaster.PayInstallments = IIf(payInstallments.Checked, "X", "").ToString

            ' A new record gets its parcel number assigned before Insert. An existing record is
            ' updated in place.
            If adding Then
                parcelMaster.ParcelNo = parcelNo
                If Not parcelMaster.Insert Then
                    Throw New Exception("Error inserting tax master: " & parcelMaster.LastError)
                End If
            Else
                If Not parcelMaster.Update Then
                    Throw New Exception("Error updating tax master: " & parcelMaster.LastError)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ok_Click(sender As Object, e As EventArgs) Handles ok.Click
        ' updateData reports its own errors, so the form closes after a failed save as well as a
        ' successful one.
        updateData()
        Close()
    End Sub

    Private Sub cancel_Click(sender As Object, e As EventArgs) Handles cancel.Click
        Close()
    End Sub

    Private Sub name1_Enter(sender As Object, e As EventArgs) Handles name1.Enter
        ' Places the caret at the start of the first name line whenever that field receives focus.
        name1.SelectionStart = 0
    End Sub

    Private Sub priorYears_Click(sender As Object, e As EventArgs) Handles priorYears.Click
        Dim dp As New ParcelDataPriorYears(parcelNo)
        dp.ShowDialog(Me)
        dp.Dispose()
    End Sub

    Private Sub notes_Click(sender As Object, e As EventArgs) Handles notes.Click
        Dim dp As New ParcelDataAllNotes
        dp.parcelNo = parcelNo
        dp.ShowDialog(Me)
        dp.Dispose()
        ' Recolors the buttons in case notes were added or removed in the dialog.
        showButtonStatus()
    End Sub

    ''' <summary>
    ''' Moves to the highest parcel number that sorts below the current one as a string, doubling
    ''' any quote for the SQL literal. With no such parcel, the current one stays. Unsaved edits are
    ''' discarded by the reload.
    ''' </summary>
    Private Sub doPreviousParcel()
        Dim sql As String = "select top 1 ParcelNo from TaxMaster where ParcelNo < '" & Replace(parcelNo, "'", "''") & "' order by ParcelNo desc;"
        Dim result As String = TaxMenu.SqlSelectScalar(sql, Nothing)
        If result IsNot Nothing Then
            parcelNo = result
            showParcel()
        Else
            MsgBox("No more parcels.")
        End If
    End Sub

    ''' <summary>
    ''' Mirror of doPreviousParcel: takes the lowest parcel number that sorts above the current one.
    ''' </summary>
    Private Sub doNextParcel()
        Dim sql As String = "select top 1 ParcelNo from TaxMaster where ParcelNo > '" & Replace(parcelNo, "'", "''") & "' order by ParcelNo;"
        Dim result As String = TaxMenu.SqlSelectScalar(sql, Nothing)
        If result IsNot Nothing Then
            parcelNo = result
            showParcel()
        Else
            MsgBox("No more parcels.")
        End If
    End Sub

    Private Sub doBreakdown()
        ' Receives the master as last loaded or saved, not the unsaved field values.
        Dim d As New ParcelDataBreakdown(parcelMaster)
        d.ShowDialog(Me)
        d.Dispose()
    End Sub

    Private Sub prevParcel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles prevParcel.LinkClicked
        doPreviousParcel()
    End Sub

    Private Sub nextParcel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles nextParcel.LinkClicked
        doNextParcel()
    End Sub

    Private Sub breakdown_Click(sender As Object, e As EventArgs) Handles breakdown.Click
        doBreakdown()
    End Sub

    Private Sub ParcelDataEdit_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        ' F3 and F4 match only with no modifier keys, because KeyData includes them. F1 is checked
        ' by KeyCode, so it needs Shift held and ignores other modifiers.
        If e.KeyData = Keys.F3 Then
            doNextParcel()
        ElseIf e.KeyData = Keys.F4 Then
            doPreviousParcel()
        ElseIf e.KeyCode = Keys.F1 And e.Shift Then
            doBreakdown()
        End If

    End Sub

    ''' <summary>
    ''' Opens the daily payments form in certificate mode for this parcel. The parcel number must be
    ''' at least 9 characters long. It is split into characters 0 to 4, 6 to 7 and 9 onward;
    ''' positions 5 and 8 are skipped.
    ''' </summary>
    Private Sub cert_Click(sender As Object, e As EventArgs) Handles cert.Click
        Dim b As PrintDailyPayments = New PrintDailyPayments
        If TaxMenu.isDualCounty Then
            ' Changes the shared current-county setting to 1 when the parcel belongs to the second
            ' county, otherwise to 0. Other forms see this value afterward.
            TaxMenu.currentCounty = IIf(parcelMaster.CountyNo.Equals(TaxMenu.taxDates2.CountyNo), 1, 0)
        End If
        b.autoCert = True
        b.p3.Text = parcelNo.Substring(0, 5)
        b.p4.Text = parcelNo.Substring(6, 2)
        b.p5.Text = parcelNo.Substring(9)
        b.ShowDialog(Me)
        b.Dispose()
    End Sub

    Private Sub interimLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles interimLink.LinkClicked
        Dim intD As New InterimData(parcelNo)
        intD.ShowDialog(Me)
        intD.Dispose()
    End Sub

    Private Sub printBill_Click(sender As Object, e As EventArgs) Handles printBill.Click
        Dim pb As PrintTaxBills = New PrintTaxBills(parcelNo)
        pb.ShowDialog(Me)
        pb.Dispose()
    End Sub

    Private Sub splitInterim_Click(sender As Object, e As EventArgs) Handles splitInterim.Click
        Dim si As New SplitInterims(parcelNo)
        ' Splits only when the dialog returns OK. The assessment text is converted to the Decimal
        ' parameter at the call.
        If si.ShowDialog(Me) = DialogResult.OK Then
            splitIntoInterims(si.splitDate.Value, si.NewAssessment.Text, si.cbt.Checked)
        End If
        si.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces one side of the master (county or school) with two interim bills. The first covers
    ''' the start of the tax period up to the split date at the current assessment. The second
    ''' covers the day after the split to the period's end at NewAssessment. Both inserts share one
    ''' transaction.
    ''' </summary>
    Private Sub splitIntoInterims(SplitDate As Date, NewAssessment As Decimal, County As Boolean)
        Dim sql As String, month As Integer
        Dim ti As TaxInterim
        ' The highest existing bill number is read before the transaction. If the query fails,
        ' numbering starts from 0, giving bills 1 and 2.
        sql = "select top 1 BillNo from TaxInterim order by BillNo desc;"
        Dim lastBillNoUsed As Integer
        Try
            lastBillNoUsed = Convert.ToInt32(TaxMenu.SqlSelectScalar(sql, Nothing))
        Catch
            lastBillNoUsed = 0
        End Try

        ' Both TaxInterim objects receive this transaction so that their inserts commit or roll
        ' back together.
        Dim tran As OleDbTransaction = TaxMenu.conn.BeginTransaction
        Try
            ti = New TaxInterim(TaxMenu.conn, tran)
            ti.BillNo = lastBillNoUsed + 1
            ' County bills follow the calendar year, starting on January 1 of the split year. A
            ' split in March gives 2 months to bill (January and February).
            If County Then
                ti.Type = "T"
                ti.EffectiveDate = New Date(SplitDate.Year, 1, 1)
                ti.NewAssessment = parcelMaster.BoroAssessment(0)
                month = SplitDate.Month - 1
            Else
                ' School bills follow a July-to-June year. A split in March starts the previous
                ' July, and 3 minus 7 plus 12 gives 8 months. A split in September starts that
                ' July, giving 2 months.
                ti.Type = "S"
                If SplitDate.Month < 7 Then
                    ti.EffectiveDate = New Date(SplitDate.Year - 1, 7, 1)
                Else
                    ti.EffectiveDate = New Date(SplitDate.Year, 7, 1)
                End If

                ti.NewAssessment = parcelMaster.SchoolAssessment
                month = SplitDate.Month - 7
                If month < 0 Then month += 12
            End If
            ' The first bill ends on the split date, and the second starts the next day.
            ti.EffectiveDateEnd = SplitDate.Date
            ' Year is stored as the split year minus 2000.
            ti.Year = SplitDate.Year - 2000
            ti.CurPrev = "C"
            ti.MonthsToBill = month
            ' With OldAssessment at 0, AssessmentDiff equals the full new assessment.
            ti.OldAssessment = 0
            ti.AssessmentDiff = ti.NewAssessment - ti.OldAssessment
            ti.ParcelNo = parcelMaster.ParcelNo
            ti.OwnerName = parcelMaster(0)
            ti(0) = parcelMaster(1)
            ti(1) = parcelMaster(2)
            ti(2) = parcelMaster.Address(0)
            ti(3) = parcelMaster.Address(1)
            ti(4) = parcelMaster.Address(2)
            ti.PropDesc(0) = parcelMaster.PropDesc(0)
            ti.PropDesc(1) = parcelMaster.PropDesc(1)
            ti.PropDesc(2) = parcelMaster.PropDesc(2)
            ti.PropDesc(3) = parcelMaster.PropDesc(3)
            ti.FireFace = parcelMaster.FixedBillAmount(0)
            ti.StreetFace = parcelMaster.FixedBillAmount(1)
            ti.FixedFace3 = parcelMaster.FixedBillAmount(2)
            ti.BillDate = SplitDate
            ti.DiscountDate = SplitDate
            ti.PenaltyDate = SplitDate
            ti.PartialYear = True

            If Not ti.Insert Then
                Throw New Exception(ti.LastError)
            End If

            ti = New TaxInterim(TaxMenu.conn, tran)
            ti.BillNo = lastBillNoUsed + 2
            ' The second bill runs to the end of the period. For a county split in March, 12 minus
            ' 3 plus 1 gives 10 months (March to December), so the two bills total 12.
            If County Then
                ti.Type = "T"
                ti.EffectiveDateEnd = New Date(SplitDate.Year, 12, 31)
                month = 12 - SplitDate.Month + 1
            Else
                ti.Type = "S"
                If SplitDate.Month < 7 Then
                    ti.EffectiveDateEnd = New Date(SplitDate.Year, 6, 30)
                Else
                    ti.EffectiveDateEnd = New Date(SplitDate.Year + 1, 6, 30)
                End If
                ' For a school split in March, 6 minus 3 plus 1 gives 4 months. A split in
                ' September gives -2, corrected to 10 (September to June).
                month = 6 - SplitDate.Month + 1
                If month <= 0 Then month += 12
            End If
            ti.EffectiveDate = SplitDate.AddDays(1)
            ti.Year = SplitDate.Year - 2000
            ti.CurPrev = "C"
            ti.MonthsToBill = month
            ti.OldAssessment = 0
            ti.NewAssessment = NewAssessment
            ti.AssessmentDiff = ti.NewAssessment - ti.OldAssessment
            ti.ParcelNo = parcelMaster.ParcelNo
            ti.OwnerName = parcelMaster(0)
            ti(0) = parcelMaster(1)
            ti(1) = parcelMaster(2)
            ti(2) = parcelMaster.Address(0)
            ti(3) = parcelMaster.Address(1)
            ti(4) = parcelMaster.Address(2)
            ti.PropDesc(0) = parcelMaster.PropDesc(0)
            ti.PropDesc(1) = parcelMaster.PropDesc(1)
            ti.PropDesc(2) = parcelMaster.PropDesc(2)
            ti.PropDesc(3) = parcelMaster.PropDesc(3)
            ti.BillDate = SplitDate
            ti.DiscountDate = SplitDate
            ti.PenaltyDate = SplitDate
            ti.PartialYear = True
            If Not ti.Insert Then
                Throw New Exception(ti.LastError)
            End If

            ' The transaction reference is cleared right after commit. If the later master update
            ' throws, the catch then does not try to roll back a committed transaction. The two
            ' interims stay in place.
            tran.Commit()
            tran = Nothing

            If County Then
                ' Flags only the side that was split, and the flag is saved with a plain Update
                ' outside the transaction.
                parcelMaster.CountyDeleted = "X"
            Else
                parcelMaster.SchoolDeleted = "X"
            End If
            If Not parcelMaster.Update Then
                Throw New Exception("Error updating tax master: " & parcelMaster.LastError)
            End If

            ' Addition binds tighter than &, so the numbers are summed before joining. A last bill
            ' number of 41 reports 42 and 43.
            MsgBox("Successfully split into two interims: " & lastBillNoUsed + 1 & " and " & lastBillNoUsed + 2)
        Catch ex As Exception
            If tran IsNot Nothing Then
                tran.Rollback()
            End If
            MsgBox("Error: " & ex.Message)
        End Try

    End Sub

End Class
