' Runs the two grids of the materials invoice form and turns their contents into the invoice
' totals. DgvDetails holds item lines, and DgvExpenses holds discount or added lines, each tied to
' an account and a currency. Edits to item lines flow through SumRecords into TxtTotal and
' TxtDiscountItems. Expense edits flow through SumRecordsDiscountAndAdded into TxtDiscountValue
' and TxtAddedValue. Changes to those text boxes recompute TxtNet, and TxtPayment_TextChanged then
' derives the remaining balance. Most row handlers return early while the form is not visible, so
' no totals are computed before the form is shown.
Imports System.Data.OleDb
Imports System.Math
Imports Super.ModStopeControl
Partial Public Class FrmMaterialsInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When e is Nothing, as when called from DgvExpenses_RowsRemoved, both edit blocks are skipped
    ''' and only the totals are recalculated.
    ''' </summary>
    Private Sub DgvExpenses_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvExpenses.CellEndEdit
        If e IsNot Nothing Then
            If DgvExpenses.Columns(e.ColumnIndex) Is ColExDiscount Then
                ' A value of zero or less, or one that is not a number, leaves the cell blank.
                ' Discount and added exclude each other on a row, so entering 25 as a discount
                ' blanks that row's added cell.
                DgvExpenses.Item(e.ColumnIndex, e.RowIndex).Value =
                IIf(getNumber(DgvExpenses.Item(e.ColumnIndex, e.RowIndex).Value) > 0,
                    getNumber(DgvExpenses.Item(e.ColumnIndex, e.RowIndex).Value), "")
                If getNumber(DgvExpenses.Item("ColExDiscount", e.RowIndex).Value) > 0 Then
                    DgvExpenses.Item("ColExAdded", e.RowIndex).Value = ""
                End If
            ElseIf DgvExpenses.Columns(e.ColumnIndex) Is ColExAdded Then
                DgvExpenses.Item(e.ColumnIndex, e.RowIndex).Value =
                IIf(getNumber(DgvExpenses.Item(e.ColumnIndex, e.RowIndex).Value) > 0,
                    getNumber(DgvExpenses.Item(e.ColumnIndex, e.RowIndex).Value), "")
                If getNumber(DgvExpenses.Item("ColExAdded", e.RowIndex).Value) > 0 Then
                    DgvExpenses.Item("ColExDiscount", e.RowIndex).Value = ""
                End If
            End If
        End If
        If e IsNot Nothing Then
            ' Both account columns open the account search, seeded with the typed text and the
            ' invoice currency.
            If DgvExpenses.Columns(e.ColumnIndex) Is ColExAccount Or DgvExpenses.Columns(e.ColumnIndex) Is ColExContraAccount Then
                FrmAccountSearch.TextSearch = DgvExpenses.CurrentCell.Value
                FrmAccountSearch.WhereSearch = "Acc_Kind = 0"
                FrmAccountSearch.Level = 4
                FrmAccountSearch.Currency = CmbCurrency.SelectedValue
                If FrmAccountSearch.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The display text goes to Value and the account id goes to Tag.
                    ' SumRecordsDiscountAndAdded reads only ColExAccount's Tag, so a row whose
                    ' search was cancelled (Tag 0) drops out of the sums.
                    DgvExpenses.CurrentCell.Value = FrmAccountSearch.LstResult.Text
                    DgvExpenses.CurrentCell.Tag = FrmAccountSearch.LstResult.SelectedValue
                Else
                    DgvExpenses.CurrentCell.Value = ""
                    DgvExpenses.CurrentCell.Tag = 0
                End If
            End If
        End If
        ' The order matters here. The expense sums are rebuilt first, and writing them fires
        ' TxtDiscountValue_TextChanged, which updates TxtNet. The remaining balance is then
        ' computed from that fresh net.
        SumRecordsDiscountAndAdded()
        TxtPayment_TextChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' An empty handler stops the grid from showing its default error dialog when a cell value
    ''' cannot be converted.
    ''' </summary>
    Private Sub DgvExpenses_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvExpenses.DataError
    End Sub
    ''' <summary>
    ''' Suppresses the default DataGridView error dialog for the item grid in the same way.
    ''' </summary>
    Private Sub DgvDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvDetails.DataError
    End Sub
    Private Sub DgvDetails_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvDetails.EditingControlShowing
        ' The grid reuses one editing TextBox across cells, so each handler is removed before it
        ' is added. Without the removal, every edit would add another subscription and the
        ' handlers would run several times.
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMaterial Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColCount Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColPrice Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColDiscount Or
            DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColNote Then
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If
        ' Only the material column records whether Enter was pressed, storing the result in
        ' BeginEditIsEnterPress.
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMaterial Then
            RemoveHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown
            AddHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown
        End If
    End Sub
    Private Sub DgvExpenses_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvExpenses.EditingControlShowing
        If DgvExpenses.Columns(DgvExpenses.CurrentCell.ColumnIndex) Is ColExDiscount Or
            DgvExpenses.Columns(DgvExpenses.CurrentCell.ColumnIndex) Is ColExAdded Then
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If
    End Sub
    ''' <summary>
    ''' This handler is shared by both grids, so the owning grid is found by its name before the
    ''' current column is read. Count, price, expense discount and expense added are formatted as
    ''' they are typed, and the flag is true only for count.
    ''' </summary>
    Private Sub TextColumn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _col As DataGridViewColumn = Nothing
        If CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView.Name = "DgvDetails" Then
            _col = DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex)
        ElseIf CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView.Name = "DgvExpenses" Then
            _col = DgvExpenses.Columns(DgvExpenses.CurrentCell.ColumnIndex)
        End If
        If _col Is ColCount Or _col Is ColPrice Or _col Is ColExDiscount Or _col Is ColExAdded Then
            setFormatNumber(sender, _col Is ColCount)
        End If
    End Sub
    Private Sub TextColumn_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMaterial Then
            BeginEditIsEnterPress = (e.KeyCode = Keys.Enter)
        End If
    End Sub
    Private Sub TextColumn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim _col As DataGridViewColumn = Nothing
        If CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView.Name = "DgvDetails" Then
            _col = DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex)
        ElseIf CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView.Name = "DgvExpenses" Then
            _col = DgvExpenses.Columns(DgvExpenses.CurrentCell.ColumnIndex)
        End If
        If _col Is ColCount Or _col Is ColPrice Or _col Is ColDiscount Or _col Is ColExDiscount Or _col Is ColExAdded Then
            ' MaxLength is set on every keypress because the editing control is shared. Without
            ' that, a limit of 3 or 9 would carry over to text columns, which are reset to 50.
            ' Three digits suit ColDiscount because SumRecords treats it as a percentage.
            CType(sender, TextBox).MaxLength = IIf(_col Is ColDiscount, 3, 9)
            filterNumberOnly(sender, e, True, "")
        Else
            CType(sender, TextBox).MaxLength = 50
        End If
    End Sub
    Private Sub DgvDetails_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellValueChanged
        ' Only edits in the first three columns (index 0 to 2) trigger a recalculation. Changes on
        ' the placeholder new row are ignored.
        If Me.Visible AndAlso DgvDetails.SelectedCells.Count > 0 AndAlso e.ColumnIndex > -1 AndAlso e.ColumnIndex < 3 Then
            If DgvDetails.NewRowIndex <> e.RowIndex Then
                SumRecords()
            End If
        End If
    End Sub
    Private Sub DgvDetails_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DgvDetails.RowsRemoved
        If Me.Visible Then
            SumRecords()
        End If
    End Sub
    Private Sub DgvExpenses_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvExpenses.RowsAdded
        If Not Me.Visible Then Return
        ' A new expense row's currency defaults to the invoice currency, but only when the
        ' currency column has rows to choose from.
        If ColExCurrency.DataSource IsNot Nothing AndAlso CType(ColExCurrency.DataSource, DataTable).Rows.Count > 0 Then
            DgvExpenses.Item("ColExCurrency", DgvExpenses.NewRowIndex).Value = CmbCurrency.SelectedValue
        End If
    End Sub
    Private Sub DgvDetails_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvDetails.RowsAdded
        If Not Me.Visible Then Return
        If ColStore.DataSource IsNot Nothing AndAlso CType(ColStore.DataSource, DataTable).Rows.Count > 0 Then
            ' The store defaults to the first store in the list. Once NewRowIndex exceeds 1, it
            ' copies the store of the row two above the placeholder. For example, starting to type
            ' in row 2 creates placeholder 3, which takes row 1's store.
            Dim _val As Long = CType(ColStore.DataSource, DataTable)(0)(0)
            If DgvDetails.NewRowIndex > 1 Then
                _val = Val(DgvDetails.Item("ColStore", DgvDetails.NewRowIndex - 2).Value)
            End If
            DgvDetails.Item("ColStore", DgvDetails.NewRowIndex).Value = _val
        End If
    End Sub
    ''' <summary>
    ''' After a row is validated, a zero or empty count or price is highlighted. Otherwise the cell
    ''' gets ColNote's back color, which serves as the row's normal color.
    ''' </summary>
    Private Sub DgvDetails_RowValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.RowValidated
        If e.RowIndex <> DgvDetails.NewRowIndex Then
            If getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColCount").Value) = 0 Then
                DgvDetails.Rows(e.RowIndex).Cells("ColCount").Style.BackColor = Color.FromArgb(244, 52, 52)
            Else
                DgvDetails.Rows(e.RowIndex).Cells("ColCount").Style.BackColor = DgvDetails.Rows(e.RowIndex).Cells("ColNote").Style.BackColor
            End If
            If getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value) = 0 Then
                DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Style.BackColor = Color.FromArgb(244, 52, 52)
            Else
                DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Style.BackColor = DgvDetails.Rows(e.RowIndex).Cells("ColNote").Style.BackColor
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds each item row's total and net, then sums them in a scratch DataTable.
    ''' </summary>
    Private Sub SumRecords()
        Dim _dt As New DataTable
        _dt.Columns.Add("Total", GetType(Double))
        _dt.Columns.Add("Discount", GetType(Double))
        _dt.Columns.Add("MaterialId", GetType(Long))
        For Each row As DataGridViewRow In DgvDetails.Rows
            ' A ColTotal Tag of zero means the total is count times price. A non-zero Tag keeps
            ' the total already in the cell. For example, count 3 at price 40 gives 120, and a 10
            ' percent discount gives a net of 108 with a discount of 12.
            If Val(row.Cells("ColTotal").Tag) = 0 Then
                row.Cells("ColTotal").Value = getNumber(row.Cells("ColCount").Value) * getNumber(row.Cells("ColPrice").Value)
            Else
                row.Cells("ColTotal").Value = getNumber(row.Cells("ColTotal").Value)
            End If
            row.Cells("ColNet").Value = getNumber(row.Cells("ColTotal").Value) - (getNumber(row.Cells("ColTotal").Value) * getNumber(row.Cells("ColDiscount").Value) / 100)
            _dt.Rows.Add(getNumber(row.Cells("ColTotal").Value),
                         (getNumber(row.Cells("ColTotal").Value) * getNumber(row.Cells("ColDiscount").Value) / 100),
                         Val(row.Cells("ColMaterial").Tag))
        Next
        ' Only rows whose material Tag is positive are summed and counted in the top-left header.
        ' Compute returns DBNull when no row matches, and that case shows 0.
        If _dt.Rows.Count > 0 AndAlso Not IsDBNull(_dt.Compute("SUM(Total)", "MaterialId>0")) Then
            TxtTotal.Text = Format(Val(_dt.Compute("SUM(Total)", "MaterialId>0")), getFormatNumber(False))
            DgvDetails.TopLeftHeaderCell.Value = _dt.Select("MaterialId>0").Count.ToString
        Else
            TxtTotal.Text = 0
            DgvDetails.TopLeftHeaderCell.Value = "0"
        End If
        If _dt.Rows.Count > 0 AndAlso Not IsDBNull(_dt.Compute("SUM(Discount)", "MaterialId>0")) Then
            TxtDiscountItems.Text = Format(Val(_dt.Compute("SUM(Discount)", "MaterialId>0")), getFormatNumber(False))
        Else
            TxtDiscountItems.Text = 0
        End If
        ' Called directly so TxtNet reflects the new totals even when the discount text does not
        ' change.
        TxtDiscountValue_TextChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Converts each expense row into the invoice currency through getExchangeRate. The rate is
    ''' written to ColExPrice and the converted amount to ColExValue.
    ''' </summary>
    Private Sub SumRecordsDiscountAndAdded()
        Dim _dt As New DataTable
        _dt.Columns.Add("Discount", GetType(Double))
        _dt.Columns.Add("Added", GetType(Double))
        _dt.Columns.Add("AccountId", GetType(Long))
        _dt.Columns.Add("ExchangeValue", GetType(Double))
        For Each row As DataGridViewRow In DgvExpenses.Rows
            Dim _discountPrice, _discountValue As Double
            Dim _methodPrice As Integer = 0
            ' _methodPrice starts at 0. When it is 0 the discount or added amount is multiplied by
            ' the rate, otherwise divided, so an addition of 50 at rate 4 becomes 200 or 12.5. The
            ' discount amount is converted the same way.
            _discountPrice = getExchangeRate(Val(row.Cells("ColExCurrency").Value), CmbCurrency.SelectedValue, _methodPrice,
                                             ModFunction.KindPrice.Breakeven, ModValues.currentLoginBranchId,
                                             CmbAccount.SelectedValue, ModValues.currentLoginUserId, Nothing)
            _discountValue = 0
            If _methodPrice = 0 Then
                _discountValue = (getNumber(row.Cells("ColExDiscount").Value) + getNumber(row.Cells("ColExAdded").Value)) * _discountPrice
            Else
                _discountValue = (getNumber(row.Cells("ColExDiscount").Value) + getNumber(row.Cells("ColExAdded").Value)) / _discountPrice
            End If
            ' Raw discount and added amounts are stored only to filter the sums. The summed figure
            ' is the converted ExchangeValue.
            _dt.Rows.Add(getNumber(row.Cells("ColExDiscount").Value),
                                       getNumber(row.Cells("ColExAdded").Value),
                                       Val(row.Cells("ColExAccount").Tag),
                                       _discountValue)
            row.Cells("ColExPrice").Value = _discountPrice
            row.Cells("ColExValue").Value = _discountValue
        Next
        ' The discount total takes converted values from rows with a positive discount and a
        ' chosen account. Rows without an account are left out even when they have an amount.
        If _dt.Rows.Count > 0 AndAlso Not IsDBNull(_dt.Compute("SUM(ExchangeValue)", "Discount > 0 AND AccountId > 0")) Then
            TxtDiscountValue.Text = Format(Val(_dt.Compute("SUM(ExchangeValue)", "Discount > 0 AND AccountId > 0")), getFormatNumber(False))
        Else
            TxtDiscountValue.Text = 0
        End If
        ' The added total is built in the same way from rows with a positive added amount.
        If _dt.Rows.Count > 0 AndAlso Not IsDBNull(_dt.Compute("SUM(ExchangeValue)", "Added > 0 AND AccountId > 0")) Then
            TxtAddedValue.Text = Format(Val(_dt.Compute("SUM(ExchangeValue)", "Added > 0 AND AccountId > 0")), getFormatNumber(False))
        Else
            TxtAddedValue.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Serves both TxtDiscountValue and TxtAddedValue. The net is total minus item discounts minus
    ''' expense discounts plus additions, so 1000 − 50 − 30 + 20 gives 940.
    ''' </summary>
    Private Sub TxtDiscountValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDiscountValue.TextChanged, TxtAddedValue.TextChanged
        setFormatNumber(sender, False)
        TxtNet.Text = Format(getNumber(TxtTotal.Text) - getNumber(TxtDiscountItems.Text) - getNumber(TxtDiscountValue.Text) + getNumber(TxtAddedValue.Text), getFormatNumber(False))
    End Sub
    Private Sub TxtPayment_TextChanged(sender As Object, e As EventArgs) Handles TxtPayment.TextChanged
        setFormatNumber(sender, False)
        ' The remaining amount is the account balance (credit minus debit) with the net less the
        ' payment, when it goes through another account than the invoice's, on the side the code
        ' posts it (debit for 102 and 106); its side is shown as text 54 or 55.
        TxtRemaining.Tag = Val(TxtAccountBalance.Tag) + IIf(InvoiceCode = 102 Or InvoiceCode = 106, -1, 1) * (getNumber(TxtNet.Text) - IIf(CmbAccount.SelectedValue <> CmbCashAccount.SelectedValue, getNumber(TxtPayment.Text), 0))
        ' The text shows the magnitude only, and the label suffix carries the sign. A value of
        ' zero or below selects text 54, and a positive value selects text 55. For example, a
        ' balance of 500 with net 300 and a payment of 100 through another cash account gives 700,
        ' which selects 55.
        TxtRemaining.Text = Format(Math.Abs(Val(TxtRemaining.Tag)), getFormatNumber(False))
        If Val(TxtRemaining.Tag) <= 0 Then
            Label12.Text = Label12.Tag & " (" & getLanguage(54) & ")"
        Else
            Label12.Text = Label12.Tag & " (" & getLanguage(55) & ")"
        End If
    End Sub
    Private Sub DgvExpenses_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DgvExpenses.RowsRemoved
        ' Passing Nothing skips the edit logic in DgvExpenses_CellEndEdit and only recalculates
        ' the expense and remaining totals.
        If Me.Visible Then DgvExpenses_CellEndEdit(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Applies the numeric key filter to the discount and payment boxes. TxtAddedValue is not
    ''' listed here.
    ''' </summary>
    Private Sub TxtDiscountValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiscountValue.KeyPress, TxtPayment.KeyPress
        filterNumberOnly(sender, e, True, "")
    End Sub

End Class
