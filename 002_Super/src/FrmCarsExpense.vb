' Maintains car expense vouchers, each a header with date, payment method, currency, paying
' account and optional check details, plus a grid of lines that tie an expense type, car card,
' amount, note and cost center together. BtnNew_Click refills the record list, combos and lookups
' and then resets the form. ReadData fetches the header and its lines for one voucher id.
' BtnSave_Click packs the valid lines into a DataTable and passes them to an insert or update
' procedure. Form state is shared through control properties: BtnSave.Tag holds the current
' voucher id (0 for a new one), BtnLock.Tag holds the lock flag, TxtRecordNum holds the 1-based
' position or "+", and LblRecordCount holds "/count". Load must call BtnNew_Click before ReadData,
' because reading relies on the identity list and the combos it fills.
Imports System.Data.SqlClient
Public Class FrmCarsExpense

    ''' <summary>
    ''' Voucher ids that this user may browse in the current branch, filled by getRecordCountTable;
    ''' record number N shown in TxtRecordNum maps to Identities(N - 1).
    ''' </summary>
    Private Identities As New List(Of Long)
    Private Permission As ClsPermission
    ''' <summary>
    ''' Extra WHERE filter set by BtnNew_Click: when the permission check there fails, only unlocked
    ''' vouchers are counted and browsable; otherwise it is empty.
    ''' </summary>
    Private WhereReadLock As String = ""
    ''' <summary>
    ''' Check details, used only when the method index is 2; replaced with a fresh instance on each
    ''' new voucher and each read so details never carry over between vouchers.
    ''' </summary>
    Private CheckData As ClsCheckData = New ClsCheckData
    ''' <summary>
    ''' Id to open directly, bypassing the record number; set by the constructor, consumed by
    ''' ReadData and reset to 0 once a row is found.
    ''' </summary>
    Private ReadMoveId As Long = 0
    ''' <summary>
    ''' Ids of the branch's Tb_Gallery rows, handed to the card search dialog when a car is picked.
    ''' </summary>
    Private GalleryIds As List(Of Long)
    ''' <summary>
    ''' Voucher date as loaded by ReadData; BtnSave_Click compares it with the picker to tell
    ''' whether the user changed the date.
    ''' </summary>
    Private dateTime As Date
    Private RecordToolTip As New ToolTip

    ''' <summary>
    ''' Id 0 opens the form on a blank voucher; a positive Id is loaded by Load after BtnNew_Click
    ''' has prepared the form.
    ''' </summary>
    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        InitializeComponent()
        ReadMoveId = Id
        Permission = Perm
    End Sub

    ''' <summary>
    ''' Loads one voucher into the form, then its detail lines; on failure it falls back to the last
    ''' record or to a new voucher.
    ''' </summary>
    Private Sub ReadData()

        Dim DR As SqlDataReader = Nothing
        ' And binds tighter than Or, so this reads (position within 1..count) Or ReadMoveId > 0.
        ' Example: with 5 ids and TxtRecordNum "3", Identities(2) is loaded.
        If Val(TxtRecordNum.Text) > 0 _
        And Val(TxtRecordNum.Text) <= Identities.Count _
        Or ReadMoveId > 0 Then
            If ReadMoveId = 0 Then ReadMoveId = Identities(Val(TxtRecordNum.Text) - 1)
            DR = ClsDb.GetRecords("Tb_Car_Expense INNER JOIN Tb_AccountsChart ON Tb_Car_Expense.ExpensePayAccountId = Tb_AccountsChart.ID LEFT JOIN Tb_Checks_Info ON Tb_Car_Expense.Id = Tb_Checks_Info.Move_ID",
                                  "Tb_Car_Expense.*, Tb_AccountsChart.Acc_No AS AccountNo, Tb_AccountsChart.Acc_Serial_No AS AccountSerial, Tb_AccountsChart.Acc_Name AS AccountName, Check_No, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name ",
                                  "Tb_Car_Expense.Id = " & ReadMoveId, "")
        End If
        ' No reader or no row covers an out-of-range position, an empty list, and a voucher that
        ' no longer exists.
        If DR IsNot Nothing AndAlso DR.HasRows Then
            DR.Read()
            ReadMoveId = 0
            BtnSave.Tag = DR("Id")
            ' IndexOf gives -1 when the id is not in Identities (for example when it was opened
            ' through ReadMoveId), so the box then shows 0.
            TxtRecordNum.Text = Identities.IndexOf(DR("Id")) + 1
            LblTitle.Text = Me.Text & " (" & getLanguage(65).ToString & ":" & DR("ExpenseNo").ToString & ")"
            LblTitle.Tag = DR("ExpenseNo").ToString
            DtpDate.Value = DR("ExpenseDate")
            dateTime = DtpDate.Value
            CmbMethod.SelectedIndex = DR("ExpenseMethod")
            ' Called explicitly because setting SelectedIndex to its current value raises no
            ' event, and the account list must match the method before the saved account is
            ' selected below.
            CmbMethod_SelectedIndexChanged(CmbMethod, Nothing)
            BtnLock.Tag = IIf(IsDBNull(DR("ExpenseIsLocked")), False, DR("ExpenseIsLocked"))
            CheckData = New ClsCheckData
            ' Check columns come from a LEFT JOIN, so they are read only for the check method
            ' (index 2).
            If CmbMethod.SelectedIndex = 2 Then
                With CheckData
                    .CheckNo = DR("Check_No")
                    .DateCheck = DR("Check_Date")
                    .DateMaturity = DR("Maturity_Date")
                    .BankName = DR("Bank_Name")
                    .BankBranch = DR("Bank_Branch_Name")
                    .BankAddress = DR("Bank_Address")
                    .BeneficiaryName = DR("Beneficiary_Name")
                End With
            End If

            CmbCurrency.SelectedValue = DR("ExpenseCurrencyId")
            ' Method 3 leaves CmbAccount unbound in free-text mode, so a one-row table holding the
            ' saved account is bound to let SelectedValue and the display text resolve.
            If DR("ExpenseMethod") = 3 Then
                Dim DT As New DataTable("Table")
                DT.Columns.Add("id")
                DT.Columns.Add("value")
                DT.Rows.Add(DR("ExpensePayAccountId"), DR("AccountNo") & "-" & DR("AccountSerial") & " " & DR("AccountName"))
                ' Tag is held at 1 while the data source is swapped, the same bracket
                ' CmbAccount_KeyPress uses around FillAccount.
                CmbAccount.Tag = 1
                CmbAccount.DataSource = DT.Copy
                CmbAccount.DisplayMember = "value"
                CmbAccount.ValueMember = "id"
                CmbAccount.Tag = 0
                ' Reuses the lost-focus coloring so a resolved free-text account shows the green
                ' background.
                Control_LostFocus(CmbAccount, Nothing)
            Else
                CmbAccount.SelectedValue = DR("ExpensePayAccountId")
            End If
            DR.Close()

            DgvDetails.Rows.Clear()
            DR = ClsDb.GetRecords("Tb_Car_Expense_Det INNER JOIN Tb_Car_Card ON Tb_Car_Expense_Det.ExpenseCarId = Tb_Car_Card.Id INNER JOIN Tb_Car ON Tb_Car_Card.CarId = Tb_Car.Id LEFT JOIN Tb_CostCenters ON Tb_Car_Expense_Det.ExpenseCostCenter = Tb_CostCenters.ID",
                                  "Tb_Car_Expense_Det.*, Tb_Car.Id AS CarId, Tb_Car.CarNo, Tb_Car.CarName, Tb_CostCenters.CostCenter_Name",
                                  "ExpenseId = " & Val(BtnSave.Tag), "")
            While DR.Read()
                With DgvDetails
                    .Rows.Add()
                    ' With AllowUserToAddRows the blank new row stays last, so the added row is
                    ' second to last. Example: after the third add RowCount is 4 and the index is
                    ' 2.
                    Dim Index As Integer = IIf(.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(Index).Cells("ColType").Value = DR("ExpenseTypeId")
                    ' ColCar.Tag holds the car id and ColProperties.Tag holds the car card id;
                    ' saving requires ColCar.Tag > 0 and sends ColProperties.Tag as the card.
                    .Rows(Index).Cells("ColCar").Tag = Val(DR("CarId"))
                    .Rows(Index).Cells("ColCar").Value = DR("CarNo") & " " & DR("CarName")
                    .Rows(Index).Cells("ColAmount").Value = Format(DR("ExpenseAmount"), getFormatNumber(False))
                    .Rows(Index).Cells("ColNote").Value = DR("ExpenseNote")
                    If DR("ExpenseCostCenter") IsNot DBNull.Value Then
                        .Rows(Index).Cells("ColCostCenter").Tag = Val(DR("ExpenseCostCenter"))
                        .Rows(Index).Cells("ColCostCenter").Value = DR("CostCenter_Name")
                    End If
                    .Rows(Index).Cells("ColProperties").Tag = Val(DR("ExpenseCarId"))
                    .Rows(Index).Cells("ColProperties").Value = getLanguage(1003) & " - " & Val(DR("ExpenseCarId"))
                End With
            End While
            DR.Close()
            SumRecords()
        Else
            ' Falls back to the last record; if the requested position already was the last one,
            ' it opens a new voucher instead, which avoids rereading forever. Example: asking for
            ' 7 of 5 jumps to 5, and a failure at 5 ends on a blank voucher.
            If DR IsNot Nothing Then DR.Close()
            MsgBox(getLanguage(178), vbExclamation + msgBoxAlignment(), getLanguage(161))
            Dim LastId As Integer = Val(TxtRecordNum.Text)
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            If Val(TxtRecordNum.Text) > 0 And Not Val(TxtRecordNum.Text) = LastId Then
                ReadMoveId = 0
                Call ReadData()
            Else
                ReadMoveId = 0
                Call BtnNew_Click(Nothing, Nothing)
            End If
        End If

        EnabledState()
        DtpDate.Focus()

    End Sub

    ''' <summary>
    ''' Totals the grid, counting only rows that have a card id, and shows both the total and the
    ''' number of such rows.
    ''' </summary>
    Private Sub SumRecords()

        Dim DT As DataTable = New DataTable
        DT.Columns.Add("Total", GetType(Double))
        DT.Columns.Add("CardId", GetType(Long))
        ' The loop includes the blank new row, but its card tag is 0, so the filter below drops
        ' it. Example: 100 (card 12), 50 (no card) and 25 (card 7) give a total of 125 and a count
        ' of 2.
        For Each DgvRow As DataGridViewRow In DgvDetails.Rows
            DT.Rows.Add(getNumber(DgvRow.Cells("ColAmount").Value), Val(DgvRow.Cells("ColProperties").Tag))
        Next
        ' SUM over no matching rows yields DBNull, which sends control to the zero branch.
        If DT.Rows.Count > 0 AndAlso Not IsDBNull(DT.Compute("SUM(Total)", "CardId>0")) Then
            TxtTotal.Text = Format(Val(DT.Compute("SUM(Total)", "CardId>0")), getFormatNumber(False))
            DgvDetails.TopLeftHeaderCell.Value = DT.Select("CardId>0").Count.ToString
        Else
            TxtTotal.Text = 0
            DgvDetails.TopLeftHeaderCell.Value = "0"
        End If
        ' Spells the total in words for the selected currency, so the words are refreshed on every
        ' re-total.
        LblNetWrite.Text = ClsNumber.getWords(getNumber(TxtTotal.Text), CmbCurrency.Text)

    End Sub

    ''' <summary>
    ''' Reformats the text as a number and re-totals.
    ''' </summary>
    Private Sub TxtDiscountValue_TextChanged(sender As Object, e As EventArgs)
        setFormatNumber(sender, False)
        SumRecords()
    End Sub

    Private Sub TxtDiscountValue_KeyPress(sender As Object, e As KeyPressEventArgs)
        filterNumberOnly(sender, e, True, "")
    End Sub

    Private Sub Enter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DtpDate.KeyPress, CmbCurrency.KeyPress, CmbAccount.KeyPress, CmbMethod.KeyPress
        ' Enter (key code 13) moves focus to the next control like Tab, and the key is swallowed.
        If Asc(e.KeyChar) = 13 Then SendKeys.Send("{TAB}") : e.Handled = True
    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles CmbAccount.LostFocus
        Call colorText(sender, False)
        ' Only the free-text account mode (DropDown, method 3) marks a resolved account in green;
        ' colorText resets the color first.
        If sender Is CmbAccount And CmbAccount.DropDownStyle = ComboBoxStyle.DropDown Then
            If CType(sender, ComboBox).SelectedValue > 0 Then CType(sender, ComboBox).BackColor = Color.FromArgb(192, 233, 192)
        End If
    End Sub

    ''' <summary>
    ''' Enables navigation and record buttons from the position text and the count parsed from
    ''' "/count". Example: "/5" at record 5 enables Back and disables Next; at "+" New, Print,
    ''' Delete and Lock are disabled.
    ''' </summary>
    Private Sub EnabledState()
        Dim CurrentCount As Integer = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
        ' Or CurrentCount = 0 keeps the navigation buttons enabled when there are no records.
        BtnBack.Enabled = Not TxtRecordNum.Text = "1" Or CurrentCount = 0
        BtnFirst.Enabled = BtnBack.Enabled
        BtnNext.Enabled = Not Val(TxtRecordNum.Text) = CurrentCount Or CurrentCount = 0
        BtnLast.Enabled = BtnNext.Enabled
        BtnNew.Enabled = Not TxtRecordNum.Text = "+" AndAlso Val(TxtRecordNum.Text) <= CurrentCount
        BtnPrint.Enabled = BtnNew.Enabled
        ' Deletion is also barred while the loaded voucher is locked.
        BtnDelete.Enabled = BtnNew.Enabled And Not BtnLock.Tag
        BtnLock.Enabled = BtnNew.Enabled
        ' The save button caption switches between two language entries, one for a new voucher and
        ' one for an existing one.
        BtnSave.Text = IIf(BtnNew.Enabled, getLanguage(51), getLanguage(48))
        BtnLock.Text = IIf(BtnLock.Tag, getLanguage(348), getLanguage(347))
        RecordToolTip.RemoveAll()
        ' The tooltip over the position box shows the voucher id held in BtnSave.Tag.
        RecordToolTip.SetToolTip(TxtRecordNum, BtnSave.Tag)
    End Sub

    ''' <summary>
    ''' Re-anchors the navigation strip right to left from BtnNext with 6-pixel gaps, so a wider
    ''' count label pushes the controls to its left instead of overlapping them.
    ''' </summary>
    Private Sub LblRecordCount_Resize(sender As Object, e As EventArgs) Handles LblRecordCount.Resize
        If Me.Visible Then
            LblRecordCount.Left = BtnNext.Left - LblRecordCount.Width - 6
            TxtRecordNum.Left = LblRecordCount.Left - TxtRecordNum.Width - 6
            BtnBack.Left = TxtRecordNum.Left - BtnBack.Width - 6
            BtnFirst.Left = BtnBack.Left - BtnFirst.Width - 6
            TxtSearch.Left = BtnFirst.Left - TxtSearch.Width - 12
        End If
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' From a new voucher, Back goes to the last record.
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

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = 1
            ReadData()
        End If
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        If Val(TxtRecordNum.Text) < Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) Then
            TxtRecordNum.Text = Val(TxtRecordNum.Text) + 1
            ReadData()
        End If
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        End If
    End Sub

    Private Sub TxtRecordNum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRecordNum.KeyPress
        filterNumberOnly(sender, e, False, "")
        If Asc(e.KeyChar) = 13 Then
            ' Any positive position is read; ReadData handles positions beyond the count.
            If Val(TxtRecordNum.Text) > 0 Then ReadData()
        End If
    End Sub

    Private Sub FrmCarsExpense_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Call normalFormWindowState()
        DgvDetails.Focus()
        ' Puts the cursor on the blank new row each time the form is activated.
        DgvDetails.CurrentCell = DgvDetails.Rows(DgvDetails.NewRowIndex).Cells(0)
    End Sub

    Private Sub FrmCarsExpense_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only an unsaved voucher with at least one line (Rows.Count counts the blank row) asks
        ' for confirmation; No cancels the close.
        If Val(BtnSave.Tag) = 0 Then
            If DgvDetails.Rows.Count > 1 Then
                If MsgBox(getLanguage(936), vbYesNo + vbQuestion + msgBoxAlignment(), getLanguage(162)) = vbNo Then
                    ' The Escape handler calls this method with Nothing for e, so there is nothing
                    ' to cancel in that case.
                    If e IsNot Nothing Then e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        RecordToolTip.Dispose()
        ' Disposing here also closes the form when it is reached from the Escape key rather than
        ' from a real close.
        MyBase.Dispose()
    End Sub

    Private Sub FrmCarsExpense_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = vbYes Then FrmCarsExpense_FormClosing(Nothing, Nothing)
        End If
    End Sub

    Private Sub FrmCarsExpense_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(1004)
        Label1.Text = getLanguage(52)
        Label2.Text = getLanguage(132)
        LnkCheck.Text = getLanguage(216)
        Label4.Text = getLanguage(321)
        Label3.Text = getLanguage(87)
        Label5.Text = getLanguage(137)
        CMnuCard.Text = getLanguage(307) & "..."
        CMnuLedger.Text = getLanguage(25) & "..."
        CMnuBalance.Text = getLanguage(82) & "..."
        BtnNew.Text = getLanguage(49)
        BtnDelete.Text = getLanguage(50)
        BtnPrint.Text = getLanguage(250)

        ' Load Methods
        With CmbMethod
            ' The item order sets the method indexes that ReadData, CmbMethod_SelectedIndexChanged
            ' and BtnSave_Click test: 2 is the check method and 3 is free-text account entry.
            .Items.Clear()
            .Items.Add(getLanguage(143))
            .Items.Add(getLanguage(331))
            .Items.Add(getLanguage(216))
            .Items.Add(getLanguage(144))
            .SelectedIndex = 0
        End With

        LblNetWrite.BackColor = Color.FromArgb(244, 52, 52)

        ColCar.HeaderText = getLanguage(990)
        ColType.HeaderText = getLanguage(975)
        ColAmount.HeaderText = getLanguage(79)
        ColNote.HeaderText = getLanguage(45)
        ColCostCenter.HeaderText = getLanguage(326)

        ColAmount.DefaultCellStyle.Format = getFormatNumber(False)
        Call setFormatDateTimePicker(DtpDate, False)

        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()

        BtnNext.Image = Bitmap.FromFile(Application.StartupPath & "/img/MoveNext.png")
        BtnLast.Image = Bitmap.FromFile(Application.StartupPath & "/img/MoveLast.png")
        BtnBack.Image = Bitmap.FromFile(Application.StartupPath & "/img/MoveBack.png")
        BtnFirst.Image = Bitmap.FromFile(Application.StartupPath & "/img/MoveFirst.png")
        RotateImageRightLayout(BtnNext.Image)
        RotateImageRightLayout(BtnLast.Image)
        RotateImageRightLayout(BtnBack.Image)
        RotateImageRightLayout(BtnFirst.Image)

        CMnuLedger.Image = Bitmap.FromFile(Application.StartupPath & "/img/Ledger.png")
        CMnuBalance.Image = Bitmap.FromFile(Application.StartupPath & "/img/Currency.png")
        BtnSave.Image = Bitmap.FromFile(Application.StartupPath & "/img/Save.png")
        BtnNew.Image = Bitmap.FromFile(Application.StartupPath & "/img/New.png")
        BtnDelete.Image = Bitmap.FromFile(Application.StartupPath & "/img/Delete.png")
        BtnLock.Image = Bitmap.FromFile(Application.StartupPath & "/img/Lock.png")
        BtnPrint.Image = Bitmap.FromFile(Application.StartupPath & "/img/Print.png")

        ' Must run before ReadData: it fills Identities, the currency and expense type combos and
        ' GalleryIds.
        Call BtnNew_Click(BtnNew, Nothing)

        If ReadMoveId > 0 Then Call ReadData()

    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click

        ' Decides whether locked vouchers are included in the record list.
        If Not Permission.GetPermissionScalar(currentLoginUserId, 2005, currentLoginBranchId) Then
            WhereReadLock = "ExpenseIsLocked = 0"
        Else
            WhereReadLock = ""
        End If

        ' getRecordCountTable fills Identities and returns the count; the "/" prefix is stripped
        ' with Mid(..., 2) wherever the count is read.
        LblRecordCount.Text = "/" & getRecordCountTable("Tb_Car_Expense", "Id", Identities, "ExpenseBranchId = " & currentLoginBranchId & IIf(WhereReadLock.Trim.Length > 0, " AND " & WhereReadLock, ""))
        ClsDb.FillCombo(CmbCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=" & Val(currentLoginBranchId), "Currecny_Order")
        ' Passing CmbCurrency as the sender refills the account list for the current method and
        ' currency.
        CmbMethod_SelectedIndexChanged(CmbCurrency, Nothing)

        Dim DT As DataTable = ClsDb.GetDataTable("Tb_Gallery", "*", "BranchId = " & currentLoginBranchId, "").Copy()
        GalleryIds = New List(Of Long)
        For Each DR As DataRow In DT.Rows
            GalleryIds.Add(DR("Id"))
        Next

        With ColType
            ' Expense types of the branch, ordered by name; RowsAdded takes the first row as the
            ' default type.
            .DataSource = ClsDb.GetDataTable("Tb_Car_Expense_Type", "*", "BranchId = " & currentLoginBranchId, "ExpenseName").Copy()
            .DisplayMember = "ExpenseName"
            .ValueMember = "Id"
        End With

        BtnLock.Tag = False
        CheckData = New ClsCheckData
        ' An id of 0 marks the form as a new voucher for saving, closing and EnabledState.
        BtnSave.Tag = 0
        TxtRecordNum.Text = "+"
        LblTitle.Text = Me.Text & " (" & getLanguage(49).ToString & ")"
        LblTitle.Tag = 0
        TxtSearch.Text = ""
        ' Restores the grey search placeholder text.
        Call TxtSearch_Leave(TxtSearch, Nothing)

        DgvDetails.Rows.Clear()
        DtpDate.Value = Date.Now
        Call SumRecords()
        EnabledState()
        DgvDetails.Focus() : DgvDetails.CurrentCell = DgvDetails.Rows(DgvDetails.NewRowIndex).Cells(1)
    End Sub

    ''' <summary>
    ''' Handles both the method and the currency combo, because the account list depends on both.
    ''' </summary>
    Private Sub CmbMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMethod.SelectedIndexChanged, CmbCurrency.SelectedIndexChanged
        ' Exits until the currency combo is bound and has a selection, so the account function is
        ' never called without a currency id.
        If Not Me.Visible Or CmbCurrency.ValueMember.Length = 0 OrElse Val(CmbCurrency.SelectedValue) = 0 Then Exit Sub
        If Not sender Is Nothing Then
            Dim AccKind As String = "0"
            LnkCheck.Visible = False
            ' The method picks which account kinds the account function returns; only the check
            ' method shows the check details link.
            Select Case CmbMethod.SelectedIndex
                Case 0 : AccKind = "1, 2"
                Case 1 : AccKind = "3, 4"
                Case 2 : AccKind = "16" : LnkCheck.Visible = True
            End Select
            If Not CmbMethod.SelectedIndex = 3 Then
                ClsDb.FillCombo(CmbAccount, "F_LoadAccountsDefault('" & AccKind & "', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")",
                                "Acc_No+'-'+Acc_Serial_No+' '+Acc_Name", "ID", "", 0, IIf(CmbMethod.SelectedIndex = 0 Or CmbMethod.SelectedIndex = 1, "Branch_ID = " & Val(currentLoginBranchId), ""), "")
                CmbAccount.DropDownStyle = ComboBoxStyle.DropDownList
            Else
                CmbAccount.DataSource = Nothing
                CmbAccount.Text = ""
                CmbAccount.BackColor = Color.White
                CmbAccount.DropDownStyle = ComboBoxStyle.DropDown
            End If
        End If
    End Sub

    Private Sub CmbAccount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbAccount.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' An empty text runs no search; otherwise FillAccount fills the combo from the search
            ' function, limited to Acc_Kind = 0 in this branch.
            If sender.Text.Trim.Length > 0 Then
                CmbAccount.Tag = 1
                ClsDb.FillAccount(sender, "F_LoadAccountSearchBy(4," & CmbCurrency.SelectedValue & ", " & currentLoginBranchId & ", " & currentLoginUserId & ")",
                                  "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "Acc_Kind=0 AND Branch_ID=" & Val(currentLoginBranchId))
                CmbAccount.Tag = 0
            End If
        End If
    End Sub

    Private Sub DgvDetails_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellContentClick
        If DgvDetails.Columns(e.ColumnIndex) Is ColProperties Then
            ' Only lines with a chosen card open the properties dialog for that card.
            If Val(DgvDetails.Rows(e.RowIndex).Cells("ColProperties").Tag) > 0 Then
                Dim Form As New FrmCarProperties(Val(DgvDetails.Rows(e.RowIndex).Cells("ColProperties").Tag))
                Form.ShowDialog()
                Form.Dispose()
            End If
        End If
    End Sub

    Private Sub DgvDetails_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellEndEdit
        ' A non-positive amount is cleared to an empty cell rather than kept as 0.
        If DgvDetails.Columns(e.ColumnIndex) Is ColAmount Then DgvDetails(e.ColumnIndex, e.RowIndex).Value = IIf(getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value) > 0, getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value), "")
        If DgvDetails.Columns(e.ColumnIndex) Is ColCar Then
            ' The edited car text seeds the car search; after a car is chosen, the card search is
            ' opened with that car, the currency and the gallery ids.
            FrmCarSearch.TextSearch = DgvDetails.CurrentCell.Value
            If FrmCarSearch.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso FrmCarSearch.LstResult.SelectedItems.Count > 0 Then
                DgvDetails.CurrentCell.Value = FrmCarSearch.LstResult.SelectedItems(0)(1)
                DgvDetails.CurrentCell.Tag = FrmCarSearch.LstResult.SelectedItems(0)(0)
                FrmCardSearch.CurrencyId = CmbCurrency.SelectedValue
                FrmCardSearch.CarId = FrmCarSearch.LstResult.SelectedItems(0)(0)
                FrmCardSearch.GalleryId = 0L
                FrmCardSearch.GalleryIds = GalleryIds
                ' Cancelling the card choice clears the car, card and row cost, so the line is
                ' skipped at save time.
                If Not FrmCardSearch.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    DgvDetails.CurrentCell.Value = ""
                    DgvDetails.CurrentCell.Tag = 0
                    DgvDetails.Rows(e.RowIndex).Tag = 0
                    DgvDetails.Rows(e.RowIndex).Cells("ColProperties").Tag = 0
                    Exit Sub
                Else
                    ' The row Tag stores the card's purchase price plus its summed expenses, which
                    ' DgvDetails_RowEnter shows in the car header.
                    DgvDetails.Rows(e.RowIndex).Tag = getNumber(FrmCardSearch.DgvData.SelectedRows(0).Cells("ColPurchasePrice").Value) + getNumber(FrmCardSearch.DgvData.SelectedRows(0).Cells("ColSumExpense").Value)
                    DgvDetails.Rows(e.RowIndex).Cells("ColProperties").Tag = FrmCardSearch.DgvData.SelectedRows(0).Cells("ColCardId").Value
                    DgvDetails.Rows(e.RowIndex).Cells("ColProperties").Value = getLanguage(1003) & " - " & FrmCardSearch.DgvData.SelectedRows(0).Cells("ColCardId").Value
                End If
            Else
                DgvDetails.CurrentCell.Value = ""
                DgvDetails.CurrentCell.Tag = 0
                DgvDetails.Rows(e.RowIndex).Cells("ColProperties").Tag = 0
            End If
        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColCostCenter Then
            ' Cost center lookup works like the car lookup: the result id goes to Tag, and a
            ' cancel clears both text and id.
            FrmCostCentersSearch.TextSearch = DgvDetails.CurrentCell.Value
            If FrmCostCentersSearch.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso FrmCostCentersSearch.LstResult.SelectedItems.Count > 0 Then
                DgvDetails.CurrentCell.Value = FrmCostCentersSearch.LstResult.SelectedItems(0)(1)
                DgvDetails.CurrentCell.Tag = FrmCostCentersSearch.LstResult.SelectedItems(0)(0)
            Else
                DgvDetails.CurrentCell.Value = ""
                DgvDetails.CurrentCell.Tag = 0
            End If
        End If
        Call SumRecords()
        Call DgvDetails_RowEnter(DgvDetails, e)
    End Sub

    ''' <summary>
    ''' An empty handler suppresses the grid's default error dialog, for example for a type value
    ''' missing from the combo list.
    ''' </summary>
    Private Sub DgvDetails_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvDetails.DataError
    End Sub

    Private Sub DgvDetails_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvDetails.EditingControlShowing
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColCar Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAmount Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColCostCenter Then
            ' The editing TextBox is reused across cells, so handlers are removed before being
            ' added to avoid attaching them twice.
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler DirectCast(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler DirectCast(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If
    End Sub

    Private Sub TextColumn_TextChanged(sender As Object, e As EventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAmount Then
            setFormatNumber(sender, False)
        End If
    End Sub

    Private Sub TextColumn_KeyPress(sender As Object, e As KeyPressEventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAmount Then
            ' Amounts are limited to 10 numeric characters; other text columns to 50.
            CType(sender, TextBox).MaxLength = 10
            filterNumberOnly(sender, e, True, "")
        Else
            CType(sender, TextBox).MaxLength = 50
        End If
    End Sub

    Private Sub DgvDetails_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellValueChanged
        ' Re-totals only for edits in the first three columns of committed rows, and only once the
        ' form is visible.
        If Me.Visible AndAlso DgvDetails.SelectedCells.Count > 0 AndAlso e.ColumnIndex > -1 AndAlso e.ColumnIndex < 3 AndAlso Not DgvDetails.NewRowIndex = e.RowIndex Then Call SumRecords()
    End Sub

    Private Sub DgvDetails_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DgvDetails.RowsRemoved
        If Me.Visible Then Call SumRecords()
    End Sub

    Private Sub DgvDetails_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DgvDetails.RowsAdded
        If Not Me.Visible Then Exit Sub
        If Not ColType.DataSource Is Nothing AndAlso CType(ColType.DataSource, DataTable).Rows.Count > 0 Then
            ' A new line gets the expense type of the row two above the blank row (the one before
            ' the line being entered), or the first type when no such row exists.
            Dim ValueType As Long = CType(ColType.DataSource, DataTable).AsEnumerable(0)(0)
            If DgvDetails.NewRowIndex > 1 Then ValueType = DgvDetails("ColType", DgvDetails.NewRowIndex - 2).Value
            DgvDetails("ColType", DgvDetails.NewRowIndex).Value = ValueType
        End If
        ' Gives the blank row's properties cell its default caption.
        DgvDetails("ColProperties", DgvDetails.NewRowIndex).Value = getLanguage(991)
    End Sub

    Private Sub DgvDetails_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.RowValidated
        If Not e.RowIndex = DgvDetails.NewRowIndex Then
            ' Committed lines with a zero amount are painted red; the others take the car cell's
            ' back color.
            If getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColAmount").Value) = 0 Then
                DgvDetails.Rows(e.RowIndex).Cells("ColAmount").Style.BackColor = Color.FromArgb(244, 52, 52)
            Else
                DgvDetails.Rows(e.RowIndex).Cells("ColAmount").Style.BackColor = DgvDetails.Rows(e.RowIndex).Cells("ColCar").Style.BackColor
            End If
        End If
    End Sub

    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        ' Skips the blank last row and hides every line whose car text lacks any of the
        ' space-separated terms (case-sensitive Contains). Example: "ab 12" keeps only lines
        ' containing both "ab" and "12"; the placeholder text shows all lines.
        For RowIndex As Integer = 0 To DgvDetails.Rows.Count - 2
            Dim VisibleStatue As Boolean = True
            If TxtSearch.Text.Trim.Length > 0 _
            AndAlso Not TxtSearch.Text.Trim = getLanguage(46) & "..." Then
                Dim ArrSearch As String() = TxtSearch.Text.Trim.Split(" ")
                For Each varSearch As String In ArrSearch
                    If DgvDetails("ColCar", RowIndex).Value IsNot Nothing Then VisibleStatue = VisibleStatue And DgvDetails("ColCar", RowIndex).Value.ToString.Contains(varSearch)
                Next
            End If
            DgvDetails.Rows(RowIndex).Visible = VisibleStatue
        Next
    End Sub

    Private Sub TxtSearch_Enter(sender As Object, e As EventArgs) Handles TxtSearch.Enter
        If TxtSearch.Text.Trim = getLanguage(46) & "..." Then
            TxtSearch.Text = ""
            TxtSearch.ForeColor = Color.Black
        End If
    End Sub

    Private Sub TxtSearch_Leave(sender As Object, e As EventArgs) Handles TxtSearch.Leave
        If TxtSearch.Text.Trim = "" Then
            TxtSearch.Text = getLanguage(46) & "..."
            TxtSearch.ForeColor = Color.Silver
        End If
    End Sub

    Private Sub LnkCheck_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCheck.LinkClicked
        ' The dialog gets the current details, and on OK each field is copied back into CheckData.
        FrmCheckData.CheckData = CheckData
        If FrmCheckData.ShowDialog() = Windows.Forms.DialogResult.OK Then
            With FrmCheckData.CheckData
                CheckData.CheckNo = .CheckNo
                CheckData.DateCheck = .DateCheck
                CheckData.DateMaturity = .DateMaturity
                CheckData.BankName = .BankName
                CheckData.BankBranch = .BankBranch
                CheckData.BankAddress = .BankAddress
                CheckData.BeneficiaryName = .BeneficiaryName
            End With
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The gate order is: activity check, date-of-entry check, daily date permission, check
        ' number, currency and account, then lines and total.
        If Not CheckActiveAndCountEntries() Then Exit Sub
        ' When the option forbids changing the entry date/time, the last-time-of-day check runs
        ' only if the date differs from the one loaded.
        If Not ClsOption.GetOptionScalar(OptionField.Allow_Change_Datime_Of_The_Payment_Entry) Then If Not dateTime = DtpDate.Value Then ClsDb.CheckLastTimeEntryOfDay(DtpDate.Value)
        If Not Permission.GetPermissionExceedDateDaily(DtpDate.Value) Then Exit Sub
        If CmbMethod.SelectedIndex = 2 AndAlso CheckData.CheckNo.Trim.Length = 0 Then
            MsgBox(getLanguage(357), vbExclamation + msgBoxAlignment(), getLanguage(161))
        ElseIf Val(CmbCurrency.SelectedValue) = 0 Or Val(CmbAccount.SelectedValue) = 0 Then
            MsgBox(getLanguage(180), vbExclamation + msgBoxAlignment(), getLanguage(161))
            CmbAccount.Focus()
        Else
            Dim DT As New DataTable
            DT.Columns.Add("ExpenseIndex")
            DT.Columns.Add("ExpenseTypeId")
            DT.Columns.Add("ExpenseCarCardId")
            DT.Columns.Add("ExpenseAmount")
            DT.Columns.Add("ExpenseNote")
            DT.Columns.Add("ExpenseCostCenter")

            ' Only lines with both a type and a car are kept; one such line with a zero amount
            ' aborts the whole save, while lines without a car are skipped silently.
            For RowIndex As Integer = 0 To DgvDetails.RowCount - 1
                If Val(DgvDetails.Rows(RowIndex).Cells("ColType").Value) > 0 And Val(DgvDetails.Rows(RowIndex).Cells("ColCar").Tag) > 0 Then
                    If getNumber(DgvDetails.Rows(RowIndex).Cells("ColAmount").Value) = 0 Then
                        MsgBox(getLanguage(955))
                        Exit Sub
                    Else
                        ' ExpenseIndex is the grid position, and the card id comes from
                        ' ColProperties.Tag, not from the car.
                        DT.Rows.Add(RowIndex, Val(DgvDetails.Rows(RowIndex).Cells("ColType").Value), Val(DgvDetails.Rows(RowIndex).Cells("ColProperties").Tag), getNumber(DgvDetails.Rows(RowIndex).Cells("ColAmount").Value), DgvDetails.Rows(RowIndex).Cells("ColNote").Value, Val(DgvDetails.Rows(RowIndex).Cells("ColCostCenter").Tag))
                    End If
                End If
            Next
            If DT.Rows.Count = 0 Then
                MsgBox(getLanguage(192), vbExclamation + msgBoxAlignment(), getLanguage(161))
                DgvDetails.Focus()
                Exit Sub
            ElseIf getNumber(TxtTotal.Text) <= 0 Then
                MsgBox(getLanguage(185), vbExclamation + msgBoxAlignment(), getLanguage(161))
                Exit Sub
            End If

            ' An array of 17 parameters (indexes 0 through 16); check fields are always sent,
            ' filled only for the check method.
            Dim Parameters(16) As SqlParameter
            Parameters(0) = New SqlParameter("@ExpenseId", SqlDbType.BigInt)
            Parameters(1) = New SqlParameter("@ExpenseCode", 203)
            Parameters(2) = New SqlParameter("@ExpenseDate", DtpDate.Value)
            Parameters(3) = New SqlParameter("@ExpenseMethod", CmbMethod.SelectedIndex)
            Parameters(4) = New SqlParameter("@ExpenseAccountId", CmbAccount.SelectedValue)
            Parameters(5) = New SqlParameter("@ExpenseCurrencyId", CmbCurrency.SelectedValue)
            Parameters(6) = New SqlParameter("@Check_No", CheckData.CheckNo)
            Parameters(7) = New SqlParameter("@Check_Value", 0)
            Parameters(8) = New SqlParameter("@Check_Date", CheckData.DateCheck)
            Parameters(9) = New SqlParameter("@Maturity_Date", CheckData.DateMaturity)
            Parameters(10) = New SqlParameter("@Bank_Name", CheckData.BankName)
            Parameters(11) = New SqlParameter("@Bank_Branch_Name", CheckData.BankBranch)
            Parameters(12) = New SqlParameter("@Bank_Address", CheckData.BankAddress)
            Parameters(13) = New SqlParameter("@Beneficiary_Name", CheckData.BeneficiaryName)
            Parameters(14) = New SqlParameter("@ExpenseUserId", Val(currentLoginUserId))
            Parameters(15) = New SqlParameter("@ExpenseBranchId", Val(currentLoginBranchId))
            ' A DataTable value makes this a table-valued parameter holding the detail lines.
            Parameters(16) = New SqlParameter("@ExpenseDetails", DT)

            ' BtnSave.Tag = 0 means insert, which needs Insert permission; otherwise update, which
            ' needs Edit permission.
            If Val(BtnSave.Tag) = 0 Then
                If Not Permission.Insert Then
                    MsgBox(getLanguage(365), vbExclamation + msgBoxAlignment(), getLanguage(161))
                    Exit Sub
                Else
                    If MessageQuestionSave() = vbYes Then
                        ' The id is declared as an output on insert; the form then resets to a new
                        ' voucher.
                        Parameters(0).Direction = ParameterDirection.Output
                        If executeProcedure("P_Tb_Car_Expense_Ins", Parameters) Then
                            MsgBox(getLanguage(170), vbInformation + msgBoxAlignment(), getLanguage(114))
                            Call BtnNew_Click(Nothing, Nothing)
                        Else
                            MsgBox(getLanguage(172), vbExclamation + msgBoxAlignment(), getLanguage(161))
                            DtpDate.Focus()
                        End If
                    End If
                End If
            Else
                If Not Permission.Edit Then
                    MsgBox(getLanguage(366), vbExclamation + msgBoxAlignment(), getLanguage(161))
                    Exit Sub
                Else
                    If MessageQuestionUpdate() = vbYes Then
                        ' An update passes the loaded id and keeps the voucher on screen.
                        Parameters(0).Value = Val(BtnSave.Tag)
                        If executeProcedure("P_Tb_Car_Expense_Upd", Parameters) Then
                            MsgBox(getLanguage(170), vbInformation + msgBoxAlignment(), getLanguage(114))
                        Else
                            MsgBox(getLanguage(174), vbExclamation + msgBoxAlignment(), getLanguage(161))
                            DtpDate.Focus()
                        End If
                    Else
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), vbExclamation + msgBoxAlignment(), getLanguage(161))
        Else
            If MessageQuestionDelete() = vbYes Then
                Dim Parameters(0) As SqlParameter
                ' Deletes the voucher whose id is held in BtnSave.Tag, then resets the form on
                ' success.
                Parameters(0) = New SqlParameter("@Id", Val(BtnSave.Tag))
                If executeProcedure("P_Tb_Car_Expense_Del", Parameters) Then
                    MsgBox(getLanguage(170), vbInformation + msgBoxAlignment(), getLanguage(114))
                    Call BtnNew_Click(Nothing, Nothing)
                Else
                    MsgBox(getLanguage(177), vbExclamation + msgBoxAlignment(), getLanguage(161))
                    DtpDate.Focus()
                End If
            Else
            End If
        End If
    End Sub

    Private Sub DgvDetails_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.RowEnter
        ' Shows the row's stored card cost, if any, in the car column header.
        If Val(DgvDetails.Rows(e.RowIndex).Tag) > 0 Then
            ColCar.HeaderText = getLanguage(990) & "   (" & getLanguage(894) & " " & Format(DgvDetails.Rows(e.RowIndex).Tag, getFormatNumber(False)) & ")"
        Else
            ColCar.HeaderText = getLanguage(990)
        End If
    End Sub

End Class
