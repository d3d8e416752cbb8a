' Edits closing entries: each record is a header (date, account, note, target currency) plus a
' grid of account and currency lines, each holding a debit or a credit. Stored records are browsed
' by 1-based position, which is mapped to a Tb_Closing id through Identities. BtnNew_Click
' refreshes that list and the count, and puts the form into adding mode, shown by "+" in
' TxtRecordNum and a BtnSave.Tag of 0. ReadData loads a record, LnkRead fills the grid from
' template account balances, and SumRecords totals the grid per currency and converts the net
' differences into CmbCurrency. Save sends the grid rows as a DataTable parameter to the insert or
' update procedure.
Option Explicit On
Imports System.Data.SqlClient

Public Class FrmAccountsClosing
    'Form Options
    Private Identities As List(Of Long) = New List(Of Long)
    Private Permission As ClsPermission

    ''' <summary>
    ''' When above zero, ReadData loads this id instead of the typed position. ReadData clears it
    ''' after a successful load, so the next navigation goes by position again.
    ''' </summary>
    Dim ReadMoveId As Long = Nothing    'Read Move Record By Code
    ''' <summary>
    ''' True while ReadData fills the grid, so CellValueChanged does not run SumRecords for every
    ''' cell. ReadData sums once at the end.
    ''' </summary>
    Dim isLoading As Boolean = Nothing

    ''' <summary>
    ''' Id opens the form directly on that record, because Load calls ReadData when the id is above
    ''' zero; 0 opens in adding mode. Perm is checked by save and delete.
    ''' </summary>
    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ReadMoveId = Id
        Me.Permission = Perm
    End Sub

    ''' <summary>
    ''' Loads one header and its detail lines into the form, or warns and falls back to adding mode
    ''' when nothing is found.
    ''' </summary>
    Private Sub ReadData()
        Dim Dr As SqlDataReader = Nothing
        ' A position counts only if it lies in 1..Identities.Count; "+" gives Val 0 and fails.
        ' Example: with 5 ids and "3" typed, ReadMoveId becomes Identities(2). A preset ReadMoveId
        ' bypasses the range check.
        If (Val(TxtRecordNum.Text) > 0 AndAlso Val(TxtRecordNum.Text) <= Identities.Count) Or Me.ReadMoveId > 0 Then
            If Me.ReadMoveId = 0 Then
                Me.ReadMoveId = Identities(Val(TxtRecordNum.Text) - 1)
            End If
            Dr = ClsDb.GetRecords("Tb_Closing INNER JOIN Tb_AccountsChart ON Tb_Closing.AccountId = Tb_AccountsChart.ID", "Tb_Closing.*, Tb_AccountsChart.Acc_No AS AccountNo, Tb_AccountsChart.Acc_Serial_No AS AccountSerial, Tb_AccountsChart.Acc_Name AS AccountName ", "Tb_Closing.Id = " & Me.ReadMoveId, "")
        End If
        ' Dr stays Nothing when neither a valid position nor an id was given, so that case also
        ' takes the not-found branch.
        If Dr IsNot Nothing AndAlso Dr.HasRows Then
            Dr.Read()
            Me.isLoading = True
            Me.ReadMoveId = Nothing
            ' BtnSave.Tag now holds the loaded id, which marks later saves as updates and is used
            ' by delete and the details query.
            BtnSave.Tag = Dr("Id")
            ' The position is recomputed from the id, so a record opened by id shows its place in
            ' the list; an id missing from Identities gives IndexOf -1, shown as 0.
            TxtRecordNum.Text = Identities.IndexOf(CType(Dr("Id"), Long)) + 1
            LblTitle.Text = Me.Text & " (" & ModValues.getLanguage(65).ToString & ":" & Dr("No").ToString & ")"
            LblTitle.Tag = Dr("No").ToString
            DtpDate.Value = Dr("Date")
            ' The account combo is bound to a one-row table holding only the saved account, so it
            ' shows that account without loading the full list. Tag is raised to 1 around the
            ' rebinding, as CmbAccount_KeyPress does around FillAccount.
            Dim DtAccount As New DataTable("Table")
            DtAccount.Columns.Add("id")
            DtAccount.Columns.Add("value")
            DtAccount.Rows.Add(Dr("AccountId"), Dr("AccountSerial") & " " & Dr("AccountName"))
            CmbAccount.Tag = 1
            CmbAccount.DataSource = (DtAccount.Copy)
            CmbAccount.DisplayMember = "value"
            CmbAccount.ValueMember = "id"
            CmbAccount.Tag = 0
            ' Re-applies the focus colouring, which turns the combo green once an account value is
            ' selected.
            Call Control_LostFocus(CmbAccount, Nothing)
            TxtNote.Text = Dr("Note")
            Dr.Close()

            'closing details
            DgvDetails.Rows.Clear()
            Dr = ClsDb.GetRecords("
Tb_Closing_Det 
INNER JOIN Tb_AccountsChart ON Tb_Closing_Det.AccountId = Tb_AccountsChart.Id
INNER JOIN Tb_Currencies ON Tb_Closing_Det.CurrencyId = Tb_Currencies.Id
", "
Tb_Closing_Det.*, Tb_AccountsChart.Acc_No AS AccountNo, 
Tb_AccountsChart.Acc_Serial_No AS AccountSerial, Tb_AccountsChart.Acc_Name AS AccountName,
Tb_Closing_Det.CurrencyId, Tb_Currencies.currency_name AS CurrencyName
", "ClosingId = " & Val(BtnSave.Tag), "")
            Dim DgvX As exDataGridView
            Dim DgvRow As Integer
            Do While Dr.Read
                DgvX = Me.DgvDetails
                DgvX.Rows.Add()
                ' With a new-row placeholder, the row just added sits second to last. Example: 2
                ' loaded rows + placeholder, Add makes RowCount 4, so the new row is index 2.
                DgvRow = IIf(DgvX.AllowUserToAddRows, DgvX.RowCount - 2, DgvX.RowCount - 1) 'RowCount = NewRow + OldRow

                ' The cell Tags carry the ids. SumRecords and save skip any row whose account or
                ' currency Tag is not above zero.
                DgvX.Rows(DgvRow).Cells(ColAccount.Name).Tag = Val(Dr("AccountId"))
                DgvX.Rows(DgvRow).Cells(ColAccount.Name).Value = Dr("AccountSerial") & " " & Dr("AccountName")

                DgvX.Rows(DgvRow).Cells(ColCurrency.Name).Tag = Val(Dr("CurrencyId"))
                DgvX.Rows(DgvRow).Cells(ColCurrency.Name).Value = Dr("CurrencyName")

                DgvX.Rows(DgvRow).Cells(ColDebit.Name).Value = Format(Dr("Debit"), ModFunction.getFormatNumber(False))
                DgvX.Rows(DgvRow).Cells(ColCredit.Name).Value = Format(Dr("Credit"), ModFunction.getFormatNumber(False))
                DgvX.Rows(DgvRow).Cells(ColNote.Name).Value = Dr("Note")
            Loop
            Me.isLoading = False
            Dr.Close()

            ' show sum debirt - credit
            Call SumRecords()

        Else
            ' Not found: warn, then go back to adding mode through BtnNew_Click. ReadMoveId is
            ' reset to 0 only when records exist and the last position differs from the one
            ' requested.
            If Dr IsNot Nothing Then Dr.Close()
            MsgBox(ModValues.getLanguage(178), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
            Dim OldRecordNum As Integer = Val(TxtRecordNum.Text)
            ' LblRecordCount reads "/" followed by the count, so Mid from character 2 strips the
            ' slash. Example: "/12" gives "12".
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            If Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <> OldRecordNum Then Me.ReadMoveId = 0
            Call BtnNew_Click(Nothing, Nothing)
        End If
        ' Navigation and button states are refreshed on both paths.
        Call EnabledState()
        Me.DtpDate.Focus()
    End Sub

    ''' <summary>
    ''' Disposes the form as it closes.
    ''' </summary>
    Private Sub FrmAccountsClosing_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form only after the user confirms.
    ''' </summary>
    Private Sub FrmAccountsClosing_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If ModFunction.MessageQuestionCloseWindows = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Localises captions, sets number formats and button images, and fills the target currencies
    ''' for the login branch. It then runs BtnNew_Click before ReadData, so Identities and the count
    ''' exist when ReadData maps the opened id to a position.
    ''' </summary>
    Private Sub FrmAccountsClosing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '-----------Form Option
        Me.Icon = FrmMain.Icon
        '-----------Language
        Me.Text = ModValues.getLanguage(1093)

        Label4.Text = ModValues.getLanguage(52)
        Label6.Text = ModValues.getLanguage(47)
        Label8.Text = ModValues.getLanguage(312)
        Label10.Text = ModValues.getLanguage(45)
        LnkRead.Text = ModValues.getLanguage(1104)
        BtnNew.Text = ModValues.getLanguage(49)
        BtnDelete.Text = ModValues.getLanguage(50)

        ColAccount.HeaderText = ModValues.getLanguage(47)
        ColCurrency.HeaderText = ModValues.getLanguage(321)
        ColDebit.HeaderText = ModValues.getLanguage(54)
        ColCredit.HeaderText = ModValues.getLanguage(55)
        ColNote.HeaderText = ModValues.getLanguage(45)

        ColSumCurrency.HeaderText = ModValues.getLanguage(321)
        ColSumDebit.HeaderText = ModValues.getLanguage(391)
        ColSumCredit.HeaderText = ModValues.getLanguage(392)
        ColDiff.HeaderText = ModValues.getLanguage(61)
        ColDiffDesc.HeaderText = ""

        ColDebit.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColCredit.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColSumDebit.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColSumCredit.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)
        ColDiff.DefaultCellStyle.Format = ModFunction.getFormatNumber(False)

        Call ModFunction.setFormatDateTimePicker(DtpDate, False) ' language, definition function

        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = ModValues.colorMaritalRowsDataGrid
        DgvTotal.AlternatingRowsDefaultCellStyle.BackColor = ModValues.colorMaritalRowsDataGrid

        'Images  Buttons
        BtnNext.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/MoveNext.png")
        BtnLast.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/MoveLast.png")
        BtnBack.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/MoveBack.png")
        BtnFirst.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/MoveFirst.png")

        'Rotate Images Right Layout
        ModFunction.RotateImageRightLayout(Me.BtnNext.Image)
        ModFunction.RotateImageRightLayout(Me.BtnLast.Image)
        ModFunction.RotateImageRightLayout(Me.BtnBack.Image)
        ModFunction.RotateImageRightLayout(Me.BtnFirst.Image)

        BtnSetting.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/Range.png")
        BtnSave.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/Save.png")
        BtnNew.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/New.png")
        BtnDelete.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/img/Delete.png")

        ' CmbCurrency is the currency that SumRecords converts every per-currency difference into.
        Call ClsDb.FillCombo(Me.CmbCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=" & Val(ModValues.currentLoginBranchId), "Currecny_Order")

        BtnNew_Click(BtnNew, Nothing)
        If Me.ReadMoveId > 0 Then ReadData()
    End Sub

    ''' <summary>
    ''' Enter acts as Tab on these header controls; marking it handled stops the default key
    ''' handling.
    ''' </summary>
    Private Sub Enter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DtpDate.KeyPress, CmbAccount.KeyPress, TxtNote.KeyPress
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the text colour, then turns the account combo green when a positive account value is
    ''' selected in DropDown style.
    ''' </summary>
    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbAccount.LostFocus
        ModValues.colorText(sender, False)
        If sender Is CmbAccount And CmbAccount.DropDownStyle = ComboBoxStyle.DropDown Then
            If CType(sender, ComboBox).SelectedValue > 0 Then CType(sender, ComboBox).BackColor = System.Drawing.Color.FromArgb(192, 233, 192)
        End If
    End Sub

    ''' <summary>
    ''' Derives button states from the position text and the count. Example: count 5 at "5" disables
    ''' Next and Last. At "+", Back is enabled ("+" &lt;&gt; "1"), Next is enabled (Val 0 &lt;&gt;
    ''' 5), and New and Delete are disabled. With a count of 0, every navigation button stays
    ''' enabled.
    ''' </summary>
    Private Sub EnabledState()
        Dim RecordCount As Integer = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
        BtnBack.Enabled = (TxtRecordNum.Text <> "1" Or RecordCount = 0)
        BtnFirst.Enabled = BtnBack.Enabled
        BtnNext.Enabled = (Val(TxtRecordNum.Text) <> RecordCount) Or RecordCount = 0
        BtnLast.Enabled = BtnNext.Enabled
        BtnNew.Enabled = (TxtRecordNum.Text <> "+" AndAlso Val(TxtRecordNum.Text) <= RecordCount)
        BtnDelete.Enabled = BtnNew.Enabled

        'Check if in mode Adding
        BtnSave.Text = IIf(BtnNew.Enabled, ModValues.getLanguage(51), ModValues.getLanguage(48))

        ' Static, so one tooltip object is reused across calls. RemoveAll clears the earlier text
        ' before the current record id is set on TxtRecordNum.
        Static SaveTip As New Windows.Forms.ToolTip()
        SaveTip.RemoveAll()
        SaveTip.SetToolTip(TxtRecordNum, BtnSave.Tag)
    End Sub

    ''' <summary>
    ''' Lays the navigation strip out leftwards from BtnNext, with 6-pixel gaps and a wider 24-pixel
    ''' gap before BtnSetting, so a longer count label pushes the others left.
    ''' </summary>
    Private Sub LblRecordCount_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblRecordCount.Resize
        If Me.Visible Then
            LblRecordCount.Left = BtnNext.Left - LblRecordCount.Width - 6
            TxtRecordNum.Left = LblRecordCount.Left - TxtRecordNum.Width - 6
            BtnBack.Left = TxtRecordNum.Left - BtnBack.Width - 6
            BtnFirst.Left = BtnBack.Left - BtnFirst.Width - 6
            BtnSetting.Left = BtnFirst.Left - BtnSetting.Width - 24
        End If
    End Sub

    ''' <summary>
    ''' From adding mode, Back goes to the last record; otherwise it steps back while the position
    ''' is above 1.
    ''' </summary>
    Private Sub BtnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        If TxtRecordNum.Text = "+" Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        Else
            If Val(TxtRecordNum.Text) > 1 Then
                TxtRecordNum.Text = Val(TxtRecordNum.Text) - 1
                ReadData()
            End If
        End If
    End Sub

    Private Sub BtnFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = 1
            ReadData()
        End If
    End Sub

    ''' <summary>
    ''' From "+", Val gives 0, which is below any positive count, so Next opens record 1.
    ''' </summary>
    Private Sub BtnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        If Val(TxtRecordNum.Text) < Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) Then
            TxtRecordNum.Text = Val(TxtRecordNum.Text) + 1
            ReadData()
        End If
    End Sub

    Private Sub BtnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        End If
    End Sub

    ''' <summary>
    ''' Keys are filtered to digits first. Enter loads the typed position if it is above zero, and
    ''' out-of-range values end in ReadData's not-found branch.
    ''' </summary>
    Private Sub TxtRecordNum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtRecordNum.KeyPress
        ModFunction.filterNumberOnly(sender, e, False, "")
        If Asc(e.KeyChar) = 13 Then
            If (Val(TxtRecordNum.Text) > 0) Then
                ReadData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the branch's record count and Identities, then clears the header id, the grid, the
    ''' date and the note. The account and currency combos keep their selections.
    ''' </summary>
    Private Sub BtnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        LblRecordCount.Text = "/" & ModFunction.getRecordCountTable("Tb_Closing", "Id", Identities, "BranchId=" & ModValues.currentLoginBranchId)
        BtnSave.Tag = 0
        TxtRecordNum.Text = "+"
        LblTitle.Text = Me.Text & " (" & ModValues.getLanguage(49).ToString & ")"
        LblTitle.Tag = 0

        DgvDetails.Rows.Clear()
        DtpDate.Value = Date.Now()
        TxtNote.Text = ""
        EnabledState()
        LblRecordCount_Resize(Nothing, Nothing)
        DgvDetails.Focus()
    End Sub

    ''' <summary>
    ''' An amount left empty, zero or negative is blanked. In the account column, the typed text
    ''' seeds the search dialog: the chosen item's column 1 becomes the cell text and column 0 its
    ''' id. Cancelling clears both, so the row is ignored by the totals and the save.
    ''' </summary>
    Private Sub DgvDetails_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvDetails.CellEndEdit
        If DgvDetails.Columns(e.ColumnIndex) Is ColDebit Or DgvDetails.Columns(e.ColumnIndex) Is ColCredit Then
            ' Currency Tags are never edited here; in this form they are set only by ReadData and
            ' LnkRead_LinkClicked.
            DgvDetails(e.ColumnIndex, e.RowIndex).Value = IIf(ModFunction.getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value) > 0, ModFunction.getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value), "")
        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColAccount Then
            FrmAccountSearch.TextSearch = DgvDetails.CurrentCell.Value
            If FrmAccountSearch.ShowDialog = Windows.Forms.DialogResult.OK AndAlso FrmAccountSearch.LstResult.SelectedItems.Count > 0 Then
                DgvDetails.CurrentCell.Value = FrmAccountSearch.LstResult.SelectedItems(0)(1) ' name account
                DgvDetails.CurrentCell.Tag = FrmAccountSearch.LstResult.SelectedItems(0)(0) 'ID account
            Else
                DgvDetails.CurrentCell.Value = ""
                DgvDetails.CurrentCell.Tag = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starting to edit one side blanks the other, so each line holds either a debit or a credit.
    ''' </summary>
    Private Sub DgvDetails_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvDetails.CellBeginEdit
        If DgvDetails.Columns(e.ColumnIndex) Is ColDebit Then
            DgvDetails.CurrentRow.Cells(ColCredit.Name).Value = ""
        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColCredit Then
            DgvDetails.CurrentRow.Cells(ColDebit.Name).Value = ""
        End If
    End Sub

    ''' <summary>
    ''' Handling the event, even with no body, suppresses the grid's default data-error dialog.
    ''' </summary>
    Private Sub DgvDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvDetails.DataError

    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells, so each handler is removed before it is
    ''' added to avoid attaching duplicates. The cast assumes these four columns edit through a
    ''' TextBox.
    ''' </summary>
    Private Sub DgvDetails_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvDetails.EditingControlShowing
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAccount Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColDebit Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColCredit Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColNote Then

            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If

        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAccount Then RemoveHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAccount Then AddHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown

    End Sub

    ''' <summary>
    ''' While typing in an amount cell, the editing box is passed to setFormatNumber on every text
    ''' change.
    ''' </summary>
    Private Sub TextColumn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Column As DataGridViewColumn = Nothing
        Column = DgvDetails.Columns(Me.DgvDetails.CurrentCell.ColumnIndex)
        If Column Is ColDebit Then
            ModFunction.setFormatNumber(sender, False)

        ElseIf Column Is ColCredit Then
            ModFunction.setFormatNumber(sender, False)
        End If
    End Sub

    Private Sub TextColumn_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAccount Then
        End If
    End Sub

    ''' <summary>
    ''' The shared editing box needs MaxLength reset on each key for the current column: 9
    ''' characters and a digit filter for amounts, 50 for the other text columns.
    ''' </summary>
    Private Sub TextColumn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Column As DataGridViewColumn = Nothing
        Column = DgvDetails.Columns(Me.DgvDetails.CurrentCell.ColumnIndex)
        If Column Is ColDebit Then
            CType(sender, TextBox).MaxLength = 9
            ModFunction.filterNumberOnly(sender, e, True, "")
        ElseIf Column Is ColCredit Then
            CType(sender, TextBox).MaxLength = 9
            ModFunction.filterNumberOnly(sender, e, True, "")
        Else
            CType(sender, TextBox).MaxLength = 50
        End If
    End Sub

    ''' <summary>
    ''' Recalculates only for real edits: the form is visible, a cell is selected, the column index
    ''' is 0 to 2, the row is not the new-row placeholder, and ReadData is not loading. Which
    ''' columns those indexes are depends on the grid's column order.
    ''' </summary>
    Private Sub DgvDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvDetails.CellValueChanged
        If Me.Visible Then
            If DgvDetails.SelectedCells.Count > 0 Then
                If e.ColumnIndex > -1 AndAlso e.ColumnIndex < 3 Then
                    If Not DgvDetails.NewRowIndex = e.RowIndex Then
                        If Not Me.isLoading Then
                            Call SumRecords()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deleting rows changes the totals. Rows.Clear on a visible form also fires this event.
    ''' </summary>
    Private Sub DgvDetails_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DgvDetails.RowsRemoved
        If Me.Visible Then
            Call SumRecords()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds DgvTotal and LblResult from the grid's current lines.
    ''' </summary>
    Private Sub SumRecords()
        Dim Details As New List(Of Data)
        Dim SumDetails As List(Of Data)

        ' Only lines with both an account id and a currency id take part; amounts are read with
        ' getNumber, so blanks add nothing.
        For Each dgvr As DataGridViewRow In DgvDetails.Rows
            If Val(dgvr.Cells(ColAccount.Name).Tag) > 0 AndAlso Val(dgvr.Cells(ColCurrency.Name).Tag) > 0 Then
                Dim DetailRow As New Data
                DetailRow.CurrencyId = Val(dgvr.Cells(ColCurrency.Name).Tag)
                DetailRow.CurrencyName = dgvr.Cells(ColCurrency.Name).Value
                DetailRow.Debit = ModFunction.getNumber(dgvr.Cells(ColDebit.Name).Value)
                DetailRow.Credit = ModFunction.getNumber(dgvr.Cells(ColCredit.Name).Value)
                Details.Add(DetailRow)
            End If
        Next

        ' The header corner shows how many lines were counted.
        DgvDetails.TopLeftHeaderCell.Value = Details.Count().ToString()

        ' sum grop by currency
        SumDetails = (From m In Details
                      Group By m.CurrencyName
             Into g = Group
                      Select New Data With {
                          .CurrencyId = g.First().CurrencyId,
                          .CurrencyName = CurrencyName,
                          .Debit = g.Sum(Function(s) s.Debit),
                          .Credit = g.Sum(Function(s) s.Credit)
                      }).ToList()

        ' cacl
        Dim Result As Double = 0
        Dim Row As Integer
        Dim SumDiff As Double = Nothing
        Dim TypePrice As ModFunction.MethodPrice = Nothing
        Dim ExchangeRate As Double = Nothing

        ' The totals grid is rebuilt from scratch on every call.
        Me.DgvTotal.Rows.Clear()

        For Each Item In SumDetails
            Row = Me.DgvTotal.Rows.Add()
            Me.DgvTotal.Rows(Row).Cells(Me.ColSumCurrency.Name).Value = Item.CurrencyName
            Me.DgvTotal.Rows(Row).Cells(Me.ColSumDebit.Name).Value = Item.Debit
            Me.DgvTotal.Rows(Row).Cells(Me.ColSumCredit.Name).Value = Item.Credit

            ' Net per currency is credit minus debit. A negative net gets language entry 554 in
            ' green, and zero or positive gets 553 in red.
            SumDiff = Item.Credit - Item.Debit
            Me.DgvTotal.Rows(Row).Cells(Me.ColDiff.Name).Value = SumDiff
            Me.DgvTotal.Rows(Row).Cells(Me.ColDiffDesc.Name).Value = ModValues.getLanguage(IIf(SumDiff < 0, 554, 553))
            Me.DgvTotal.Rows(Row).Cells(Me.ColDiffDesc.Name).Style.ForeColor = IIf(SumDiff < 0, ModValues.colorGreen, ModValues.colorRed)

            'convert difference to the selected currency
            ExchangeRate = ModFunction.getExchangeRate(Item.CurrencyId, Val(CmbCurrency.SelectedValue), TypePrice, ModFunction.KindPrice.Breakeven, ModValues.currentLoginBranchId, 0, ModValues.currentLoginUserId, Nothing)
            If TypePrice = ModFunction.MethodPrice.Mul Then 'Mul
                Result += SumDiff * ExchangeRate
            Else  'Div
                Result += SumDiff / ExchangeRate
            End If
        Next

        'Result
        LblResult.Text = ModValues.getLanguage(IIf(Result < 0, 554, 553)) & Chr(13) & Chr(10) & Format(Math.Abs(Result), ModFunction.getFormatNumber(False)) & Chr(13) & Chr(10) & Me.CmbCurrency.Text
        LblResult.ForeColor = IIf(Result < 0, ModValues.colorGreen, ModValues.colorRed)
    End Sub

    ''' <summary>
    ''' Saves the header and its lines. An account must be chosen and at least one line must carry
    ''' an amount.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If Not ModFunction.CheckActiveAndCountEntries Then Exit Sub
        If Val(CmbAccount.SelectedValue) = 0 Then
            MsgBox(ModValues.getLanguage(180), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
            CmbAccount.Focus()
            Exit Sub
        End If

        ' INSERT/UPDATE DETAILS
        Dim DtExec As DataTable = New DataTable
        With DtExec
            .Columns.Add("AccountId")
            .Columns.Add("CurrencyId")
            .Columns.Add("Debit")
            .Columns.Add("Credit")
            .Columns.Add("Note")
        End With
        With DgvDetails
            For i = 0 To .RowCount - 1
                ' A line is sent only with both ids set; lines whose debit and credit are both
                ' zero are skipped.
                If Val(.Rows(i).Cells(ColAccount.Name).Tag) > 0 AndAlso Val(.Rows(i).Cells(ColCurrency.Name).Tag) > 0 Then
                    If ModFunction.getNumber(.Rows(i).Cells(ColDebit.Name).Value) = 0 AndAlso ModFunction.getNumber(.Rows(i).Cells(ColCredit.Name).Value) = 0 Then Continue For
                    DtExec.Rows.Add(Val(.Rows(i).Cells(ColAccount.Name).Tag),
                                    Val(.Rows(i).Cells(ColCurrency.Name).Tag),
                                    ModFunction.getNumber(.Rows(i).Cells(ColDebit.Name).Value),
                                    ModFunction.getNumber(.Rows(i).Cells(ColCredit.Name).Value),
                                    .Rows(i).Cells(ColNote.Name).Value)
                End If
            Next
        End With
        ' Stops before any database call when no line qualified.
        If DtExec.Rows.Count = 0 Then
            MsgBox(ModValues.getLanguage(192), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
            DgvDetails.Focus()
            Exit Sub
        End If

        ' Insert and Update Header  
        Dim Params(8) As SqlParameter
        Params(0) = New SqlParameter("@Id", SqlDbType.Int)
        Params(1) = New SqlParameter("@Code", 17)
        Params(2) = New SqlParameter("@Date", DtpDate.Value)
        Params(3) = New SqlParameter("@AccountId", CmbAccount.SelectedValue)
        Params(4) = New SqlParameter("@CurrencyId", CmbCurrency.SelectedValue)
        Params(5) = New SqlParameter("@Note", TxtNote.Text.Trim)
        Params(6) = New SqlParameter("@UserId", Val(ModValues.currentLoginUserId))
        Params(7) = New SqlParameter("@BranchId", Val(ModValues.currentLoginBranchId))
        Params(8) = New SqlParameter("@Details", DtExec)

        ' BtnSave.Tag 0 means adding mode. Each branch checks its own permission before asking for
        ' confirmation.
        If Val(BtnSave.Tag) = 0 Then ' Insert
            If Not Permission.Insert Then
                MsgBox(ModValues.getLanguage(365), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
                Exit Sub
            End If
            If MessageQuestionSave() = MsgBoxResult.Yes Then
                'SAVE
                Params(0).Direction = ParameterDirection.Output
                If ModFunction.executeProcedure("P_Tb_Closing_Ins", Params) Then
                    MsgBox(ModValues.getLanguage(170), MsgBoxStyle.Information + ModValues.msgBoxAlignment, ModValues.getLanguage(114))
                    Call BtnNew_Click(Nothing, Nothing)
                Else
                    MsgBox(ModValues.getLanguage(172), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
                    DtpDate.Focus()
                End If
            End If

        Else ' UPDATE
            If Not Permission.Edit Then
                MsgBox(ModValues.getLanguage(366), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
                Exit Sub
            End If
            If MessageQuestionUpdate() = MsgBoxResult.Yes Then
                'SAVE
                removeItemSqlParameter(Params, 1)
                Params(0).Value = Val(BtnSave.Tag)
                ' On success the updated record stays on screen, and the form is not reloaded.
                If ModFunction.executeProcedure("P_Tb_Closing_Upd", Params) Then

                    MsgBox(ModValues.getLanguage(170), MsgBoxStyle.Information + ModValues.msgBoxAlignment, ModValues.getLanguage(114))

                Else
                    MsgBox(ModValues.getLanguage(174), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
                    DtpDate.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the record whose id is in BtnSave.Tag. EnabledState disables this button in adding
    ''' mode, so the Tag is a stored id when the button is clickable.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        If Not Permission.Delete Then
            MsgBox(ModValues.getLanguage(367), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
            Exit Sub
        End If
        ' After a successful delete, BtnNew_Click refreshes the count and Identities, so positions
        ' shift down.
        If ModFunction.MessageQuestionDelete = MsgBoxResult.Yes Then
            Dim Params(0) As SqlParameter
            Params(0) = New SqlParameter("@Id", Val(BtnSave.Tag))
            If ModFunction.executeProcedure("P_Tb_Closing_Del", Params) Then

                MsgBox(ModValues.getLanguage(170), MsgBoxStyle.Information + ModValues.msgBoxAlignment, ModValues.getLanguage(114))
                Call BtnNew_Click(Nothing, Nothing)
            Else
                MsgBox(ModValues.getLanguage(177), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
                DtpDate.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens FrmAccountsClosingTemplate modally; the grid is not refreshed afterwards.
    ''' </summary>
    Private Sub BtnSetting_Click(sender As System.Object, e As System.EventArgs) Handles BtnSetting.Click
        FrmAccountsClosingTemplate.ShowDialog()
    End Sub

    ''' <summary>
    ''' Replaces the grid with one line per template account and currency whose balance, read
    ''' through F_Read_BalanceAccount for the login user and branch, is nonzero at 4 decimals.
    ''' </summary>
    Private Sub LnkRead_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkRead.LinkClicked
        Dim dt As DataTable = ClsDb.ExecuteQueryResultTable(String.Format("
SELECT 
	tep.AccountId, acc.Acc_Serial_No AS AccountSerial, acc.Acc_No AS AccountNo, acc.Acc_Name AS AccountName, 
	blc.Currency_ID AS CurrencyId, blc.Currency_name AS CurrencyName, ROUND(blc.Balance, 4) AS Balance
FROM Tb_Closing_Template AS tep
INNER JOIN Tb_AccountsChart AS acc ON tep.AccountId = acc.Id
CROSS APPLY (
	SELECT * 
	FROM F_Read_BalanceAccount(tep.AccountId, {0}, {1})
) AS blc
WHERE ROUND(blc.Balance, 4) <> 0
ORDER BY 
	acc.Acc_No, blc.Currency_name

", ModValues.currentLoginUserId, ModValues.currentLoginBranchId))

        Dim DgvX As exDataGridView
        Dim DgvRow As Integer
        DgvDetails.Rows.Clear()
        For Each dr As DataRow In dt.Rows

            DgvX = Me.DgvDetails
            ' A second filter at 2 decimals drops tiny residues. Example: -0.004 passes the SQL
            ' filter but rounds to 0 here and is skipped.
            If Math.Round(dr("Balance"), 2) = 0 Then Continue For
            DgvX.Rows.Add()
            DgvRow = IIf(DgvX.AllowUserToAddRows, DgvX.RowCount - 2, DgvX.RowCount - 1) 'RowCount = NewRow + OldRow

            DgvX.Rows(DgvRow).Cells(ColAccount.Name).Tag = Val(dr("AccountId"))
            DgvX.Rows(DgvRow).Cells(ColAccount.Name).Value = dr("AccountSerial") & " " & dr("AccountName")

            DgvX.Rows(DgvRow).Cells(ColCurrency.Name).Tag = Val(dr("CurrencyId"))
            DgvX.Rows(DgvRow).Cells(ColCurrency.Name).Value = dr("CurrencyName")

            ' A positive balance goes to Debit and a negative one to Credit as an absolute value.
            ' Example: 250.5 becomes Debit 250.5, and -80 becomes Credit 80.
            If dr("Balance") > 0 Then
                DgvX.Rows(DgvRow).Cells(ColDebit.Name).Value = Format(Math.Abs(dr("Balance")), ModFunction.getFormatNumber(False))
            ElseIf dr("Balance") < 0 Then
                DgvX.Rows(DgvRow).Cells(ColCredit.Name).Value = Format(Math.Abs(dr("Balance")), ModFunction.getFormatNumber(False))
            End If
        Next

        ' show sum debirt - credit
        Call SumRecords()

    End Sub

    ''' <summary>
    ''' Re-applies the window state and the navigation layout each time the form becomes active.
    ''' </summary>
    Private Sub FrmAccountsClosing_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ModFunction.normalFormWindowState()
        LblRecordCount_Resize(Nothing, Nothing)
        DtpDate.Focus()
    End Sub

    ''' <summary>
    ''' Enter with text searches the branch's accounts (Acc_Kind=0) into the combo through
    ''' FillAccount. Enter_KeyPress also handles this key, so Enter both runs the search and sends
    ''' Tab.
    ''' </summary>
    Private Sub CmbAccount_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CmbAccount.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If sender.Text.Trim.Length > 0 Then
                CmbAccount.Tag = 1
                ClsDb.FillAccount(sender, "F_LoadAccountSearchBy(4, 0, " & ModValues.currentLoginBranchId & ", " & ModValues.currentLoginUserId & ")", "Acc_Serial_No +' '+Acc_Name", "Acc_Kind=0 AND Branch_ID=" & Val(ModValues.currentLoginBranchId))
                CmbAccount.Tag = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the target currency reconverts every per-currency difference in SumRecords.
    ''' </summary>
    Private Sub CmbCurrency_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbCurrency.SelectedIndexChanged
        Call SumRecords()
    End Sub

    ''' <summary>
    ''' One line's currency and amounts. SumRecords also reuses it to hold each currency's grouped
    ''' totals.
    ''' </summary>
    Private Structure Data
        Dim CurrencyId As Integer
        Dim CurrencyName As String
        Dim Debit As Double
        Dim Credit As Double
    End Structure

End Class
