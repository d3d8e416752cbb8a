' Keeps invoice detail rows in DgvDetails consistent after a cell edit is committed. A numeric
' edit rederives price, total and net for its row. A material edit opens FrmMaterialSearch, then
' fills one row per selected result with units, per-unit prices, conversion factors, discount and
' count, loaded from Tb_Material. A unit edit picks that unit's stored price. The handler compares
' against the BeginEdit fields captured before editing, clears them at the end, and then calls
' SumRecords.
Imports System.Linq
Imports Telerik.WinControls.UI

Partial Public Class FrmMaterialsInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per committed edit. The numeric block and the material/unit branch are tested
    ''' independently, but a column belongs to only one of them.
    ''' </summary>
    Private Sub DgvDetails_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDetails.CellEndEdit
        ' Count, price, total and discount share one recalculation, so editing any of them
        ' refreshes the whole row.
        If DgvDetails.Columns(e.ColumnIndex) Is ColCount Or DgvDetails.Columns(e.ColumnIndex) Is ColPrice Or DgvDetails.Columns(e.ColumnIndex) Is ColTotal Or DgvDetails.Columns(e.ColumnIndex) Is ColDiscount Then
            ' A value that is zero, negative or not a number is blanked rather than stored as 0.
            ' Both IIf branches are evaluated, so getNumber runs twice on the cell.
            DgvDetails.Item(e.ColumnIndex, e.RowIndex).Value = IIf(ModFunction.getNumber(DgvDetails.Item(e.ColumnIndex, e.RowIndex).Value) > 0, ModFunction.getNumber(DgvDetails.Item(e.ColumnIndex, e.RowIndex).Value), "")
            ' A discount above 100 percent is cleared, so the discount below stays within 0 to
            ' 100.
            If ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColDiscount").Value) > 100 Then DgvDetails.Rows(e.RowIndex).Cells("ColDiscount").Value = ""

            Dim Price As Double
            Dim Total As Double
            ' The Tag on ColTotal picks the driving figure. When the tag is 0 or empty, price
            ' drives the total; otherwise the typed total drives the price.
            If Val(DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Tag) = 0 Then
                Price = ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value)
                ' For example, price 12.5 and count 4 give a total of 50.
                Total = ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value) * ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColCount").Value)

            Else
                ' Price is computed only when count is above zero, which avoids a division by
                ' zero. Otherwise Price stays 0 and the price cell is blanked below. For example,
                ' total 50 and count 4 give a price of 12.5.
                If ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColCount").Value) > 0 Then Price = ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Value) / ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColCount").Value)
                Total = ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Value)
            End If
            ' The discount is a percentage of the total. For example, total 200 with discount 10
            ' gives 20 off, so net is 180.
            Dim DiscountValue As Double = ((Total) * ModFunction.getNumber(DgvDetails.Rows(e.RowIndex).Cells("ColDiscount").Value)) / 100
            Dim Net As Double = (Total) - DiscountValue
            ' Zero results are written back as blanks, matching the blanking rule for typed
            ' values.
            If Price > 0 Then DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value = Price Else DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value = ""
            If Total > 0 Then DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Value = Total Else DgvDetails.Rows(e.RowIndex).Cells("ColTotal").Value = ""
            If Net > 0 Then DgvDetails.Rows(e.RowIndex).Cells("ColNet").Value = Net Else DgvDetails.Rows(e.RowIndex).Cells("ColNet").Value = ""

        End If
        ' This branch only runs when the material column was the one edited.
        If DgvDetails.Columns(e.ColumnIndex) Is ColMaterial Then
            ' The typed text becomes the search form's starting search text.
            FrmMaterialSearch.TextSearch = DgvDetails.CurrentCell.Value
            ' If the material id and name match what they were when editing began, and Enter was
            ' not pressed, the search is skipped. Leaving here also skips the reset of the
            ' BeginEdit fields and SumRecords at the end.
            If BeginEditMaterialId = Val(DgvDetails.CurrentCell.Tag) And BeginEditMaterialName = DgvDetails.CurrentCell.Value And BeginEditIsEnterPress = False Then Exit Sub
            ' A row is filled only when the dialog returns OK with at least one selection.
            ' Anything else falls to the clearing branch below.
            If FrmMaterialSearch.ShowDialog = Windows.Forms.DialogResult.OK AndAlso FrmMaterialSearch.LstResult.SelectedItems.Count > 0 Then
                Dim FindRecord As Boolean = False
                ' When the result came from a barcode, the code looks for an earlier row with the
                ' same material and unit. If it finds one, it adds one to that row's count instead
                ' of keeping a new row.
                If FrmMaterialSearch.IsBarcode Then
                    ' RowCount - 2 is the last row before the grid's new row, so the new row is
                    ' never searched.
                    For i = 0 To DgvDetails.RowCount - 2
                        If Not i = e.RowIndex Then
                            ' The merge applies only when no quantity came with the scan.
                            If FrmMaterialSearch.Qty = 0 Then
                                If FrmMaterialSearch.LstResult.SelectedItems(0)(0) = DgvDetails.Rows(i).Cells("ColMaterial").Tag Then
                                    ' MaterialUnit counts from 1 and the combo index counts from
                                    ' 0, so unit 2 matches index 1.
                                    If FrmMaterialSearch.MaterialUnit - 1 = ModFunction.getSelectedIndexComboBoxCell(DgvDetails.Rows(i).Cells("ColUnit")) Then
                                        DgvDetails.Rows(i).Cells("ColCount").Value = DgvDetails.Rows(i).Cells("ColCount").Value + 1
                                        ' The edited row is removed once its scan has been merged
                                        ' into the matching row.
                                        DgvDetails.Rows.RemoveAt(e.RowIndex)
                                        FindRecord = True
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The new row's material cell is stored whether or not a merge happened.
                    CurrentCellUseBarcode = DgvDetails.Rows(DgvDetails.NewRowIndex).Cells("ColMaterial")
                End If
                If FindRecord = False Then
                    ' Each selected result fills one row. The first fills the current row; later
                    ' ones go into rows added at the end of the loop.
                    For Index = 0 To FrmMaterialSearch.LstResult.SelectedItems.Count - 1
                        DgvDetails.CurrentCell.Value = FrmMaterialSearch.LstResult.SelectedItems(Index)(1)
                        ' Column 0 of a result is the material id, kept in Tag. Column 1 is the
                        ' name shown in the cell.
                        DgvDetails.CurrentCell.Tag = FrmMaterialSearch.LstResult.SelectedItems(Index)(0)

                        Dim SelectForPrices As String = ""
                        ' LnkPriceType.Tag chooses the price source. Values 0 to 4 read a stored
                        ' price column per unit. Values 5 to 8 call F_GetLastPriceMaterial once
                        ' for each of units 1 to 3. Any other value yields zero prices.
                        Select Case LnkPriceType.Tag
                            Case 0
                                SelectForPrices = "MaterialUnit1PriceCost AS Unit1Price, MaterialUnit2PriceCost AS Unit2Price, MaterialUnit3PriceCost AS Unit3Price"
                            Case 1
                                SelectForPrices = "MaterialUnit1PricePurchase AS Unit1Price, MaterialUnit2PricePurchase AS Unit2Price, MaterialUnit3PricePurchase AS Unit3Price"
                            Case 2
                                SelectForPrices = "MaterialUnit1PriceSale AS Unit1Price, MaterialUnit2PriceSale AS Unit2Price, MaterialUnit3PriceSale AS Unit3Price"
                            Case 3
                                SelectForPrices = "MaterialUnit1PriceDistributor AS Unit1Price, MaterialUnit2PriceDistributor AS Unit2Price, MaterialUnit3PriceDistributor AS Unit3Price"
                            Case 4
                                SelectForPrices = "MaterialUnit1PriceWhole AS Unit1Price, MaterialUnit2PriceWhole AS Unit2Price, MaterialUnit3PriceWhole AS Unit3Price"
                            Case 5
                                ' Types 5 and 6 differ only in the third argument, 0 versus 1.
                                ' Both pass 0 as the last argument.
                                SelectForPrices = "dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 1, 0, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, 0) AS Unit1Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 2, 0, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, 0) AS Unit2Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 3, 0, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, 0) AS Unit3Price"
                            Case 6
                                SelectForPrices = "dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 1, 1, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, 0) AS Unit1Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 2, 1, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, 0) AS Unit2Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 3, 1, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, 0) AS Unit3Price"
                            Case 7
                                ' Types 7 and 8 pass the selected account as the last argument
                                ' instead of 0. Otherwise they mirror 5 and 6.
                                SelectForPrices = "dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 1, 0, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, " & Val(CmbAccount.SelectedValue) & ") AS Unit1Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 2, 0, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, " & Val(CmbAccount.SelectedValue) & ") AS Unit2Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 3, 0, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, " & Val(CmbAccount.SelectedValue) & ") AS Unit3Price"
                            Case 8
                                SelectForPrices = "dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 1, 1, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, " & Val(CmbAccount.SelectedValue) & ") AS Unit1Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 2, 1, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, " & Val(CmbAccount.SelectedValue) & ") AS Unit2Price, dbo.F_GetLastPriceMaterial(" & DgvDetails.CurrentCell.Tag & ", 3, 1, " & CmbCurrency.SelectedValue & ", " & Val(ModValues.currentLoginBranchId) & ", NULL, " & Val(CmbAccount.SelectedValue) & ") AS Unit3Price"
                            Case Else
                                SelectForPrices = "0 AS Unit1Price, 0 AS Unit2Price, 0 AS Unit3Price"
                        End Select

                        Dim SelectForDiscount As String = ""
                        ' The invoice code decides whether the material's purchase discount, its
                        ' sale discount or zero is read.
                        Select Case InvoiceCode
                            Case 101, 106
                                SelectForDiscount = "MaterialDiscountPercentOnPurchase AS Discount"
                            Case 102, 107
                                SelectForDiscount = "MaterialDiscountPercentOnSale AS Discount"
                            Case Else
                                SelectForDiscount = "0 AS Discount"
                        End Select
                        ' This new combo cell receives the material's own unit names. It replaces
                        ' the row's unit cell further down.
                        Dim Col As New DataGridViewComboBoxCell
                        ' A single query fetches currency, units, conversion factors, default
                        ' units, the three prices and the discount for the chosen id.
                        Dim Dt As DataTable = ClsDb.GetDataTable("Tb_Material", "MaterialCurrencyId, MaterialUnit1, MaterialUnit2, MaterialUnit3, MaterialUnit2ToUnit1, MaterialUnit3ToUnit1, DefaultUnitOnPurchase, DefaultUnitOnSale, DefaultUnitOnInventory, " & SelectForPrices & ", " & SelectForDiscount, "Id = " & DgvDetails.CurrentCell.Tag, "")
                        If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                            ' Null or blank unit names are skipped, so the list holds at most
                            ' three names, kept in unit order.
                            If Not Dt(0)("MaterialUnit1") Is DBNull.Value AndAlso Dt(0)("MaterialUnit1").ToString.Trim.Length > 0 Then Col.Items.Add(Dt(0)("MaterialUnit1"))
                            If Not Dt(0)("MaterialUnit2") Is DBNull.Value AndAlso Dt(0)("MaterialUnit2").ToString.Trim.Length > 0 Then Col.Items.Add(Dt(0)("MaterialUnit2"))
                            If Not Dt(0)("MaterialUnit3") Is DBNull.Value AndAlso Dt(0)("MaterialUnit3").ToString.Trim.Length > 0 Then Col.Items.Add(Dt(0)("MaterialUnit3"))
                            ' The material discount overwrites the row's discount only when it is
                            ' positive. Otherwise the existing discount stays.
                            If Dt(0)("Discount") > 0 Then DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColDiscount").Value = Dt(0)("Discount")
                            ' Price types 5 to 8 are taken as returned. Every other type is
                            ' converted from the material's currency.
                            If Val(LnkPriceType.Tag) <> 5 And Val(LnkPriceType.Tag) <> 6 And Val(LnkPriceType.Tag) <> 7 And Val(LnkPriceType.Tag) <> 8 Then
                                ' After the call, mte decides the conversion. When it is 0 the
                                ' rate multiplies; otherwise it divides. For example, a price of
                                ' 10 with a rate of 4 becomes 40 or 2.5.
                                Dim mte As Integer = 0
                                Dim Exch As Double = ModFunction.getExchangeRate(Dt(0)("MaterialCurrencyId"), CmbCurrency.SelectedValue, mte, ModFunction.KindPrice.Breakeven, ModValues.currentLoginBranchId, 0, ModValues.currentLoginUserId, Nothing)
                                If mte = 0 Then
                                    DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit1Price").Value = Format(Dt(0)("Unit1Price") * Exch, ModFunction.getFormatNumber(False))
                                    DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit2Price").Value = Format(Dt(0)("Unit2Price") * Exch, ModFunction.getFormatNumber(False))
                                    DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit3Price").Value = Format(Dt(0)("Unit3Price") * Exch, ModFunction.getFormatNumber(False))
                                Else
                                    DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit1Price").Value = Format(Dt(0)("Unit1Price") / Exch, ModFunction.getFormatNumber(False))
                                    DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit2Price").Value = Format(Dt(0)("Unit2Price") / Exch, ModFunction.getFormatNumber(False))
                                    DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit3Price").Value = Format(Dt(0)("Unit3Price") / Exch, ModFunction.getFormatNumber(False))
                                End If
                            Else
                                ' The last-price functions already receive the invoice currency,
                                ' so these values are only formatted.
                                DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit1Price").Value = Format(Dt(0)("Unit1Price"), ModFunction.getFormatNumber(False))
                                DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit2Price").Value = Format(Dt(0)("Unit2Price"), ModFunction.getFormatNumber(False))
                                DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit3Price").Value = Format(Dt(0)("Unit3Price"), ModFunction.getFormatNumber(False))
                            End If
                            ' The conversion factors are copied into the row alongside the prices.
                            DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit2ToUnit1").Value = Dt(0)("MaterialUnit2ToUnit1")
                            DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit3ToUnit1").Value = Dt(0)("MaterialUnit3ToUnit1")
                        End If
                        Col.FlatStyle = FlatStyle.Flat
                        ' Items come only from Dt, so whenever the list is non-empty Dt has a row
                        ' for the default-unit lookups.
                        If Col.Items.Count > 0 Then
                            ' Unit 1 is used unless something below changes it. For example,
                            ' invoice codes other than those listed keep unit 1.
                            Dim UseUnit As Byte = 1
                            If FrmMaterialSearch.IsBarcode = False Then
                                Select Case InvoiceCode
                                    Case 101, 103, 106
                                        UseUnit = Dt(0)("DefaultUnitOnPurchase")
                                    Case 102, 107
                                        UseUnit = Dt(0)("DefaultUnitOnSale")
                                End Select
                            Else
                                ' A barcode result uses the unit encoded by the scan, not the
                                ' material's default.
                                UseUnit = FrmMaterialSearch.MaterialUnit
                            End If
                            ModFunction.setSelectedIndexComboBoxCell(Col, UseUnit - 1)
                            ' The row's price is copied from the matching per-unit column. For
                            ' example, UseUnit 2 reads ColUnit2Price.
                            DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColPrice").Value = DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit" & UseUnit & "Price").Value
                        End If
                        DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColUnit") = Col
                        ' A scanned quantity is used once and then reset to 0, so it does not
                        ' carry over to the next selection. Without one, the count is 1.
                        If FrmMaterialSearch.Qty > 0 Then
                            DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColCount").Value = FrmMaterialSearch.Qty
                            FrmMaterialSearch.Qty = 0
                        Else
                            DgvDetails.Rows(DgvDetails.CurrentCell.RowIndex).Cells("ColCount").Value = 1
                        End If
                        ' For every selection except the last, a row is added and the current cell
                        ' moves to it. The next loop pass then writes into that row through
                        ' CurrentCell.
                        If Index < FrmMaterialSearch.LstResult.SelectedItems.Count - 1 Then
                            DgvDetails.Rows.Add()
                            ' Rows.Count - 2 is the row just added, which sits above the new row.
                            DgvDetails.CurrentCell = DgvDetails.Rows(DgvDetails.Rows.Count - 2).Cells("ColMaterial")
                            ' The added row's store is set to the first value of the first row of
                            ' ColStore's table.
                            DgvDetails.Item("ColStore", DgvDetails.Rows.Count - 2).Value = DirectCast(ColStore.DataSource, DataTable)(0)(0)
                        End If
                    Next
                End If
            Else
                ' When the dialog is cancelled or nothing is selected, the material is cleared and
                ' its id is reset to 0.
                DgvDetails.CurrentCell.Value = ""
                DgvDetails.CurrentCell.Tag = 0
                CurrentCellUseBarcode = DgvDetails.CurrentCell
            End If
            getMaterialData(e.RowIndex)
        ElseIf DgvDetails.Columns(e.ColumnIndex) Is ColUnit Then
            If BeginEditMaterialUnit = ModFunction.getSelectedIndexComboBoxCell(DgvDetails.CurrentCell) Then Exit Sub
            ' The combo index counts from 0 and the price columns count from 1. For example, index
            ' 2 reads ColUnit3Price.
            DgvDetails.Rows(e.RowIndex).Cells("ColPrice").Value = DgvDetails.Rows(e.RowIndex).Cells("ColUnit" & (ModFunction.getSelectedIndexComboBoxCell(DgvDetails.Rows(e.RowIndex).Cells("ColUnit")) + 1) & "Price").Value
            getMaterialData(e.RowIndex)
        End If
        ' The values captured at the start of editing are cleared, so the next edit is compared
        ' against fresh values.
        BeginEditMaterialId = 0
        BeginEditMaterialName = ""
        BeginEditMaterialUnit = 0
        BeginEditIsEnterPress = False
        ' Invoice totals are recomputed after every edit that reaches this point.
        SumRecords()
    End Sub
End Class
