' Runs the commands of the remittance payment form. It opens a ledger or a net-balance view for
' the account under the account context menu, prints the paid-remittance report, opens the voucher
' entries, and loads a searched remittance into the form. BtnSave.Tag holds the saved move id,
' which both printing and the source button read. A search fills RemitId, RemitGeneralNo and the
' label Tags, or clears them, and replaces CheckData with a fresh instance either way.
' FillBaseData binds the currency, reason and commission combos, then runs the pay-method handler
' so the dependent controls start in step.
Imports Microsoft.Reporting.WinForms

Partial Public Class FrmPaidRemit
    Inherits System.Windows.Forms.Form

    Private Sub CMnuLedger_Click(sender As Object, e As EventArgs) Handles CMnuLedger.Click
        ' The user must have read permission for the current branch. Otherwise a localized warning
        ' is shown and no ledger form opens.
        Dim Permission As New ClsPermission(Val(currentLoginUserId), 1003, Val(currentLoginBranchId))

        If Not Permission.Read Then
            MsgBox(getLanguage(364), msgBoxAlignment() + MsgBoxStyle.Exclamation, getLanguage(161))
            Return
        End If

        Dim FrmLedger As New FrmLedgerAccount(Permission)

        ' Builds a one-row id/value table so the ledger's account combo offers only the account
        ' the menu was opened on.
        Dim AccountDt As New DataTable()
        AccountDt.Columns.Add("id")
        AccountDt.Columns.Add("value")

        ' The control that opened the account menu picks the account: the pay-account combo or the
        ' receipt-account label. If it is neither, the table stays empty.
        If TypeOf CMnuAccount.SourceControl Is ComboBox Then
            'Account Data
            AccountDt.Rows.Add({Val(CmbPayAccount.SelectedValue), CmbPayAccount.Text})
        ElseIf TypeOf CMnuAccount.SourceControl Is Label Then
            AccountDt.Rows.Add({Val(LblRemitReceiptAccount.Tag), LblRemitReceiptAccount.Text}) 'Account Data
        End If

        FrmLedger.CmbAccount.DataSource = AccountDt
        FrmLedger.CmbAccount.DisplayMember = "value"
        FrmLedger.CmbAccount.ValueMember = "id"

        FrmLedger.MdiParent = FrmMain
        FrmLedger.Show()
        FrmLedger = Nothing
    End Sub

    Private Sub CMnuBalance_Click(sender As Object, e As EventArgs) Handles CMnuBalance.Click

        ' FrmBalance is used as it is, not created anew. AccountId and TxtAccount are set on that
        ' instance before it is shown modally.
        Dim FrmCalcalNetBalance = FrmBalance

        If TypeOf CMnuAccount.SourceControl Is ComboBox Then
            FrmCalcalNetBalance.AccountId = Val(CmbPayAccount.SelectedValue) 'Account Data
            FrmCalcalNetBalance.TxtAccount.Text = CmbPayAccount.Text 'Account Data
        ElseIf TypeOf CMnuAccount.SourceControl Is Label Then
            FrmCalcalNetBalance.AccountId = Val(LblRemitReceiptAccount.Tag)
            FrmCalcalNetBalance.TxtAccount.Text = LblRemitReceiptAccount.Text 'Account Data
        End If

        FrmCalcalNetBalance.ShowDialog()
        FrmCalcalNetBalance = Nothing
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        ' Printing goes ahead only when CheckActiveAndCountEntries passes. The move id is taken
        ' from BtnSave.Tag.
        If Not CheckActiveAndCountEntries() Then Exit Sub
        Print(Val(BtnSave.Tag))
    End Sub
    Private Sub Print(IdMove As Integer)

        ' The data source name must match the dataset name in the report definition, or the report
        ' finds no rows. Rows are limited to the one move id.
        Dim rds As New ReportDataSource("DataSet1", ClsDb.GetDataTable("Viw_Rem_Paid", "*", "ID = " & IdMove, ""))

        Dim ReportTitle As String = getLanguage(776) 'Remit Paid
        ' In VB the bound is the upper index, so this array holds five parameters, indexes 0 to 4.
        Dim rptParameters(4) As ReportParameter
        rptParameters(0) = New ReportParameter("ReportTitle", ReportTitle)
        rptParameters(1) = New ReportParameter("FormatNumber", getFormatNumber(False))
        rptParameters(2) = New ReportParameter("FormatDate", ClsSetting.DateFormat)
        rptParameters(3) = New ReportParameter("FormatTime", ClsSetting.TimeFormat)
        rptParameters(4) = New ReportParameter("LoginName", currentLoginUserName)

        Dim pathReport As String = ClsReport.CreateReportWithFormat("RptPaidRemit.rdlc", Application.StartupPath & "\report\", rptParameters, Nothing)

        Dim frmRptViewer As New FrmPrintViewer({rds}, False)
        frmRptViewer.RptViewer.LocalReport.ReportPath = pathReport
        frmRptViewer.RptViewer.RefreshReport()

        ' The option chooses between a preview window and printing straight to the configured
        ' printer.
        If ClsOption.GetOptionScalar(IntOption.ShowDialog) Then
            frmRptViewer.Show()
        Else
            ClsReport.PrintReport(frmRptViewer.RptViewer.LocalReport, ClsSetting.PrinterName)
            ' On the direct-print path the viewer is never shown, so it is disposed here. On the
            ' preview path the open form keeps its viewer.
            frmRptViewer.Dispose()
        End If

        frmRptViewer = Nothing
    End Sub

    Private Sub BtnSource_Click(sender As Object, e As EventArgs) Handles BtnSource.Click
        ' A Tag above zero means the record has been saved. Only then are its voucher entries
        ' opened.
        If BtnSave.Tag > 0 Then OpenVoucherEntries(BtnSave.Tag, 76)
    End Sub

    Private Sub CmbPayAccount_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbPayAccount.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the pay-account combo reruns the price-method handler, so values
            ' that depend on the account are recalculated.
            CmbPayPriceMethod_SelectedIndexChanged(CmbPayPriceMethod, Nothing)
        End If
    End Sub

    Private Sub SearchRemitt()
        Dim FrmSearch As New FrmSearchRemitToPaid()
        FrmSearch.RemitGeneralNo = RemitGeneralNo

        ' Cancelling the search clears every remit field and id Tag, so no stale remittance stays
        ' on the form.
        If FrmSearch.ShowDialog <> Windows.Forms.DialogResult.OK Then
            RemitId = 0
            RemitGeneralNo = Nothing

            LblRemitGeneralNo.Tag = 0
            LblRemitGeneralNo.Text = ""
            LblRemitDate.Text = ""
            LblRemitCurrency.Text = ""
            LblRemitAmount.Text = ""
            LblRemitTotalPaid.Text = ""
            LblRemitReceiptAccount.Tag = 0
            LblRemitReceiptAccount.Text = ""
            LblRemitFromBranch.Tag = 0
            LblRemitFromBranch.Text = ""
            LblSender.Tag = 0
            LblSender.Text = ""
            CmbBeneficiary.DataSource = Nothing
            TxtBeneficiaryPhone.Text = ""
            TxtBeneficiaryAddress.Text = ""
            TxtPayDeserve.Tag = 0
            TxtPayDeserve.Text = ""

            CheckData = New ClsCheckData
        Else
            ' The row Tag carries the remit id. The cell Tags carry related ids, and the cell
            ' Values carry the display text.
            RemitId = Val(FrmSearch.SelectedRow.Tag)
            RemitGeneralNo = Val(FrmSearch.SelectedRow.Cells(FrmSearch.ColGeneralNo.Index).Value)

            LblRemitGeneralNo.Tag = Val(FrmSearch.SelectedRow.Tag)
            LblRemitGeneralNo.Text = Val(FrmSearch.SelectedRow.Cells(FrmSearch.ColGeneralNo.Index).Value)
            LblRemitDate.Text = Format(FrmSearch.SelectedRow.Cells(FrmSearch.ColDate.Index).Value, ClsSetting.DateFormat)
            LblRemitCurrency.Tag = FrmSearch.SelectedRow.Cells(FrmSearch.ColCurrency.Index).Tag
            LblRemitCurrency.Text = FrmSearch.SelectedRow.Cells(FrmSearch.ColCurrency.Index).Value
            ' The amount is shown net of commission. For example, an amount of 1000 with a
            ' commission of 25 displays as 975.
            LblRemitAmount.Text = Format(getNumber(FrmSearch.SelectedRow.Cells(FrmSearch.ColAmount.Index).Value.ToString()) - getNumber(FrmSearch.SelectedRow.Cells(FrmSearch.ColCommission.Index).Value.ToString()), getFormatNumber(False))
            LblRemitTotalPaid.Text = Format(getNumber(FrmSearch.SelectedRow.Cells(FrmSearch.ColPaid.Index).Value.ToString()), getFormatNumber(False))
            LblRemitReceiptAccount.Tag = FrmSearch.SelectedRow.Cells(FrmSearch.ColReceiptAccount.Index).Tag
            LblRemitReceiptAccount.Text = FrmSearch.SelectedRow.Cells(FrmSearch.ColReceiptAccount.Index).Value
            LblRemitFromBranch.Tag = FrmSearch.SelectedRow.Cells(FrmSearch.ColFromBranch.Index).Tag
            LblRemitFromBranch.Text = FrmSearch.SelectedRow.Cells(FrmSearch.ColFromBranch.Index).Value
            LblSender.Tag = FrmSearch.SelectedRow.Cells(FrmSearch.ColSender.Index).Tag
            LblSender.Text = FrmSearch.SelectedRow.Cells(FrmSearch.ColSender.Index).Value

            Dim DtBeneficiary As New DataTable("Table")
            DtBeneficiary.Columns.Add("id")
            DtBeneficiary.Columns.Add("value")
            ' The beneficiary combo gets a single row, flagged active and not blacklisted.
            DtBeneficiary.Columns.Add("IS_Ative", GetType(Boolean))
            DtBeneficiary.Columns.Add("IS_BlackList", GetType(Boolean))
            DtBeneficiary.Rows.Add({FrmSearch.SelectedRow.Cells(FrmSearch.ColBeneficiary.Index).Tag, FrmSearch.SelectedRow.Cells(FrmSearch.ColBeneficiary.Index).Value, True, False})

            CmbBeneficiary.DataSource = DtBeneficiary.Copy
            CmbBeneficiary.ValueMember = "id"
            CmbBeneficiary.DisplayMember = "value"

            TxtBeneficiaryPhone.Text = FrmSearch.SelectedRow.Cells(FrmSearch.ColBeneficiaryPhone.Index).Value
            TxtBeneficiaryAddress.Text = FrmSearch.SelectedRow.Cells(FrmSearch.ColBeneficiaryAddress.Index).Value

            ' Setting SelectedValue to the value already selected would not change the selection.
            ' So when the pay currency already matches, the price handler is called directly;
            ' otherwise the currency is switched to the remit's currency.
            If CmbPayCurrency.SelectedValue = Val(LblRemitCurrency.Tag) Then
                CmbPayPriceMethod_SelectedIndexChanged(CmbPayCurrency, Nothing)
            Else
                CmbPayCurrency.SelectedValue = CInt(Val(LblRemitCurrency.Tag))
            End If

            ' The Tag is reset to 0 and the deserved amount from the search row goes in as a plain
            ' number.
            TxtPayDeserve.Tag = 0
            TxtPayDeserve.Text = getNumber(FrmSearch.SelectedRow.Cells(FrmSearch.ColDeserve.Index).Value.ToString())

            CheckData = New ClsCheckData

            CmbReceiver.Focus()
            EnabledState()
        End If
        ' The search form is disposed only after every value has been read from its selected row.
        FrmSearch.Dispose()
    End Sub
    Private Sub FillBaseData()

        ' Only the login branch's currencies are listed, in their configured order, and a copy of
        ' the table is bound.
        CmbPayCurrency.DataSource = ClsDb.GetDataTable("Viw_Branch_Currencies", "Currecny_ID, currency_name, currency_symbol_alpha", "Branch_ID=" & Val(currentLoginBranchId), "Currecny_Order").Copy
        CmbPayCurrency.ValueMember = "Currecny_ID"
        CmbPayCurrency.DisplayMember = "currency_name"

        'Rason
        ClsDb.FillCombo(CmbReason, "Tb_ExcReasons", "Reason_Desc", "ID", "(" & getLanguage(100) & ")", 0, "IS_Active= 1 And Display_Type In (0, 1) And Branch_id In (0, " & currentLoginBranchId & ")", "")

        'Comm
        ClsDb.FillCombo(CmbPayComm, "Tb_CommissionsDefined", "CommisionDesc", "ID", "(" & getLanguage(100) & ")", 0, "CommisionDesc_Visible=1 And ID=1", "")

        ' Selecting the first pay method does not run its handler here, so it is called explicitly
        ' to set up the controls that depend on it.
        CmbPayMethod.SelectedIndex = 0
        CmbPayMethod_SelectedIndexChanged(CmbPayMethod, Nothing)

    End Sub
    Private Sub FrmPaidRemit_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' When the form first appears, the cursor is placed in the deserved amount field.
        TxtPayDeserve.Focus()
    End Sub
End Class
