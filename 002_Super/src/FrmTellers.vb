''' <summary>
''' Maintains the tellers of a branch: a list of the branch's tellers drives a detail editor, and a
''' pair of list views assigns and orders the currencies each teller handles. Loading the form fills
''' the branch combo, which reloads the teller list and resets the editor to a blank record;
''' selecting a teller calls ReadData to fill the editor from the database. BtnSave.Tag holds the
''' mode as shared state: 0 for a new teller, otherwise the ID of the loaded one, and EnabledState,
''' save and delete all read it. Choosing an account refills the currency combo, which in turn
''' rebuilds the available-currency list. Saving sends the assigned currencies, in list order, as a
''' table parameter to an insert or update procedure.
''' </summary>
Public Class FrmTellers
    ''' <summary>
    ''' Built for the logged-in user and branch with form code 3013, the same code passed when the
    ''' branch combo is filled; its Insert, Edit and Delete flags gate saving and deleting.
    ''' </summary>
    Private Permission As New ClsPermission(Val(currentLoginUserId), 3013, Val(currentLoginBranchId))
    ''' <summary>
    ''' Raised while BtnNew_Click fills the branch combo, so the selection events fired by that fill
    ''' are ignored and the teller list loads once, from the explicit call afterwards.
    ''' </summary>
    Private IsLoading As Boolean = False
    ''' <summary>
    ''' Fills the editor from the teller view for one ID. The account combo gets a one-row table
    ''' holding only the stored account, so it shows without a search and its value can drive the
    ''' currency lookups below.
    ''' </summary>
    Private Sub ReadData(ByVal Id As Integer)
        Dim ds As SqlClient.SqlDataReader = GetRecords("Viw_ExcTeller", "*", "ID=" & Id, "")
        Dim dt As DataTable
        While ds.Read
            ChkActivate.Checked = ds.Item("IS_Active")
            ' Teller_Kind 0 selects the exchange option and any other value selects cash,
            ' mirroring save, which writes 0 or 1.
            OptExchange.Checked = ds.Item("Teller_Kind") = 0
            OptCash.Checked = Not (ds.Item("Teller_Kind") = 0)
            TxtName.Text = ds.Item("Teller_Desc")
            TxtNameLatin.Text = ds.Item("Teller_Desc_Latin")
            dt = New DataTable
            dt.Columns.Add("id")
            dt.Columns.Add("value")
            ' Display text joins number and name with a space, so Acc_No "1201" and Acc_Name
            ' "Cash" would show as "1201 Cash".
            dt.Rows.Add(ds.Item("Account_Id"), ds.Item("Acc_No") & " " & ds.Item("Acc_Name"))
            CmbAccount.DataSource = dt
            CmbAccount.DisplayMember = "value"
            CmbAccount.ValueMember = "id"
            ' Calling the lost-focus handler directly loads CmbCurrency for this account before
            ' the next line selects the stored currency; in the other order SelectedValue would
            ' find no matching item.
            Control_LostFocus(CmbAccount, Nothing)
            CmbCurrency.SelectedValue = ds.Item("Teller_Currency_ID")
            TxtMaximum.Text = ds.Item("Teller_Limit")
            TxtNote.Text = ds.Item("Notes")
            LblLastUpdate.Text = ds.Item("Last_Upddate")
            ' A non-zero ID here puts the form in edit mode for EnabledState, BtnSave_Click and
            ' BtnDelete_Click.
            BtnSave.Tag = ds.Item("ID")
        End While
        ds.Close()
        'Read Branch currencies
        LstCurrencies.Items.Clear()
        ' Replaces the list that the lost-focus call just built, this time passing the teller's
        ' own ID where the account path passes 0.
        ds = GetRecords("F_LoadExchTellerNewCurr(" & CmbBranch.SelectedValue & ", " & CmbAccount.SelectedValue & ", " & BtnSave.Tag & ")", "Currecny_ID, currency_name", "", "")
        While ds.Read
            ' Each item's Tag carries the currency ID; the move buttons copy it across and save
            ' reads it back.
            LstCurrencies.Items.Add(ds.Item("currency_name").ToString).Tag = ds.Item("Currecny_ID")
        End While
        ds.Close()
        'Read selected currencies
        LstTellerCurrencies.Items.Clear()
        ' Ordering by Currency_Order makes list position reproduce the saved order, which save
        ' writes back as the item index.
        ds = GetRecords("Viw_ExcTeller_Det", "Currency_ID, currency_name", "Parent_ID=" & Id, "Currency_Order")
        While ds.Read
            LstTellerCurrencies.Items.Add(ds.Item("currency_name").ToString).Tag = ds.Item("Currency_ID")
        End While
        ds.Close()
        ' Runs after BtnSave.Tag is set so the buttons reflect edit mode.
        EnabledState()
    End Sub
    Private Sub Enter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        TxtName.KeyPress, TxtNameLatin.KeyPress, CmbAccount.KeyPress, CmbCurrency.KeyPress, _
        OptCash.KeyPress, OptExchange.KeyPress, ChkActivate.KeyPress, TxtMaximum.KeyPress, TxtNote.KeyPress
        ' Enter acts like Tab, moving focus on, and is marked handled.
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
        If sender Is CmbAccount Then
            ' Enter with typed text in the account combo also runs an account search, limited to
            ' Acc_Kind 0 accounts of the branch chosen in CmbBranch.
            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter AndAlso sender.Text.Trim.Length > 0 Then
                Call FillAccount(sender, "F_LoadAccountSearchBy(4, 0, " & currentLoginBranchId & ", " & currentLoginUserId & ")", _
                                 "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "Acc_Kind = 0 AND Branch_ID = " & CmbBranch.SelectedValue)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Highlights the focused control; the lost-focus handler restores it.
    ''' </summary>
    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.GotFocus, _
        TxtNameLatin.GotFocus, CmbAccount.GotFocus, TxtMaximum.GotFocus, TxtNote.GotFocus
        colorText(sender, True)
    End Sub
    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtName.LostFocus, _
    TxtNameLatin.LostFocus, CmbAccount.LostFocus, TxtMaximum.LostFocus, TxtNote.LostFocus
        colorText(sender, False)
        If sender Is CmbAccount Then
            ' Val turns an empty selection into 0, so the currency combo and available list are
            ' refilled only when a real account is chosen, with 0 passed as the teller ID.
            If Val(CmbAccount.SelectedValue) > 0 Then
                FillCombo(CmbCurrency, "F_LoadExchTellerNewCurr(" & Val(CmbBranch.SelectedValue) & ", " & Val(CmbAccount.SelectedValue) & ", 0)", "currency_name", "Currecny_ID", "", 0, "", "")
                AddCurrenciesInList()
            End If
        End If
    End Sub
    ''' <summary>
    ''' With a saved teller (Tag above 0), New and Delete are enabled, the save caption changes and
    ''' the two back buttons are disabled; with Tag 0 each of these is reversed.
    ''' </summary>
    Private Sub EnabledState()
        If Val(BtnSave.Tag) > 0 Then
            BtnNew.Enabled = True
            BtnDelete.Enabled = True
            BtnSave.Text = getLanguage(51)
            BtnBack.Enabled = False
            BtnBackAll.Enabled = False
        Else
            BtnNew.Enabled = False
            BtnDelete.Enabled = False
            BtnSave.Text = getLanguage(48)
            BtnBack.Enabled = True
            BtnBackAll.Enabled = True
        End If
        ' Kind, account and currency are editable only for a new teller; the update path likewise
        ' drops these parameters.
        OptExchange.Enabled = Not BtnNew.Enabled
        OptCash.Enabled = Not BtnNew.Enabled
        CmbAccount.Enabled = Not BtnNew.Enabled
        CmbCurrency.Enabled = Not BtnNew.Enabled
    End Sub
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        ' A real sender (form load, a click, after insert or delete) also reloads branches and,
        ' through the branch handler, the teller list. That handler calls back here with Nothing,
        ' which only clears the editor, so the two calls don't loop.
        If Not sender Is Nothing Then
            IsLoading = True
            FillCombo(CmbBranch, "F_LoadUser_Branches(" & currentLoginUserId & ", 3013)", "Branch_Name", "Branch_ID", "", 0, "", "")
            CmbBranch.SelectedValue = currentLoginBranchId
            IsLoading = False
            ' Runs the branch handler once now that IsLoading is cleared.
            CmbBranch_SelectedIndexChanged(Nothing, Nothing)
        End If
        ChkActivate.Checked = True
        TxtName.Text = ""
        TxtNameLatin.Text = ""
        ' Clearing the source leaves no account, so save's account check fails until one is
        ' chosen.
        CmbAccount.DataSource = Nothing
        TxtMaximum.Text = ""
        TxtNote.Text = ""
        TabTeller.SelectedTab = TabPageInformation
        ' Rebuilds the available list from whatever CmbCurrency currently holds.
        AddCurrenciesInList()
        LstTellerCurrencies.Items.Clear()
        ' Tag 0 marks the editor as a new, unsaved teller.
        BtnSave.Tag = 0
        EnabledState()
        TxtName.Focus()
    End Sub

    Private Sub FrmTellers_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        normalFormWindowState()
        ' Every activation returns focus to the name box.
        TxtName.Focus()
    End Sub

    Private Sub FrmTellers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub FrmTellers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form only after the user confirms.
            If MessageQuestionCloseWindows() = vbYes Then
                Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets captions from getLanguage, runs a full reset, then loads button images; the four move
    ''' arrows go through RotateImageRightLayout.
    ''' </summary>
    Private Sub FrmTellers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        'Language
        Text = getLanguage(453)
        TabPageInformation.Text = getLanguage(114)
        TabPageCurrencies.Text = getLanguage(209)
        ChkActivate.Text = getLanguage(202)
        OptExchange.Text = getLanguage(455)
        OptCash.Text = getLanguage(456)
        Label1.Text = getLanguage(457)
        Label2.Text = getLanguage(457) & " - " & getLanguage(220)
        Label3.Text = getLanguage(47)
        Label10.Text = getLanguage(312)
        Label4.Text = getLanguage(123)
        Label9.Text = getLanguage(45)
        Label5.Text = getLanguage(269) & ":"
        Label13.Text = getLanguage(221)
        Label14.Text = getLanguage(459)
        BtnNew.Text = getLanguage(49)
        BtnDelete.Text = getLanguage(50)

        ' Passing the button as sender triggers the full reset that fills branches and tellers.
        BtnNew_Click(BtnNew, Nothing)
        BtnMove.Image = Image.FromFile(Application.StartupPath & "/img/MoveNext.png")
        BtnBack.Image = Image.FromFile(Application.StartupPath & "/img/MoveBack.png")
        BtnMoveAll.Image = Image.FromFile(Application.StartupPath & "/img/MoveLast.png")
        BtnBackAll.Image = Image.FromFile(Application.StartupPath & "/img/MoveFirst.png")
        RotateImageRightLayout(BtnMove.Image)
        RotateImageRightLayout(BtnBack.Image)
        RotateImageRightLayout(BtnMoveAll.Image)
        RotateImageRightLayout(BtnBackAll.Image)
        BtnUp.Image = Image.FromFile(Application.StartupPath & "/img/MoveUp.png")
        BtnDown.Image = Image.FromFile(Application.StartupPath & "/img/MoveDown.png")
        BtnSave.Image = Image.FromFile(Application.StartupPath & "/img/Save.png")
        BtnNew.Image = Image.FromFile(Application.StartupPath & "/img/New.png")
        BtnDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Checks run in order: name, then account, then at least one assigned currency; each
        ' failure warns and stops.
        If TxtName.Text.Trim.Length = 0 Then
            MsgBox(getLanguage(452), 48 + msgBoxAlignment, getLanguage(161))
            TxtName.Focus()
            Exit Sub
        ElseIf CmbAccount.SelectedValue = 0 Then
            MsgBox(getLanguage(180), 48 + msgBoxAlignment, getLanguage(161))
            CmbAccount.Focus()
            Exit Sub
        End If
        ' One row per assigned currency: its Tag, its list position as Currency_Order and
        ' IS_Active 1. Three listed currencies give orders 0, 1 and 2.
        Dim dt As New DataTable("Table1")
        dt.Columns.Add("Currency_ID")
        dt.Columns.Add("Currency_Order")
        dt.Columns.Add("IS_Active")
        For I As Integer = 0 To LstTellerCurrencies.Items.Count - 1
            dt.Rows.Add(LstTellerCurrencies.Items(I).Tag, I, 1)
        Next
        If dt.Rows.Count = 0 Then
            MsgBox(getLanguage(389), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Eleven parameters at indexes 0 to 10; insert sends all of them, while update sets @ID as
        ' input and drops four.
        Dim p(10) As SqlClient.SqlParameter
        p(0) = New SqlClient.SqlParameter("@ID", SqlDbType.Int)
        p(1) = New SqlClient.SqlParameter("@Teller_Kind", IIf(OptExchange.Checked, 0, 1))
        p(2) = New SqlClient.SqlParameter("@Branch_ID", CmbBranch.SelectedValue)
        p(3) = New SqlClient.SqlParameter("@Account_ID", CmbAccount.SelectedValue)
        p(4) = New SqlClient.SqlParameter("@Teller_Currency_ID", CmbCurrency.SelectedValue)
        p(5) = New SqlClient.SqlParameter("@Teller_Desc", TxtName.Text.Trim)
        p(6) = New SqlClient.SqlParameter("@Teller_Desc_Latin", TxtNameLatin.Text.Trim)
        ' getNumber reads the text that setFormatNumber formats while typing.
        p(7) = New SqlClient.SqlParameter("@Teller_Limit", getNumber(TxtMaximum.Text))
        p(8) = New SqlClient.SqlParameter("@Notes", TxtNote.Text.Trim)
        p(9) = New SqlClient.SqlParameter("@IS_Active", IIf(ChkActivate.Checked, 1, 0))
        ' The currency table goes to the procedure as a single parameter.
        p(10) = New SqlClient.SqlParameter("@ExcTeller_Det", dt)
        If Val(BtnSave.Tag) = 0 Then
            'Insert
            If Not Permission.Insert Then
                MsgBox(getLanguage(365), 48 + msgBoxAlignment, getLanguage(161))
                Exit Sub
            End If
            If MessageQuestionSave() = vbYes Then
                ' @ID is marked output for the insert, since there is no ID yet.
                p(0).Direction = ParameterDirection.Output
                If executeProcedure("P_Tb_ExcTeller_Ins", p) Then
                    MsgBox(getLanguage(170), 64 + msgBoxAlignment, getLanguage(114))
                    ' Success resets to a blank teller and reloads the list.
                    BtnNew_Click(BtnNew, Nothing)
                Else
                    MsgBox(getLanguage(172), 48 + msgBoxAlignment, getLanguage(161))
                    ' A failed insert also resets the form, so the entered values are cleared.
                    BtnNew_Click(BtnNew, Nothing)
                End If
            End If
        Else
            'Update
            If Not Permission.Edit Then
                MsgBox(getLanguage(366), 48 + msgBoxAlignment, getLanguage(161))
                Exit Sub
            End If
            If MessageQuestionUpdate() = vbYes Then
                ' Kind, branch, account and currency are dropped, the same fields EnabledState
                ' locks. Removing index 4 first keeps the later indexes pointing at the same
                ' parameters even if removal shifts the array.
                p(0).Value = Val(BtnSave.Tag)
                removeItemSqlParameter(p, 4)
                removeItemSqlParameter(p, 3)
                removeItemSqlParameter(p, 2)
                removeItemSqlParameter(p, 1)
                If executeProcedure("P_Tb_ExcTeller_Upd", p) Then
                    MsgBox(getLanguage(170), 64 + msgBoxAlignment, getLanguage(114))
                    ' Updates the selected list entry in place instead of reloading; silver marks
                    ' an inactive teller, as in the branch load.
                    LstTellers.SelectedItems(0).Text = TxtName.Text.Trim
                    LstTellers.SelectedItems(0).ForeColor = IIf(ChkActivate.Checked, Color.Black, Color.Silver)
                Else
                    MsgBox(getLanguage(174), 48 + msgBoxAlignment, getLanguage(161))
                    TxtName.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends the first selected available currency to the assigned list, then selects the first
    ''' remaining item so repeated clicks keep moving.
    ''' </summary>
    Private Sub BtnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMove.Click
        If LstCurrencies.SelectedItems.Count > 0 Then
            LstTellerCurrencies.Items.Add(LstCurrencies.SelectedItems(0).Text).Tag = LstCurrencies.SelectedItems(0).Tag
            LstCurrencies.SelectedItems(0).Remove()
            If LstCurrencies.Items.Count > 0 Then
                LstCurrencies.Items(0).Selected = True
            End If
        End If
    End Sub

    Private Sub BtnMoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMoveAll.Click
        ' Always takes item 0, since each removal shifts the rest forward; the loop count is fixed
        ' at the start. Three items mean three passes, each moving index 0.
        For I As Integer = 0 To LstCurrencies.Items.Count - 1
            LstTellerCurrencies.Items.Add(LstCurrencies.Items(0).Text).Tag = LstCurrencies.Items(0).Tag
            LstCurrencies.Items(0).Remove()
        Next
    End Sub

    ''' <summary>
    ''' Mirror of BtnMove_Click, returning an assigned currency to the available list.
    ''' </summary>
    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        If LstTellerCurrencies.SelectedItems.Count > 0 Then
            LstCurrencies.Items.Add(LstTellerCurrencies.SelectedItems(0).Text).Tag = LstTellerCurrencies.SelectedItems(0).Tag
            LstTellerCurrencies.SelectedItems(0).Remove()
            If LstTellerCurrencies.Items.Count > 0 Then
                LstTellerCurrencies.Items(0).Selected = True
            End If
        End If
    End Sub

    Private Sub BtnBackAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackAll.Click
        ' Same index-0 pattern as BtnMoveAll_Click, in the other direction.
        For I As Integer = 0 To LstTellerCurrencies.Items.Count - 1
            LstCurrencies.Items.Add(LstTellerCurrencies.Items(0).Text).Tag = LstTellerCurrencies.Items(0).Tag
            LstTellerCurrencies.Items(0).Remove()
        Next
    End Sub

    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        ' Only when the selected item is not already first: it is removed and reinserted one place
        ' earlier with its selection kept, and that position becomes its Currency_Order on save.
        If LstTellerCurrencies.SelectedItems.Count > 0 AndAlso LstTellerCurrencies.SelectedItems(0).Index > 0 Then
            Dim lstItem As ListViewItem = LstTellerCurrencies.SelectedItems(0)
            Dim selectedindex As Integer = LstTellerCurrencies.SelectedItems(0).Index - 1
            LstTellerCurrencies.SelectedItems(0).Remove()
            LstTellerCurrencies.Items.Insert(selectedindex, lstItem).Selected = True
            ' Switching View to List and back makes the control lay the items out again, so the
            ' moved item shows in its new place.
            LstTellerCurrencies.View = System.Windows.Forms.View.List
            LstTellerCurrencies.View = System.Windows.Forms.View.SmallIcon
        End If
    End Sub

    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        ' Only when the selected item is not already last; moves it one place later.
        If LstTellerCurrencies.SelectedItems.Count > 0 AndAlso LstTellerCurrencies.SelectedItems(0).Index < (LstTellerCurrencies.Items.Count - 1) Then
            Dim lstItem As ListViewItem = LstTellerCurrencies.SelectedItems(0)
            Dim selectedindex As Integer = LstTellerCurrencies.SelectedItems(0).Index + 1
            LstTellerCurrencies.SelectedItems(0).Remove()
            LstTellerCurrencies.Items.Insert(selectedindex, lstItem).Selected = True
            LstTellerCurrencies.View = System.Windows.Forms.View.List
            LstTellerCurrencies.View = System.Windows.Forms.View.SmallIcon
        End If
    End Sub
    Private Sub LstCurrencies_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstCurrencies.DoubleClick
        ' Double-click is a shortcut for moving one currency.
        BtnMove_Click(Nothing, Nothing)
    End Sub
    Private Sub LstTellerCurrencies_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstTellerCurrencies.DoubleClick
        BtnBack_Click(Nothing, Nothing)
    End Sub
    Private Sub CmbBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBranch.SelectedIndexChanged
        ' Skips the selection events raised while BtnNew_Click fills the combo.
        If IsLoading Then
            Exit Sub
        End If
        Dim ds As SqlClient.SqlDataReader
        Dim list As New ImageList
        Dim Image As Image = Image.FromFile(Application.StartupPath & "/img/form/teller.png")
        ' Builds a fresh 30-by-30 state image list from the teller picture.
        list.ImageSize = New System.Drawing.Size(30, 30)
        RotateImageRightLayout(Image)
        list.Images.Add(Image)
        ' Creating the handle copies the picture into the list, so the file image can be released.
        Dim listHandle As IntPtr = list.Handle
        Image.Dispose()
        Dim oldList As ImageList = Me.LstTellers.StateImageList
        ' The new list is assigned before the old one is disposed, so the control never holds a
        ' disposed list.
        Me.LstTellers.StateImageList = list
        If oldList IsNot Nothing Then oldList.Dispose()
        ' Loads the tellers of the selected branch; each item's Tag holds the ID as text, and the
        ' color shows whether the teller is active.
        ds = GetRecords("Tb_ExcTeller", "ID, Teller_Desc, IS_Active", "Branch_ID = " & CmbBranch.SelectedValue, "")
        LstTellers.Items.Clear()
        While ds.Read
            LstTellers.Items.Add(ds.Item("Teller_Desc").ToString).Tag = ds.Item("ID").ToString
            LstTellers.Items(LstTellers.Items.Count - 1).StateImageIndex = 0
            LstTellers.Items(LstTellers.Items.Count - 1).ForeColor = IIf(ds.Item("IS_Active"), Color.Black, Color.Silver)
        End While
        ds.Close()
        ' Clears the editor without reloading branches.
        BtnNew_Click(Nothing, Nothing)
    End Sub
    Private Sub LstTellers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstTellers.SelectedIndexChanged
        ' A selected item with an ID loads that teller; a cleared selection resets the editor.
        If LstTellers.SelectedItems.Count > 0 AndAlso Val(LstTellers.SelectedItems(0).Tag) > 0 Then
            Call ReadData(Val(LstTellers.SelectedItems(0).Tag))
        Else
            BtnNew_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub TxtMaximum_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMaximum.TextChanged
        ' Reformats the limit as it is typed; save reads it back through getNumber.
        setFormatNumber(sender, False)
    End Sub

    ''' <summary>
    ''' Requires Delete permission and confirmation, then deletes the teller whose ID is in
    ''' BtnSave.Tag; EnabledState enables this button only when that ID is above 0.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        If MessageQuestionDelete() = vbYes Then
            Dim p(0) As SqlClient.SqlParameter
            p(0) = New SqlClient.SqlParameter("@ID", Val(BtnSave.Tag))
            If executeProcedure("p_Tb_ExcTeller_Del", p) Then
                MsgBox(getLanguage(170), 64 + msgBoxAlignment, getLanguage(114))
                ' After a delete, the full reset reloads the teller list so the removed entry
                ' disappears.
                BtnNew_Click(BtnNew, Nothing)
            Else
                MsgBox(getLanguage(177), 48 + msgBoxAlignment, getLanguage(161))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the available list from CmbCurrency: display text from GetItemText and Tag from the
    ''' "Id" column of the row at the same index in the combo's view. An empty combo leaves the list
    ''' empty.
    ''' </summary>
    Private Sub AddCurrenciesInList()
        LstCurrencies.Items.Clear()
        If CmbCurrency.Items.Count > 0 Then
            For I As Integer = 0 To CmbCurrency.Items.Count - 1
                LstCurrencies.Items.Add(CmbCurrency.GetItemText(CmbCurrency.Items(I))).Tag = CType(CmbCurrency.Items(I), DataRowView).DataView(I).Item("Id")
            Next
        End If
    End Sub
    Private Sub TabTeller_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabTeller.SelectedIndexChanged
        ' The currencies tab depends on an account, so without one it returns to the information
        ' tab and focuses the account box.
        If TabTeller.TabPages(TabTeller.SelectedIndex) Is TabPageCurrencies And CmbAccount.SelectedValue = 0 Then
            TabTeller.SelectedTab = TabPageInformation
            CmbAccount.Focus()
        End If
    End Sub
End Class
