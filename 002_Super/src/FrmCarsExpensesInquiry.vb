' A Windows Forms inquiry screen that lists car expenses for the logged-in branch over a date
' range, with filters for currency, car, card and expense type. Load sets translated captions,
' fills the currency and expense-type combos, restores the current-rate checkbox and moves the
' start date to day 1 of the month. Display runs a stored procedure, binds its first table to the
' grid and totals AdjustAmount. It also stores the dates and currency that Print sends as report
' parameters, so a printout reflects the last Display rather than the current control values.
Imports System.Data.SqlClient
Public Class FrmCarsExpensesInquiry
    ''' <summary>
    ''' Supplied by the caller; in this form only BtnPrint_Click checks it.
    ''' </summary>
    Private Permission As ClsPermission
    ''' <summary>
    ''' FromDate, ToDate and Currency are written only at the end of BtnDisplay_Click and read only
    ''' by BtnPrint_Click.
    ''' </summary>
    Private FromDate As String
    Private ToDate As String
    Private Currency As String
    Private Expense As String

    Public Sub New(ByVal Perm As ClsPermission)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Permission = Perm
    End Sub
    ''' <summary>
    ''' Enter in these controls simulates Tab to move to the next control, and marking the key
    ''' handled stops the control from processing the Enter itself.
    ''' </summary>
    Private Sub Enter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DtpFromDate.KeyPress, CmbCurrency.KeyPress, DtpToDate.KeyPress
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so focus returns to the start date each
    ''' time the user switches back.
    ''' </summary>
    Private Sub FrmCarsExpensesInquiry_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        DtpFromDate.Focus()
    End Sub

    Private Sub FrmCarsExpensesInquiry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Uses the same application, section and key names that Load reads, so the checkbox state
        ' carries over to the next opening.
        SaveSetting("SuperForAccounting", "CarsExpensesInquiry", "ValuationByCurrentRate", ChkValuationByCurrentRate.Checked.ToString)
        MyBase.Dispose()
    End Sub

    Private Sub FrmCarsExpensesInquiry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Close()
            End If
        End If
    End Sub
    Private Sub FrmCarsExpensesInquiry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = FrmMain.Icon
        Text = getLanguage(1052)
        Label2.Text = getLanguage(73)
        Label3.Text = getLanguage(74)
        Label6.Text = getLanguage(312)
        Label1.Text = getLanguage(1006)
        Label4.Text = getLanguage(990)
        Label7.Text = getLanguage(1003)
        BtnDisplay.Text = getLanguage(67)
        BtnPrint.Text = getLanguage(250)
        ColExpenseDate.HeaderText = getLanguage(52)
        ColExpenseName.HeaderText = getLanguage(1006)
        ColCarNo.HeaderText = getLanguage(986)
        ColCarName.HeaderText = getLanguage(985)
        ColCardId.HeaderText = getLanguage(1003)
        ColExpenseAmount.HeaderText = getLanguage(79)
        ColCurrencyName.HeaderText = getLanguage(321)
        ColCostCenterName.HeaderText = getLanguage(326)
        ColExpenseNote.HeaderText = getLanguage(45)
        ColAdjustCurrency.HeaderText = getLanguage(312)
        ColAdjustAmount.HeaderText = getLanguage(918)
        CMnuSource.Text = getLanguage(375) & "..."

        ' The currency list is limited to the currencies of the login branch and is ordered by
        ' Currecny_Order.
        ClsDb.FillCombo(CmbCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=" & Val(currentLoginBranchId), "Currecny_Order")
        setFormatDateTimePicker(DtpFromDate, False)
        ' Moves the start date back to day 1 of the month the picker shows, so 15 March becomes 1
        ' March; the date is built from the year and month, whatever the current culture.
        DtpFromDate.Value = New Date(DtpFromDate.Value.Year, DtpFromDate.Value.Month, 1)
        setFormatDateTimePicker(DtpToDate, False)
        ClsDb.FillCombo(CmbExpesesType, "Tb_Car_Expense_Type", "ExpenseName", "Id", getLanguage(107), 0, "BranchId = " & Val(currentLoginBranchId), "")

        ColExpenseDate.DefaultCellStyle.Format = ClsSetting.DateFormat
        ColExpenseAmount.DefaultCellStyle.Format = getFormatNumber(False)
        ColAdjustAmount.DefaultCellStyle.Format = getFormatNumber(False)

        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        ChkValuationByCurrentRate.Text = getLanguage(1067)
        ' The stored text comes from Boolean.ToString ("True" or "False"), which Boolean.Parse
        ' accepts; the "False" default leaves the box unchecked on first use.
        ChkValuationByCurrentRate.Checked = Boolean.Parse(GetSetting("SuperForAccounting", "CarsExpensesInquiry", "ValuationByCurrentRate", "False"))

    End Sub

    Private Sub BtnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDisplay.Click
        ' A False result ends the handler before any query runs.
        If Not CheckActiveAndCountEntries() Then
            Exit Sub
        End If

        Dim Comm As New SqlCommand("P_Generate_Cars_Expenses", ClsDb.Connect())
        Comm.CommandType = CommandType.StoredProcedure

        Comm.Parameters.AddWithValue("@DateFrom", DtpFromDate.Value)
        Comm.Parameters.AddWithValue("@DateTo", DtpToDate.Value)
        ' Currency is passed as the raw selected value, while the other filters go through Val, so
        ' an empty car, card or type becomes 0; for example, a blank card box sends @CardId = 0.
        Comm.Parameters.AddWithValue("@CurrencyId", CmbCurrency.SelectedValue)
        Comm.Parameters.AddWithValue("@CarId", Val(CmbCar.SelectedValue))
        Comm.Parameters.AddWithValue("@CardId", Val(TxtCard.Text))
        Comm.Parameters.AddWithValue("@ExpensesId", Val(CmbExpesesType.SelectedValue))
        Comm.Parameters.AddWithValue("@BranchId", currentLoginBranchId)
        ' The checkbox is sent as the integer 1 or 0.
        Comm.Parameters.AddWithValue("@ValuationByCurrentRate", IIf(ChkValuationByCurrentRate.Checked, 1, 0))

        Dim Ds As New DataSet
        Dim Da As New SqlDataAdapter(Comm)

        Da.Fill(Ds)

        ' Only the first result table is used; later tables are ignored.
        DgvDetails.DataSource = Ds.Tables(0)

        ' The total is reset before counting, so a query with no rows never shows the previous
        ' query's total.
        TxtSumTotal.Text = "0"
        Label5.Text = CmbCurrency.Text
        LblCount.Text = Ds.Tables(0).Rows.Count
        If Ds.Tables(0).Rows.Count > 0 Then
            Dim SumTotal As Double
            Try
                ' Compute returns DBNull when every AdjustAmount is null, and assigning that to a
                ' Double throws, which the Catch turns into 0. Rows of 100 and 250.5 give 350.5,
                ' which is then formatted.
                SumTotal = Ds.Tables(0).Compute("SUM(AdjustAmount)", "")
            Catch ex As Exception
                SumTotal = 0
            End Try

            TxtSumTotal.Text = Format(SumTotal, getFormatNumber(False))
        End If
        ' The dates are converted to strings with the current culture and are saved only after a
        ' successful query. If the query throws, Print keeps the previous range.
        FromDate = DtpFromDate.Value.Date
        ToDate = DtpToDate.Value.Date
        Currency = CmbCurrency.Text

    End Sub

    Private Sub CMnuGrid_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMnuGrid.Opening
        ' The source item is enabled only for a current row whose ColId is positive, which lets
        ' CMnuSource_Click use CurrentRow without a null check.
        If DgvDetails.CurrentRow IsNot Nothing Then
            CMnuSource.Enabled = Val(DgvDetails.CurrentRow.Cells("ColId").Value) > 0
        Else
            CMnuSource.Enabled = False
        End If
    End Sub

    Private Sub CMnuSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMnuSource.Click
        Dim RecId As Integer = 0

        Dim Perm As ClsPermission
        ' The source form is checked against its own permission set (7206) for the current user
        ' and branch, not against this form's Permission.
        Perm = New ClsPermission(Val(currentLoginUserId), 7206, Val(currentLoginBranchId))
        If Perm.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If

        ' The expense record is opened by the row's Id as an MDI child of the main form.
        Dim Frm As New FrmCarsExpense(Val(DgvDetails.CurrentRow.Cells("ColId").Value), Perm)
        Frm.MdiParent = FrmMain
        Frm.Show()
        Frm = Nothing
    End Sub

    Private Sub CmbCar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbCar.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' The car list is refilled on Enter only when the user has typed something. Matching
            ' is against the combined "CarNo - CarName" text.
            If sender.Text.Trim.Length > 0 Then
                ClsDb.FillAccount(sender, "Tb_Car", "CarNo + ' - ' + CarName", "")
            End If
        End If
    End Sub

    Private Sub CmbCar_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCar.LostFocus
        ' colorText resets the look first, and a green background then signals that a car with a
        ' positive Id is selected.
        colorText(sender, False)
        If CType(sender, ComboBox).SelectedValue > 0 Then CType(sender, ComboBox).BackColor = Color.FromArgb(192, 233, 192)
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Printing needs the Print right from the constructor's permission and at least one
        ' displayed row.
        If Permission.Print = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        If DgvDetails.DataSource Is Nothing OrElse CType(DgvDetails.DataSource, DataTable).Rows.Count = 0 Then
            Exit Sub
        End If

        ' The report uses the same DataTable as the grid, so the printed rows are exactly the
        ' displayed rows.
        Dim DS As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", CType(DgvDetails.DataSource, DataTable))

        ' Param(7) declares eight elements, indexes 0 to 7, one per report parameter.
        Dim Param(7) As Microsoft.Reporting.WinForms.ReportParameter
        Param(0) = New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", Text)
        Param(1) = New Microsoft.Reporting.WinForms.ReportParameter("FormatNumber", getFormatNumber(False))
        Param(2) = New Microsoft.Reporting.WinForms.ReportParameter("FormatDate", ClsSetting.DateFormat)
        Param(3) = New Microsoft.Reporting.WinForms.ReportParameter("FormatTime", ClsSetting.TimeFormat)
        Param(4) = New Microsoft.Reporting.WinForms.ReportParameter("User", currentLoginUserName)
        ' These come from the last Display, not from the pickers as they are now.
        Param(5) = New Microsoft.Reporting.WinForms.ReportParameter("FromDate", FromDate)
        Param(6) = New Microsoft.Reporting.WinForms.ReportParameter("ToDate", ToDate)
        Param(7) = New Microsoft.Reporting.WinForms.ReportParameter("Currency", Currency)

        Dim Rpt As String
        Rpt = ClsReport.CreateReportWithFormat("RptCarsExpensesInquiry.rdlc", Application.StartupPath & "\report\", Param, Nothing)

        Dim Frm As New FrmPrintViewer({DS}, False)
        Frm.RptViewer.LocalReport.ReportPath = Rpt
        Frm.RptViewer.RefreshReport()

        ' The ShowDialog option chooses between an on-screen preview and direct printing to the
        ' configured printer. In direct mode the viewer is disposed once printing returns.
        If ClsOption.GetOptionScalar(IntOption.ShowDialog) Then
            Frm.Show()
        Else
            ClsReport.PrintReport(Frm.RptViewer.LocalReport, ClsSetting.PrinterName)
            Frm.Dispose()
        End If
        Frm = Nothing

    End Sub


    Private Sub TxtCardId_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCard.KeyPress
        ' BtnDisplay_Click reads this box with Val, so blank text gives card 0.
        filterNumberOnly(sender, e, False, "")
    End Sub
End Class
