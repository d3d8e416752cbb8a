' Code for a remittance receipt form that prints the saved record and handles its control events.
' Print reads one row from Viw_Rem_Storage by ID and sends it to the RptReceiptRemit.rdlc report.
' That report either opens in a viewer or goes straight to the configured printer. Leaving the
' country combo reloads the city list, and leaving a customer combo copies that customer's details
' into the text boxes. Other buttons open the voucher entries or a profit calculator with the
' amounts on the form.
Imports Super.ModCriteria
Imports Super.ModFunction
Imports Super.ModValues
Partial Public Class FrmReceiptRemit
    Inherits System.Windows.Forms.Form

#Region "Declaration"

#End Region

#Region "Utility"


    ''' <summary>
    ''' IdMove is the record ID, placed directly into the filter "ID = " &amp; IdMove, so only the
    ''' matching row from Viw_Rem_Storage becomes DataSet1.
    ''' </summary>
    Private Sub Print(ByVal IdMove As Integer)

        'Get DataTable
        Dim DsSource As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", ClsDb.GetDataTable("Viw_Rem_Storage", "*", "ID = " & IdMove, ""))

        'Get ReportParameter
        Dim Parmreport(4) As Microsoft.Reporting.WinForms.ReportParameter
        ' The array declared with upper bound 4 holds five parameters, indices 0 to 4, and each
        ' slot must be filled before the report is created.
        Parmreport(0) = New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", getLanguage(706))
        Parmreport(1) = New Microsoft.Reporting.WinForms.ReportParameter("FormatNumber", getFormatNumber(False))
        Parmreport(2) = New Microsoft.Reporting.WinForms.ReportParameter("FormatDate", ClsSetting.DateFormat)
        Parmreport(3) = New Microsoft.Reporting.WinForms.ReportParameter("FormatTime", ClsSetting.TimeFormat)
        Parmreport(4) = New Microsoft.Reporting.WinForms.ReportParameter("LoginName", currentLoginUserName)


        'Create Report
        Dim paths As String = ClsReport.CreateReportWithFormat("RptReceiptRemit.rdlc", Application.StartupPath & "\report\", Parmreport, ImgQrCodeToPrint)

        'Creator Object Print
        Dim frm As New FrmPrintViewer(New Microsoft.Reporting.WinForms.ReportDataSource() {DsSource}, False)
        ' The report path comes from CreateReportWithFormat, so the report is built before the
        ' viewer loads it.
        frm.RptViewer.LocalReport.ReportPath = paths
        frm.RptViewer.RefreshReport()

        'Check Print Dialog
        If ClsOption.GetOptionScalar(IntOption.ShowDialog) = True Then
            'Show Print View
            frm.Show()
        Else
            'No Show Print View
            'Direct Print Report
            ClsReport.PrintReport(frm.RptViewer.LocalReport, ClsSetting.PrinterName)
            ' Only a directly printed viewer is disposed here; a shown viewer stays open and owns
            ' its own lifetime.
            frm.Dispose()
        End If
        frm = Nothing

    End Sub

#End Region

#Region "Control Event"

    Private Sub BtnQrCode_Click(sender As Object, e As EventArgs) Handles BtnQrCode.Click
        ' HideQrCode returning True ends the click, so the button toggles between hiding and
        ' showing the QR code.
        If HideQrCode() = True Then Exit Sub
        ShowQrCode()
    End Sub


    ''' <summary>
    ''' One handler serves both customer combos, and sender tells them apart; a SelectedValue of 0
    ''' leaves the detail boxes untouched.
    ''' </summary>
    Private Sub CmbSender_Leave(sender As Object, e As EventArgs) Handles CmbSender.Leave, CmbBeneficiary.Leave
        ClsCustomer.SetCustomerInComboBox(sender)
        If CType(sender, ComboBox).SelectedValue = 0 Then Exit Sub
        If sender Is CmbSender Then
            TxtSenderAddress.Text = CType(CmbSender.SelectedItem, DataRowView).Row("Card_Address")
        ElseIf sender Is CmbBeneficiary Then
            TxtBeneficiaryPhone.Text = CType(CmbBeneficiary.SelectedItem, DataRowView).Row("Card_Mob1")
            TxtBeneficiaryAddress.Text = CType(CmbBeneficiary.SelectedItem, DataRowView).Row("Card_Address")
        End If
    End Sub

    Private Sub CmbCountry_Enter(sender As Object, e As EventArgs) Handles CmbCountry.Enter
        ClsDb.AutoCompleteToComboBox(sender, "Tb_Countries", "country_name", "")
    End Sub

    Private Sub CmbCountry_Leave(sender As Object, e As EventArgs) Handles CmbCountry.Leave
        ClsDb.SetResultInComboBox(sender, "Tb_Countries", "country_name", "ID")
        ' A selected country with ID 12 loads only cities filtered by "Parent_ID = 12"; without a
        ' positive ID the city list is cleared.
        If CmbCountry.SelectedValue IsNot Nothing AndAlso Val(CmbCountry.SelectedValue) > 0 Then
            ClsDb.FillCombo(CmbCity, "Tb_Country_Cities", "City_Name", "ID", "", 0, "Parent_ID = " & Val(CmbCountry.SelectedValue), "")
        Else
            CmbCity.DataSource = Nothing
        End If
    End Sub

    Private Sub CmbCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbCountry.KeyDown
        ' Enter is turned into Tab so focus moves on and the Leave handler fills the cities.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        SendKeys.Send("{TAB}")
        e.Handled = True
    End Sub

    Private Sub BtnSource_Click(sender As Object, e As EventArgs) Handles BtnSource.Click
        ' Voucher entries open only for a saved record (Tag above 0) that is not in the recycled
        ' state.
        If BtnSave.Tag > 0 And Re_Cycled = False Then
            OpenVoucherEntries(BtnSave.Tag, IntVoucherEntry.Rem_Storage)
        End If
    End Sub

    Private Sub BtnProfit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnProfit.Click
        ' The three currency groups (remit, receive, send) pass their amount, price, commission
        ' and commission combo values as numbers through getNumber.
        Dim frm As New FrmRemitProfitCalc(CmbRemitCurrency.SelectedValue, CmbRemitCurrency.Text,
                                          getNumber(TxtRemitAmount.Text), getNumber(TxtRemitCommValue.Text),
                                          CmbRecCurrency.SelectedValue, CmbRecCurrency.Text,
                                          getNumber(TxtRecAmount.Text), getNumber(TxtRecPrice.Text), getNumber(TxtRecCommValue.Text), CmbRecComm.SelectedValue,
                                          CmbSenCurrency.SelectedValue, CmbSenCurrency.Text,
                                          getNumber(TxtSenAmount.Text), getNumber(TxtSenPrice.Text), getNumber(TxtSenCommValue.Text), CmbSenComm.SelectedValue)
        frm.ShowDialog()
    End Sub

#End Region

End Class
