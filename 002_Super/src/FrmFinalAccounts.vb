' Builds a final-accounts statement for a chosen final account, branch and currency, and shows it
' as two master-detail grids, debit and credit, with their totals and difference. Preview first
' adds up the inventory value from the stocktaking and cars-inventory procedures. It passes that
' sum as @GoodsLast to P_Generate_AccFinalAccounts, whose first table holds the master rows split
' by Type_Acc and whose second table holds the child rows. Print needs Preview to have bound both
' grids; it flattens their rows into one side-by-side table and reruns the stocktaking procedure
' to feed a second report dataset. The valuation-by-current-rate choice persists between sessions:
' Load reads it and closing the form writes it back.
Imports System.Data.SqlClient

Public Class FrmFinalAccounts
    ''' <summary>
    ''' Built once when the form is created, from the login user, the login branch and 1006, the
    ''' same number the branch list query uses. In this form it is consulted only to gate printing.
    ''' </summary>
    Dim Permission As New ClsPermission(Val(currentLoginUserId), 1006, Val(currentLoginBranchId))
    Private Sub FrmFinalAccounts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the checkbox as "True" or "False", which Load reads back with Boolean.Parse.
        SaveSetting("SuperForAccounting", "FinalAccounts", "ValuationByCurrentRate", ChkValuationByCurrentRate.Checked.ToString)
        Dispose()
    End Sub
    Private Sub FrmFinalAccounts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form only after the user confirms, and closing then goes through
            ' FormClosing, which saves the setting.
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then Close()
        End If
    End Sub
    Private Sub FrmFinalAccounts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = FrmMain.Icon
        Text = getLanguage(28)

        Label1.Text = getLanguage(73)
        Label2.Text = getLanguage(74)
        Label3.Text = getLanguage(300)
        Label4.Text = getLanguage(385)
        Label5.Text = getLanguage(312)
        Label6.Text = getLanguage(134)
        ChkShowBalanced.Text = getLanguage(91)

        With CmbPriceType
            .Items.Clear()
            .Items.Add(getLanguage(536))
            .Items.Add(getLanguage(537))
            .SelectedIndex = 0
        End With

        BtnPreview.Text = getLanguage(67)
        BtnPrint.Text = getLanguage(250)
        Label15.Text = getLanguage(392)
        Label14.Text = getLanguage(391)
        Label13.Text = getLanguage(61)

        ' Both grids have the same column names in their master and child templates, so one loop
        ' captions and formats them both.
        Dim Arr() As Telerik.WinControls.UI.RadGridView = {DgvFinalDebit, DgvFinalCredit}
        For Each Dgv As Telerik.WinControls.UI.RadGridView In Arr
            With Dgv
                .Columns!ColMAccountNo.HeaderText = getLanguage(65)
                .Columns!ColMAccount.HeaderText = getLanguage(47)
                .Columns!ColMBalance.HeaderText = getLanguage(82)
                ' The balance column is wrapped as "{0: format}" so the grid applies the
                ' application's number format to each value.
                .Columns!ColMBalance.FormatString = "{0: " & getFormatNumber(False) & "}"

                .Templates(0).Columns!ColD1AccountNo.HeaderText = getLanguage(65)
                .Templates(0).Columns!ColD1Account.HeaderText = getLanguage(47)
                .Templates(0).Columns!ColD1Currency.HeaderText = getLanguage(321)
                .Templates(0).Columns!ColD1Balance.HeaderText = getLanguage(82)
                .Templates(0).Columns!ColD1Balance.FormatString = "{0: " & getFormatNumber(False) & "}"
            End With
        Next

        ' Links each master row's ColMId to child rows whose ColD1ParentId matches, which makes
        ' the child template list that account's sub-accounts.
        Dim ViewRelationDebit As New Telerik.WinControls.UI.GridViewRelation(DgvFinalDebit.MasterTemplate, GridViewTemplate1)
        ViewRelationDebit.ParentColumnNames.Add("ColMId")
        ViewRelationDebit.ChildColumnNames.Add("ColD1ParentId")
        With Me.DgvFinalDebit
            ' Clearing first means this is the only relation on the grid.
            .Relations.Clear()
            .Relations.Add(ViewRelationDebit)
        End With

        Dim ViewRelationCredit As New Telerik.WinControls.UI.GridViewRelation(DgvFinalCredit.MasterTemplate, GridViewTemplate2)
        ViewRelationCredit.ParentColumnNames.Add("ColMId")
        ViewRelationCredit.ChildColumnNames.Add("ColD1ParentId")
        With Me.DgvFinalCredit
            .Relations.Clear()
            .Relations.Add(ViewRelationCredit)
        End With

        ' Only chart entries with Acc_Kind = 3 are offered as final accounts.
        ClsDb.FillCombo(CmbFinalAccount, "Tb_AccountsChart", "Acc_Name", "ID", "", 0, "Acc_Kind = 3", "")
        ClsDb.FillCombo(CmbBranch, "F_LoadUser_Branches(" & currentLoginUserId & ", 1006)", "Branch_Name", "Branch_ID", "", 0, "", "")

        ' Setting a different SelectedValue raises SelectedIndexChanged, which loads the
        ' currencies. When the login branch is already selected, no event fires, so the handler is
        ' called directly to make sure the currency combo is filled either way.
        If CmbBranch.SelectedValue <> currentLoginBranchId Then
            CmbBranch.SelectedValue = currentLoginBranchId
        Else
            CmbBranch_SelectedIndexChanged(Nothing, Nothing)
        End If

        setFormatDateTimePicker(DtpFromDate, False)
        setFormatDateTimePicker(DtpToDate, False)

        ChkValuationByCurrentRate.Text = getLanguage(1067)
        ' Defaults to "False" when nothing has been saved yet.
        ChkValuationByCurrentRate.Checked = Boolean.Parse(GetSetting("SuperForAccounting", "FinalAccounts", "ValuationByCurrentRate", "False"))
    End Sub
    Private Sub CmbBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBranch.SelectedIndexChanged
        ' Returns until the combo has a ValueMember, so a selection change raised before the combo
        ' is bound does not run a currency query.
        If CmbBranch.ValueMember.Length = 0 Then Return
        ' Refills the currency list for the selected branch, ordered by Currecny_Order, so
        ' CmbCurrency must be refreshed before Preview or Print read its SelectedValue.
        ClsDb.FillCombo(CmbCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=" & Val(CmbBranch.SelectedValue), "Currecny_Order")
    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' Stops the preview when CheckActiveAndCountEntries returns False.
        If CheckActiveAndCountEntries() = False Then Exit Sub

        Dim StocktakingTotal As Double = 0
        Dim Command As New SqlClient.SqlCommand("P_Generate_Stocktaking", ClsDb.Connect()) With {.CommandType = CommandType.StoredProcedure}
        ' When the start date is unchecked, the literal "1/1/1" is sent so the period starts from
        ' the earliest date.
        Command.Parameters.AddWithValue("@DateFrom", IIf(DtpFromDate.Checked, DtpFromDate.Value, "1/1/1"))
        Command.Parameters.AddWithValue("@DateTo", DtpToDate.Value)
        Command.Parameters.AddWithValue("@StoreId", 0)
        Command.Parameters.AddWithValue("@CurrencyId", CmbCurrency.SelectedValue)
        Command.Parameters.AddWithValue("@ParentId", 0)
        Command.Parameters.AddWithValue("@PriceType", GetSetting("SuperForAccounting", "MaterialsInventory", "PriceType", 0)) '0:Average,1:Last Price,2:First Price
        Command.Parameters.AddWithValue("@Material", "")
        Command.Parameters.AddWithValue("@ViewAll", False)
        Command.Parameters.AddWithValue("@ProcessingProfits", GetSetting("SuperForAccounting", "MaterialsInventory", "ProcessingProfits", False))
        Command.Parameters.AddWithValue("@BranchId", currentLoginBranchId)
        ' Ten minutes, since each of these procedures can scan the whole period.
        Command.CommandTimeout = 10 * 60
        Dim DS As New DataSet
        Dim Adapter As New SqlClient.SqlDataAdapter(Command)
        Adapter.Fill(DS)
        For Each R As DataRow In DS.Tables(0).Rows
            ' Per-unit price is Total divided by BalanceUnit, with 1 used for a zero balance to
            ' avoid dividing by zero. For example, Total 150 over 3 units gives 50, and Total 150
            ' over 0 units gives 150.
            R!Price = R!Total / IIf(R!BalanceUnit = 0, 1, R!BalanceUnit)
        Next
        ' Each procedure's sum is rounded up on its own before it is added. For example, stock
        ' 1234.2 becomes 1235 and cars 500.1 becomes 501, giving 1736.
        If DS.Tables(0).Rows.Count > 0 Then StocktakingTotal = Math.Ceiling(Val(DS.Tables(0).Compute("SUM(Total)", "")))

        Command = New SqlClient.SqlCommand("P_Generate_CarsInventory", ClsDb.Connect()) With {.CommandType = CommandType.StoredProcedure}
        Command.Parameters.AddWithValue("@DateFrom", IIf(DtpFromDate.Checked, DtpFromDate.Value, "1/1/1"))
        Command.Parameters.AddWithValue("@DateTo", DtpToDate.Value)
        Command.Parameters.AddWithValue("@GalleryId", 0)
        Command.Parameters.AddWithValue("@CurrencyId", CmbCurrency.SelectedValue)
        Command.Parameters.AddWithValue("@Car", "")
        Command.Parameters.AddWithValue("@ViewBranchId", CmbBranch.SelectedValue)
        Command.Parameters.AddWithValue("@BranchId", currentLoginBranchId)
        Command.Parameters.AddWithValue("@UserId", currentLoginUserId)
        Command.CommandTimeout = 10 * 60
        DS = New DataSet
        Adapter = New SqlClient.SqlDataAdapter(Command)
        Adapter.Fill(DS)
        If DS.Tables(0).Rows.Count > 0 Then StocktakingTotal += Math.Ceiling(Val(DS.Tables(0).Compute("SUM(Total)", "")))

        ' The combined inventory total reaches the final-accounts procedure as @GoodsLast, so the
        ' two inventory queries must run first.
        Command = New SqlClient.SqlCommand("P_Generate_AccFinalAccounts", ClsDb.Connect()) With {.CommandType = CommandType.StoredProcedure}
        Command.CommandTimeout = 10 * 60
        Command.Parameters.AddWithValue("@FinalAccount_ID", CmbFinalAccount.SelectedValue)
        ' Unlike the inventory calls, the raw start date is always sent here. @OptionDate (1 when
        ' checked, 0 otherwise) tells the procedure whether to apply it.
        Command.Parameters.AddWithValue("@DateFrom", DtpFromDate.Value)
        Command.Parameters.AddWithValue("@DateTo", DtpToDate.Value)
        Command.Parameters.AddWithValue("@OptionDate", IIf(DtpFromDate.Checked, 1, 0))
        Command.Parameters.AddWithValue("@Branch_ID", CmbBranch.SelectedValue)
        Command.Parameters.AddWithValue("@Currency_ID", CmbCurrency.SelectedValue)
        Command.Parameters.AddWithValue("@ExchRate_Type", CmbPriceType.SelectedIndex)
        Command.Parameters.AddWithValue("@User_ID", currentLoginUserId)
        Command.Parameters.AddWithValue("@GoodsLast", StocktakingTotal)
        Command.Parameters.AddWithValue("@ValuationByCurrentRate", IIf(ChkValuationByCurrentRate.Checked, 1, 0))

        DS = New DataSet
        Adapter = New SqlClient.SqlDataAdapter(Command)
        Adapter.Fill(DS)
        Dim ValueDebit As Double = 0.0

        ' Old bindings are cleared first so that a side with no rows shows empty and leaves
        ' DataSource as Nothing, which Print checks.
        DgvFinalDebit.DataSource = Nothing
        DgvFinalDebit.Templates.Item(0).DataSource = Nothing
        ' The Length test is needed because CopyToDataTable throws on an empty row array. Type_Acc
        ' = 1 rows go to the debit grid and Type_Acc = 0 rows to the credit grid.
        If DS.Tables(0).Select("Type_Acc = 1").Length > 0 Then
            DgvFinalDebit.DataSource = DS.Tables(0).Select("Type_Acc = 1").CopyToDataTable()
            If ChkShowBalanced.Checked Then
                DgvFinalDebit.Templates.Item(0).DataSource = DS.Tables(1)
            Else
                ' Unless balanced accounts are requested, child rows with a zero Total_Balance are
                ' dropped, using a filtered copy of the second table.
                DgvFinalDebit.Templates.Item(0).DataSource = New DataView(DS.Tables(1), "Total_Balance <> 0", "", DataViewRowState.CurrentRows).ToTable()
            End If
            ' The debit total is the sum of Exch_Balance over the debit master rows, summed again
            ' from a fresh copy.
            ValueDebit = CDbl(DS.Tables(0).Select("Type_Acc = 1").CopyToDataTable().Compute("SUM(Exch_Balance)", Nothing))
        End If

        Dim ValueCredit As Double = 0.0
        DgvFinalCredit.DataSource = Nothing
        DgvFinalCredit.Templates.Item(0).DataSource = Nothing
        If DS.Tables(0).Select("Type_Acc = 0").Length > 0 Then
            DgvFinalCredit.DataSource = DS.Tables(0).Select("Type_Acc = 0").CopyToDataTable()
            If ChkShowBalanced.Checked Then
                DgvFinalCredit.Templates.Item(0).DataSource = DS.Tables(1)
            Else
                DgvFinalCredit.Templates.Item(0).DataSource = New DataView(DS.Tables(1), "Total_Balance <> 0", "", DataViewRowState.CurrentRows).ToTable()
            End If
            ValueCredit = CDbl(DS.Tables(0).Select("Type_Acc = 0").CopyToDataTable().Compute("SUM(Exch_Balance)", Nothing))
        End If

        DgvFinalDebit.Refresh()
        DgvFinalCredit.Refresh()

        ' Both totals are shown as positive amounts, whatever sign the procedure returns for each
        ' side.
        ValueDebit = Math.Abs(ValueDebit)
        ValueCredit = Math.Abs(ValueCredit)

        LblTotalDebit.Text = Format(ValueDebit, getFormatNumber(False))
        LblTotalCredit.Text = Format(ValueCredit, getFormatNumber(False))
        ' Difference is credit minus debit. For example, debit 1000 and credit 1200 give 200,
        ' shown green with the caption for text 554, while debit 1200 and credit 1000 give -200,
        ' shown red with text 553.
        LblDifference.Text = Format(ValueCredit - ValueDebit, getFormatNumber(False))

        ' The test re-reads the formatted label, so a difference that rounds to zero in the
        ' display format counts as balanced and is shown in black.
        If getNumber(LblDifference.Text) <> 0 Then
            Label13.Text = getLanguage(61) & " (" & IIf(getNumber(LblDifference.Text) < 0, getLanguage(553), getLanguage(554)) & ") "
            LblDifference.ForeColor = IIf(getNumber(LblDifference.Text) < 0, Color.Red, Color.Green)
        Else
            Label13.Text = getLanguage(61)
            LblDifference.ForeColor = Color.Black
        End If
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If Permission.Print = False Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment(), getLanguage(161))
        Else
            ' Both grids must have been bound by Preview. If either side had no master rows,
            ' nothing is printed.
            If DgvFinalDebit.DataSource Is Nothing Or DgvFinalCredit.DataSource Is Nothing Then Exit Sub

            ' Each row of this flat table pairs a debit amount and account with a credit amount
            ' and account. Index holds -1 or 0 on master rows and a 0-based position on child
            ' rows.
            Dim DTMerge As New DataTable
            With DTMerge
                .Columns.Add("BalanceDebit", GetType(Double))
                .Columns.Add("AccountDebit")
                .Columns.Add("BalanceCredit", GetType(Double))
                .Columns.Add("AccountCredit")
                .Columns.Add("CurrencyName")
                .Columns.Add("Index")
            End With

            Dim Index As Integer = 0
            Dim Space As String = ""

            For Each R As DataRow In CType(DgvFinalDebit.DataSource, DataTable).Rows

                Dim hasChild As Integer = 0
                ' A master row gets -1 in Index when at least one child row has its ID as
                ' ParentID, and 0 otherwise.
                If DgvFinalDebit.Templates.Item(0).DataSource.Select("ParentID = " & R("ID")).Length > 0 Then hasChild = -1

                ' A debit master row fills the debit columns, and its credit side is 0 and "-".
                DTMerge.Rows.Add(R("Exch_Balance"), R("Acc_Name"), 0, "-", "", hasChild)

                Dim DTCredit As New DataTable
                With DTCredit
                    .Columns.Add("BalanceDebit", GetType(Double))
                    .Columns.Add("AccountDebit")
                    .Columns.Add("BalanceCredit", GetType(Double))
                    .Columns.Add("AccountCredit")
                    .Columns.Add("CurrencyName")
                    .Columns.Add("Index")
                End With

                Dim Index1 As Integer = 0

                ' Children with Total_Balance <= 0 are listed first in the debit columns as
                ' absolute amounts, one row each, with the currency name appended to the account
                ' name.
                If DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance <= 0 AND ParentID = " & R("ID")).Length > 0 Then
                    For Each R1 As DataRow In CType(DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance <= 0 AND ParentID = " & R("ID")), DataRow()).CopyToDataTable.Rows
                        DTCredit.Rows.Add(Math.Abs(R1("Total_Balance")), R1("Acc_Name") & " " & R1("currency_name"), 0, "-", R1("currency_name"), Index1)
                        Index1 += 1
                    Next
                End If

                ' Children with a positive balance then fill the credit columns of those same rows
                ' by position, and any left over get new rows with an empty debit side. For
                ' example, balances -50, -20 and 30 give two rows, (50 | 30) and (20 | -), while
                ' -50, 30 and 40 give (50 | 30) and (- | 40).
                If DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance > 0 AND ParentID = " & R("ID")).Length > 0 Then
                    Dim rowDebit As Integer = DTCredit.Rows.Count
                    Index1 = 0
                    For Each R1 As DataRow In CType(DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance > 0 AND ParentID = " & R("ID")), DataRow()).CopyToDataTable.Rows
                        If Index1 <= rowDebit - 1 Then
                            DTCredit.Rows(Index1)("BalanceCredit") = Math.Abs(R1("Total_Balance"))
                            DTCredit.Rows(Index1)("AccountCredit") = R1("Acc_Name") & " " & R1("currency_name")
                        Else
                            DTCredit.Rows.Add(0, "-", Math.Abs(R1("Total_Balance")), R1("Acc_Name") & " " & R1("currency_name"), R1("currency_name"), Index1)
                        End If
                        Index1 += 1
                    Next
                End If
                ' DTCredit has the same columns as DTMerge and no key, so Merge simply appends its
                ' rows after their master row.
                DTMerge.Merge(DTCredit)
            Next

            ' Credit master rows go through the same layout, with the master amount placed in the
            ' credit columns.
            For Each R As DataRow In CType(DgvFinalCredit.DataSource, DataTable).Rows

                Dim hasChild As Integer = 0
                If DgvFinalDebit.Templates.Item(0).DataSource.Select("ParentID = " & R("ID")).Length > 0 Then hasChild = -1

                ' The master balance goes in the credit columns here, and the debit side is 0 and
                ' "-".
                DTMerge.Rows.Add(0, "-", R("Exch_Balance"), R("Acc_Name"), "", hasChild)

                Dim DTDebit As New DataTable
                With DTDebit
                    .Columns.Add("BalanceDebit", GetType(Double))
                    .Columns.Add("AccountDebit")
                    .Columns.Add("BalanceCredit", GetType(Double))
                    .Columns.Add("AccountCredit")
                    .Columns.Add("CurrencyName")
                    .Columns.Add("Index")
                End With

                Dim Index1 As Integer = 0

                ' Child rows are split and paired as in the debit loop, looked up in the detail
                ' source bound to the debit grid.
                If DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance <= 0 AND ParentID = " & R("ID")).Length > 0 Then
                    For Each R1 As DataRow In CType(DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance <= 0 AND ParentID = " & R("ID")), DataRow()).CopyToDataTable.Rows
                        DTDebit.Rows.Add(Math.Abs(R1("Total_Balance")), R1("Acc_Name") & " " & R1("currency_name"), 0, "-", R1("currency_name"), Index1)
                        Index1 += 1
                    Next
                End If

                If DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance > 0 AND ParentID = " & R("ID")).Length > 0 Then
                    Dim rowDebit As Integer = DTDebit.Rows.Count
                    Index1 = 0
                    For Each R1 As DataRow In CType(DgvFinalDebit.Templates.Item(0).DataSource.Select("Total_Balance > 0 AND ParentID = " & R("ID")), DataRow()).CopyToDataTable.Rows
                        If Index1 <= rowDebit - 1 Then
                            DTDebit.Rows(Index1)("BalanceCredit") = Math.Abs(R1("Total_Balance"))
                            DTDebit.Rows(Index1)("AccountCredit") = R1("Acc_Name") & " " & R1("currency_name")
                        Else
                            DTDebit.Rows.Add(0, "-", Math.Abs(R1("Total_Balance")), R1("Acc_Name") & " " & R1("currency_name"), R1("currency_name"), Index1)
                        End If
                        Index1 += 1
                    Next
                End If
                ' Appends this master's child rows after its header row, so the report lists all
                ' debit sections first and then all credit sections.
                DTMerge.Merge(DTDebit)
            Next

            Dim rDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", DTMerge)
            ' The stocktaking query is run again with the same arguments as in Preview to supply
            ' the report's second dataset, DataSet2.
            Dim Command As New SqlClient.SqlCommand("P_Generate_Stocktaking", ClsDb.Connect()) With {.CommandType = CommandType.StoredProcedure}
            Command.Parameters.AddWithValue("@DateFrom", IIf(DtpFromDate.Checked, DtpFromDate.Value, "1/1/1"))
            Command.Parameters.AddWithValue("@DateTo", DtpToDate.Value)
            Command.Parameters.AddWithValue("@StoreId", 0)
            Command.Parameters.AddWithValue("@CurrencyId", CmbCurrency.SelectedValue)
            Command.Parameters.AddWithValue("@ParentId", 0)
            Command.Parameters.AddWithValue("@PriceType", GetSetting("SuperForAccounting", "MaterialsInventory", "PriceType", 0)) '0:Average,1:Last Price,2:First Price
            Command.Parameters.AddWithValue("@Material", "")
            Command.Parameters.AddWithValue("@ViewAll", False)
            Command.Parameters.AddWithValue("@ProcessingProfits", GetSetting("SuperForAccounting", "MaterialsInventory", "ProcessingProfits", False))
            Command.Parameters.AddWithValue("@BranchId", currentLoginBranchId)
            Command.CommandTimeout = 10 * 60
            Dim DS As New DataSet
            Dim Adapter As New SqlClient.SqlDataAdapter(Command)
            Adapter.Fill(DS)
            Dim Dt As DataTable = DS.Tables(0)
            For Each Row As DataRow In Dt.Rows
                ' The same per-unit price rule as in Preview, with a zero BalanceUnit treated as
                ' 1.
                Row!Price = Row!Total / IIf(Row!BalanceUnit = 0, 1, Row!BalanceUnit)
            Next
            Dim rDataSource2 As New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", Dt)

            ' Declares eight parameters, indices 0 to 7, which are passed to
            ' CreateReportWithFormat together with RptFinalAccounts.rdlc.
            Dim rParam(7) As Microsoft.Reporting.WinForms.ReportParameter
            rParam(0) = New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", getLanguage(28) & vbCrLf & "(" & CmbFinalAccount.Text & ")")
            rParam(1) = New Microsoft.Reporting.WinForms.ReportParameter("FormatNumber", getFormatNumber(False))
            rParam(2) = New Microsoft.Reporting.WinForms.ReportParameter("FormatDate", ClsSetting.DateFormat)
            rParam(3) = New Microsoft.Reporting.WinForms.ReportParameter("FormatTime", ClsSetting.TimeFormat)
            ' An unchecked start date is sent as an empty string rather than a formatted date.
            rParam(4) = New Microsoft.Reporting.WinForms.ReportParameter("FromDate", IIf(DtpFromDate.Checked, Format(DtpFromDate.Value, ClsSetting.DateFormat), "").ToString)
            rParam(5) = New Microsoft.Reporting.WinForms.ReportParameter("ToDate", Format(DtpToDate.Value, ClsSetting.DateFormat))
            rParam(6) = New Microsoft.Reporting.WinForms.ReportParameter("Branch", CmbBranch.Text)
            rParam(7) = New Microsoft.Reporting.WinForms.ReportParameter("User", currentLoginUserName)

            Dim ReportPath As String = ClsReport.CreateReportWithFormat("RptFinalAccounts.rdlc", Application.StartupPath & "\report\", rParam, Nothing)

            ' The viewer receives both datasets, the flattened accounts and the stock lines, and
            ' is shown modelessly. Setting RViewer to Nothing only drops this local reference.
            Dim RViewer As New FrmPrintViewer(New Microsoft.Reporting.WinForms.ReportDataSource() {rDataSource1, rDataSource2}, False)
            RViewer.RptViewer.LocalReport.ReportPath = ReportPath
            RViewer.RptViewer.RefreshReport()
            RViewer.Show()
            RViewer = Nothing
        End If
    End Sub
End Class
