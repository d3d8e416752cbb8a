' Drives the detail grid of a gold invoice: it prices each line, looks materials up through a
' search dialog, filters numeric typing, gives new rows defaults, highlights lines with no weight
' or price, and totals purchases and sales. When a cell editor opens, key and text handlers are
' attached to it. When an edit ends, the row is recomputed and then SumRecords rebuilds every line
' and the summary boxes. Adding or removing rows, or changing values, also calls SumRecords once
' the form is visible. The handlers share the BeginEdit fields and a flag in the Total cell's Tag
' that chooses whether price or total is the entered figure.
Option Strict Off
Imports Telerik.WinControls.UI
Imports System.Data.SqlClient

Partial Public Class FrmGoldInvoice
    Inherits System.Windows.Forms.Form

    Private Sub DgvDetails_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellEndEdit
        If DgvDetails.Columns(e.ColumnIndex) Is ColCount Or DgvDetails.Columns(e.ColumnIndex) Is ColWeight Or DgvDetails.Columns(e.ColumnIndex) Is ColPrice Or DgvDetails.Columns(e.ColumnIndex) Is ColTotal Or DgvDetails.Columns(e.ColumnIndex) Is ColDiscountValue Or DgvDetails.Columns(e.ColumnIndex) Is ColDiscountWeight Or DgvDetails.Columns(e.ColumnIndex) Is ColAddedValue Or DgvDetails.Columns(e.ColumnIndex) Is ColAddedWeight Then
            ' A numeric cell is written back as its parsed number, or blanked when that number is
            ' not above zero, so zero and junk input both show as empty.
            DgvDetails(e.ColumnIndex, e.RowIndex).Value = IIf(getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value) > 0, _
                                                          getNumber(DgvDetails(e.ColumnIndex, e.RowIndex).Value), "")
            Dim price, Total, Net As Double
            ' A zero Tag on the Total cell means total follows price times weight. Any other Tag
            ' means the total was typed, so price is derived from it: total 500 over weight 10
            ' gives price 50.
            If Val(DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Tag) = 0 Then
                price = getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value)
                Total = (getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value) * getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColWeight").Value))
            Else
                price = getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Value) / getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColWeight").Value)
                Total = getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Value)
            End If
            ' Discount is a flat value plus a weight-based part priced at the line price. For
            ' example, value 20 plus weight 0.5 at price 50 gives 20 + 25 = 45.
            Dim DiscountValue As Double = getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColDiscountValue.Name).Value) + _
                                        (getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColDiscountWeight.Name).Value) * _
                                         getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColPrice.Name).Value))
            ' Added works the same way: value 10 plus weight 0.2 at price 50 gives 20.
            Dim AddedValue As Double = getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColAddedValue.Name).Value) + _
                                       (getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColAddedWeight.Name).Value) * _
                                        getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColPrice.Name).Value))
            ' Continuing the example, a total of 1000 gives net 1000 - 45 + 20 = 975.
            Net = Total - DiscountValue + AddedValue
            ' Results that are not above zero are shown as blank cells, not as 0.
            If price > 0 Then DgvDetails.Rows(e.RowIndex).Cells(ColPrice.Name).Value = price Else DgvDetails.Rows(e.RowIndex).Cells(ColPrice.Name).Value = ""
            If Total > 0 Then DgvDetails.Rows(e.RowIndex).Cells(ColTotal.Name).Value = Total Else DgvDetails.Rows(e.RowIndex).Cells(ColTotal.Name).Value = ""
            If Net > 0 Then DgvDetails.Rows(e.RowIndex).Cells(ColNet.Name).Value = Net Else DgvDetails.Rows(e.RowIndex).Cells(ColNet.Name).Value = ""
        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColMaterial Then
            ' The typed text seeds the search dialog, so the dialog opens already filtered on it.
            FrmGoldSearch.TextSearch = DgvDetails.CurrentCell.Value
            ' The dialog is skipped when the id and name match what they were when editing began
            ' and the edit did not end with Enter. Leaving the cell untouched therefore does not
            ' reopen the search.
            If BeginEditMaterialId = Val(DgvDetails.CurrentCell.Tag) And BeginEditMaterialName = DgvDetails.CurrentCell.Value And Not BeginEditIsEnterPress Then Exit Sub
            If FrmGoldSearch.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso FrmGoldSearch.LstResult.SelectedItems.Count > 0 Then
                ' Every selected result gets its own row: the current row takes the first, and a
                ' new row is added after each one except the last.
                For i = 0 To FrmGoldSearch.LstResult.SelectedItems.Count - 1
                    ' The cell shows the result's second column and keeps its first column, the
                    ' id, in the Tag. SumRecords later counts and totals only rows whose Tag is
                    ' above zero.
                    DgvDetails.CurrentCell.Value = FrmGoldSearch.LstResult.SelectedItems(i).Item(1)
                    DgvDetails.CurrentCell.Tag = FrmGoldSearch.LstResult.SelectedItems(i).Item(0)
                    ' Looks up the chosen material's currency and default weight by its id.
                    Dim dt As DataTable = _
                    ClsDb.GetDataTable("Tb_Gold", "CurrencyId, DefaultWeight, Karat, Share ", "Id = " & CLng(Val(DgvDetails.CurrentCell.Tag)), "")
                    ' A freshly chosen material starts with a count of 1, even when the lookup
                    ' returns no row.
                    DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells(ColCount.Name).Value = 1
                    If dt.Rows.Count > 0 Then
                        Dim kind As Integer = getSelectedIndexComboBoxCell(DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells(ColKind.Name))
                        Dim Gold_CurrencyId As Integer = CInt(dt.Rows(0)("CurrencyId"))
                        Dim Sp_CurrencyId As Integer = CInt(CmbCurrency.SelectedValue)
                        ' Converts the material's currency into the invoice currency. Kind 0 asks
                        ' for the purchase rate and any other kind asks for the sale rate, scoped
                        ' to the current branch, account and user.
                        Dim price As Double = getExchangeRate(Gold_CurrencyId, Sp_CurrencyId, ModFunction.MethodPrice.Mul, IIf(kind = 0, ModFunction.KindPrice.Purchase, ModFunction.KindPrice.Sale), _
                                                              currentLoginBranchId, CInt(CmbAccount.SelectedValue), currentLoginUserId, Nothing)

                        DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells(ColPrice.Name).Value = Format(price, getFormatNumber(False))
                        ' The material's default weight is prefilled, so a line is priced as soon
                        ' as it is chosen.
                        DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells(ColWeight.Name).Value = Format(dt.Rows(0)("DefaultWeight"), getFormatNumber(False))
                    End If
                    If i < FrmGoldSearch.LstResult.SelectedItems.Count - 1 Then 'If Not last row
                        DgvDetails.Rows.Add()
                        ' Moves to the row just above the last grid row, which is the row Rows.Add
                        ' created, so the next pass of the loop fills it.
                        DgvDetails.CurrentCell = DgvDetails.Rows(DgvDetails.Rows.Count - 2).Cells(ColMaterial.Name)
                        ' The added row starts with the first entry of the gallery list.
                        DgvDetails(ColGallery.Name, DgvDetails.Rows.Count - 2).Value = CType(ColGallery.DataSource, DataTable)(0).Item(0)
                    End If
                Next
            Else
                ' Cancelling the dialog or choosing nothing clears the material, and its Tag of 0
                ' keeps the row out of the totals.
                DgvDetails.CurrentCell.Value = ""
                DgvDetails.CurrentCell.Tag = 0
            End If
        End If
        ' Clears the begin-edit snapshot and the Enter flag after every edit, so the check above
        ' never compares against an older edit.
        BeginEditMaterialId = 0
        BeginEditMaterialName = ""
        BeginEditIsEnterPress = False
        ' Runs on every end edit, whichever column was edited, so the summary boxes stay current.
        SumRecords()
    End Sub

    ''' <summary>
    ''' With this handler attached the grid does not show its own error dialog, and data errors are
    ''' silently ignored.
    ''' </summary>
    Private Sub DgvDetails_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DgvDetails.DataError

    End Sub

    Private Sub DgvDetails_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvDetails.EditingControlShowing
        ' The material column and the numeric columns get the shared key and text handlers. The
        ' Total column is left out here, so it gets no handlers when its editor opens.
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMaterial Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColCount Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColWeight Or _
                                                                                   DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColPrice Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColDiscountValue Or _
                                                                                   DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColDiscountWeight Or DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAddedValue Or _
                                                                                   DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColAddedWeight Then
            ' The grid reuses one editing TextBox, so each handler is removed before it is added.
            ' Otherwise every new edit would stack another copy of the handler.
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextColumn_KeyPress
            RemoveHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
            AddHandler CType(e.Control, TextBox).TextChanged, AddressOf TextColumn_TextChanged
        End If
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMaterial Then
            ' Only the material column tracks key-down, which records whether the edit is being
            ' ended with Enter.
            RemoveHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown
            AddHandler CType(e.Control, TextBox).PreviewKeyDown, AddressOf TextColumn_PreviewKeyDown
        End If
    End Sub

    Private Sub TextColumn_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Column As DataGridViewColumn = Nothing
        ' Column stays Nothing for any other grid, so nothing below matches and the text is left
        ' alone.
        If CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView.Name = "DgvDetails" Then
            Column = DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex)
        End If
        If Column Is ColCount Or Column Is ColWeight Or _
           Column Is ColPrice Or Column Is ColTotal Or Column Is ColDiscountValue Or _
           Column Is ColDiscountWeight Or Column Is ColAddedValue Or Column Is ColAddedWeight Then
            ' Reformats the numeric text as the user types, on the columns listed above.
            setFormatNumber(sender, False)
        End If
    End Sub

    Private Sub TextColumn_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        If DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex) Is ColMaterial Then
            ' Records whether the most recent key in the material editor was Enter. CellEndEdit
            ' uses this to force the search even when the text is unchanged.
            BeginEditIsEnterPress = e.KeyCode = Keys.Enter
        End If
    End Sub

    Private Sub TextColumn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Column As DataGridViewColumn = Nothing
        If CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView.Name = "DgvDetails" Then
            Column = DgvDetails.Columns(DgvDetails.CurrentCell.ColumnIndex)
        End If
        If Column Is ColCount Or Column Is ColWeight Or _
           Column Is ColPrice Or Column Is ColDiscountValue Or _
           Column Is ColDiscountWeight Or Column Is ColAddedValue Or Column Is ColAddedWeight Then
            ' Numeric columns are limited to 9 characters and filtered to numeric keys. All other
            ' columns, the material name included, allow up to 50 characters.
            CType(sender, TextBox).MaxLength = 9
            filterNumberOnly(sender, e, True, "")
        Else
            CType(sender, TextBox).MaxLength = 50
        End If
    End Sub

    Private Sub DgvDetails_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvDetails.CellValueChanged
        ' Skips recalculation while the form is hidden, for example while rows are being loaded
        ' before it is shown.
        If Me.Visible Then
            ' Only value changes in the first three columns trigger a recalculation. Changes on
            ' the blank new row are ignored.
            If DgvDetails.SelectedCells.Count > 0 AndAlso e.ColumnIndex > -1 AndAlso e.ColumnIndex < 3 Then
                If DgvDetails.NewRowIndex = e.RowIndex Then Exit Sub
                SumRecords()
            End If
        End If
    End Sub

    Private Sub DgvDetails_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DgvDetails.RowsRemoved
        If Me.Visible Then SumRecords()
    End Sub

    Private Sub DgvDetails_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DgvDetails.RowsAdded
        If Me.Visible Then
            ' The new row's kind is copied from the row two above it, when such a row exists. With
            ' NewRowIndex 5 it copies from row 3, and with NewRowIndex below 2 it falls back to
            ' index 0.
            If DgvDetails.NewRowIndex < 2 Then
                setSelectedIndexComboBoxCell(DgvDetails.Item(ColKind.Name, DgvDetails.NewRowIndex), 0)
            Else
                setSelectedIndexComboBoxCell(DgvDetails.Item(ColKind.Name, DgvDetails.NewRowIndex), getSelectedIndexComboBoxCell(DgvDetails.Item(ColKind.Name, DgvDetails.NewRowIndex - 2)))
            End If
            'Set Default Gallery
            If ColGallery.DataSource IsNot Nothing AndAlso CType(ColGallery.DataSource, DataTable).Rows.Count > 0 Then
                ' The gallery defaults to the first gallery's Id, then follows the gallery of the
                ' row two above when NewRowIndex is above 1.
                Dim DefaultGalleryId As Long = CType(ColGallery.DataSource, DataTable)(0).Item("Id")
                If DgvDetails.NewRowIndex > 1 Then
                    DefaultGalleryId = Val(DgvDetails.Item(ColGallery.Name, DgvDetails.NewRowIndex - 2).Value)
                End If
                DgvDetails.Item(ColGallery.Name, DgvDetails.NewRowIndex).Value = DefaultGalleryId
            End If
        End If
    End Sub

    Private Sub DgvDetails_RowValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvDetails.RowValidated
        ' The blank new row is never marked.
        If e.RowIndex = DgvDetails.NewRowIndex Then Exit Sub

        ' A missing weight turns the weight cell's background to a highlight colour. A present
        ' weight restores the background of the line's Net cell, which is never marked.
        If getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColWeight.Name).Value) = 0 Then
            DgvDetails.Rows(e.RowIndex).Cells(ColWeight.Name).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType((244), Byte), Integer), CType(CType((52), Byte), Integer), CType(CType((52), Byte), Integer))
        Else
            DgvDetails.Rows(e.RowIndex).Cells(ColWeight.Name).Style.BackColor = DgvDetails.Rows(e.RowIndex).Cells(ColNet.Name).Style.BackColor
        End If

        ' Price gets the same marking, so lines with no weight or no price stand out.
        If getNumber(DgvDetails.Rows(e.RowIndex).Cells(ColPrice.Name).Value) = 0 Then
            DgvDetails.Rows(e.RowIndex).Cells(ColPrice.Name).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType((244), Byte), Integer), CType(CType((52), Byte), Integer), CType(CType((52), Byte), Integer))
        Else
            DgvDetails.Rows(e.RowIndex).Cells(ColPrice.Name).Style.BackColor = DgvDetails.Rows(e.RowIndex).Cells(ColNet.Name).Style.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Recomputes total and net on every grid row, copies each line into a scratch table, and sums
    ''' that table by kind into the purchase and sale boxes.
    ''' </summary>
    Private Sub SumRecords()
        Dim DtTemp As DataTable = New DataTable
        DtTemp.Columns.Add("Kind", GetType(Double))
        DtTemp.Columns.Add("Total", GetType(Double))
        DtTemp.Columns.Add("Discount", GetType(Double))
        DtTemp.Columns.Add("Added", GetType(Double))
        DtTemp.Columns.Add("Net", GetType(Double))
        DtTemp.Columns.Add("MaterialId", GetType(Long))
        For Each r As DataGridViewRow In DgvDetails.Rows
            ' A zero Total Tag means total is recomputed as weight times price. Otherwise the
            ' typed total is only re-parsed and kept.
            If Val(r.Cells(ColTotal.Name).Tag) = 0 Then
                r.Cells(ColTotal.Name).Value = getNumber(r.Cells(ColWeight.Name).Value) * getNumber(r.Cells(ColPrice.Name).Value)
            Else
                r.Cells(ColTotal.Name).Value = getNumber(r.Cells(ColTotal.Name).Value)
            End If

            Dim Kind As Double = getSelectedIndexComboBoxCell(r.Cells(ColKind.Name))
            Dim Total As Double = getNumber(r.Cells(ColTotal.Name).Value)
            Dim Discount As Double = getNumber(r.Cells(ColDiscountValue.Name).Value) + _
                                                    (getNumber(r.Cells(ColDiscountWeight.Name).Value) * _
                                                     getNumber(r.Cells(ColPrice.Name).Value))
            Dim Added As Double = getNumber(r.Cells(ColAddedValue.Name).Value) + _
                                            (getNumber(r.Cells(ColAddedWeight.Name).Value) * _
                                             getNumber(r.Cells(ColPrice.Name).Value))
            Dim Net As Double = Total - Discount + Added
            ' Net is written even when it is zero or negative, unlike the blanking done in
            ' CellEndEdit.
            r.Cells(ColNet.Name).Value = Net
            ' Rows with no material Tag, such as the blank new row, are stored with MaterialId 0
            ' so that every filter below leaves them out.
            DtTemp.Rows.Add(Kind, Total, Discount, Added, Net, Val(r.Cells(ColMaterial.Name).Tag))
        Next
        If DtTemp.Rows.Count > 0 Then
            Dim PurchaseTotal As Double = 0
            Dim SaleTotal As Double = 0
            Dim PurchaseDiscountValue As Double = 0
            Dim SaleDiscountValue As Double = 0
            Dim PurchaseAddedValue As Double = 0
            Dim SaleAddedValue As Double = 0
            Dim PurchaseNet As Double = 0
            Dim SaleNet As Double = 0
            ' Compute returns DBNull when no row matches a filter, so each sum defaults to 0 in
            ' that case. Kind 0 rows count as purchases and kind 1 rows as sales.
            If Not IsDBNull(DtTemp.Compute("SUM(Total)", "MaterialId>0 AND Kind=0")) Then PurchaseTotal = Val(DtTemp.Compute("SUM(Total)", "MaterialId>0 AND Kind=0"))
            If Not IsDBNull(DtTemp.Compute("SUM(Total)", "MaterialId>0 AND Kind=1")) Then SaleTotal = Val(DtTemp.Compute("SUM(Total)", "MaterialId>0 AND Kind=1"))
            If Not IsDBNull(DtTemp.Compute("SUM(Discount)", "MaterialId>0 AND Kind=0")) Then PurchaseDiscountValue = Val(DtTemp.Compute("SUM(Discount)", "MaterialId>0 AND Kind=0"))
            If Not IsDBNull(DtTemp.Compute("SUM(Discount)", "MaterialId>0 AND Kind=1")) Then SaleDiscountValue = Val(DtTemp.Compute("SUM(Discount)", "MaterialId>0 AND Kind=1"))
            If Not IsDBNull(DtTemp.Compute("SUM(Added)", "MaterialId>0 AND Kind=0")) Then PurchaseAddedValue = Val(DtTemp.Compute("SUM(Added)", "MaterialId>0 AND Kind=0"))
            If Not IsDBNull(DtTemp.Compute("SUM(Added)", "MaterialId>0 AND Kind=1")) Then SaleAddedValue = Val(DtTemp.Compute("SUM(Added)", "MaterialId>0 AND Kind=1"))
            If Not IsDBNull(DtTemp.Compute("SUM(Net)", "MaterialId>0 AND Kind=0")) Then PurchaseNet = Val(DtTemp.Compute("SUM(Net)", "MaterialId>0 AND Kind=0"))
            If Not IsDBNull(DtTemp.Compute("SUM(Net)", "MaterialId>0 AND Kind=1")) Then SaleNet = Val(DtTemp.Compute("SUM(Net)", "MaterialId>0 AND Kind=1"))

            TxtPurchaseTotal.Text = Format(PurchaseTotal, getFormatNumber(False))
            TxtPurchaseDiscountValue.Text = Format(PurchaseDiscountValue, getFormatNumber(False))
            TxtPurchaseAddedValue.Text = Format(PurchaseAddedValue, getFormatNumber(False))
            TxtPurchaseNet.Text = Format(PurchaseNet, getFormatNumber(False))

            TxtSaleTotal.Text = Format(SaleTotal, getFormatNumber(False))
            TxtSaleDiscountValue.Text = Format(SaleDiscountValue, getFormatNumber(False))
            TxtSaleAddedValue.Text = Format(SaleAddedValue, getFormatNumber(False))
            TxtSaleNet.Text = Format(SaleNet, getFormatNumber(False))

            ' The overall net is purchases minus sales. For example, purchase net 1000 and sale
            ' net 400 give 600.
            TxtNet.Text = Format(PurchaseNet - SaleNet, getFormatNumber(False))

            ' The header corner shows how many rows carry a material, not how many grid rows
            ' exist.
            Dim RowsCount As String = DtTemp.Select("MaterialId>0").Count.ToString
            DgvDetails.TopLeftHeaderCell.Value = RowsCount
        Else
            ' With no rows at all, the purchase boxes and the row count are reset to zero.
            TxtPurchaseTotal.Text = 0
            TxtSaleTotal.Text = 0
            TxtPurchaseDiscountValue.Text = 0
            TxtPurchaseAddedValue.Text = 0
            TxtPurchaseNet.Text = 0
            DgvDetails.TopLeftHeaderCell.Value = "0"
        End If

    End Sub

End Class
