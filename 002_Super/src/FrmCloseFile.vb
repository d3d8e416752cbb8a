Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading

''' <summary>
''' Runs a step-by-step year-end closing wizard over a SQL Server accounting database, one tab per
''' step, with BtnNext checking each step before it moves on. One stored-procedure call supplies the
''' data for several steps: two blocking counts, then the balances that become one closing entry per
''' currency. A second procedure values the accounts in the main currency so the difference can be
''' posted as a cutting entry. BtnRotate then copies the database into a new folder, builds the new
''' year inside the copy on a background thread, and writes a connection file next to it. Both
''' insert buttons post and then replay Back and Next so the wizard reloads fresh data and moves on
''' only once nothing is left to post. Connection state is shared through ClsDb.ConnectionData and
''' the currentDatabase globals, and BtnRotate and DisposeNewFile switch these and then put them
''' back.
''' </summary>
Public Class FrmCloseFile
    ''' <summary>
    ''' Folder created by BtnRotate_Click for the new year file; DisposeNewFile deletes it with all
    ''' its contents, so it must be set before that method runs.
    ''' </summary>
    Private FolderFile As DirectoryInfo
    ''' <summary>
    ''' Disposes the form on every close, so the next time the form is opened it is a new instance.
    ''' </summary>
    Private Sub FrmCloseFile_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form only after the user confirms with Yes; any other answer leaves the
    ''' wizard as it is.
    ''' </summary>
    Private Sub FrmCloseFile_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills every caption from the language table by index and sets the grid formats; the wizard's
    ''' logic starts in BtnNext_Click.
    ''' </summary>
    Private Sub FrmCloseFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(861)
        Me.LblTitle.BackColor = ClsSetting.BackgroundColor
        Me.LblTitle.Text = getLanguage(861)
        Me.PnlTitle.Height = 90

        Label2.Text = getLanguage(938)
        Label3.Text = getLanguage(939)
        Label5.Text = getLanguage(940)
        Label7.Text = getLanguage(941)
        Label9.Text = getLanguage(942)
        Label15.Text = getLanguage(692)
        Label13.Text = getLanguage(943)
        Label11.Text = getLanguage(944)
        Label19.Text = getLanguage(945)
        Label1.Text = getLanguage(946)
        Label18.Text = getLanguage(947)
        Label28.Text = getLanguage(948)
        Label17.Text = getLanguage(949)
        BtnInsertEntry.Text = getLanguage(48)
        Label20.Text = getLanguage(950)
        BtnInsertCutting.Text = getLanguage(48)
        Label24.Text = getLanguage(568)
        Label25.Text = getLanguage(52)
        Label26.Text = getLanguage(569)
        Label27.Text = getLanguage(363)
        Label21.Text = getLanguage(910)
        TxtOpeningEntry.Text = getLanguage(363)
        TxtFirstTimeGoods.Text = getLanguage(910)
        Label22.Text = getLanguage(951)
        Label23.Text = getLanguage(952)
        BtnRotate.Text = getLanguage(953)
        BtnNext.Text = getLanguage(957)
        BtnBack.Text = getLanguage(958)

        ColCurrency.HeaderText = getLanguage(321)
        ColCDebit.HeaderText = getLanguage(54)
        ColCCredit.HeaderText = getLanguage(55)
        ColPrice.HeaderText = getLanguage(134)
        ColBalanceDebit.HeaderText = getLanguage(92)
        ColBalanceCredit.HeaderText = getLanguage(93)

        ' getFormatNumber(True) gives the price column a different number format from the amount
        ' columns, which use False.
        ColCDebit.DefaultCellStyle.Format = getFormatNumber(False)
        ColCCredit.DefaultCellStyle.Format = getFormatNumber(False)
        ColPrice.DefaultCellStyle.Format = getFormatNumber(True)
        ColBalanceDebit.DefaultCellStyle.Format = getFormatNumber(False)
        ColBalanceCredit.DefaultCellStyle.Format = getFormatNumber(False)
        DgvOperate.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        ' Starting button state matches what TabWizard_SelectedIndexChanged sets for the first
        ' tab, because that event does not fire on load.
        BtnBack.Enabled = False
        BtnNext.Enabled = True
        BtnRotate.Enabled = False
    End Sub

    ''' <summary>
    ''' Resets the navigation buttons from the tab position: the first tab allows only Next, middle
    ''' tabs allow Back and Next, and the last tab allows Back and Rotate. It also runs when BtnNext
    ''' and BtnBack change SelectedIndex from code.
    ''' </summary>
    Private Sub TabWizard_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabWizard.SelectedIndexChanged
        BtnBack.Enabled = False
        BtnNext.Enabled = False
        BtnRotate.Enabled = False

        If TabWizard.SelectedIndex = 0 Then
            BtnNext.Enabled = True
        ElseIf TabWizard.SelectedIndex > 0 And TabWizard.SelectedIndex < TabWizard.TabCount - 1 Then
            BtnBack.Enabled = True
            BtnNext.Enabled = True
        ElseIf TabWizard.SelectedIndex = TabWizard.TabCount - 1 Then
            BtnBack.Enabled = True
            BtnRotate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the current step and loads the data the next tab needs, then moves forward one tab;
    ''' any Exit Sub keeps the wizard on the same tab.
    ''' </summary>
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        ' The procedure runs on every click, so each step reads current data. Result set 0 and
        ' result set 1 each hold one count, and result set 2 holds the balance rows used for the
        ' closing entries.
        Dim Cmd As New SqlCommand("P_Generate_Pass_For_RotateDb", ClsDb.Connect())
        Cmd.CommandType = CommandType.StoredProcedure
        Dim Ds As New DataSet
        Dim Adp As New SqlDataAdapter(Cmd)
        Adp.Fill(Ds)

        Select Case TabWizard.SelectedIndex
            Case 0
                ' A positive count in either of the first two result sets blocks the wizard, and
                ' the message shows the count, for example "(3)".
                If Ds.Tables(0)(0)(0) > 0 Then
                    MsgBox(getLanguage(956) & " (" & Ds.Tables(0)(0)(0) & ") " & getLanguage(346), 48 + msgBoxAlignment, getLanguage(161))
                    Exit Sub
                End If
                If Ds.Tables(1)(0)(0) > 0 Then
                    MsgBox(getLanguage(956) & " (" & Ds.Tables(1)(0)(0) & ") " & getLanguage(800), 48 + msgBoxAlignment, getLanguage(161))
                    Exit Sub
                End If
                ' The three account combos list only the children of the default accounts found by
                ' the subqueries; ParentID <> 0 excludes top-level rows when no default is found.
                ClsDb.FillCombo(CmbMainCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Is_Main_Currency = 1 AND Branch_ID = " & currentLoginBranchId, "")
                ClsDb.FillCombo(CmbAccountCapital, "Tb_AccountsChart", "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "ID", "", 0, "ParentID = (SELECT Default_Acc_No FROM Tb_AccountsDefault WHERE Default_ID = 26) AND ParentID <> 0", "")
                ClsDb.FillCombo(CmbAccountCutting, "Tb_AccountsChart", "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "ID", "", 0, "ParentID = (SELECT Default_Acc_No FROM Tb_AccountsDefault WHERE Default_ID = 13) AND ParentID <> 0", "")
                ClsDb.FillCombo(CmbAccountStoreMaterials, "Tb_AccountsChart", "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "ID", "", 0, "ParentID = (SELECT Default_Acc_No FROM Tb_AccountsDefault WHERE Default_ID = 17) AND ParentID <> 0", "")
                CmbMainCurrency.Focus()
            Case 1
                ' Val of a missing SelectedValue is 0, so an empty selection in any of the four
                ' combos stops the step.
                If Val(CmbMainCurrency.SelectedValue) = 0 Or Val(CmbAccountCapital.SelectedValue) = 0 _
                    Or Val(CmbAccountCutting.SelectedValue) = 0 Or Val(CmbAccountStoreMaterials.SelectedValue) = 0 Then
                    MsgBox(getLanguage(955), 48 + msgBoxAlignment, getLanguage(161))
                    Exit Sub
                End If

                LblEntrySum.Text = ""
                ' Builds one tab per currency; when the procedure returns no rows no tabs are
                ' created, and BtnInsertEntry stays disabled.
                FillDataEntry(Ds.Tables(2))
                ' An enabled BtnInsertEntry means closing entries are still waiting to be posted,
                ' and Case 2 relies on that.
                BtnInsertEntry.Enabled = TabEntries.TabPages.Count > 0
                BtnInsertEntry.Focus()
            Case 2
                ' The wizard cannot pass this step while closing entries remain unposted.
                If BtnInsertEntry.Enabled = True Then
                    MsgBox(getLanguage(954), 48 + msgBoxAlignment, getLanguage(161))
                    Exit Sub
                End If

                ' Reads a per-user setting stored by VB's GetSetting, with "False" as the default;
                ' Boolean.Parse accepts only True or False text and throws on anything else.
                Dim ValuationByCurrentRate As Boolean = Boolean.Parse(GetSetting("SuperForAccounting", "TrailBalance", "ValuationByCurrentRate", "False"))
                Dim CmdValuation As New SqlCommand("P_Generate_AccValuation", ClsDb.Connect())
                With CmdValuation
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.AddWithValue("@DateTo", "9999/12/31")
                    .Parameters.AddWithValue("@Branch_ID", currentLoginBranchId)
                    .Parameters.AddWithValue("@Currency_ID", CmbMainCurrency.SelectedValue)
                    .Parameters.AddWithValue("@ContraAccount", 0)
                    .Parameters.AddWithValue("@User_ID", currentLoginUserId)
                    .Parameters.AddWithValue("@User_Branch_ID", currentLoginBranchId)
                    .Parameters.AddWithValue("@ValuationByCurrentRate", IIf(ValuationByCurrentRate = True, 1, 0))
                    ' @Result returns the valuation difference in the main currency, and it is
                    ' readable once Fill has finished reading the results.
                    .Parameters.Add("@Result", SqlDbType.Float).Direction = ParameterDirection.Output
                End With
                Dim DsValuation As New DataSet
                Dim AdpValuation As New SqlDataAdapter(CmdValuation)
                AdpValuation.Fill(DsValuation)
                DgvOperate.DataSource = DsValuation.Tables(0)
                ' A NULL result is treated as 0, and that leaves BtnInsertCutting disabled.
                If Not CmdValuation.Parameters("@Result").Value Is DBNull.Value Then
                    LblTotal.Tag = CmdValuation.Parameters("@Result").Value
                Else
                    LblTotal.Tag = 0
                End If
                ' The sign of the total picks one of two captions and the colour. For example,
                ' -1250 shows the first caption in red, and 800 shows the second in green.
                LblTotal.Text = getLanguage(89) & " " & IIf(LblTotal.Tag < 0, getLanguage(553), getLanguage(554)) & " (" & Format(LblTotal.Tag, getFormatNumber(False)) & ") " & CmbMainCurrency.Text & " " & getLanguage(411) & " " & removeAccountNo(CmbAccountCapital.Text)
                LblTotal.ForeColor = IIf(LblTotal.Tag < 0, Color.Red, Color.Green)
                ' Cutting is needed only when there is a nonzero difference, and Case 3 blocks the
                ' wizard until this button is disabled again.
                BtnInsertCutting.Enabled = (LblTotal.Tag <> 0)
                BtnInsertCutting.Focus()
            Case 3
                ' Blocks the wizard until the valuation difference has been posted by
                ' BtnInsertCutting_Click.
                If BtnInsertCutting.Enabled = True Then
                    MsgBox("يجب اقفال حساب القطع.", 48 + msgBoxAlignment, getLanguage(161))
                    Exit Sub
                End If
                TxtFileName.Focus()
            Case 4
                If TxtFileName.Text.Trim.Length = 0 Then
                    MsgBox(getLanguage(573), 48 + msgBoxAlignment, getLanguage(161))
                    TxtFileName.Focus()
                    Exit Sub
                End If
                ' The folder must already exist, because BtnRotate_Click creates only the file's
                ' own subfolder inside it.
                If TxtFilePath.Text.Trim.Length = 0 OrElse Not My.Computer.FileSystem.DirectoryExists(TxtFilePath.Text.Trim) Then
                    MsgBox(getLanguage(574), 48 + msgBoxAlignment, getLanguage(161))
                    TxtFilePath.Focus()
                    Exit Sub
                End If
        End Select
        ' Reached only when the step passed its checks; the SelectedIndexChanged handler then
        ' resets the buttons for the new tab.
        TabWizard.SelectedIndex = TabWizard.SelectedIndex + 1
    End Sub
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        TabWizard.SelectedIndex = TabWizard.SelectedIndex - 1
    End Sub
    ''' <summary>
    ''' Pressing Enter in an account combo with some text reloads its list through the account
    ''' search function, limited to the selected main currency, branch and user and to Acc_Kind=0.
    ''' </summary>
    Private Sub CmbAccount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbAccountCutting.KeyPress, CmbAccountCapital.KeyPress, CmbAccountStoreMaterials.KeyPress
        If Asc(e.KeyChar) = Windows.Forms.Keys.Enter Then
            If sender.Text.Trim.Length > 0 Then
                ClsDb.FillAccount(sender, "F_LoadAccountSearchBy(4," & CmbMainCurrency.SelectedValue & ", " & currentLoginBranchId & ", " & currentLoginUserId & ")", _
                            "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "Acc_Kind=0 AND Branch_ID=" & Val(currentLoginBranchId))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the entry tabs from the balance rows. Rows are grouped by Currency_ID into one tab,
    ''' and each tab holds a single grid that other methods read as Controls(0).
    ''' </summary>
    Private Sub FillDataEntry(Table As DataTable)
        TabEntries.TabPages.Clear()

        If Table.Rows.Count = 0 Then
            Exit Sub
        End If
        For i1 = 0 To Table.Rows.Count - 1
            ' Only the first row of each currency creates a tab; that pass loads all of the
            ' currency's rows, so later rows with the same Currency_ID are skipped.
            If Not TabEntries.TabPages.ContainsKey("TabCurrency" & Table(i1)("Currency_ID")) Then
                TabEntries.TabPages.Add("TabCurrency" & Table(i1)("Currency_ID"), Table(i1)("currency_name"))

                Dim DgvEntry As New exDataGridView
                Dim ColDebit As New DataGridViewTextBoxColumn
                Dim ColCredit As New DataGridViewTextBoxColumn
                Dim ColAccount As New DataGridViewTextBoxColumn
                Dim SytelGrid As New DataGridViewCellStyle
                SytelGrid.Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                With ColDebit
                    .HeaderText = getLanguage(54)
                    .MinimumWidth = 100
                    .Name = "ColDebit" & Table(i1)("Currency_ID")
                    .ReadOnly = True
                    .Resizable = DataGridViewTriState.False
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = 125
                    .DefaultCellStyle.Format = getFormatNumber(False)
                End With
                With ColCredit
                    .HeaderText = getLanguage(55)
                    .MinimumWidth = 100
                    .Name = "ColCredit" & Table(i1)("Currency_ID")
                    .ReadOnly = True
                    .Resizable = DataGridViewTriState.False
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Width = 125
                    .DefaultCellStyle.Format = getFormatNumber(False)
                End With
                With ColAccount
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    .HeaderText = getLanguage(47)
                    .MinimumWidth = 150
                    .Name = "ColAccount" & Table(i1)("Currency_ID")
                    .ReadOnly = True
                    .Resizable = DataGridViewTriState.False
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                With DgvEntry
                    .AllowUserToAddRows = False
                    .AllowUserToDeleteRows = False
                    .ColumnHeadersHeight = 35
                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                    .Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {ColDebit, ColCredit, ColAccount})
                    .Dock = DockStyle.Fill
                    .Location = New Point(3, 3)
                    .Margin = New Padding(3, 4, 3, 4)
                    .Name = "DgvEntry" & Table(i1)("Currency_ID")
                    .ReadOnly = True
                    .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                    .RowsDefaultCellStyle = SytelGrid
                    .RowTemplate.DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    .RowTemplate.Height = 25
                    .RowTemplate.Resizable = DataGridViewTriState.False
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    .AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
                End With

                ' The tab Tag keeps the Currency_ID that BtnInsertEntry_Click sends as the entry
                ' currency.
                Dim TabPageCurrent As TabPage = TabEntries.TabPages("TabCurrency" & Table(i1)("Currency_ID"))
                TabPageCurrent.Tag = Table(i1)("Currency_ID")
                TabPageCurrent.Controls.Add(DgvEntry)

                ' Copies only this currency's rows. Select builds its filter by joining the ID
                ' into the text, so it needs a numeric Currency_ID.
                Dim DtEntry As DataTable = Table.Select("Currency_ID = " & Table(i1)("Currency_ID")).CopyToDataTable
                For i2 = 0 To DtEntry.Rows.Count - 1
                    DgvEntry.Rows.Add()
                    ' Each balance is reversed: the Credit balance goes in the debit column and
                    ' the Debit balance in the credit column, so posting the entry offsets every
                    ' account.
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(0).Value = Math.Round(DtEntry(i2)("Credit"), 4)
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(1).Value = Math.Round(DtEntry(i2)("Debit"), 4)
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(2).Tag = DtEntry(i2)("Account_ID")
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(2).Value = DtEntry(i2)("Acc_Name")
                Next

                ' The leftover goes to the cutting account so the entry balances. For example, if
                ' Debit sums to 500 and Credit to 300, the result is 200; the grid shows 300 debit
                ' and 500 credit, so the extra row adds a 200 debit and both sides total 500.
                Dim Result As Double = Math.Round(Val(DtEntry.Compute("SUM(Debit)", "")), 4) - Math.Round(Val(DtEntry.Compute("SUM(Credit)", "")), 4)
                If Result <> 0 Then
                    DgvEntry.Rows.Add()
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(0).Value = IIf(Result > 0, Math.Abs(Result), 0)
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(1).Value = IIf(Result > 0, 0, Math.Abs(Result))
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(2).Tag = CmbAccountCutting.SelectedValue
                    DgvEntry.Rows(DgvEntry.RowCount - 1).Cells(2).Value = removeAccountNo(CmbAccountCutting.Text)
                End If
            End If

        Next
        ' Refreshes LblEntrySum for whichever tab is selected after the rebuild.
        TabEntries_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub TabEntries_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabEntries.SelectedIndexChanged
        If TabEntries.SelectedTab Is Nothing Then
            Exit Sub
        End If

        ' Relies on FillDataEntry adding only the grid to each tab page.
        Dim DgvEntry As DataGridView = TabEntries.SelectedTab.Controls(0)
        Dim sumDebit, sumCredit As Double
        For i = 0 To DgvEntry.RowCount - 1
            sumDebit += getNumber(DgvEntry.Rows(i).Cells(0).Value)
            sumCredit += getNumber(DgvEntry.Rows(i).Cells(1).Value)
        Next
        LblEntrySum.Text = Format(sumDebit, getFormatNumber(False)) & " - " & Format(sumCredit, getFormatNumber(False)) & " = " & Format(sumDebit - sumCredit, getFormatNumber(False))
    End Sub
    ''' <summary>
    ''' Posts one closing entry per currency tab. A failure in one tab is recorded and the loop goes
    ''' on to the next tab, and one message reports the overall result.
    ''' </summary>
    Private Sub BtnInsertEntry_Click(sender As Object, e As EventArgs) Handles BtnInsertEntry.Click
        Dim Failed As Boolean = False
        For Each TabPageCurrent As TabPage In TabEntries.TabPages
            ' Any exception, such as a failed cast of Controls(0), marks the whole run as failed
            ' but does not stop the other tabs.
            Try
                Dim DgvEntry As DataGridView = TabPageCurrent.Controls(0)
                Dim Tabel1 As New DataTable("Table1")
                With Tabel1
                    .Columns.Add("Debt", GetType(Double))
                    .Columns.Add("Credit", GetType(Double))
                    .Columns.Add("Account_ID")
                    .Columns.Add("Currency_ID")
                    .Columns.Add("ExchangePrice")
                    .Columns.Add("ExchangeValue")
                    .Columns.Add("Contra_Account")
                    .Columns.Add("CostCenter_ID")
                    .Columns.Add("Document_No")
                    .Columns.Add("Notes")
                End With
                Dim SumDebit As Double = 0, SumCredit As Double = 0
                For i1 = 0 To DgvEntry.RowCount - 1
                    ' Rows with no amount or without an account ID in the Tag are not posted.
                    If (getNumber(DgvEntry.Rows(i1).Cells(0).Value) > 0 Or getNumber(DgvEntry.Rows(i1).Cells(1).Value) > 0) And (Val(DgvEntry.Rows(i1).Cells(2).Tag) > 0) Then
                        ' Values follow the column order of Tabel1: debit, credit, account, the
                        ' tab's currency, an exchange price and value of 1, no contra account or
                        ' cost center, an empty document number and a fixed note.
                        Tabel1.Rows.Add(getNumber(DgvEntry.Rows(i1).Cells(0).Value), getNumber(DgvEntry.Rows(i1).Cells(1).Value), Val(DgvEntry.Rows(i1).Cells(2).Tag), TabPageCurrent.Tag, 1, 1, 0, 0, "", "قيد اقفال")
                    End If
                    SumDebit += getNumber(DgvEntry.Rows(i1).Cells(0).Value)
                    SumCredit += getNumber(DgvEntry.Rows(i1).Cells(1).Value)
                Next
                If Tabel1.Rows.Count > 0 Then
                    ' Eleven parameters, indexes 0 to 10; @ID is output only, and the detail rows
                    ' go in as a table-valued parameter.
                    Dim ArSpValue(10) As SqlParameter
                    ArSpValue(0) = New SqlParameter("@ID", SqlDbType.Int)
                    ArSpValue(1) = New SqlParameter("@DateEntry", Now.Date)
                    ArSpValue(2) = New SqlParameter("@KindEntry", 2)
                    ArSpValue(3) = New SqlParameter("@Branch_ID", currentLoginBranchId)
                    ArSpValue(4) = New SqlParameter("@Currency_ID", TabPageCurrent.Tag)
                    ArSpValue(5) = New SqlParameter("@DocumentNo", "")
                    ArSpValue(6) = New SqlParameter("@NoteEntry", "قيد اقفال")
                    ArSpValue(7) = New SqlParameter("@Auditor_name", "")
                    ArSpValue(8) = New SqlParameter("@Auditor_Date", Now.Date)
                    ArSpValue(9) = New SqlParameter("@User_ID", currentLoginUserId)
                    ArSpValue(10) = New SqlParameter("@AccEntry_Det", Tabel1)
                    ArSpValue(0).Direction = ParameterDirection.Output
                    If executeProcedure("p_Tb_AccEntry_Ins", ArSpValue) = False Then Failed = True
                End If
            Catch ex As Exception
                Failed = True

            End Try
        Next
        ' Style 64 shows the information icon for success, and 48 shows the exclamation icon for
        ' failure.
        If Not Failed Then MsgBox(getLanguage(170), 64 + msgBoxAlignment, getLanguage(114)) Else MsgBox(getLanguage(172), 48 + msgBoxAlignment, getLanguage(161))

        ' Replays the wizard from the entries step: Back goes to the account step, the first Next
        ' reloads the entries, and the second Next goes on to valuation only if no entry tabs are
        ' left.
        BtnBack_Click(Nothing, Nothing)
        BtnNext_Click(Nothing, Nothing)
        BtnNext_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Posts the valuation difference as a cutting entry against the capital account, using the
    ''' valuation rows as details.
    ''' </summary>
    Private Sub BtnInsertCutting_Click(sender As Object, e As EventArgs) Handles BtnInsertCutting.Click
        Dim ArSpValue() As SqlParameter

        Dim Table As New DataTable("Table1")
        With Table
            .Columns.Add("Currency_ID")
            .Columns.Add("Debt")
            .Columns.Add("Credit")
            .Columns.Add("ExchangePrice")
            .Columns.Add("B_Debit")
            .Columns.Add("B_Credit")
        End With
        If Not DgvOperate.DataSource Is Nothing Then
            ' Renames the valuation columns to the detail layout: B_Debt and B_Credit become Debt
            ' and Credit, and Exch_Debt and Exch_credit become B_Debit and B_Credit.
            For Each Row As DataRow In CType(DgvOperate.DataSource, DataTable).Rows
                Table.Rows.Add(Row("Currency_ID"), Row("B_Debt"), Row("B_Credit"), Row("ExchangePrice"), Row("Exch_Debt"), Row("Exch_credit"))
            Next
        End If

        ReDim ArSpValue(10)
        ArSpValue(0) = New SqlParameter("@ID", SqlDbType.Int)
        ArSpValue(1) = New SqlParameter("@Cutting_Kind", 7)
        ArSpValue(2) = New SqlParameter("@Branch_ID", currentLoginBranchId)
        ArSpValue(3) = New SqlParameter("@Cutting_Date", Now.Date)
        ArSpValue(4) = New SqlParameter("@Currency_ID", CmbMainCurrency.SelectedValue)
        ArSpValue(5) = New SqlParameter("@Exch_RemittKind", 0)
        ArSpValue(6) = New SqlParameter("@Account_ID", CmbAccountCapital.SelectedValue)
        ' LblTotal.Tag holds the signed @Result that Case 2 of BtnNext_Click computed.
        ArSpValue(7) = New SqlParameter("@Cutting_Value", LblTotal.Tag)
        ArSpValue(8) = New SqlParameter("@Notes", "قيد اقفال")
        ArSpValue(9) = New SqlParameter("@User_ID", currentLoginUserId)
        ArSpValue(10) = New SqlParameter("@ValuationCutting_Det", Table)
        ArSpValue(0).Direction = ParameterDirection.Output
        ' On failure the wizard stays where it is, so the user can try again.
        If executeProcedure("p_Tb_AccValuationCutting_Ins", ArSpValue) = False Then
            MsgBox(getLanguage(172), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If

        MsgBox(getLanguage(170), 64 + msgBoxAlignment, getLanguage(114))

        ' Same replay as after posting entries: valuation runs again, and the wizard reaches the
        ' file step only if the new difference is zero.
        BtnBack_Click(Nothing, Nothing)
        BtnNext_Click(Nothing, Nothing)
        BtnNext_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnLocate_Click(sender As Object, e As EventArgs) Handles BtnLocate.Click
        Dim FB As New FolderBrowserDialog
        With FB
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = getLanguage(572) & ":"
            ' The chosen folder goes into TxtFilePath, and the simulated Tab key moves focus on to
            ' the next control.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                TxtFilePath.Text = .SelectedPath
                SendKeys.Send("{TAB}")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Creates the new year file in two stages. The database copy runs on the UI thread, and the
    ''' procedure that builds the new year runs on a worker thread so the progress bar can stay
    ''' visible.
    ''' </summary>
    Private Sub BtnRotate_Click(sender As Object, e As EventArgs) Handles BtnRotate.Click
        Dim ArSpValue() As SqlParameter
        Dim Cmd As New SqlCommand
        Dim NewDatabase As String = ""
        Dim MessageText As String = ""
        ProgressBar1.Invoke(New Action(Sub() ProgressBar1.Visible = True))
        BtnBack.Enabled = False
        BtnNext.Enabled = False
        BtnRotate.Enabled = False
        ' The new file gets its own subfolder, named after the file, inside the chosen path.
        FolderFile = New DirectoryInfo(TxtFilePath.Text & "\" & TxtFileName.Text)
        FolderFile.Create()
        ' From here on TxtFilePath holds the new subfolder, so the copy, the .spr file and
        ' DisposeNewFile all use that folder.
        TxtFilePath.Text = FolderFile.FullName

        ReDim ArSpValue(2)
        ArSpValue(0) = New SqlParameter("@OldDatabase", currentDatabase)
        ArSpValue(1) = New SqlParameter("@NewFilePath", TxtFilePath.Text)
        ArSpValue(2) = New SqlParameter("@NewDataBase", SqlDbType.VarChar, 255)
        ArSpValue(2).Direction = ParameterDirection.Output
        ' @NewDataBase returns the name of the copy, which is also needed later to drop it.
        If executeProcedure("P_CopyDatabase", ArSpValue) = True Then
            NewDatabase = ArSpValue(2).Value
            ' Points the shared connection at the copy so the following procedure runs inside the
            ' new database.
            ClsDb.ConnectionData.Database = NewDatabase
            ClsDb.Connect()
            ReDim ArSpValue(8)
            ArSpValue(0) = New SqlParameter("@OldDatabaseName", currentDatabase)
            ArSpValue(1) = New SqlParameter("@DateEnrty", DtpDate.Value)
            ArSpValue(2) = New SqlParameter("@UserId", currentLoginUserId)
            ArSpValue(3) = New SqlParameter("@OpeningEntryTitle", TxtOpeningEntry.Text.Trim)
            ArSpValue(4) = New SqlParameter("@FirstTimeGoodsTitle", TxtFirstTimeGoods.Text.Trim)
            ArSpValue(5) = New SqlParameter("@MainCurrencyId", CmbMainCurrency.SelectedValue)
            ArSpValue(6) = New SqlParameter("@AccountCapital", CmbAccountCapital.SelectedValue)
            ArSpValue(7) = New SqlParameter("@AccountCutting", CmbAccountCutting.SelectedValue)
            ArSpValue(8) = New SqlParameter("@AccountStoreMaterials", CmbAccountStoreMaterials.SelectedValue)

            ' ArSpValue is captured by the lambda, so the parameters must not be changed after
            ' Start.
            Dim th As New Thread(Sub()
                                     If executeProcedure("P_NewYearFileDatabase", ArSpValue) = True Then
                                         Label22.Invoke(New Action(Sub() Label22.Text = getLanguage(170)))
                                         Label23.Invoke(New Action(Sub() Label23.Visible = False))
                                         ProgressBar1.Invoke(New Action(Sub() ProgressBar1.Visible = False))
                                     Else
                                         ' On failure the connection goes back to the old database
                                         ' first, and the UI is updated through Me.Invoke; style
                                         ' 52 shows a Yes/No question with the exclamation icon.
                                         ClsDb.ConnectionData.Database = currentDatabase
                                         ClsDb.Connect()
                                         Me.Invoke(New Action(Sub()
                                                                  ProgressBar1.Visible = False
                                                                  BtnBack.Enabled = True
                                                                  BtnRotate.Enabled = True
                                                                  If MsgBox(getLanguage(578) & vbNewLine & getLanguage(579), 52 + msgBoxAlignment, getLanguage(161)) = MsgBoxResult.Yes Then DisposeNewFile(NewDatabase)
                                                              End Sub))
                                         Return
                                     End If
                                     Dim DtConnection As New DataTable("Connection")
                                     With DtConnection
                                         .Columns.Add("Database")
                                         .Columns.Add("ServerName")
                                         .Columns.Add("AuthentictionWindows")
                                         .Columns.Add("UserName")
                                         .Columns.Add("Password")
                                     End With
                                     ' The user name and password are stored Base64-encoded, and
                                     ' the other columns are stored as they are.
                                     DtConnection.Rows.Add(ClsDb.ConnectionData.Database, ClsDb.ConnectionData.ServerName, ClsDb.ConnectionData.AuthentictionWindows, Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ClsDb.ConnectionData.UserName)), Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ClsDb.ConnectionData.Password)))
                                     ' Writes the connection file inside the new subfolder, named
                                     ' after the file with the .spr extension.
                                     DtConnection.WriteXml(TxtFilePath.Text & "\" & TxtFileName.Text & ".spr")
                                     ' After a successful build the shared connection goes back to
                                     ' the database that was open before.
                                     ClsDb.ConnectionData.Database = currentDatabase
                                     ClsDb.Connect()
                                 End Sub)
            th.Start()
        Else
            ' The copy failed, so the connection is restored before the user is offered removal of
            ' the partial file.
            If MsgBox(getLanguage(578) & vbNewLine & getLanguage(579), 52 + msgBoxAlignment, getLanguage(161)) = MsgBoxResult.Yes Then
                ClsDb.ConnectionData.Database = currentDatabase
                ClsDb.Connect()
                DisposeNewFile(NewDatabase)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the given database and deletes the new folder, then restores currentDatabaseStatus and
    ''' currentDatabase to the values they had on entry.
    ''' </summary>
    Private Sub DisposeNewFile(ByVal DatabaseName As String)
        Dim PrevStatus = currentDatabaseStatus
        Dim PrevDatabase As String = currentDatabase
        ' With Resume Next, each step runs even if an earlier one fails, so the globals are always
        ' restored.
        On Error Resume Next
        currentDatabaseStatus = 1
        ' The globals are pointed at master before ClsDb.Connect is called, so the drop is issued
        ' from outside the database being removed.
        currentDatabase = "master"
        ' SINGLE_USER WITH ROLLBACK IMMEDIATE ends other sessions so the DROP can proceed; each ]
        ' in the name is doubled so the name stays one bracketed identifier.
        Dim cmdNewDataBase As New SqlCommand("ALTER DATABASE [" & Replace(DatabaseName, "]", "]]") & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE " & vbCrLf _
               & "DROP DATABASE [" & Replace(DatabaseName, "]", "]]") & "]", ClsDb.Connect())
        cmdNewDataBase.ExecuteNonQuery()
        File.Delete(TxtFilePath.Text)
        FolderFile.Delete(True)
        currentDatabaseStatus = PrevStatus
        currentDatabase = PrevDatabase
    End Sub
End Class
