' Drives the invoice form's record navigation, line search, profit label and the account
' context-menu shortcuts. The navigation buttons keep TxtRecordNum between 1 and the count held in
' LblRecordCount after its first character, then call ReadData to load that record. A "+" in
' TxtRecordNum marks an invoice not yet stored, and EnabledState turns that state into button
' availability and captions. BtnSave.Tag is shared state: when it reads as zero, the profit label
' may appear and closing asks before discarding lines; otherwise closing offers to save changes.
' showInvoiceProfit and getMaterialData build SQL text over the grid rows that calls database
' price and balance functions, and show the results in a label and in column headers.
Partial Public Class FrmMaterialsInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One tooltip is reused for the record box. EnabledState clears and resets it each time, and
    ''' it is disposed on closing.
    ''' </summary>
    Private ReadOnly RecordNumToolTip As New ToolTip

    Public Sub showInvoiceProfit()

        Try

            ' The profit is computed only when Val(BtnSave.Tag) is zero and InvoiceCode is 102. In
            ' every other case both labels are hidden and no query runs.
            If Val(BtnSave.Tag) = False And InvoiceCode = 102 Then

                LblInvoiceProfit.Visible = True
                Label7.Visible = True

            Else

                LblInvoiceProfit.Visible = False
                Label7.Visible = False

                Exit Sub

            End If

            Dim InvoiceProfit As Double = 0
            Dim _Rows As DataTable

            ' Each qualifying row adds one SELECT line joined by UNION ALL, so one round trip
            ' returns one cost row per invoice line.
            Dim Query As String = ""
            For I As Integer = 0 To DgvDetails.RowCount - 1

                Dim CostPrice As String = ""

                If LblInvoiceProfit.Tag = 0 Then
                    ' The unit argument is the combo's selected index plus one, so the first unit
                    ' is passed as 1.
                    CostPrice = "dbo.F_GetAveragePriceMaterial(" & Val(DgvDetails.Rows(I).Cells("ColMaterial").Tag) & ", " & getSelectedIndexComboBoxCell(CType(DgvDetails.Rows(I).Cells("ColUnit"), DataGridViewComboBoxCell)) + 1 & ", 0, " & CmbCurrency.SelectedValue & ", " & currentLoginBranchId & ", NULL)"

                ElseIf LblInvoiceProfit.Tag = 1 Then
                    CostPrice = "dbo.F_GetLastPriceMaterial(" & Val(DgvDetails.Rows(I).Cells("ColMaterial").Tag) & ", " & getSelectedIndexComboBoxCell(CType(DgvDetails.Rows(I).Cells("ColUnit"), DataGridViewComboBoxCell)) + 1 & ", 0, " & CmbCurrency.SelectedValue & ", " & currentLoginBranchId & ", NULL, 0)"
                End If

                ' Lines without a positive material id, count and price add nothing, so the empty
                ' new-row placeholder is skipped.
                If Val(DgvDetails.Rows(I).Cells("ColMaterial").Tag) > 0 And getNumber(DgvDetails.Rows(I).Cells("ColCount").Value) > 0 And getNumber(DgvDetails.Rows(I).Cells("ColPrice").Value) > 0 Then
                    Query &= "SELECT " & getNumber(DgvDetails.Rows(I).Cells("ColCount").Value) & " * " & CostPrice & " AS CostPrices " & vbCrLf &
                                "UNION ALL" & vbCrLf
                End If

            Next

            ' Trim drops the final line break, so cutting the last 10 trimmed characters removes
            ' the preceding line feed and the trailing "UNION ALL".
            If Query.Trim.Length > 0 Then Query = Query.Remove(Query.Trim.Length - 10)

            _Rows = ClsDb.ExecuteQueryResultTable(Query)

            ' Despite its name, InvoiceProfit here holds the summed cost of all lines.
            InvoiceProfit = _Rows.Compute("SUM(CostPrices)", "")

            LblInvoiceProfit.Text = Format(getNumber(TxtNet.Text) - InvoiceProfit, getFormatNumber(False))

        Catch ex As Exception

            ' Any failure, whether in the query, the conversion or the sum, shows NAN instead of
            ' leaving a stale figure.
            LblInvoiceProfit.Text = "NAN"

        End Try
    End Sub

    ''' <summary>
    ''' A change to Label7's text reruns the whole calculation.
    ''' </summary>
    Private Sub Label7_TextChanged(sender As Object, e As EventArgs) Handles Label7.TextChanged
        showInvoiceProfit()
    End Sub

    Private Sub LblInvoiceProfit_DoubleClick(sender As Object, e As EventArgs) Handles LblInvoiceProfit.DoubleClick
        ' Switches the cost the profit is taken against: 0 the average price, 1 the last purchase
        ' price. Load reads it back.
        LblInvoiceProfit.Tag = IIf(Val(LblInvoiceProfit.Tag) = 0, 1, 0)
        SaveSetting("SuperForAccounting", "MaterialInvoice", "InvoiceSaleProfit", LblInvoiceProfit.Tag)
        ' The label is recomputed at once with the newly chosen cost basis.
        showInvoiceProfit()
    End Sub

    Private Sub BtnSetting_Click(sender As Object, e As EventArgs) Handles BtnSetting.Click
        ' The settings menu opens just under the button's lower edge.
        MnuSetting.Show(BtnSetting, 0, BtnSetting.Height)
    End Sub

    Private Sub MnuHideLastPurchase_Click(sender As Object, e As EventArgs) Handles MnuHideLastPurchase.Click
        ' Kept per invoice code, as Load reads it.
        MnuHideLastPurchase.Checked = Not MnuHideLastPurchase.Checked
        SaveSetting("SuperForAccounting", "MaterialInvoice", "HideLastPurchase" & InvoiceCode, MnuHideLastPurchase.Checked.ToString)
        ' The current line's header is refreshed so the last price appears or disappears
        ' immediately.
        If DgvDetails.CurrentCell IsNot Nothing Then getMaterialData(DgvDetails.CurrentCell.RowIndex)
    End Sub

    Private Sub CMnuLedger_Click(sender As Object, e As EventArgs) Handles CMnuLedger.Click
        ' Rights are checked for the client ledger form type for the current user and branch.
        ' Without Read access, a message shows and nothing opens.
        Dim objPermission As ClsPermission = New ClsPermission(Val(currentLoginUserId), FormTypeValue.Ledger_Clients, Val(currentLoginBranchId))
        If Not objPermission.Read Then
            MsgBox(getLanguage(364), msgBoxAlignment() + MsgBoxStyle.Exclamation, getLanguage(161)) : Exit Sub
        End If
        ' The ledger gets a one-row list holding only the account the menu was opened on.
        With New FrmLedgerAccount(objPermission)
            Dim dt As DataTable = New DataTable
            dt.Columns.Add("id")
            dt.Columns.Add("value")
            ' SourceControl is the combo the context menu was opened on. Its selected value and
            ' text become the only account offered.
            dt.Rows.Add(Val(CType(CMnuAccount.SourceControl, ComboBox).SelectedValue), CType(CMnuAccount.SourceControl, ComboBox).Text)
            .CmbAccount.DataSource = dt
            .CmbAccount.DisplayMember = "value"
            .CmbAccount.ValueMember = "id"
            ' The ledger opens as a non-modal MDI child, while the balance window below is shown
            ' modally.
            .MdiParent = FrmMain
            .Show()
        End With
    End Sub

    Private Sub CMnuBalance_Click(sender As Object, e As EventArgs) Handles CMnuBalance.Click
        ' This uses FrmBalance's default instance: the account id and display text are set before
        ' the modal show.
        With FrmBalance
            .AccountId = Val(CType(CMnuAccount.SourceControl, ComboBox).SelectedValue)
            .TxtAccount.Text = CType(CMnuAccount.SourceControl, ComboBox).Text
            .ShowDialog()
        End With
    End Sub

    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        ' Shows only the lines whose material holds every word typed; the hint text counts as
        ' empty. The last row is the new-row placeholder.
        For RowIndex As Integer = 0 To DgvDetails.Rows.Count - 2
            Dim VisibleStatue As Boolean = True
            If TxtSearch.Text.Trim.Length > 0 AndAlso Not TxtSearch.Text.Trim = getLanguage(46) & "..." Then
                For Each varSearch As String In TxtSearch.Text.Trim.Split(" ")
                    ' Each word must appear in the material text (a case-sensitive Contains), so
                    ' words combine with And. Rows whose material cell is Nothing stay visible.
                    If DgvDetails("ColMaterial", RowIndex).Value IsNot Nothing Then VisibleStatue = VisibleStatue And DgvDetails("ColMaterial", RowIndex).Value.ToString.Contains(varSearch)
                Next
            End If
            DgvDetails.Rows(RowIndex).Visible = VisibleStatue
        Next
    End Sub

    Private Sub TxtSearch_Enter(sender As Object, e As EventArgs) Handles TxtSearch.Enter
        ' The hint text acts as a placeholder. It is cleared on entry and put back grey on leaving
        ' when the box is empty.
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

    ''' <summary>
    ''' Shows the row material's stock balance and last purchase price in the material column
    ''' header, and the unit conversion factor in the unit header.
    ''' </summary>
    Public Sub getMaterialData(ByVal RowIndex As Integer)

        Dim UnitIndex As Byte = getSelectedIndexComboBoxCell(CType(DgvDetails.Rows(RowIndex).Cells("ColUnit"), DataGridViewComboBoxCell)) + 1

        If Val(DgvDetails.Rows(RowIndex).Cells("ColMaterial").Tag) > 0 Then

            ' One query returns balance, last price and average price. Prices are taken as of the
            ' invoice date, formatted invariantly as yyyy/MM/dd, and the balance is for the row's
            ' store.
            Dim _MaterialRows As DataTable = ClsDb.ExecuteQueryResultTable(
                    "SELECT dbo.F_GetBalanceMaterial(" & Val(DgvDetails.Rows(RowIndex).Cells("ColMaterial").Tag) & ", " & UnitIndex & ", " & DgvDetails.Rows(RowIndex).Cells("ColStore").Value & ") Balance, " &
                            "dbo.F_GetLastPriceMaterial(" & Val(DgvDetails.Rows(RowIndex).Cells("ColMaterial").Tag) & ", " & UnitIndex & ", 0, " & CmbCurrency.SelectedValue & ", " & currentLoginBranchId & ", '" & DtpDate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "', 0) LastPrice, " &
                            "dbo.F_GetAveragePriceMaterial(" & Val(DgvDetails.Rows(RowIndex).Cells("ColMaterial").Tag) & ", " & UnitIndex & ", 0, " & CmbCurrency.SelectedValue & ", " & currentLoginBranchId & ", '" & DtpDate.Value.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "') AveragePrice")

            ' The last price is left out of the header while MnuHideLastPurchase is checked.
            ColMaterial.HeaderText = getLanguage(158) & " = " & Format(_MaterialRows(0)("Balance"), getFormatNumber(False)) & "   " & IIf(MnuHideLastPurchase.Checked = False, getLanguage(908) & ": " & Format(_MaterialRows(0)("LastPrice"), getFormatNumber(False)), "")

        Else

            ColMaterial.HeaderText = getLanguage(158)

        End If

        ' The header shows how many first units the chosen unit holds. For example, the second
        ' unit with ColUnit2ToUnit1 = 12 shows "× 12". Other index values leave the header
        ' unchanged.
        Select Case UnitIndex
            Case 1
                ColUnit.HeaderText = getLanguage(118) & " × 1"
            Case 2
                ColUnit.HeaderText = getLanguage(118) & " × " & DgvDetails.Rows(RowIndex).Cells("ColUnit2ToUnit1").Value
            Case 3
                ColUnit.HeaderText = getLanguage(118) & " × " & DgvDetails.Rows(RowIndex).Cells("ColUnit3ToUnit1").Value

        End Select
    End Sub

    Private Sub Enter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DtpDate.KeyPress, CmbMethod.KeyPress, CmbAccount.KeyPress, CmbCurrency.KeyPress, TxtTotal.KeyPress, TxtDiscountItems.KeyPress, TxtDiscountValue.KeyPress, TxtNet.KeyPress, TxtNote.KeyPress, TxtPayment.KeyPress, CmbCashAccount.KeyPress
        ' Enter moves focus on as Tab would. Marking the key handled stops it reaching the
        ' control.
        If Asc(e.KeyChar) = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If

    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles CmbAccount.LostFocus
        colorText(sender, False)

        ' After colorText resets the colour, an editable account combo turns green when a positive
        ' account id is selected.
        If sender Is CmbAccount And CmbAccount.DropDownStyle = ComboBoxStyle.DropDown Then
            If CType(sender, ComboBox).SelectedValue > 0 Then CType(sender, ComboBox).BackColor = Color.FromArgb(192, 233, 192)
        End If

    End Sub

    Private Sub EnabledState()

        ' The count follows a one-character prefix in LblRecordCount, so Mid from position 2
        ' strips it. For example, a prefix then 25 gives 25.
        Dim RowsCount As Integer = CInt(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text)))
        ' With no records at all, RowsCount = 0 keeps the move buttons enabled.
        BtnBack.Enabled = (TxtRecordNum.Text <> "1") Or RowsCount = 0
        BtnFirst.Enabled = BtnBack.Enabled
        BtnNext.Enabled = (Val(TxtRecordNum.Text) <> RowsCount) Or RowsCount = 0
        BtnLast.Enabled = BtnNext.Enabled

        ' New, Print, Delete and Lock work only on a stored record: not "+", and a number no
        ' greater than the count.
        BtnNew.Enabled = (TxtRecordNum.Text <> "+" AndAlso Val(TxtRecordNum.Text) <= RowsCount)

        BtnPrint.Enabled = BtnNew.Enabled
        ' A locked record, where BtnLock.Tag is true, also cannot be deleted.
        BtnDelete.Enabled = BtnNew.Enabled And Not CBool(BtnLock.Tag)
        BtnLock.Enabled = BtnNew.Enabled

        BtnSave.Text = IIf(BtnNew.Enabled, getLanguage(51), getLanguage(48))
        BtnLock.Text = IIf(CBool(BtnLock.Tag), getLanguage(348), getLanguage(347))

        RecordNumToolTip.RemoveAll()
        RecordNumToolTip.SetToolTip(TxtRecordNum, BtnSave.Tag)

    End Sub

    Private Sub LblRecordCount_Resize(sender As Object, e As EventArgs) Handles LblRecordCount.Resize
        If Me.Visible Then

            ' The controls are laid out right to left from BtnNext with 6-pixel gaps, and wider
            ' gaps before the settings button and the search box. This happens only while the form
            ' is visible.
            LblRecordCount.Left = BtnNext.Left - LblRecordCount.Width - 6
            TxtRecordNum.Left = LblRecordCount.Left - TxtRecordNum.Width - 6
            BtnBack.Left = TxtRecordNum.Left - BtnBack.Width - 6
            BtnFirst.Left = BtnBack.Left - BtnFirst.Width - 6
            BtnSetting.Left = BtnFirst.Left - BtnSetting.Width - 24
            TxtSearch.Left = BtnSetting.Left - TxtSearch.Width - 12

        End If
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Going back from a new invoice opens the last stored record.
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
        ' Val("+") is 0, so Next from a new invoice opens record 1 when any record exists.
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

        ' Only digits are accepted. On Enter, any positive number is passed to ReadData as typed.
        filterNumberOnly(sender, e, False, "")

        If Asc(e.KeyChar) = Keys.Enter Then
            If Val(TxtRecordNum.Text) > 0 Then
                ReadData()
            End If
        End If
    End Sub

    Private Sub FrmMaterialsInvoice_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        normalFormWindowState()

        DgvDetails.Focus()
        ' Each activation puts the cursor in the second cell of the new-row placeholder, ready for
        ' a new line.
        DgvDetails.CurrentCell = DgvDetails.Rows(DgvDetails.NewRowIndex).Cells(1)
    End Sub

    Private Sub FrmMaterialsInvoice_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Val(BtnSave.Tag) = False Then

            ' More than one row means lines were entered beyond the placeholder. Answering No
            ' cancels the close, or simply returns when called from Escape with no event args.
            If DgvDetails.Rows.Count > 1 Then
                If MsgBox(getLanguage(936), vbYesNo + vbQuestion + msgBoxAlignment(), getLanguage(162)) = vbNo Then
                    If e IsNot Nothing Then e.Cancel = True
                    Exit Sub
                End If
            End If

        Else
            ' For an invoice not in the zero state, pending changes are offered for saving before
            ' closing.
            If isChanged() Then If MsgBox(getLanguage(937), vbYesNo + vbQuestion + msgBoxAlignment(), getLanguage(162)) = vbYes _
                    Then BtnSave_Click(BtnSave, Nothing)
        End If
        ' The tooltip and form are disposed here on both paths, including the Escape path, which
        ' has no Close call of its own.
        RecordNumToolTip.Dispose()
        Me.Dispose()
    End Sub

    Private Sub FrmMaterialsInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                ' Escape runs the closing logic directly with Nothing arguments, so it cannot set
                ' Cancel.
                FrmMaterialsInvoice_FormClosing(Nothing, Nothing)
            End If
        End If
    End Sub

End Class
