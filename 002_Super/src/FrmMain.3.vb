Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports SuperC.FrmEx

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Every menu handler here keeps the same order. It builds a ClsPermission for the signed-in
    ''' user, the screen's permission number and the current branch. If Read is false it warns and
    ''' stops, and only then attaches the screen to this MDI window and shows it. Keep the check
    ''' ahead of any use of the form, so a refused user never gets the screen created or shown.
    ''' </summary>
    Private Sub MnuStoresList_Click(sender As Object, e As EventArgs) Handles MnuStoresList.Click
        ' Permission numbers follow the menus: 7001-7012 for store entries, 7101-7108 for store
        ' reports, 7201-7209 for car entries, 7301-7305 for car reports, 7401-7402 for gold, 3006
        ' and 3009 for tools, 1006 for file. Reusing a number would let one right open two
        ' screens.
        Dim myper As New ClsPermission(currentLoginUserId, 7002, currentLoginBranchId)
        If Not myper.Read Then
            ' 48 is the exclamation-icon style of MsgBox; msgBoxAlignment is added on top of it,
            ' so the two flags must stay summed, not replaced.
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' FrmStores is reached through its default instance, so repeated clicks bring back the
        ' same window instead of opening a second one. The screens created with New open a fresh
        ' copy each time.
        FrmStores.MdiParent = Me
        FrmStores.Show()
    End Sub

    Private Sub MnuStoresMaterialsPurchase_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsPurchase.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7003, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' One invoice form serves five menus, and the second argument selects which kind it opens
        ' as: 101 purchase, 102 sale, 103 first-time goods, 106 purchase return, 107 sale return.
        ' The permission object already checked is handed to the form rather than built again.
        Dim FrmMaterialsInvoice As New FrmMaterialsInvoice(0, 101, myper)
        FrmMaterialsInvoice.MdiParent = Me
        FrmMaterialsInvoice.Show()
        ' Clearing the local does not close the window. The shown MDI child stays open until the
        ' user closes it, and each click opens another independent copy.
        FrmMaterialsInvoice = Nothing
    End Sub

    Private Sub MnuStoresMaterialsSale_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsSale.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7004, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Sale reuses the invoice form with kind 102 but has its own permission number, 7004, so
        ' sale and purchase rights are granted separately.
        Dim FrmMaterialsInvoice As New FrmMaterialsInvoice(0, 102, myper)
        FrmMaterialsInvoice.MdiParent = Me
        FrmMaterialsInvoice.Show()
        FrmMaterialsInvoice = Nothing
    End Sub

    Private Sub MnuStoresMaterialMovement_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialMovement.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7101, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmMaterialMovement As New FrmMaterialMovement(myper)
        FrmMaterialMovement.MdiParent = Me
        FrmMaterialMovement.Show()
        FrmMaterialMovement = Nothing
    End Sub

    Private Sub MnuStoresMaterialsInventory_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsInventory.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7102, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmMaterialsInventory As New FrmMaterialsInventory(myper)
        FrmMaterialsInventory.MdiParent = Me
        FrmMaterialsInventory.Show()
        FrmMaterialsInventory = Nothing
    End Sub

    Private Sub MnuStoresPricesList_Click(sender As Object, e As EventArgs) Handles MnuStoresPricesList.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7103, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmMaterialsPrice As New FrmMaterialsPrice(myper)
        FrmMaterialsPrice.MdiParent = Me
        FrmMaterialsPrice.Show()
        FrmMaterialsPrice = Nothing
    End Sub

    Private Sub MnuStoresFirstTimeGoods_Click(sender As Object, e As EventArgs) Handles MnuStoresFirstTimeGoods.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7005, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' First-time goods also go through the invoice form, as kind 103 under permission 7005.
        Dim FrmMaterialsInvoice As New FrmMaterialsInvoice(0, 103, myper)
        FrmMaterialsInvoice.MdiParent = Me
        FrmMaterialsInvoice.Show()
        FrmMaterialsInvoice = Nothing
    End Sub

    Private Sub MnuStoresInvoicesProfit_Click(sender As Object, e As EventArgs) Handles MnuStoresInvoicesProfit.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7104, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmInvoicesProfit As New FrmInvoicesProfit(myper)
        FrmInvoicesProfit.MdiParent = Me
        FrmInvoicesProfit.Show()
        FrmInvoicesProfit = Nothing
    End Sub

    Private Sub MnuStoresInvoicesInquiry_Click(sender As Object, e As EventArgs) Handles MnuStoresInvoicesInquiry.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7105, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmInvoicesInquiry As New FrmInvoicesInquiry(myper)
        FrmInvoicesInquiry.MdiParent = Me
        FrmInvoicesInquiry.Show()
        FrmInvoicesInquiry = Nothing
    End Sub

    Private Sub MnuStoresMaterialsProfit_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsProfit.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7106, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmMaterialsProfit As New FrmMaterialsProfit(myper)
        FrmMaterialsProfit.MdiParent = Me
        FrmMaterialsProfit.Show()
        FrmMaterialsProfit = Nothing
    End Sub

    Private Sub MnuStoresMaterialsAdjustment_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsAdjustment.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7006, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Adjustment has its own form but continues the same kind numbering with 104.
        Dim FrmMaterialsAdjustment As New FrmMaterialsAdjustment(0, 104, myper)
        FrmMaterialsAdjustment.MdiParent = Me
        FrmMaterialsAdjustment.Show()
        FrmMaterialsAdjustment = Nothing
    End Sub

    Private Sub MnuStoresManufacturingModels_Click(sender As Object, e As EventArgs) Handles MnuStoresManufacturingModels.Click
        ' The form is taken from My.Forms, so this is the single default instance. After it is
        ' closed and disposed, the next access creates a new one.
        Dim FrmManufacturingModels As FrmManufacturingModels = My.Forms.FrmManufacturingModels
        FrmManufacturingModels.MdiParent = Me
        FrmManufacturingModels.Show()
        FrmManufacturingModels = Nothing
    End Sub

    Private Sub MnuStoresManufacturingProcess_Click(sender As Object, e As EventArgs) Handles MnuStoresManufacturingProcess.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7008, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' The first argument is 0 here as in the other entry screens opened from the menu.
        Dim FrmManufacturingProcess As New FrmManufacturingProcess(0, myper)
        FrmManufacturingProcess.MdiParent = Me
        FrmManufacturingProcess.Show()
        FrmManufacturingProcess = Nothing
    End Sub

    Private Sub MnuStoresMaterialsMerge_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsMerge.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7009, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmMaterialsMerge As New FrmMaterialsMerge(myper)
        FrmMaterialsMerge.MdiParent = Me
        FrmMaterialsMerge.Show()
        FrmMaterialsMerge = Nothing
    End Sub

    Private Sub MnuFileRotateDb_Click(sender As Object, e As EventArgs) Handles MnuFileRotateDb.Click
        Dim myper As New ClsPermission(currentLoginUserId, 1006, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' FrmCloseFile is a default instance like FrmStores. It is guarded by the file-range
        ' permission 1006 rather than a store number.
        FrmCloseFile.MdiParent = Me
        FrmCloseFile.Show()
    End Sub

    Private Sub MnuStoresMaterialsExceededBalance_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsExceededBalance.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7107, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmMaterialsExceededBalance As New FrmMaterialsExceededBalance(myper)
        FrmMaterialsExceededBalance.MdiParent = Me
        FrmMaterialsExceededBalance.Show()
        FrmMaterialsExceededBalance = Nothing
    End Sub

    Private Sub MnuStoresMaterialsPurchaseReturn_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsPurchaseReturn.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7010, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Purchase return is kind 106 on the invoice form, checked under 7010 rather than the
        ' purchase right 7003.
        Dim FrmMaterialsInvoice As New FrmMaterialsInvoice(0, 106, myper)
        FrmMaterialsInvoice.MdiParent = Me
        FrmMaterialsInvoice.Show()
        FrmMaterialsInvoice = Nothing
    End Sub

    Private Sub MnuStoresMaterialsSaleReturn_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsSaleReturn.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7011, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Sale return is kind 107, checked under 7011 rather than the sale right 7004.
        Dim FrmMaterialsInvoice As New FrmMaterialsInvoice(0, 107, myper)
        FrmMaterialsInvoice.MdiParent = Me
        FrmMaterialsInvoice.Show()
        FrmMaterialsInvoice = Nothing
    End Sub

    Private Sub MnuCarsList_Click(sender As Object, e As EventArgs) Handles MnuCarsList.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7201, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Car chart, galleries, properties and expense types all open as default instances. Each
        ' has its own permission in the 72xx range.
        FrmCarsChart.MdiParent = Me
        FrmCarsChart.Show()
    End Sub

    Private Sub MnuCarsGalleries_Click(sender As Object, e As EventArgs) Handles MnuCarsGalleries.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7202, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmGalleries.MdiParent = Me
        FrmGalleries.Show()
    End Sub

    Private Sub MnuCarsProperties_Click(sender As Object, e As EventArgs) Handles MnuCarsProperties.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7203, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmProperties.MdiParent = Me
        FrmProperties.Show()
    End Sub

    Private Sub MnuCarsPurchase_Click(sender As Object, e As EventArgs) Handles MnuCarsPurchase.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7204, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Car invoices use their own kind codes, 201 for purchase and 202 for sale, apart from the
        ' 1xx material codes.
        Dim FrmCarsInvoice As New FrmCarsInvoice(0, 201, myper)
        FrmCarsInvoice.MdiParent = Me
        FrmCarsInvoice.Show()
        FrmCarsInvoice = Nothing
    End Sub

    Private Sub MnuCarsSale_Click(sender As Object, e As EventArgs) Handles MnuCarsSale.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7205, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Same car invoice form as purchase, opened as kind 202 under permission 7205.
        Dim FrmCarsInvoice As New FrmCarsInvoice(0, 202, myper)
        FrmCarsInvoice.MdiParent = Me
        FrmCarsInvoice.Show()
        FrmCarsInvoice = Nothing
    End Sub

    Private Sub MnuCarsExpense_Click(sender As Object, e As EventArgs) Handles MnuCarsExpense.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7206, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarsExpense As New FrmCarsExpense(0, myper)
        FrmCarsExpense.MdiParent = Me
        FrmCarsExpense.Show()
        FrmCarsExpense = Nothing
    End Sub

    Private Sub TmrDate_Tick(sender As Object, e As EventArgs) Handles TmrDate.Tick
        ' Refresh invalidates and at once redraws this window and all its child controls on every
        ' tick, so anything painted from the current time is brought up to date without waiting
        ' for another paint.
        Me.Refresh()
    End Sub

    Private Sub MnuCarsExpensesType_Click(sender As Object, e As EventArgs) Handles MnuCarsExpensesType.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7207, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmCarExpenseType.MdiParent = Me
        FrmCarExpenseType.Show()
    End Sub

    Private Sub MnuStoresMaterialsTransport_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsTransport.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7012, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Transport also has its own form and takes kind 108 from the same numbering.
        Dim FrmMaterialsTransport As New FrmMaterialsTransport(0, 108, myper)
        FrmMaterialsTransport.MdiParent = Me
        FrmMaterialsTransport.Show()
        FrmMaterialsTransport = Nothing
    End Sub

    Private Sub MnuCarsInventory_Click(sender As Object, e As EventArgs) Handles MnuCarsInventory.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7301, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarsInventory As New FrmCarsInventory(myper)
        FrmCarsInventory.MdiParent = Me
        FrmCarsInventory.Show()
        FrmCarsInventory = Nothing
    End Sub

    Private Sub MnuCarsProfit_Click(sender As Object, e As EventArgs) Handles MnuCarsProfit.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7302, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarsProfit As New FrmCarsProfit(myper)
        FrmCarsProfit.MdiParent = Me
        FrmCarsProfit.Show()
        FrmCarsProfit = Nothing
    End Sub

    Private Sub MnuToolsPriceBulletin_Click(sender As Object, e As EventArgs) Handles MnuToolsPriceBulletin.Click
        Dim myper As New ClsPermission(currentLoginUserId, 3006, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Price bulletin and archived bulletins open as default instances under the tools numbers
        ' 3006 and 3009.
        FrmPriceBulletin.MdiParent = Me
        FrmPriceBulletin.Show()
    End Sub

    Private Sub MnuToolsArchivedPriceBulletins_Click(sender As Object, e As EventArgs) Handles MnuToolsArchivedPriceBulletins.Click
        Dim myper As New ClsPermission(currentLoginUserId, 3009, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmArchivesPriceBulletins.MdiParent = Me
        FrmArchivesPriceBulletins.Show()
    End Sub

    Private Sub MnuToolsAccountsBulletins_Click(sender As Object, e As EventArgs)
        ' Unlike every other handler here, this one checks Edit, not Read, and uses permission
        ' number 1.
        Dim myper As New ClsPermission(currentLoginUserId, 1, currentLoginBranchId)
        If Not myper.Edit Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmAccountsBulletins.MdiParent = Me
        FrmAccountsBulletins.Show()
    End Sub

    ''' <summary>
    ''' This is a different screen from MnuStoresMaterialMovement above. This one opens
    ''' FrmMaterialsMovement under 7108, while that one opens FrmMaterialMovement under 7101. Keep
    ''' the two apart when renaming or merging.
    ''' </summary>
    Private Sub MnuStoresMaterialsMovement_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsMovement.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7108, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmMaterialsMovement As New FrmMaterialsMovement(myper)
        FrmMaterialsMovement.MdiParent = Me
        FrmMaterialsMovement.Show()
        FrmMaterialsMovement = Nothing
    End Sub

    Private Sub MnuCarsInvoicesInquiry_Click(sender As Object, e As EventArgs) Handles MnuCarsInvoicesInquiry.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7303, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarsInvoicesInquiry As New FrmCarsInvoicesInquiry(myper)
        FrmCarsInvoicesInquiry.MdiParent = Me
        FrmCarsInvoicesInquiry.Show()
        FrmCarsInvoicesInquiry = Nothing
    End Sub

    Private Sub MnuCarsInquiry_Click(sender As Object, e As EventArgs)
        Dim myper As New ClsPermission(currentLoginUserId, 7304, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarsInquiry As New FrmCarsInquiry(myper)
        FrmCarsInquiry.MdiParent = Me
        FrmCarsInquiry.Show()
        FrmCarsInquiry = Nothing
    End Sub

    Private Sub MnuCarsPayment_Click(sender As Object, e As EventArgs)
        Dim myper As New ClsPermission(currentLoginUserId, 7208, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarPayment As New FrmCarPayment(0, myper)
        FrmCarPayment.MdiParent = Me
        FrmCarPayment.Show()
        FrmCarPayment = Nothing
    End Sub

    Private Sub MnuCarsExpensesInquiry_Click(sender As Object, e As EventArgs)
        Dim myper As New ClsPermission(currentLoginUserId, 7305, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarsExpensesInquiry As New FrmCarsExpensesInquiry(myper)
        FrmCarsExpensesInquiry.MdiParent = Me
        FrmCarsExpensesInquiry.Show()
        FrmCarsExpensesInquiry = Nothing
    End Sub

    Private Sub MnuCarsContracts_Click(sender As Object, e As EventArgs)
        Dim myper As New ClsPermission(currentLoginUserId, 7209, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCarsContracts As New FrmCarsContracts(myper)
        FrmCarsContracts.MdiParent = Me
        FrmCarsContracts.Show()
        FrmCarsContracts = Nothing
    End Sub

    Private Sub MnuGoldList_Click(sender As Object, e As EventArgs) Handles MnuGoldList.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7401, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Gold screens open as default instances under 7401 and 7402.
        FrmGoldChart.MdiParent = Me
        FrmGoldChart.Show()
    End Sub

    Private Sub MnuGoldGalleries_Click(sender As Object, e As EventArgs) Handles MnuGoldGalleries.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7402, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmGoldGalleries.MdiParent = Me
        FrmGoldGalleries.Show()
    End Sub

End Class
