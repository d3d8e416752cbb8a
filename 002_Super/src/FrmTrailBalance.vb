' Builds a trial balance report from user-chosen filters: branch, checked currencies, checked
' operation kinds, account level, optional account and city filters, cost center, dates and rate
' options. Load fills these controls, and IsLoading keeps the branch handler from running until
' the branch combo is settled. Display sends the filters to the stored procedure
' P_Generate_AccTrailBalance on a worker thread and binds its one or two result tables to a
' master/detail grid. The procedure's output totals are shown in labels, and all control updates
' are marshalled back through Invoke or SafeInvoke. Print reshapes the bound grid data into debit
' and credit columns for an RDLC report, and the grid's context menu opens the account card or
' ledger for the current row.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Threading
Public Class FrmTrailBalance
    ''' <summary>
    ''' Permission object handed in by the caller through the constructor.
    ''' </summary>
    Dim Permission As ClsPermission
    ''' <summary>
    ''' True only while Load fills and positions CmbBranch, so CmbBranch_SelectedIndexChanged
    ''' returns at once instead of reloading currencies for every intermediate selection.
    ''' </summary>
    Dim IsLoading As Boolean = False
    ''' <summary>
    ''' Set after each successful fill: True when exactly one currency was checked, otherwise False.
    ''' </summary>
    Dim HideDetails As Boolean = False
    Dim CurrencyNameSelectd As String = ""
    Public Sub New(Perm As ClsPermission)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Permission = Perm

    End Sub

    ''' <summary>
    ''' Stores the checkbox state as the string "True" or "False", which Load reads back with
    ''' Boolean.Parse, then disposes the form.
    ''' </summary>
    Private Sub FrmTrailBalance_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSetting("SuperForAccounting", "TrailBalance", "ValuationByCurrentRate", ChkValuationByCurrentRate.Checked.ToString)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form only after the user confirms with Yes.
    ''' </summary>
    Private Sub FrmTrailBalance_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If MessageQuestionCloseWindows() = vbYes Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub FrmTrailBalance_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(26)
        Label1.Text = getLanguage(73)
        Label2.Text = getLanguage(74)
        Label9.Text = getLanguage(326)
        Label8.Text = getLanguage(385)
        TxtSearchAccount.NullText = getLanguage(440) & "..."
        ' The selected index, 0 or 1, is passed directly as @ExchRate_Type, so the order of these
        ' two items matters.
        With CmbPriceType
            .Items.Clear()
            .Items.Add(getLanguage(536))
            .Items.Add(getLanguage(537))
            .SelectedIndex = 0
        End With
        ' Index 0 means no level filter. The other items are parsed from their text as the level
        ' number, both for @Level and for the account search dialog.
        With CmbLevelAccount
            .Items.Clear()
            .Items.Add("(" & getLanguage(107) & ")")
            .Items.Add("2")
            .Items.Add("3")
            .Items.Add("4")
            .SelectedIndex = 0
        End With
        Label4.Text = getLanguage(297)
        Label5.Text = getLanguage(44)
        ColFilterAccount.HeaderText = getLanguage(451)
        ColumnHeader2.Text = getLanguage(321)
        Label3.Text = getLanguage(134)
        ColumnHeader1.Text = getLanguage(80)
        ChkShowBalanced.Text = getLanguage(91)
        BtnDisplay.Text = getLanguage(67)
        BtnPrint.Text = getLanguage(250)
        Label15.Text = getLanguage(58)
        Label14.Text = getLanguage(59)
        Label7.Text = getLanguage(92)
        Label6.Text = getLanguage(93)
        Label13.Text = getLanguage(61)
        setFormatDateTimePicker(DtpFromDate, False)
        setFormatDateTimePicker(DtpToDate, False)

        With DgvAccounts
            CType(.Columns("ColAccountNo"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(65)
            CType(.Columns("ColAccountName"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(47)
            CType(.Columns("ColCurrencyName"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(312)
            CType(.Columns("ColTotalDebit"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(391)
            CType(.Columns("ColTotalCredit"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(392)
            CType(.Columns("ColDebitBalance"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(92)
            CType(.Columns("ColCreditBalance"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(93)
            CType(.Columns("ColMobile"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(314)
            CType(.Columns("ColBranchName"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(385)

            ' Amount columns use a composite format built from getFormatNumber, so the grid
            ' follows the same number format as the total labels.
            CType(.Columns("ColTotalDebit"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
            CType(.Columns("ColTotalCredit"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
            CType(.Columns("ColDebitBalance"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
            CType(.Columns("ColCreditBalance"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
        End With

        ' Child template for the detail rows. Display binds it to the second result table when the
        ' procedure returns two tables.
        With DgvAccounts.Templates(0)
            CType(.Columns("ColD1CurrencyName"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(321)
            CType(.Columns("ColD1TotalDebit"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(391)
            CType(.Columns("ColD1TotalCredit"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(392)
            CType(.Columns("ColD1BalanceDebit"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(92)
            CType(.Columns("ColD1CreditBalance"), Telerik.WinControls.UI.GridViewDataColumn).HeaderText = getLanguage(93)

            CType(.Columns("ColD1TotalDebit"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
            CType(.Columns("ColD1TotalCredit"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
            CType(.Columns("ColD1BalanceDebit"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
            CType(.Columns("ColD1CreditBalance"), Telerik.WinControls.UI.GridViewDataColumn).FormatString = "{0: " & getFormatNumber() & "}"
        End With
        CMnuCard.Text = getLanguage(307) & "..."
        CMnuLedger.Text = getLanguage(25) & "..."
        ' Guard on: filling CmbBranch and assigning SelectedValue would otherwise raise
        ' SelectedIndexChanged and reload currencies each time.
        IsLoading = True
        ClsDb.FillCombo(CmbBranch, "F_LoadUser_Branches(" & currentLoginUserId & ", 1001)", "Branch_Name", "Branch_ID", getLanguage(461), 0)
        CmbBranch.SelectedValue = currentLoginBranchId
        ClsDb.FillOperationsType(LstMoveKind)
        ' Applies the link's current Tag as the checked state of every operation kind and flips
        ' the link to its opposite caption.
        LnkSelectMove_LinkClicked(Nothing, Nothing)
        IsLoading = False
        ' With the guard off, runs the branch handler once by hand so the currency list matches
        ' the final branch selection.
        CmbBranch_SelectedIndexChanged(Nothing, Nothing)
        DgvFilterAccount.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
        ChkValuationByCurrentRate.Text = getLanguage(1067)
        ' Defaults to "False" when no setting has been saved yet, which keeps Boolean.Parse from
        ' failing on first use.
        ChkValuationByCurrentRate.Checked = Boolean.Parse(GetSetting("SuperForAccounting", "TrailBalance", "ValuationByCurrentRate", "False"))
    End Sub

    ''' <summary>
    ''' Enter with non-blank text passes this combo to ClsDb.FillAccount with the Tb_CostCenters
    ''' table, the CostCenter_Name column and the IS_Active=1 filter.
    ''' </summary>
    Private Sub CmbCostCenter_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CmbCostCenter.KeyPress
        If Asc(e.KeyChar) = Keys.Enter AndAlso CmbCostCenter.Text.Trim.Length > 0 Then
            ClsDb.FillAccount(sender, "Tb_CostCenters", "CostCenter_Name", "IS_Active=1")
        End If
    End Sub

    ''' <summary>
    ''' Reloads the currency list for the chosen branch from Viw_Branch_Currencies and then checks
    ''' every currency.
    ''' </summary>
    Private Sub CmbBranch_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbBranch.SelectedIndexChanged
        If IsLoading Then
            Exit Sub
        End If
        ' A value of 0 or less falls back to the login branch, so the currency list is never
        ' filtered on a non-positive branch id.
        Dim BranchId As Double = Val(CmbBranch.SelectedValue)
        If BranchId <= 0 Then
            BranchId = currentLoginBranchId
        End If
        LstCurrency.Items.Clear()
        ClsDb.FillListView(LstCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "Branch_ID=" & BranchId)
        ' Forcing Tag to 1 before calling the toggle makes it check every currency, whatever state
        ' the link was in before.
        LnkSelectCurrency.Tag = 1
        LnkSelectCurrency_LinkClicked(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Select-all toggle. Tag 1 checks every item and Tag 0 unchecks it (implicit conversion to
    ''' Boolean). Tag is then flipped, and the caption is set to match the action the next click
    ''' will take.
    ''' </summary>
    Private Sub LnkSelectCurrency_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkSelectCurrency.LinkClicked
        For i = 0 To LstCurrency.Items.Count - 1
            LstCurrency.Items(i).Checked = LnkSelectCurrency.Tag
        Next
        LnkSelectCurrency.Tag = IIf(LnkSelectCurrency.Tag = 1, 0, 1)
        LnkSelectCurrency.Text = IIf(LnkSelectCurrency.Tag = 1, getLanguage(84), getLanguage(85))
    End Sub

    ''' <summary>
    ''' Same toggle as the currency link, applied to the operation kinds list with its own Tag.
    ''' </summary>
    Private Sub LnkSelectMove_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkSelectMove.LinkClicked
        For i = 0 To LstMoveKind.Items.Count - 1
            LstMoveKind.Items(i).Checked = LnkSelectMove.Tag
        Next
        LnkSelectMove.Tag = IIf(LnkSelectMove.Tag = 1, 0, 1)
        LnkSelectMove.Text = IIf(LnkSelectMove.Tag = 1, getLanguage(84), getLanguage(85))
    End Sub

    ''' <summary>
    ''' Validates the filters, builds the parameters and starts the background fill. Nothing runs
    ''' when CheckActiveAndCountEntries returns False.
    ''' </summary>
    Private Sub BtnDisplay_Click(sender As System.Object, e As System.EventArgs) Handles BtnDisplay.Click
        If CheckActiveAndCountEntries() = False Then
            Exit Sub
        End If
        Dim MovesIds As String = ""
        Dim CurrenciesIds As String = ""
        ' One-column "ID" table of the checked currency ids taken from each item's Tag. ADO.NET
        ' sends a DataTable value as a structured (table-valued) parameter.
        Dim CurrenciesIdsTable As New DataTable("Table1")
        Dim MovesIdsTable As DataTable
        Dim CurrencyCommand As SqlCommand
        Dim CurrencyDataAdapater As SqlDataAdapter
        Dim CurrencyDataSet As DataSet
        CurrenciesIdsTable.Columns.Add("ID")
        For i = 0 To LstCurrency.Items.Count - 1
            If LstCurrency.Items(i).Checked Then
                CurrenciesIdsTable.Rows.Add(LstCurrency.Items(i).Tag)
            End If
        Next
        ' At least one currency must be checked, otherwise the user is warned and focus moves to
        ' the list.
        If CurrenciesIdsTable.Rows.Count = 0 Then
            MsgBox(getLanguage(389), 48 + msgBoxAlignment, getLanguage(161))
            LstCurrency.Focus()
        Else
            ' Joins the positive Tag ids from the account filter grid. For example, Tags 12 and 40
            ' give ", 12, 40". Trim(",") removes the leading comma, and the later .Trim leaves
            ' "12, 40" for @Account_IDS. With no tagged rows the string stays empty.
            For i = 0 To DgvFilterAccount.RowCount - 1
                If Val(DgvFilterAccount.Rows(i).Cells("ColFilterAccount").Tag) > 0 Then
                    MovesIds = MovesIds & ", " & Val(DgvFilterAccount.Rows(i).Cells("ColFilterAccount").Tag)
                End If
            Next
            If MovesIds.Trim.Length > 0 Then
                MovesIds = MovesIds.Trim(",")
            End If
            ' Second one-column "ID" table, holding the checked operation kinds and sent as
            ' @Operate_No.
            MovesIdsTable = New DataTable("Table1")
            MovesIdsTable.Columns.Add("ID")
            For i = 0 To LstMoveKind.Items.Count - 1
                If LstMoveKind.Items(i).Checked Then
                    MovesIdsTable.Rows.Add(LstMoveKind.Items(i).Tag)
                End If
            Next
            ' At least one operation kind must be checked, with the same warning pattern as for
            ' currencies.
            If MovesIdsTable.Rows.Count = 0 Then
                MsgBox(getLanguage(181), 48 + msgBoxAlignment, getLanguage(161))
                LstMoveKind.Focus()
            Else

                CurrencyCommand = New SqlCommand("P_Generate_AccTrailBalance", ClsDb.Connect)
                CurrencyCommand.CommandType = CommandType.StoredProcedure

                CurrencyCommand.Parameters.AddWithValue("@DateFrom", DtpFromDate.Value)
                CurrencyCommand.Parameters.AddWithValue("@DateTo", DtpToDate.Value)
                ' 1 only when the From date checkbox is ticked. Print uses the same check to
                ' decide whether to show a From line.
                CurrencyCommand.Parameters.AddWithValue("@OptionDate", IIf(DtpFromDate.Checked, 1, 0))
                CurrencyCommand.Parameters.AddWithValue("@Branch_ID", CmbBranch.SelectedValue)
                CurrencyCommand.Parameters.AddWithValue("@Currency_ID", CurrenciesIdsTable)
                CurrencyCommand.Parameters.AddWithValue("@ExchRate_Type", CmbPriceType.SelectedIndex)
                ' A cost center is optional: 0 is sent when nothing is selected.
                CurrencyCommand.Parameters.AddWithValue("@CostCenter_ID", IIf(CmbCostCenter.SelectedValue Is Nothing, 0, CmbCostCenter.SelectedValue))
                CurrencyCommand.Parameters.AddWithValue("@ShowBalancedAcc", IIf(ChkShowBalanced.Checked, 1, 0))
                CurrencyCommand.Parameters.AddWithValue("@User_ID", currentLoginUserId)
                CurrencyCommand.Parameters.AddWithValue("@Userbranch_ID", currentLoginBranchId)
                CurrencyCommand.Parameters.AddWithValue("@Operate_No", MovesIdsTable)
                ' Sends 0 for the no-filter item, otherwise the numeric text of the chosen level
                ' (2 to 4).
                CurrencyCommand.Parameters.AddWithValue("@Level", IIf(CmbLevelAccount.SelectedIndex = 0, 0, Val(CmbLevelAccount.Text)))
                ' Sends the account id list built from the filter grid; it is empty when no filter
                ' row has a positive Tag.
                CurrencyCommand.Parameters.AddWithValue("@Account_IDS", MovesIds.Trim)
                CurrencyCommand.Parameters.AddWithValue("@Account_city", TxtAddress.Text.Trim)
                CurrencyCommand.Parameters.AddWithValue("@ValuationByCurrentRate", IIf(ChkValuationByCurrentRate.Checked, 1, 0))
                ' The four Float output totals can be read only after Fill has consumed every
                ' result set, which is why the labels are set inside the callback after Fill.
                CurrencyCommand.Parameters.Add("@Total_Debt", SqlDbType.Float).Direction = ParameterDirection.Output
                CurrencyCommand.Parameters.Add("@Total_Credit", SqlDbType.Float).Direction = ParameterDirection.Output
                CurrencyCommand.Parameters.Add("@DebtBalance", SqlDbType.Float).Direction = ParameterDirection.Output
                CurrencyCommand.Parameters.Add("@CreditBalance", SqlDbType.Float).Direction = ParameterDirection.Output
                ' Allows up to 600 seconds for the procedure, instead of the default command
                ' timeout.
                CurrencyCommand.CommandTimeout = 600
                CurrencyDataSet = New DataSet
                CurrencyDataAdapater = New SqlDataAdapter(CurrencyCommand)
                ' The success path later removes the control keyed "waitPanal", and the failure
                ' path writes into "waitTitle".
                setWaitForm(Me)
                ' Fill runs off the UI thread so the form stays responsive. The lambda captures
                ' the command, adapter, dataset and currency table, and every control access
                ' inside it goes through Invoke.
                Dim FillThread As New Thread(Sub()
                                                 Dim startTime As DateTime = DateTime.UtcNow
                                                 Try
                                                     CurrencyDataAdapater.Fill(CurrencyDataSet)
                                                     Me.Invoke(Sub()
                                                                   ' Both data sources are cleared before rebinding so
                                                                   ' the old detail rows cannot stay attached to a new
                                                                   ' master table.
                                                                   DgvAccounts.DataSource = Nothing
                                                                   DgvAccounts.Templates(0).DataSource = Nothing
                                                                   LblTotalDebit.Text = Format(CurrencyCommand.Parameters("@Total_Debt").Value, getFormatNumber)
                                                                   LblTotalCredit.Text = Format(CurrencyCommand.Parameters("@Total_Credit").Value, getFormatNumber)
                                                                   LblDebitBalance.Text = Format(CurrencyCommand.Parameters("@DebtBalance").Value, getFormatNumber)
                                                                   LblCreditBalance.Text = Format(CurrencyCommand.Parameters("@CreditBalance").Value, getFormatNumber)
                                                                   ' Difference equals debit balance minus credit
                                                                   ' balance. For example, 1500 - 1500 gives 0 and
                                                                   ' shows black, while 1500 - 1200 gives 300 and shows
                                                                   ' red. The colour test reads the formatted label, so
                                                                   ' rounding in the format decides what counts as
                                                                   ' zero.
                                                                   LblDifference.Text = Format(CurrencyCommand.Parameters("@DebtBalance").Value - CurrencyCommand.Parameters("@CreditBalance").Value, getFormatNumber)
                                                                   LblDifference.ForeColor = IIf(getNumber(LblDifference.Text) = 0, Color.Black, Color.Red)
                                                                   HideDetails = IIf(CurrenciesIdsTable.Rows.Count = 1, True, False)
                                                                   ' Two tables bind master rows plus per-currency
                                                                   ' detail rows, and one table binds the master only.
                                                                   ' Any other count leaves both grids cleared.
                                                                   Select Case CurrencyDataSet.Tables.Count
                                                                       Case 2
                                                                           DgvAccounts.DataSource = CurrencyDataSet.Tables(0)
                                                                           DgvAccounts.Templates(0).DataSource = CurrencyDataSet.Tables(1)
                                                                       Case 1
                                                                           DgvAccounts.DataSource = CurrencyDataSet.Tables(0)
                                                                   End Select
                                                                   DgvAccounts.Refresh()
                                                                   ' The wait panel is removed only on success; after a
                                                                   ' failure it stays up to show the error.
                                                                   Controls.RemoveByKey("waitPanal")
                                                               End Sub)
                                                 Catch ex As Exception

                                                     ' SafeInvoke is used here so that a form closed
                                                     ' during the fill does not raise a second exception
                                                     ' from the handler.
                                                     SafeInvoke(Sub()
                                                                   If Controls.Find("waitTitle", True).Length > 0 Then
                                                                       Controls.Find("waitTitle", True)(0).Text = getLanguage(1009)
                                                                       Controls.Find("waitTitle", True)(0).Text += vbCrLf & ex.Message
                                                                       Controls.Find("waitTitle", True)(0).ForeColor = colorRed
                                                                   End If
                                                               End Sub)
                                                 Finally

                                                     ' Runs on both success and failure, putting the
                                                     ' elapsed seconds, rounded, into the form title. For
                                                     ' example, 12.6 s shows as 13.
                                                     SafeInvoke(Sub()
                                                                   'Stop stopwatch And set the Form Text total number of seconds
                                                                   Dim endTime As DateTime = DateTime.UtcNow
                                                                   Me.Text = getLanguage(26) & " :: " & Math.Round((endTime - startTime).TotalSeconds).ToString
                                                               End Sub)

                                                 End Try

                                             End Sub)
                FillThread.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marshals an action to the UI thread. It skips the call when the form is disposed or has no
    ''' handle yet, and it ignores the two exceptions Invoke raises if the form closes in the middle
    ''' of the call.
    ''' </summary>
    Private Sub SafeInvoke(Action As Action)
        If Me.IsDisposed OrElse Not Me.IsHandleCreated Then
            Exit Sub
        End If
        Try
            Me.Invoke(Action)
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        End Try
    End Sub

    ''' <summary>
    ''' The card and ledger items are enabled only for top-level account rows. Detail (per-currency)
    ''' rows have HierarchyLevel 1, and both click handlers read ColAccountId from the current row.
    ''' </summary>
    Private Sub CMnuGrid_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CMnuGrid.Opening
        CMnuCard.Enabled = DgvAccounts.SelectedRows.Count > 0 AndAlso DgvAccounts.SelectedRows(0).HierarchyLevel = 0
        CMnuLedger.Enabled = DgvAccounts.SelectedRows.Count > 0 AndAlso DgvAccounts.SelectedRows(0).HierarchyLevel = 0
    End Sub

    ''' <summary>
    ''' Checks Read permission for the login user and branch before opening the account card modally
    ''' for the current row's account.
    ''' </summary>
    Private Sub CMnuCard_Click(sender As System.Object, e As System.EventArgs) Handles CMnuCard.Click
        Dim Perm As New ClsPermission(Val(currentLoginUserId), 2, Val(currentLoginBranchId))
        If Perm.Read = False Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        With FrmAccountsCard
            .AccountId = DgvAccounts.CurrentRow.Cells("ColAccountId").Value
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Checks Read permission, then opens the ledger as a non-modal child window of FrmMain, preset
    ''' to the current row's account.
    ''' </summary>
    Private Sub CMnuLedger_Click(sender As System.Object, e As System.EventArgs) Handles CMnuLedger.Click

        Dim Perm As New ClsPermission(Val(currentLoginUserId), 1003, Val(currentLoginBranchId))
        If Perm.Read = False Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmLedger As New FrmLedgerAccount(Perm)
        ' A one-row id/value table makes the ledger's account combo offer only this account, shown
        ' as "number name".
        Dim DtAccounts As New DataTable
        DtAccounts.Columns.Add("id")
        DtAccounts.Columns.Add("value")
        DtAccounts.Rows.Add({DgvAccounts.CurrentRow.Cells("ColAccountId").Value, DgvAccounts.CurrentRow.Cells("ColAccountNo").Value & " " & DgvAccounts.CurrentRow.Cells("ColAccountName").Value})
        FrmLedger.CmbAccount.DataSource = DtAccounts
        FrmLedger.CmbAccount.DisplayMember = "value"
        FrmLedger.CmbAccount.ValueMember = "id"
        FrmLedger.MdiParent = FrmMain
        FrmLedger.Show()
    End Sub

    ''' <summary>
    ''' Enter searches account names with a case-insensitive substring match. The Static variables
    ''' keep their values between key presses.
    ''' </summary>
    Private Sub TxtSearchAccount_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtSearchAccount.KeyDown
        If e.KeyCode = Keys.Enter Then
            Static LastFindId As Integer = -1
            Static UserPress As Boolean = False
            ' If the last Enter found a match and a row is still selected, the search continues
            ' after that row; otherwise it starts from row 0. For example, a match at row 5 makes
            ' the next Enter start at row 6. When no further match is found, UserPress stays False
            ' and the next search wraps to the top.
            If UserPress AndAlso DgvAccounts.SelectedRows.Count > 0 Then
                LastFindId = DgvAccounts.SelectedRows(0).Index
            Else
                LastFindId = -1
            End If
            UserPress = False
            For i = LastFindId + 1 To DgvAccounts.RowCount - 1
                Dim AccountName As String = ""
                If DgvAccounts.Rows(i).Cells("ColAccountName").Value Is Nothing Then
                    AccountName = ""
                Else
                    AccountName = DgvAccounts.Rows(i).Cells("ColAccountName").Value.ToString.ToLower.Trim
                End If
                ' An empty search text is contained in every name, so it selects the first row.
                If AccountName.Contains(TxtSearchAccount.Text.ToLower.Trim) Then
                    DgvAccounts.ClearSelection()
                    DgvAccounts.CurrentRow = DgvAccounts.Rows(i)
                    UserPress = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Changing the level clears the account filter rows, whose ids were chosen for the previous
    ''' level. The filter grid and the city box are editable only when a specific level is chosen.
    ''' </summary>
    Private Sub CmbLevelAccount_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbLevelAccount.SelectedIndexChanged
        DgvFilterAccount.Rows.Clear()
        DgvFilterAccount.Enabled = CmbLevelAccount.SelectedIndex <> 0
        TxtAddress.Enabled = DgvFilterAccount.Enabled
    End Sub

    ''' <summary>
    ''' Opens the account search dialog with the typed text, restricted to Acc_Kind = 0 and the
    ''' chosen level. OK stores the shown text in Value and the id in Tag, which Display reads;
    ''' cancelling resets Tag to 0 so Display skips the row.
    ''' </summary>
    Private Sub DgvFilterAccount_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvFilterAccount.CellEndEdit
        FrmAccountSearch.TextSearch = DgvFilterAccount.CurrentCell.Value
        FrmAccountSearch.WhereSearch = "Acc_Kind = 0"
        FrmAccountSearch.Level = IIf(CmbLevelAccount.SelectedIndex = 0, 0, CType(CmbLevelAccount.Text, Byte))
        If FrmAccountSearch.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DgvFilterAccount.CurrentCell.Value = FrmAccountSearch.LstResult.Text
            DgvFilterAccount.CurrentCell.Tag = FrmAccountSearch.LstResult.SelectedValue
        Else
            DgvFilterAccount.CurrentCell.Value = ""
            DgvFilterAccount.CurrentCell.Tag = 0
        End If
    End Sub

    ''' <summary>
    ''' Prints what is currently bound to the grid, not a fresh query, and needs a bound DataTable
    ''' with at least one row.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        If CheckActiveAndCountEntries() = False Then
            Exit Sub
        End If
        If DgvAccounts.DataSource Is Nothing OrElse CType(DgvAccounts.DataSource, System.Data.DataTable).Rows.Count = 0 Then
            Exit Sub
        End If
        ' Each print row fills one side only: debit rows carry 0 and "-" on the credit side, and
        ' credit rows the reverse.
        Dim DtPrint As New DataTable
        DtPrint.Columns.Add("BalanceDebit", GetType(Double))
        DtPrint.Columns.Add("AccountDebit")
        DtPrint.Columns.Add("BalanceCredit", GetType(Double))
        DtPrint.Columns.Add("AccountCredit")
        DtPrint.Columns.Add("CurrencyName")
        Dim RdsDataSource As Microsoft.Reporting.WinForms.ReportDataSource = Nothing
        ' Style 35 gives Yes/No/Cancel. Yes prints the detail rows when a detail table is bound,
        ' No (or Yes without details) prints the master rows, and Cancel stops.
        Dim AnswerAllCurrEqual As MsgBoxResult = MsgBox(getLanguage(843), 35 + msgBoxAlignment, getLanguage(162))
        If AnswerAllCurrEqual = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        If AnswerAllCurrEqual = vbYes AndAlso DgvAccounts.Templates(0).DataSource IsNot Nothing Then
            Dim LastAccId As Integer = 0
            Dim LastAccName As String = ""
            ' A row goes to the debit side when CreditBalance - DebtBalance <= 0. For example,
            ' credit 200 and debt 500 give -300, so DebtBalance 500 is printed as a debit. A row
            ' with both balances equal also lands here. The Length check comes first because
            ' CopyToDataTable throws on an empty row set.
            If CType(DgvAccounts.Templates(0).DataSource, DataTable).Select("CreditBalance - DebtBalance <= 0").Length > 0 Then
                For Each RowData As DataRow In CType(DgvAccounts.Templates(0).DataSource, DataTable).Select("CreditBalance - DebtBalance <= 0").CopyToDataTable.Rows
                    ' Caches the parent lookup, so consecutive detail rows of the same account
                    ' reuse its name. The parent is taken as the first master row with that
                    ' Account_ID.
                    If LastAccId <> RowData("Account_ID") Then
                        Dim ParentData As DataRow = CType(DgvAccounts.DataSource, DataTable).Select("Account_ID = " & RowData("Account_ID"))(0)
                        LastAccId = ParentData("Account_ID")
                        LastAccName = ParentData("Acc_Name")
                    End If
                    ' The label is the account name plus currency, with a second line holding the
                    ' mobile number under the grid's mobile header when the number is not blank.
                    DtPrint.Rows.Add({RowData("DebtBalance"), LastAccName & " " & RowData("currency_name") & IIf(RowData("Mobile").ToString.Trim.Length > 0, vbCrLf & DgvAccounts.Columns("ColMobile").HeaderText & ": " & RowData("Mobile"), ""), 0, "-", RowData("currency_name")})
                Next
            End If
            ' Resets the cache so the credit pass looks up its first parent again instead of
            ' reusing the name left over from the debit pass.
            LastAccId = 0
            If CType(DgvAccounts.Templates(0).DataSource, DataTable).Select("CreditBalance - DebtBalance > 0").Length > 0 Then
                For Each RowData As DataRow In CType(DgvAccounts.Templates(0).DataSource, DataTable).Select("CreditBalance - DebtBalance > 0").CopyToDataTable.Rows
                    If LastAccId <> RowData("Account_ID") Then
                        Dim ParentData As DataRow = CType(DgvAccounts.DataSource, DataTable).Select("Account_ID = " & RowData("Account_ID"))(0)
                        LastAccId = ParentData("Account_ID")
                        LastAccName = ParentData("Acc_Name")
                    End If
                    DtPrint.Rows.Add({0, "-", RowData("CreditBalance"), LastAccName & " " & RowData("currency_name") & IIf(RowData("Mobile").ToString.Trim.Length > 0, vbCrLf & DgvAccounts.Columns("ColMobile").HeaderText & ": " & RowData("Mobile"), ""), RowData("currency_name")})
                Next
            End If
            RdsDataSource = New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", DtPrint)
        Else
            ' Master-row path: uses Acc_Name and CurrencyNameAdjust from the main table, with the
            ' same sign split between debit and credit.
            If CType(DgvAccounts.DataSource, DataTable).Select("CreditBalance - DebtBalance <= 0").Length > 0 Then
                For Each RowData As DataRow In CType(DgvAccounts.DataSource, DataTable).Select("CreditBalance - DebtBalance <= 0").CopyToDataTable.Rows
                    DtPrint.Rows.Add({RowData("DebtBalance"), RowData("Acc_Name") & " " & RowData("CurrencyNameAdjust") & IIf(RowData("Mobile").ToString.Trim.Length > 0, vbCrLf & DgvAccounts.Columns("ColMobile").HeaderText & ": " & RowData("Mobile"), ""), 0, "-", RowData("CurrencyNameAdjust")})
                Next
            End If
            If CType(DgvAccounts.DataSource, DataTable).Select("CreditBalance - DebtBalance > 0").Length > 0 Then
                For Each RowData As DataRow In CType(DgvAccounts.DataSource, DataTable).Select("CreditBalance - DebtBalance > 0").CopyToDataTable.Rows
                    DtPrint.Rows.Add({0, "-", RowData("CreditBalance"), RowData("Acc_Name") & " " & RowData("CurrencyNameAdjust") & IIf(RowData("Mobile").ToString.Trim.Length > 0, vbCrLf & DgvAccounts.Columns("ColMobile").HeaderText & ": " & RowData("Mobile"), ""), RowData("CurrencyNameAdjust")})
                Next
            End If
            RdsDataSource = New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", DtPrint)
        End If
        ' Without a From date only the To line is filled, and FromDate is passed as an empty
        ' string.
        Dim DateFrom As String = ""
        Dim DateTo As String = ""
        If DtpFromDate.Checked Then
            DateFrom = getLanguage(73) & " : " & DtpFromDate.Text
            DateTo = getLanguage(74) & " : " & DtpToDate.Text
        Else
            DateTo = getLanguage(74) & " : " & DtpToDate.Text
        End If
        ' A VB bound of 7 gives eight parameters, indexes 0 to 7.
        Dim ReportParameter(7) As Microsoft.Reporting.WinForms.ReportParameter
        ReportParameter(0) = New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", getLanguage(26))
        ReportParameter(1) = New Microsoft.Reporting.WinForms.ReportParameter("FormatNumber", getFormatNumber())
        ReportParameter(2) = New Microsoft.Reporting.WinForms.ReportParameter("FormatDate", ClsSetting.DateFormat)
        ReportParameter(3) = New Microsoft.Reporting.WinForms.ReportParameter("FormatTime", ClsSetting.TimeFormat)
        ReportParameter(4) = New Microsoft.Reporting.WinForms.ReportParameter("FromDate", DateFrom)
        ReportParameter(5) = New Microsoft.Reporting.WinForms.ReportParameter("ToDate", DateTo)
        ReportParameter(6) = New Microsoft.Reporting.WinForms.ReportParameter("Branch", getLanguage(385) & " : " & CmbBranch.Text)
        ReportParameter(7) = New Microsoft.Reporting.WinForms.ReportParameter("User", currentLoginUserName)
        ' The viewer loads the report from the path returned here, bound to the single data source
        ' named "DataSet1".
        Dim ReportPath As String = ClsReport.CreateReportWithFormat("RptTrailBalance.rdlc", Application.StartupPath & "\report\", ReportParameter)
        Dim FrmView As New FrmPrintViewer({RdsDataSource}, False)
        FrmView.RptViewer.LocalReport.ReportPath = ReportPath
        FrmView.Show()
    End Sub
End Class
