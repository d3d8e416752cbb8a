' Form for entering, saving and deleting materials invoices of one InvoiceCode in the login
' branch. Load sets every caption, adapts the layout to InvoiceCode, fills currencies, then calls
' BtnNew_Click to build a blank invoice, and calls ReadData when ReadMoveId is above zero.
' BtnNew_Click and the CmbMethod handler rebind the store, account and expense lists for the
' selected currency and payment method. BtnSave_Click turns the detail and expense grids into
' DataTables and sends them with the header fields to the insert or update procedure. Shared state
' ties the methods together: BtnSave.Tag holds the invoice id (0 for new) for save and delete,
' CheckData holds the check details, and CmbAccount.Tag works as a binding guard.
Partial Public Class FrmMaterialsInvoice
    Inherits Form

    ''' <summary>
    ''' Captions and layout are set before BtnNew_Click runs, and CmbCurrency is filled before it,
    ''' because the reset reads CmbCurrency.SelectedValue to load accounts. ReadData runs after the
    ''' reset, so a stored invoice overwrites the blank one.
    ''' </summary>
    Private Sub FrmMaterialsInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = FrmMain.Icon

        Label1.Text = getLanguage(52)
        Label2.Text = getLanguage(132)
        LnkCheck.Text = getLanguage(216)
        Label4.Text = getLanguage(321)
        Label3.Text = getLanguage(47)
        Label5.Text = getLanguage(901)
        Label6.Text = getLanguage(902)
        Label8.Text = getLanguage(903)
        Label9.Text = getLanguage(905)
        Label10.Text = getLanguage(45)
        Label11.Text = getLanguage(64)
        Label13.Text = getLanguage(86)
        Label12.Text = getLanguage(785)
        ' Tag keeps the bare caption so that a suffix can be added to Text later without piling
        ' up; CmbAccount_SelectedIndexChanged rebuilds Label14 from its Tag this way.
        Label12.Tag = getLanguage(785)
        Label14.Text = getLanguage(1010)
        Label14.Tag = getLanguage(1010)
        Label16.Text = getLanguage(1026)
        LblDocumentNo.Text = getLanguage(53)

        CMnuCard.Text = getLanguage(307) & "..."
        CMnuLedger.Text = getLanguage(25) & "..."
        CMnuBalance.Text = getLanguage(82) & "..."

        BtnNew.Text = getLanguage(49)
        BtnDelete.Text = getLanguage(50)
        BtnPrint.Text = getLanguage(250)

        ' The position of each entry is the method index that the CmbMethod handler switches on
        ' and that BtnSave_Click sends as @InvoiceMethod. Index 2 needs a check and index 3 has no
        ' account list.
        With CmbMethod

            .Items.Clear()
            .Items.Add(getLanguage(143))
            .Items.Add(getLanguage(331))
            .Items.Add(getLanguage(216))
            .Items.Add(getLanguage(144))
            .SelectedIndex = 0
        End With


        Select Case InvoiceCode
            Case 101
                Text = getLanguage(899)
                LblNetWrite.BackColor = Color.FromArgb(0, 180, 110)
            Case 102
                Text = getLanguage(900)
                LblNetWrite.BackColor = Color.FromArgb(244, 52, 52)
            Case 103
                'اذن لصرف مواد
                Text = getLanguage(910)
                LblNetWrite.BackColor = Color.FromArgb(188, 54, 168)

                ' Code 103 fixes the method at index 3 and hides the discount, added-value and
                ' expense controls. The totals and the detail grid then move into the freed space.
                CmbMethod.SelectedIndex = 3
                CmbMethod.Enabled = False
                ColDiscount.Visible = False
                Label6.Visible = False

                Label8.Visible = False
                Label16.Visible = False
                TxtDiscountItems.Visible = False
                TxtDiscountValue.Visible = False
                TxtAddedValue.Visible = False
                DgvExpenses.Visible = False
                GroupBox3.Visible = False
                TxtTotal.Location = TxtAddedValue.Location
                Label5.Location = Label16.Location
                ' The grid now ends 5 pixels above TxtTotal, which has moved to TxtAddedValue's
                ' place. For example, with TxtTotal.Top at 300 and the grid's Top at 100, the
                ' height becomes 195.
                DgvDetails.Height = TxtTotal.Top - 5 - DgvDetails.Top
                LblNetWrite.Width = DgvDetails.Width
                LblNetWrite.Left = DgvDetails.Left
                Label15.Width = LblNetWrite.Width
                ' Label15 takes the net label's width and sits one pixel right and one pixel below
                ' it.
                Label15.Left = LblNetWrite.Left + 1
                Label15.Top = LblNetWrite.Top + 1

            Case 106
                'مرتجع الشراء
                Text = getLanguage(966)
                LblNetWrite.BackColor = Color.FromArgb(3, 198, 109)

                ' Visual styles are turned off here so the header back colours set on the next
                ' lines take effect. Column and row headers then match the grid background.
                DgvDetails.EnableHeadersVisualStyles = False
                DgvDetails.ColumnHeadersDefaultCellStyle.BackColor = DgvDetails.BackgroundColor
                DgvDetails.RowHeadersDefaultCellStyle.BackColor = DgvDetails.ColumnHeadersDefaultCellStyle.BackColor
            Case 107
                'مرتجع مبيعات
                Text = getLanguage(967)
                LblNetWrite.BackColor = Color.FromArgb(244, 52, 52)

                DgvDetails.EnableHeadersVisualStyles = False
                DgvDetails.ColumnHeadersDefaultCellStyle.BackColor = DgvDetails.BackgroundColor
                DgvDetails.RowHeadersDefaultCellStyle.BackColor = DgvDetails.ColumnHeadersDefaultCellStyle.BackColor
        End Select

        ColStore.HeaderText = getLanguage(138)
        ColMaterial.HeaderText = getLanguage(158)
        ColUnit.HeaderText = getLanguage(118)
        ColCount.HeaderText = getLanguage(294)
        ColPrice.HeaderText = getLanguage(134)
        ColTotal.HeaderText = getLanguage(137)
        ColDiscount.ToolTipText = getLanguage(88) & " %"
        ColNet.HeaderText = getLanguage(133)
        ColNote.HeaderText = getLanguage(45)

        ColExDiscount.HeaderText = getLanguage(88)
        ColExAdded.HeaderText = getLanguage(1025)
        ColExCurrency.HeaderText = getLanguage(321)
        ColExAccount.HeaderText = getLanguage(47)
        ColExContraAccount.HeaderText = getLanguage(56)
        ColExNote.HeaderText = getLanguage(45)


        MnuCost.Text = getLanguage(894)
        MnuPurchase.Text = getLanguage(895)
        MnuSale.Text = getLanguage(896)
        MnuDistributor.Text = getLanguage(897)
        MnuWhole.Text = getLanguage(898)
        MnuLastPurchase.Text = getLanguage(908)
        MnuLastSale.Text = getLanguage(909)
        MnuLastPurchaseOfAccount.Text = getLanguage(964)
        MnuLastSaleOfAccount.Text = getLanguage(965)
        MnuHideLastPurchase.Text = getLanguage(1020)

        ' The count column is formatted with getFormatNumber(True), and the price, total and net
        ' columns with getFormatNumber(False).
        ColCount.DefaultCellStyle.Format = getFormatNumber(True)
        ColPrice.DefaultCellStyle.Format = getFormatNumber(False)
        ColTotal.DefaultCellStyle.Format = getFormatNumber(False)
        ColNet.DefaultCellStyle.Format = getFormatNumber(False)

        setFormatDateTimePicker(DtpDate, False)

        DgvDetails.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
        ColExDiscount.DefaultCellStyle.Format = getFormatNumber(False)
        ColExAdded.DefaultCellStyle.Format = getFormatNumber(False)
        DgvExpenses.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()


        BtnNext.Image = Image.FromFile(Application.StartupPath & "/img/MoveNext.png")
        BtnLast.Image = Image.FromFile(Application.StartupPath & "/img/MoveLast.png")
        BtnBack.Image = Image.FromFile(Application.StartupPath & "/img/MoveBack.png")
        BtnFirst.Image = Image.FromFile(Application.StartupPath & "/img/MoveFirst.png")
        ' The four navigation images are rotated for right-to-left layout after loading.
        RotateImageRightLayout(BtnNext.Image)
        RotateImageRightLayout(BtnLast.Image)
        RotateImageRightLayout(BtnBack.Image)
        RotateImageRightLayout(BtnFirst.Image)

        BtnSetting.Image = Image.FromFile(Application.StartupPath & "/img/Range.png")
        CMnuLedger.Image = Image.FromFile(Application.StartupPath & "/img/Ledger.png")
        CMnuBalance.Image = Image.FromFile(Application.StartupPath & "/img/Currency.png")
        BtnSave.Image = Image.FromFile(Application.StartupPath & "/img/Save.png")
        BtnNew.Image = Image.FromFile(Application.StartupPath & "/img/New.png")
        BtnDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")
        BtnLock.Image = Image.FromFile(Application.StartupPath & "/img/Lock.png")
        BtnPrint.Image = Image.FromFile(Application.StartupPath & "/img/Print.png")

        ' The currency list is limited to the login branch and ordered by Currecny_Order. It must
        ' be filled here, because BtnNew_Click and the expense currency column both take their
        ' data from it.
        FillCombo(CmbCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID=" & Val(currentLoginBranchId), "Currecny_Order")

        ' BtnNew is passed as sender, so this first reset runs just as a click on the New button
        ' would.
        BtnNew_Click(BtnNew, Nothing)

        If ReadMoveId > 0 Then ReadData()
        ' Both settings are read from the registry store behind GetSetting. The hide-last-purchase
        ' flag is kept for each InvoiceCode. The profit setting is kept as an integer in
        ' LblInvoiceProfit.Tag.
        MnuHideLastPurchase.Checked = CBool(GetSetting("SuperForAccounting", "MaterialInvoice", "HideLastPurchase" & InvoiceCode, "False"))
        LblInvoiceProfit.Tag = CInt(GetSetting("SuperForAccounting", "MaterialInvoice", "InvoiceSaleProfit", 0))

        ' The handler is called directly so its effect is applied once after loading.
        Label7_TextChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Resets the form to a new, unsaved invoice of the current InvoiceCode and rebuilds the lists
    ''' that depend on the selected currency. It is also called after a successful insert or delete.
    ''' </summary>
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click

        ' Without permission 2005, WhereReadLock limits record counting to unlocked invoices.
        ' LblRecordCount then shows "/N", where N counts invoices of this code in the login
        ' branch.
        If Not Permission.GetPermissionScalar(currentLoginUserId, 2005, currentLoginBranchId) Then
            WhereReadLock = "InvoiceIsLocked = 0"
        Else
            WhereReadLock = ""
        End If
        oldNet = 0
        LblRecordCount.Text = "/" & getRecordCountTable("Tb_Material_Invoice", "Id", Identities, "InvoiceCode = " & InvoiceCode & " AND InvoiceBranchId=" & currentLoginBranchId & IIf(WhereReadLock.Trim.Length > 0, " AND " & WhereReadLock, ""))


        ' CmbCurrency is passed as a non-Nothing sender so the handler's main branch runs and the
        ' account combo is refilled for the current method.
        CmbMethod_SelectedIndexChanged(CmbCurrency, Nothing)
        ' Cash accounts are loaded with account types '1, 2', the same types that method index 0
        ' uses for CmbAccount.
        FillCombo(CmbCashAccount, "F_LoadAccountsDefault('1, 2', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "")


        With ColStore
            ' The column binds to a copy of the branch's store table. FrmMaterialsInvoice_Shown
            ' closes the form when this table has no rows.
            .DataSource = GetDataTable("Tb_Store", "*", "BranchId = " & currentLoginBranchId, "").Copy
            .DisplayMember = "StoreName"
            .ValueMember = "Id"
        End With

        ' Expense account types depend on InvoiceCode: 101 gives "8, 28", 107 gives "8", and 102
        ' and 106 give "7". Any other code, such as 103, keeps "0".
        Dim TypeId As String = "0"
        Select Case InvoiceCode
            Case 101
                TypeId = "8, 28"
            Case 107
                TypeId = "8"
            Case 102, 106
                TypeId = "7"
        End Select

        ' Each returned account becomes one expense row with empty discount and added cells, the
        ' header currency and the account name. The account ID goes in the cell Tag, and
        ' BtnSave_Click reads it from there.
        With GetDataTable("F_LoadAccountsDefault('" & TypeId & "', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")", "ID, Acc_Serial_No+' '+Acc_Name AS AccountName", "", "")
            'البند الاضافي
            DgvExpenses.Rows.Clear()
            ' The currency column binds to its own copy of the header currency table and uses the
            ' same display and value members. This way the value in each cell maps to a currency
            ' in the same way as CmbCurrency.
            ColExCurrency.DataSource = CType(CmbCurrency.DataSource, DataTable).Copy
            ColExCurrency.DisplayMember = CmbCurrency.DisplayMember
            ColExCurrency.ValueMember = CmbCurrency.ValueMember
            If .Rows.Count > 0 Then
                For i = 0 To .Rows.Count - 1
                    DgvExpenses.Rows.Add(New Object() {"", "", CmbCurrency.SelectedValue, .Rows(i).Item("AccountName")})
                    DgvExpenses.Rows.Item(i).Cells("ColExAccount").Tag = .Rows(i).Item("ID")
                Next
            End If

        End With

        ' The saved price type is an index into the ToolStripMenuItems of MnuPrices, in menu
        ' order. For example, a setting of "3" selects the fourth item. MnuCost_Click then checks
        ' that item and writes the setting back.
        Dim idx As Integer = Val(GetSetting("SuperForAccounting", "MaterialInvoice", "PriceType" & InvoiceCode, "0"))
        MnuCost_Click(MnuPrices.Items.OfType(Of ToolStripMenuItem).ToList()(idx), Nothing)
        ' BtnSave.Tag is set to 0, which makes the next save an insert and gives BtnDelete id 0.
        ' CheckData starts empty, so method 2 needs the check dialog again.
        BtnLock.Tag = False
        CheckData = New ClsCheckData
        BtnSave.Tag = 0
        TxtRecordNum.Text = "+"

        LblTitle.Text = Me.Text & " (" & getLanguage(49).ToString & ")"
        LblTitle.Tag = 0
        TxtSearch.Text = ""
        ' The search box is cleared and its leave handler is run on the empty text.
        TxtSearch_Leave(TxtSearch, Nothing)

        DgvDetails.Rows.Clear()

        DtpDate.Value = Now
        TxtNote.Text = ""
        TxtDocumentNo.Text = ""

        ' Totals are recomputed on the empty grid, then the expense totals, then the enabled
        ' state, so all three show a blank invoice.
        SumRecords()
        DgvExpenses_CellEndEdit(Nothing, Nothing)
        EnabledState()
        LblRecordCount_Resize(Nothing, Nothing)
        DgvDetails.Focus()
        ' The cursor starts on column 1 of the grid's new row.
        DgvDetails.CurrentCell = DgvDetails.Rows(DgvDetails.NewRowIndex).Cells(1)
    End Sub
    ''' <summary>
    ''' Rebinds the account combo whenever the method or the currency changes. The guard returns
    ''' while the form is hidden, before the currency list is bound, or when no currency is
    ''' selected. Method 0 loads types "1, 2", method 1 loads "3, 4", method 2 loads "16" and shows
    ''' the check link, and method 3 loads no list.
    ''' </summary>
    Private Sub CmbMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMethod.SelectedIndexChanged, CmbCurrency.SelectedIndexChanged
        If Not Me.Visible Or CmbCurrency.ValueMember.Length = 0 OrElse Val(CmbCurrency.SelectedValue) = 0 Then Exit Sub
        If sender IsNot Nothing Then
            Dim TypeId As String = "0"
            LnkCheck.Visible = False
            Select Case CmbMethod.SelectedIndex
                Case 0
                    TypeId = "1, 2"
                Case 1
                    TypeId = "3, 4"
                Case 2
                    TypeId = "16"
                    LnkCheck.Visible = True
            End Select

            ' Payment, cash account, remaining amount and balance fields appear only for method 3
            ' and codes 101, 102, 106 and 107. Code 103, which forces method 3, never shows them.
            Label11.Visible = CmbMethod.SelectedIndex = 3 And (InvoiceCode = 101 Or InvoiceCode = 102 Or InvoiceCode = 106 Or InvoiceCode = 107)
            TxtPayment.Visible = Label11.Visible
            ' Each change of method or currency clears the payment, and the remaining amount
            ' starts at the whole net.
            TxtPayment.Text = ""
            Label13.Visible = Label11.Visible
            CmbCashAccount.Visible = Label11.Visible
            Label12.Visible = Label11.Visible
            TxtRemaining.Visible = Label11.Visible
            TxtRemaining.Text = TxtNet.Text

            Label14.Visible = Label11.Visible
            TxtAccountBalance.Visible = Label11.Visible
            If CmbMethod.SelectedIndex <> 3 Then
                ' Methods 0 and 1 filter the list further to the login branch. The bottom of the
                ' expense grid is aligned with the bottom of Label15.
                FillCombo(CmbAccount, "F_LoadAccountsDefault('" & TypeId & "', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")", "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, IIf(CmbMethod.SelectedIndex = 0 Or CmbMethod.SelectedIndex = 1, "Branch_ID = " & Val(currentLoginBranchId), ""), "")
                CmbAccount.DropDownStyle = ComboBoxStyle.DropDownList
                DgvExpenses.Height = Label15.Top + Label15.Height - DgvExpenses.Top
            Else
                ' For method 3 the combo is unbound and made editable. The user types text and
                ' presses Enter, and CmbAccount_KeyPress searches for the account. The expense
                ' grid instead extends down to TxtNet's bottom.
                CmbAccount.DataSource = Nothing
                CmbAccount.Text = ""
                CmbAccount.BackColor = Color.White
                CmbAccount.DropDownStyle = ComboBoxStyle.DropDown
                DgvExpenses.Height = TxtNet.Top + TxtNet.Height - DgvExpenses.Top
            End If

            ' Expense rows follow the header currency only while no invoice discount or added
            ' value exists. Once amounts have been entered, their currencies are left as they are.
            If getNumber(TxtDiscountValue.Text) = 0 And getNumber(TxtAddedValue.Text) = 0 Then
                For i = 0 To DgvExpenses.Rows.Count - 1
                    DgvExpenses.Rows.Item(i).Cells("ColExCurrency").Value = CmbCurrency.SelectedValue
                Next
            End If
            DgvExpenses_CellEndEdit(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Enter with non-empty text runs the account search into the combo. Tag is set to 1 during the
    ''' search so the selection handler skips the balance query while the list binds. The handler is
    ''' then called once with Tag 0 to fetch the balance of the selected account.
    ''' </summary>
    Private Sub CmbAccount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbAccount.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            If sender.Text.Trim.Length > 0 Then
                CmbAccount.Tag = 1
                FillAccount(sender, "F_LoadAccountSearchBy(4," & CmbCurrency.SelectedValue & ", " & currentLoginBranchId & ", " & currentLoginUserId & ")", "Acc_Serial_No +' '+Acc_Name", "Acc_Kind=0 AND Branch_ID=" & Val(currentLoginBranchId))
                CmbAccount.Tag = 0
                CmbAccount_SelectedIndexChanged(CmbAccount, Nothing)
            End If

        End If
    End Sub
    Private Sub FrmMaterialsInvoice_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A branch with no stores cannot hold invoice lines, so the form closes at once.
        If CType(ColStore.DataSource, DataTable).Rows.Count = 0 Then
            MsgBox(getLanguage(501), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' One handler for every price type; the item's Tag (0 to 8) is the type the material search
    ''' prices new lines by, kept per invoice code.
    ''' </summary>
    Private Sub MnuCost_Click(sender As Object, e As EventArgs) Handles MnuCost.Click, MnuPurchase.Click, MnuSale.Click, MnuDistributor.Click, MnuWhole.Click,
        MnuLastPurchase.Click, MnuLastSale.Click, MnuLastPurchaseOfAccount.Click, MnuLastSaleOfAccount.Click
        ' The items act like radio buttons: only the clicked item stays checked.
        For Each Item As ToolStripMenuItem In MnuPrices.Items.OfType(Of ToolStripMenuItem)()
            Item.Checked = Item Is sender
        Next
        LnkPriceType.Tag = Val(sender.Tag)
        LnkPriceType.Text = sender.Text
        ' The setting is stored for each InvoiceCode, and BtnNew_Click reads it back to choose the
        ' price type.
        SaveSetting("SuperForAccounting", "MaterialInvoice", "PriceType" & InvoiceCode, Val(sender.Tag))
    End Sub

    Private Sub CmbAccount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAccount.SelectedIndexChanged
        ' The balance is fetched only for method 3, and not while CmbAccount.Tag is 1 (a list is
        ' being bound).
        If CmbMethod.SelectedIndex = 3 Then
            If CmbAccount.SelectedValue IsNot Nothing AndAlso CmbAccount.Tag = 0 Then
                If Val(CmbAccount.SelectedValue) > 0 AndAlso CmbCurrency.SelectedValue IsNot Nothing Then
                    Dim dt As DataTable = ClsDb.ExecuteQueryResultTable("SELECT dbo.F_Get_Balance_Account(@0, @1, @2, @3)", Val(CmbAccount.SelectedValue), Val(CmbCurrency.SelectedValue), Val(currentLoginUserId), Val(currentLoginBranchId))
                    ' The query returns one row with one column, the account balance for the
                    ' selected currency, user and branch.
                    Dim balance As Double = dt(0)(0)
                    ' A balance of zero or below gets the getLanguage(54) suffix, and a positive
                    ' balance gets the getLanguage(55) suffix.
                    If balance <= 0 Then
                        Label14.Text = Label14.Tag & " (" & getLanguage(54) & ")"
                    Else
                        Label14.Text = Label14.Tag & " (" & getLanguage(55) & ")"
                    End If
                    ' The magnitude is rounded up. Tag keeps the sign, while the text shows only
                    ' the magnitude. For example, -12.3 gives a Tag of -13 and a displayed value
                    ' of 13.
                    TxtAccountBalance.Tag = Math.Sign(balance) * Math.Ceiling(Math.Abs(balance))
                    TxtAccountBalance.Text = Format(Math.Ceiling(Math.Abs(balance)), getFormatNumber(False))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog receives the current check data, and the result is kept only when the dialog
    ''' returns OK. A cancel leaves the previous CheckData, whose CheckNo BtnSave_Click needs for
    ''' method 2.
    ''' </summary>
    Private Sub LnkCheck_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCheck.LinkClicked
        FrmCheckData.CheckData = CheckData
        If FrmCheckData.ShowDialog() = Windows.Forms.DialogResult.OK Then CheckData = FrmCheckData.CheckData
    End Sub

    ''' <summary>
    ''' Deletes the invoice whose id is in BtnSave.Tag through P_Tb_Material_Invoice_Del, after a
    ''' permission check and a confirmation. On success the form resets to a new invoice.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Return
        End If
        If MessageQuestionDelete() = MsgBoxResult.Yes Then
            If executeProcedure("P_Tb_Material_Invoice_Del", {New SqlClient.SqlParameter("@Id", Val(BtnSave.Tag))}) Then
                MsgBox(getLanguage(170), MsgBoxStyle.OkOnly + MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
                BtnNew_Click(Nothing, Nothing)
            Else
                MsgBox(getLanguage(177), MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and each one exits on failure: active state and entry count,
    ''' the entry time, the daily date limit, the check or account, the detail lines, the net, and
    ''' then the insert or edit permission.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If Not CheckActiveAndCountEntries() Then Exit Sub
        ' With the option off, the entry-time check runs only when the date was changed from the
        ' one read.
        If Not ClsOption.GetOptionScalar(OptionField.Allow_Change_Datime_Of_The_Payment_Entry) Then If dateTime <> DtpDate.Value Then ClsDb.CheckLastTimeEntryOfDay(DtpDate.Value)
        If Not Permission.GetPermissionExceedDateDaily(DtpDate.Value) Then Exit Sub

        ' Method 2 needs a check number. Every method needs a nonzero currency and account. For
        ' method 3, that means the Enter search must have selected an account.
        If CmbMethod.SelectedIndex = 2 AndAlso CheckData.CheckNo.Trim.Length = 0 Then
            MsgBox(getLanguage(357), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        ElseIf Val(CmbCurrency.SelectedValue) = 0 Or Val(CmbAccount.SelectedValue) = 0 Then
            MsgBox(getLanguage(180), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            CmbAccount.Focus()
            Exit Sub
        End If

        ' Column order matches the order of values in each Rows.Add below. The unit is stored as
        ' the combo index plus one, so the first unit is saved as 1.
        Dim DetailsDataTable As New DataTable("Table1")
        With DetailsDataTable
            .Columns.Add("InvoiceStoreId")
            .Columns.Add("InvoiceMaterialId")
            .Columns.Add("InvoiceMaterialUnit")
            .Columns.Add("InvoiceInput")
            .Columns.Add("InvoiceOutput")
            .Columns.Add("InvoicePrice")
            .Columns.Add("InvoiceTotal")
            .Columns.Add("InvoiceDiscountPercent")
            .Columns.Add("InvoiceNote")
        End With
        ' Codes 102 and 106 take goods out of the store and the others bring them in, as ReadData
        ' shows them. Lines without a store or material are dropped; a kept line with no count or
        ' price stops the save.
        Dim IsOutput As Boolean = InvoiceCode = 102 Or InvoiceCode = 106
        For r As Integer = 0 To DgvDetails.RowCount - 1
            If Val(DgvDetails.Rows(r).Cells("ColStore").Value) > 0 And Val(DgvDetails.Rows(r).Cells("ColMaterial").Tag) > 0 Then
                If getNumber(DgvDetails.Rows(r).Cells("ColCount").Value) = 0 Or getNumber(DgvDetails.Rows(r).Cells("ColPrice").Value) = 0 Then
                    MsgBox(getLanguage(955))
                    Exit Sub
                End If
                DetailsDataTable.Rows.Add(
                    Val(DgvDetails.Rows(r).Cells("ColStore").Value),
                    Val(DgvDetails.Rows(r).Cells("ColMaterial").Tag),
                    getSelectedIndexComboBoxCell(DgvDetails.Rows(r).Cells("ColUnit")) + 1,
                    IIf(IsOutput, 0, getNumber(DgvDetails.Rows(r).Cells("ColCount").Value)),
                    IIf(IsOutput, getNumber(DgvDetails.Rows(r).Cells("ColCount").Value), 0),
                    getNumber(DgvDetails.Rows(r).Cells("ColPrice").Value),
                    getNumber(DgvDetails.Rows(r).Cells("ColTotal").Value),
                    getNumber(DgvDetails.Rows(r).Cells("ColDiscount").Value),
                    DgvDetails.Rows(r).Cells("ColNote").Value)
            End If
        Next
        ' A save needs at least one kept line and a net above zero.
        If DetailsDataTable.Rows.Count = 0 Then
            MsgBox(getLanguage(192), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            DgvDetails.Focus()
            Exit Sub
        ElseIf getNumber(TxtNet.Text) <= 0 Then
            MsgBox(getLanguage(185), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If

        ' Expense rows with an account and an amount. An empty contra account is the invoice
        ' account, as ReadData reads it back.
        Dim InvoiceExpensesDataTable As New DataTable
        With InvoiceExpensesDataTable
            .Columns.Add("AccountId")
            .Columns.Add("ContraAccountId")
            .Columns.Add("CurrencyId")
            .Columns.Add("DiscountValue")
            .Columns.Add("AddedValue")
            .Columns.Add("ExchangePrice")
            .Columns.Add("ExchangeValue")
            .Columns.Add("Note")
        End With
        For r As Integer = 0 To DgvExpenses.RowCount - 1
            With DgvExpenses.Rows(r)
                ' A row is kept only when it has an account Tag and either a discount or an added
                ' amount above zero. A row with neither amount is skipped.
                If Val(.Cells("ColExAccount").Tag) > 0 And (getNumber(.Cells("ColExDiscount").Value) > 0 Or getNumber(.Cells("ColExAdded").Value) > 0) Then
                    InvoiceExpensesDataTable.Rows.Add(
                        Val(.Cells("ColExAccount").Tag),
                        IIf(Val(.Cells("ColExContraAccount").Tag) > 0, Val(.Cells("ColExContraAccount").Tag), Val(CmbAccount.SelectedValue)),
                        Val(.Cells("ColExCurrency").Value),
                        getNumber(.Cells("ColExDiscount").Value),
                        getNumber(.Cells("ColExAdded").Value),
                        Val(.Cells("ColExPrice").Value),
                        Val(.Cells("ColExValue").Value),
                        .Cells("ColExNote").Value)
                End If
            End With
        Next

        ' There are 24 parameters, indexes 0 to 23. @Check_Value is always 0, and the check fields
        ' come from CheckData whatever the method is.
        Dim Params(23) As SqlClient.SqlParameter
        Params(0) = New SqlClient.SqlParameter("@InvoiceId", SqlDbType.Int)
        Params(1) = New SqlClient.SqlParameter("@InvoiceCode", InvoiceCode)
        Params(2) = New SqlClient.SqlParameter("@InvoiceDate", DtpDate.Value)
        Params(3) = New SqlClient.SqlParameter("@InvoiceMethod", CmbMethod.SelectedIndex)
        Params(4) = New SqlClient.SqlParameter("@InvoiceAccountId", CmbAccount.SelectedValue)
        Params(5) = New SqlClient.SqlParameter("@InvoiceCurrencyId", CmbCurrency.SelectedValue)
        Params(6) = New SqlClient.SqlParameter("@Check_No", CheckData.CheckNo)
        Params(7) = New SqlClient.SqlParameter("@Check_Value", 0)
        Params(8) = New SqlClient.SqlParameter("@Check_Date", CheckData.DateCheck)
        Params(9) = New SqlClient.SqlParameter("@Maturity_Date", CheckData.DateMaturity)
        Params(10) = New SqlClient.SqlParameter("@Bank_Name", CheckData.BankName)
        Params(11) = New SqlClient.SqlParameter("@Bank_Branch_Name", CheckData.BankBranch)
        Params(12) = New SqlClient.SqlParameter("@Bank_Address", CheckData.BankAddress)
        Params(13) = New SqlClient.SqlParameter("@Beneficiary_Name", CheckData.BeneficiaryName)
        Params(14) = New SqlClient.SqlParameter("@InvoiceDiscountValue", getNumber(TxtDiscountValue.Text))
        Params(15) = New SqlClient.SqlParameter("@InvoiceTaxValue", getNumber(TxtAddedValue.Text))
        Params(16) = New SqlClient.SqlParameter("@InvoicePaymentValue", getNumber(TxtPayment.Text))
        Params(17) = New SqlClient.SqlParameter("@InvoicePaymentAccountId", Val(CmbCashAccount.SelectedValue))
        Params(18) = New SqlClient.SqlParameter("@InvoiceNote", TxtNote.Text.Trim())
        Params(19) = New SqlClient.SqlParameter("@DocumentNo", TxtDocumentNo.Text.Trim())
        Params(20) = New SqlClient.SqlParameter("@InvoiceUserId", Val(currentLoginUserId))
        Params(21) = New SqlClient.SqlParameter("@InvoiceBranchId", Val(currentLoginBranchId))
        Params(22) = New SqlClient.SqlParameter("@InvoiceDetails", DetailsDataTable)
        Params(23) = New SqlClient.SqlParameter("@InvoiceExpenses", InvoiceExpensesDataTable)

        ' BtnSave.Tag 0 means a new invoice: it needs insert permission, @InvoiceId is an output,
        ' and a successful insert resets the form. Any other Tag is the id to update, and the form
        ' stays on that invoice after the update.
        If Val(BtnSave.Tag) = 0 Then
            If Not Permission.Insert Then
                MsgBox(getLanguage(365), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                Exit Sub
            End If
            If MessageQuestionSave() = MsgBoxResult.Yes Then
                Params(0).Direction = ParameterDirection.Output
                If executeProcedure("P_Tb_Material_Invoice_Ins", Params) Then
                    MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
                    BtnNew_Click(Nothing, Nothing)
                Else
                    MsgBox(getLanguage(172), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                    DtpDate.Focus()
                End If
            End If
        Else
            If Not Permission.Edit Then
                MsgBox(getLanguage(366), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                Exit Sub
            End If
            If MessageQuestionUpdate() = MsgBoxResult.Yes Then
                ' The update procedure takes no @InvoiceCode; @InvoiceId then carries the stored id.
                removeItemSqlParameter(Params, 1)
                Params(0).Value = Val(BtnSave.Tag)
                If executeProcedure("P_Tb_Material_Invoice_Upd", Params) Then
                    MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
                Else
                    MsgBox(getLanguage(174), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                    DtpDate.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records what is being edited before the edit starts. For the material column it keeps the
    ''' cell's Tag and name, and for the unit column the current index. The ColTotal Tag works as a
    ''' flag: 0 when count or price is edited, 1 when the total itself is edited.
    ''' </summary>
    Private Sub DgvDetails_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvDetails.CellBeginEdit
        If DgvDetails.Columns(e.ColumnIndex) Is ColMaterial Then
            BeginEditMaterialId = DgvDetails.CurrentCell.Tag
            BeginEditMaterialName = DgvDetails.CurrentCell.Value
        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColUnit Then
            BeginEditMaterialUnit = getSelectedIndexComboBoxCell(DgvDetails.CurrentCell)
        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColCount Or DgvDetails.Columns(e.ColumnIndex) Is ColPrice Then
            DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Tag = 0

        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColTotal Then
            DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Tag = 1

        End If
    End Sub

End Class
