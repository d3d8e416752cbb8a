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
        ' The gate reads only the Read property of the object built just above from the user id,
        ' the number 7002 and the branch id. Whether the screen opens depends on those three
        ' values as they stand at the moment of the click.
        If Not myper.Read Then
            ' 48 is the exclamation-icon style of MsgBox; msgBoxAlignment is added on top of it,
            ' so the two flags must stay summed, not replaced.
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            ' Returning here comes before the name FrmStores is read at all. Reading a default
            ' instance creates the form when none exists yet, so a refused click constructs
            ' nothing.
            Exit Sub
        End If
        ' FrmStores is reached through its default instance, so repeated clicks bring back the
        ' same window instead of opening a second one. The screens created with New open a fresh
        ' copy each time.
        FrmStores.MdiParent = Me
        ' MdiParent is assigned before Show so the window first appears inside this form's client
        ' area. Assigning a parent that is not an MDI container throws, so this form has to stay
        ' an MDI container for these handlers to work. Show is modeless, so the handler returns at
        ' once.
        FrmStores.Show()
    End Sub

    ''' <summary>
    ''' Permission 7003 is checked here, and that same object is the third constructor argument
    ''' below. The form is handed the rights built for 7003 and the branch current at this click,
    ''' not a fresh lookup.
    ''' </summary>
    Private Sub MnuStoresMaterialsPurchase_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterialsPurchase.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7003, currentLoginBranchId)
        ' The refusal text comes from getLanguage(364) and the title from getLanguage(161), shared
        ' by every refusal in this file. MsgBox is modal, so Exit Sub runs only after the user
        ' dismisses the warning.
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' One invoice form serves five menus, and the second argument selects which kind it opens
        ' as: 101 purchase, 102 sale, 103 first-time goods, 106 purchase return, 107 sale return.
        ' The permission object already checked is handed to the form rather than built again.
        Dim FrmMaterialsInvoice As New FrmMaterialsInvoice(0, 101, myper)
        ' A new FrmMaterialsInvoice is made on each click. Two clicks on this item give two
        ' separate invoice windows, each created with the permission object of its own click.
        FrmMaterialsInvoice.MdiParent = Me
        FrmMaterialsInvoice.Show()
        ' Clearing the local does not close the window. The shown MDI child stays open until the
        ' user closes it, and each click opens another independent copy.
        FrmMaterialsInvoice = Nothing
    End Sub

    ''' <summary>
    ''' This handler differs from the purchase one only in the permission number and the kind
    ''' argument. The five invoice handlers, kinds 101, 102, 103, 106 and 107, share one shape, so a
    ''' change to how the invoice form is opened has to be repeated in each of them.
    ''' </summary>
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

    ''' <summary>
    ''' FrmMaterialMovement, singular, is built from the permission object alone, with no leading 0
    ''' and no kind code, and opens under report number 7101.
    ''' </summary>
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

    ''' <summary>
    ''' Report 7102 follows the 71xx pattern: a new window per click and myper as the single
    ''' constructor argument, so the form receives the rights that were just checked.
    ''' </summary>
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

    ''' <summary>
    ''' Report 7103 builds a new FrmMaterialsPrice each time, so several of these windows can be
    ''' open at once inside the main window.
    ''' </summary>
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

    ''' <summary>
    ''' Permission and kind numbers don't track each other. 7005 goes with kind 103 here, 7006 with
    ''' 104 on the adjustment form and 7010 with 106, so neither number can be computed from the
    ''' other.
    ''' </summary>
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

    ''' <summary>
    ''' Report 7104 is passed its permission object like the other 71xx reports. A user holding 7104
    ''' but not 7105 gets this window, while the neighbouring inquiry item shows the warning.
    ''' </summary>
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

    ''' <summary>
    ''' Report 7105 opens a new FrmInvoicesInquiry per click. The object checked here goes into the
    ''' constructor, and the local is dropped once the window is shown.
    ''' </summary>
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

    ''' <summary>
    ''' Report 7106 keeps the same order as the others: refuse first, then create, parent and show.
    ''' </summary>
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

    ''' <summary>
    ''' The adjustment form takes the same three kinds of argument as the invoice form: 0, a kind
    ''' and myper. Kind 104 goes to FrmMaterialsAdjustment, not to FrmMaterialsInvoice, in this
    ''' file.
    ''' </summary>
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

    ''' <summary>
    ''' Number 7007 guards a screen that is not created with New. The local below is only a shorter
    ''' name for the My.Forms instance.
    ''' </summary>
    Private Sub MnuStoresManufacturingModels_Click(sender As Object, e As EventArgs) Handles MnuStoresManufacturingModels.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7007, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' The form is taken from My.Forms, so this is the single default instance. After it is
        ' closed and disposed, the next access creates a new one.
        Dim FrmManufacturingModels As FrmManufacturingModels = My.Forms.FrmManufacturingModels
        FrmManufacturingModels.MdiParent = Me
        FrmManufacturingModels.Show()
        ' Clearing the local leaves My.Forms still holding the form, so the next click on this
        ' item finds that same window. The process screen under 7008 below opens a fresh copy each
        ' time instead.
        FrmManufacturingModels = Nothing
    End Sub

    ''' <summary>
    ''' 7008 is created with New and gets 0 and the permission object but no kind code. That is two
    ''' arguments, rather than the three used by the invoice, adjustment and transport forms.
    ''' </summary>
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

    ''' <summary>
    ''' Number 7009 opens FrmMaterialsMerge with the permission object as its only argument, so,
    ''' unlike the entry screens around it, no 0 is passed.
    ''' </summary>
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

    ''' <summary>
    ''' Number 1006 is also checked by MnuAccountsRotateDb_Click and MnuAccountsFinal_Click below.
    ''' Read on 1006 for a user and branch therefore opens FrmCloseFile, FrmCreateFileMoveNewDb and
    ''' FrmFinalAccounts alike.
    ''' </summary>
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

    ''' <summary>
    ''' This accounts-menu item passes the same 1006 check as the file-menu item above. The
    ''' permission object is discarded after the check, and FrmCreateFileMoveNewDb opens as a
    ''' default instance.
    ''' </summary>
    Private Sub MnuAccountsRotateDb_Click(sender As Object, e As EventArgs) Handles MnuAccountsRotateDb.Click
        Dim myper As New ClsPermission(currentLoginUserId, 1006, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmCreateFileMoveNewDb.MdiParent = Me
        FrmCreateFileMoveNewDb.Show()
    End Sub

    ''' <summary>
    ''' Report 7107 opens a new window per click, with the permission object passed in.
    ''' </summary>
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

    ''' <summary>
    ''' Purchase return sits at 7010, after the entry numbers 7001 to 7009. Adding another store
    ''' entry screen means picking a number not already taken in the 7001 to 7012 run.
    ''' </summary>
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

    ''' <summary>
    ''' Sale return mirrors the purchase return handler above with 7011 and kind 107. Kinds 106 and
    ''' 107 are the two return kinds on the shared invoice form.
    ''' </summary>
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

    ''' <summary>
    ''' After the 7201 check the object is not passed on. FrmCarsChart is a default instance and
    ''' receives nothing from this handler.
    ''' </summary>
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

    ''' <summary>
    ''' 7202 guards FrmGalleries the same way: a default instance with no permission object handed
    ''' over.
    ''' </summary>
    Private Sub MnuCarsGalleries_Click(sender As Object, e As EventArgs) Handles MnuCarsGalleries.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7202, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmGalleries.MdiParent = Me
        FrmGalleries.Show()
    End Sub

    ''' <summary>
    ''' 7203 guards FrmProperties, again as a default instance that gets nothing from the check.
    ''' </summary>
    Private Sub MnuCarsProperties_Click(sender As Object, e As EventArgs) Handles MnuCarsProperties.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7203, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmProperties.MdiParent = Me
        FrmProperties.Show()
    End Sub

    ''' <summary>
    ''' 7204 opens a new FrmCarsInvoice with 0, kind 201 and the permission object. Two clicks give
    ''' two independent car purchase windows.
    ''' </summary>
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

    ''' <summary>
    ''' 7205 and 7204 are each paired with one car kind, 202 and 201, so car sale and car purchase
    ''' rights are checked apart.
    ''' </summary>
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

    ''' <summary>
    ''' Car expense, 7206, takes 0 and the permission object but no kind code, the same two-argument
    ''' shape as FrmManufacturingProcess.
    ''' </summary>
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

    ''' <summary>
    ''' Refresh redraws the whole main window and every child control below it, including the MDI
    ''' client holding the open screens. The work done on each tick therefore grows with the number
    ''' of open screens.
    ''' </summary>
    Private Sub TmrDate_Tick(sender As Object, e As EventArgs) Handles TmrDate.Tick
        ' Refresh invalidates and at once redraws this window and all its child controls on every
        ' tick, so anything painted from the current time is brought up to date without waiting
        ' for another paint.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' 7207 guards a default instance, FrmCarExpenseType. The permission object stays in this
    ''' handler.
    ''' </summary>
    Private Sub MnuCarsExpensesType_Click(sender As Object, e As EventArgs) Handles MnuCarsExpensesType.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7207, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmCarExpenseType.MdiParent = Me
        FrmCarExpenseType.Show()
    End Sub

    ''' <summary>
    ''' Kind 108 follows 107, the sale return kind, so the 1xx kinds passed from this file run from
    ''' 101 up to 108 across the invoice, adjustment and transport forms.
    ''' </summary>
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

    ''' <summary>
    ''' 7301 opens the first car report, made new per click with the permission object as its one
    ''' argument.
    ''' </summary>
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

    ''' <summary>
    ''' 7302 follows the same new-per-click pattern, passing the checked object to FrmCarsProfit.
    ''' </summary>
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

    ''' <summary>
    ''' 3006 guards FrmPriceBulletin as a default instance. After the check the object is not used
    ''' again.
    ''' </summary>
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

    ''' <summary>
    ''' 3009 guards the archive screen the same way. Holding one of 3006 and 3009 does not open the
    ''' other screen.
    ''' </summary>
    Private Sub MnuToolsArchivedPriceBulletins_Click(sender As Object, e As EventArgs) Handles MnuToolsArchivedPriceBulletins.Click
        Dim myper As New ClsPermission(currentLoginUserId, 3009, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmArchivesPriceBulletins.MdiParent = Me
        FrmArchivesPriceBulletins.Show()
    End Sub

    Private Sub MnuToolsAccountsBulletins_Click(sender As Object, e As EventArgs) Handles MnuToolsAccountsBulletins.Click
        ' Unlike every other handler here, this one checks Edit, not Read, and uses permission
        ' number 1.
        Dim myper As New ClsPermission(currentLoginUserId, 1, currentLoginBranchId)
        ' A user with Read but no Edit on number 1 is refused here, with the same warning text
        ' used elsewhere for missing Read.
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
        ' This screen is made new per click, like FrmMaterialMovement under 7101, so both movement
        ' windows can be open side by side without one replacing the other.
        Dim FrmMaterialsMovement As New FrmMaterialsMovement(myper)
        FrmMaterialsMovement.MdiParent = Me
        FrmMaterialsMovement.Show()
        FrmMaterialsMovement = Nothing
    End Sub

    ''' <summary>
    ''' Car invoice inquiry, 7303, takes only the permission object, with no leading 0.
    ''' </summary>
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

    ''' <summary>
    ''' 7304 is another car report that takes only the permission object.
    ''' </summary>
    Private Sub MnuCarsInquiry_Click(sender As Object, e As EventArgs) Handles MnuCarsInquiry.Click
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

    ''' <summary>
    ''' Payment sits at 7208 in the 72xx entry range rather than the 73xx report range. Like the
    ''' other entry screens, it is created with 0 ahead of the permission object.
    ''' </summary>
    Private Sub MnuCarsPayment_Click(sender As Object, e As EventArgs) Handles MnuCarsPayment.Click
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

    ''' <summary>
    ''' 7305 is the highest car report number checked in this file.
    ''' </summary>
    Private Sub MnuCarsExpensesInquiry_Click(sender As Object, e As EventArgs) Handles MnuCarsExpensesInquiry.Click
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

    ''' <summary>
    ''' Contracts at 7209 are created with the permission object only, without the leading 0 that
    ''' payment under 7208 gets.
    ''' </summary>
    Private Sub MnuCarsContracts_Click(sender As Object, e As EventArgs) Handles MnuCarsContracts.Click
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

    ''' <summary>
    ''' 7401 guards FrmGoldChart as a default instance, and the object is not passed on.
    ''' </summary>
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

    ''' <summary>
    ''' 7402 guards FrmGoldGalleries the same way, as a default instance without the permission
    ''' object.
    ''' </summary>
    Private Sub MnuGoldGalleries_Click(sender As Object, e As EventArgs) Handles MnuGoldGalleries.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7402, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmGoldGalleries.MdiParent = Me
        FrmGoldGalleries.Show()
    End Sub

    ''' <summary>
    ''' Switches the open database file and repeats the sign-in sequence: pick a file, clear the
    ''' signed-in user and branch, log in when the database status allows it, then rebuild the
    ''' menus.
    ''' </summary>
    Private Sub MnuFileOpenFile_Click(sender As Object, e As EventArgs) Handles MnuFileOpenFile.Click
        ' As at the start: the file is chosen, then the login runs and the menus follow.
        FrmOpenFile.ShowDialog()
        ' The ids are cleared before any login, so no permission check after this point is built
        ' from the previous user and branch. If the login below is skipped, they stay cleared.
        currentLoginBranchId = Nothing
        currentLoginUserId = Nothing
        ' FrmLogin is shown only when currentDatabaseStatus equals 1 and checkUpdate returns True.
        ' checkUpdate is not called at all for any other status.
        If currentDatabaseStatus = 1 Then
            If checkUpdate() Then
                FrmLogin.ShowDialog()
            End If
        End If
        ' ShowMainMenu runs whether or not the login ran, so it sees either whatever values the
        ' login leaves or the cleared ids.
        ShowMainMenu()
    End Sub

    ''' <summary>
    ''' No permission object is built for backup. The default instance opens for anyone who reaches
    ''' the menu item.
    ''' </summary>
    Private Sub MnuFileDb_Backup_Click(sender As Object, e As EventArgs) Handles MnuFileDb_Backup.Click
        FrmBackup.MdiParent = Me
        FrmBackup.Show()
    End Sub

    ''' <summary>
    ''' Restore opens the same way as backup, with no check, as a default instance.
    ''' </summary>
    Private Sub MnuFileDb_Restore_Click(sender As Object, e As EventArgs) Handles MnuFileDb_Restore.Click
        FrmRetoreBackup.MdiParent = Me
        FrmRetoreBackup.Show()
    End Sub

    ''' <summary>
    ''' Chart of accounts opens as a default instance without a permission check.
    ''' </summary>
    Private Sub MnuAccountsChartOfAccounts_Click(sender As Object, e As EventArgs) Handles MnuAccountsChartOfAccounts.Click
        FrmAccountsChartOfAccounts.MdiParent = Me
        FrmAccountsChartOfAccounts.Show()
    End Sub

    Private Sub MnuAccountsJournal_Click(sender As Object, e As EventArgs) Handles MnuAccountsJournal.Click
        FrmEntriesList.MdiParent = Me
        FrmEntriesList.Show()
    End Sub

    ''' <summary>
    ''' Ledger is checked under 1003 and receives the object, so the form is built with this user's
    ''' and branch's rights for 1003.
    ''' </summary>
    Private Sub MnuAccountsLedger_Click(sender As Object, e As EventArgs) Handles MnuAccountsLedger.Click
        Dim myper As New ClsPermission(currentLoginUserId, 1003, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmLedgerAccount As New FrmLedgerAccount(myper)
        FrmLedgerAccount.MdiParent = Me
        FrmLedgerAccount.Show()
        FrmLedgerAccount = Nothing
    End Sub

    ''' <summary>
    ''' Trial balance is checked under 1001 and created new per click with the permission object.
    ''' </summary>
    Private Sub MnuAccountsTrialBalance_Click(sender As Object, e As EventArgs) Handles MnuAccountsTrialBalance.Click
        Dim myper As New ClsPermission(currentLoginUserId, 1001, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmTrailBalance As New FrmTrailBalance(myper)
        FrmTrailBalance.MdiParent = Me
        FrmTrailBalance.Show()
        FrmTrailBalance = Nothing
    End Sub

    ''' <summary>
    ''' Number 16 is checked, but the form is built with 0 only. The permission object serves as the
    ''' gate and nothing else.
    ''' </summary>
    Private Sub MnuAccountsCuttingValuation_Click(sender As Object, e As EventArgs) Handles MnuAccountsCuttingValuation.Click
        Dim myper As New ClsPermission(currentLoginUserId, 16, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCuttingValuation As New FrmCuttingValuation(0)
        FrmCuttingValuation.MdiParent = Me
        FrmCuttingValuation.Show()
        FrmCuttingValuation = Nothing
    End Sub

    ''' <summary>
    ''' Number 11 gates FrmCheckCollecting the same way: once the check passes, the form gets 0 and
    ''' no permission object.
    ''' </summary>
    Private Sub MnuAccountsChecks_Click(sender As Object, e As EventArgs) Handles MnuAccountsChecks.Click
        Dim myper As New ClsPermission(currentLoginUserId, 11, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmCheckCollecting As New FrmCheckCollecting(0)
        FrmCheckCollecting.MdiParent = Me
        FrmCheckCollecting.Show()
        FrmCheckCollecting = Nothing
    End Sub

    ''' <summary>
    ''' Transfer opens with no check, as a default instance.
    ''' </summary>
    Private Sub MnuAccountsTransfer_Click(sender As Object, e As EventArgs) Handles MnuAccountsTransfer.Click
        FrmTransfer.MdiParent = Me
        FrmTransfer.Show()
    End Sub

    Private Sub MnuAccountsCostCenters_Click(sender As Object, e As EventArgs) Handles MnuAccountsCostCenters.Click
        FrmAccountsCostCenters.MdiParent = Me
        FrmAccountsCostCenters.Show()
    End Sub

    ''' <summary>
    ''' Number 4 gates FrmAccountsDefault, and the object is dropped after the check.
    ''' </summary>
    Private Sub MnuAccountsDefaultAccounts_Click(sender As Object, e As EventArgs) Handles MnuAccountsDefaultAccounts.Click
        Dim myper As New ClsPermission(currentLoginUserId, 4, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmAccountsDefault.MdiParent = Me
        FrmAccountsDefault.Show()
    End Sub

    ''' <summary>
    ''' Funds at 1007 is made new per click and passed the permission object.
    ''' </summary>
    Private Sub MnuAccountsFunds_Click(sender As Object, e As EventArgs) Handles MnuAccountsFunds.Click
        Dim myper As New ClsPermission(currentLoginUserId, 1007, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmFunds As New FrmFunds(myper)
        FrmFunds.MdiParent = Me
        FrmFunds.Show()
        FrmFunds = Nothing
    End Sub

    Private Sub MnuAccountsDormant_Click(sender As Object, e As EventArgs) Handles MnuAccountsDormant.Click
        FrmAccountsDormant.MdiParent = Me
        FrmAccountsDormant.Show()
    End Sub

    Private Sub MnuAccountsIncomeStatement_Click(sender As Object, e As EventArgs) Handles MnuAccountsIncomeStatement.Click
        FrmAccountsIncomeStatement.MdiParent = Me
        FrmAccountsIncomeStatement.Show()
    End Sub

    ''' <summary>
    ''' Final accounts share 1006 with both rotate items, so granting or withdrawing Read on 1006
    ''' changes access to all three together.
    ''' </summary>
    Private Sub MnuAccountsFinal_Click(sender As Object, e As EventArgs) Handles MnuAccountsFinal.Click
        Dim myper As New ClsPermission(currentLoginUserId, 1006, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmFinalAccounts.MdiParent = Me
        FrmFinalAccounts.Show()
    End Sub

    ''' <summary>
    ''' Voucher entry, and beginning entry below, open as default instances with no permission
    ''' check.
    ''' </summary>
    Private Sub MnuVouchersEntry_Click(sender As Object, e As EventArgs) Handles MnuVouchersEntry.Click
        FrmVouchersEntry.MdiParent = Me
        FrmVouchersEntry.Show()
    End Sub

    Private Sub MnuVouchersBeginningEntry_Click(sender As Object, e As EventArgs) Handles MnuVouchersBeginningEntry.Click
        FrmVouchersBeginningEntry.MdiParent = Me
        FrmVouchersBeginningEntry.Show()
    End Sub

    ''' <summary>
    ''' The voucher handlers use small numbers: 5 receipt, 6 payment, 7 daily, 10 adjustment and 15
    ''' review. Each passes 0 and the checked object to a new form.
    ''' </summary>
    Private Sub MnuVouchersReceipt_Click(sender As Object, e As EventArgs) Handles MnuVouchersReceipt.Click
        Dim myper As New ClsPermission(currentLoginUserId, 5, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmReceiptVoucher As New FrmReceiptVoucher(0, myper)
        FrmReceiptVoucher.MdiParent = Me
        FrmReceiptVoucher.Show()
        FrmReceiptVoucher = Nothing
    End Sub

    Private Sub MnuVouchersPayment_Click(sender As Object, e As EventArgs) Handles MnuVouchersPayment.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmPaymentVoucher As New FrmPaymentVoucher(0, myper)
        FrmPaymentVoucher.MdiParent = Me
        FrmPaymentVoucher.Show()
        FrmPaymentVoucher = Nothing
    End Sub

    Private Sub MnuVouchersDaily_Click(sender As Object, e As EventArgs) Handles MnuVouchersDaily.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmDailyVoucher As New FrmDailyVoucher(0, myper)
        FrmDailyVoucher.MdiParent = Me
        FrmDailyVoucher.Show()
        FrmDailyVoucher = Nothing
    End Sub

    ''' <summary>
    ''' FrmAdjustment here under 10 is a different form from FrmMaterialsAdjustment under 7006, and
    ''' it takes no kind code.
    ''' </summary>
    Private Sub MnuVouchersAdjustment_Click(sender As Object, e As EventArgs) Handles MnuVouchersAdjustment.Click
        Dim myper As New ClsPermission(currentLoginUserId, 10, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmAdjustment As New FrmAdjustment(0, myper)
        FrmAdjustment.MdiParent = Me
        FrmAdjustment.Show()
        FrmAdjustment = Nothing
    End Sub

    ''' <summary>
    ''' Review under 15 is also made new per click, so several review windows may be open at once.
    ''' </summary>
    Private Sub MnuVouchersReviewEntries_Click(sender As Object, e As EventArgs) Handles MnuVouchersReviewEntries.Click
        Dim myper As New ClsPermission(currentLoginUserId, 15, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmEntryReview As New FrmEntryReview(0, myper)
        FrmEntryReview.MdiParent = Me
        FrmEntryReview.Show()
        FrmEntryReview = Nothing
    End Sub

    ''' <summary>
    ''' Number 6002 is checked once, and the same object goes to whichever of the two forms option
    ''' 1504 selects.
    ''' </summary>
    Private Sub MnuExchangeInvoiceSaleAndPurchase_Click(sender As Object, e As EventArgs) Handles MnuExchangeInvoiceSaleAndPurchase.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6002, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Option 1504 chooses the advanced invoice, as the source-document link does.
        Dim FR As Form
        ' The option value is used directly as the If condition, so it is read as a Boolean. True
        ' opens FrmInvoiceSalePurchaseAdv, and a False reading opens FrmInvoiceSalePurchase. Both
        ' land in a Form variable, so only Form members are used after this.
        If GetOptionScalar(1504) Then
            FR = New FrmInvoiceSalePurchaseAdv(0, myper)
        Else
            FR = New FrmInvoiceSalePurchase(0, myper)
        End If
        FR.MdiParent = Me
        FR.Show()
        FR = Nothing
    End Sub

    ''' <summary>
    ''' 6003 opens a new FrmInvoiceSale with 0 and the permission object.
    ''' </summary>
    Private Sub MnuExchangeInvoiceSale_Click(sender As Object, e As EventArgs) Handles MnuExchangeInvoiceSale.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6003, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmInvoiceSale As New FrmInvoiceSale(0, myper)
        FrmInvoiceSale.MdiParent = Me
        FrmInvoiceSale.Show()
        FrmInvoiceSale = Nothing
    End Sub

    ''' <summary>
    ''' 6004 does the same for FrmInvoicePurchase. Sale and purchase under 6003 and 6004 are granted
    ''' apart from the combined screen under 6002.
    ''' </summary>
    Private Sub MnuExchangeInvoicePurchase_Click(sender As Object, e As EventArgs) Handles MnuExchangeInvoicePurchase.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6004, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmInvoicePurchase As New FrmInvoicePurchase(0, myper)
        FrmInvoicePurchase.MdiParent = Me
        FrmInvoicePurchase.Show()
        FrmInvoicePurchase = Nothing
    End Sub

    ''' <summary>
    ''' 6005 passes only the object, without a leading 0.
    ''' </summary>
    Private Sub MnuExchangeTransactions_Click(sender As Object, e As EventArgs) Handles MnuExchangeTransactions.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6005, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmTransactions As New FrmTransactions(myper)
        FrmTransactions.MdiParent = Me
        FrmTransactions.Show()
        FrmTransactions = Nothing
    End Sub

    ''' <summary>
    ''' The teller balances, teller journal, currency ledger, detection and average-price screens
    ''' open as default instances without any permission check.
    ''' </summary>
    Private Sub MnuExchangeTellerBalances_Click(sender As Object, e As EventArgs) Handles MnuExchangeTellerBalances.Click
        FrmExchangeTellerBalances.MdiParent = Me
        FrmExchangeTellerBalances.Show()
    End Sub

    Private Sub MnuExchangeTellerJournal_Click(sender As Object, e As EventArgs) Handles MnuExchangeTellerJournal.Click
        FrmExchangeTellerJournal.MdiParent = Me
        FrmExchangeTellerJournal.Show()
    End Sub

    Private Sub MnuExchangeCurrencyLedger_Click(sender As Object, e As EventArgs) Handles MnuExchangeCurrencyLedger.Click
        FrmExchangeCurrencyLedger.MdiParent = Me
        FrmExchangeCurrencyLedger.Show()
    End Sub

    Private Sub MnuExchangePurchasesAndSalesDetection_Click(sender As Object, e As EventArgs) Handles MnuExchangePurchasesAndSalesDetection.Click
        FrmExchangePurchasesAndSalesDetection.MdiParent = Me
        FrmExchangePurchasesAndSalesDetection.Show()
    End Sub

    Private Sub MnuExchangeAveragePrices_Click(sender As Object, e As EventArgs) Handles MnuExchangeAveragePrices.Click
        FrmExchangeAveragePrices.MdiParent = Me
        FrmExchangeAveragePrices.Show()
    End Sub

    ''' <summary>
    ''' Remittance entries use numbers from 6505 to 6510. Each creates a new form with 0 and the
    ''' checked object.
    ''' </summary>
    Private Sub MnuRemittanceReceipt_Click(sender As Object, e As EventArgs) Handles MnuRemittanceReceipt.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6505, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmReceiptRemit As New FrmReceiptRemit(0, myper)
        FrmReceiptRemit.MdiParent = Me
        FrmReceiptRemit.Show()
        FrmReceiptRemit = Nothing
    End Sub

    Private Sub MnuRemittanceBank_Click(sender As Object, e As EventArgs) Handles MnuRemittanceBank.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6510, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmRemitBank As New FrmRemitBank(0, myper)
        FrmRemitBank.MdiParent = Me
        FrmRemitBank.Show()
        FrmRemitBank = Nothing
    End Sub

    ''' <summary>
    ''' Approval opens with no check, as a default instance, unlike the numbered remittance entries
    ''' around it.
    ''' </summary>
    Private Sub MnuRemittanceApprove_Click(sender As Object, e As EventArgs) Handles MnuRemittanceApprove.Click
        FrmRemittanceApprove.MdiParent = Me
        FrmRemittanceApprove.Show()
    End Sub

    Private Sub MnuRemittancePaid_Click(sender As Object, e As EventArgs) Handles MnuRemittancePaid.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6507, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmPaidRemit As New FrmPaidRemit(0, myper)
        FrmPaidRemit.MdiParent = Me
        FrmPaidRemit.Show()
        FrmPaidRemit = Nothing
    End Sub

    Private Sub MnuRemittanceDeposit_Click(sender As Object, e As EventArgs) Handles MnuRemittanceDeposit.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6508, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmDepositRemit As New FrmDepositRemit(0, myper)
        FrmDepositRemit.MdiParent = Me
        FrmDepositRemit.Show()
        FrmDepositRemit = Nothing
    End Sub

    Private Sub MnuRemittanceRedirect_Click(sender As Object, e As EventArgs) Handles MnuRemittanceRedirect.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6509, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        Dim FrmRedirectRemit As New FrmRedirectRemit(0, myper)
        FrmRedirectRemit.MdiParent = Me
        FrmRedirectRemit.Show()
        FrmRedirectRemit = Nothing
    End Sub

    Private Sub MnuRemittanceFaxes_Click(sender As Object, e As EventArgs) Handles MnuRemittanceFaxes.Click
        FrmRemittanceFaxes.MdiParent = Me
        FrmRemittanceFaxes.Show()
    End Sub

    Private Sub MnuRemittanceUndelivered_Click(sender As Object, e As EventArgs) Handles MnuRemittanceUndelivered.Click
        FrmRemittanceUndelivered.MdiParent = Me
        FrmRemittanceUndelivered.Show()
    End Sub

    ''' <summary>
    ''' 6601 guards a default instance and, unlike the 65xx entries, does not pass the permission
    ''' object to the form.
    ''' </summary>
    Private Sub MnuRemittanceUndeliveredTotal_Click(sender As Object, e As EventArgs) Handles MnuRemittanceUndeliveredTotal.Click
        Dim myper As New ClsPermission(currentLoginUserId, 6601, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmRemitUnDelivtotal.MdiParent = Me
        FrmRemitUnDelivtotal.Show()
    End Sub

    ''' <summary>
    ''' The query, wages, agents, bank addresses and booking screens from here open as default
    ''' instances with no check.
    ''' </summary>
    Private Sub MnuRemittanceGeneralQuery_Click(sender As Object, e As EventArgs) Handles MnuRemittanceGeneralQuery.Click
        FrmRemittanceGeneralQuery.MdiParent = Me
        FrmRemittanceGeneralQuery.Show()
    End Sub

    Private Sub MnuRemittanceWages_Click(sender As Object, e As EventArgs) Handles MnuRemittanceWages.Click
        FrmRemittanceWages.MdiParent = Me
        FrmRemittanceWages.Show()
    End Sub

    Private Sub MnuRemittanceAgents_Click(sender As Object, e As EventArgs) Handles MnuRemittanceAgents.Click
        FrmAgents.MdiParent = Me
        FrmAgents.Show()
    End Sub

    Private Sub MnuRemittanceBanksAddresses_Click(sender As Object, e As EventArgs) Handles MnuRemittanceBanksAddresses.Click
        FrmRemittanceBanksAddresses.MdiParent = Me
        FrmRemittanceBanksAddresses.Show()
    End Sub

    Private Sub MnuRemittanceBooking_Click(sender As Object, e As EventArgs) Handles MnuRemittanceBooking.Click
        FrmRemittanceBooking.MdiParent = Me
        FrmRemittanceBooking.Show()
    End Sub

    ''' <summary>
    ''' 7001, the first number of the 7001 to 7012 entry run, opens FrmMaterialsChart as a default
    ''' instance without passing the object.
    ''' </summary>
    Private Sub MnuStoresMaterials_Click(sender As Object, e As EventArgs) Handles MnuStoresMaterials.Click
        Dim myper As New ClsPermission(currentLoginUserId, 7001, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmMaterialsChart.MdiParent = Me
        FrmMaterialsChart.Show()
    End Sub

    ''' <summary>
    ''' Most tools screens from here open with no check. Among them, only tellers under 3013 and
    ''' non-posting under 1002 are gated.
    ''' </summary>
    Private Sub MnuToolsCurrencies_Click(sender As Object, e As EventArgs) Handles MnuToolsCurrencies.Click
        FrmCurrrenciesList.MdiParent = Me
        FrmCurrrenciesList.Show()
    End Sub

    Private Sub MnuToolsBranches_Click(sender As Object, e As EventArgs) Handles MnuToolsBranches.Click
        FrmBranches.MdiParent = Me
        FrmBranches.Show()
    End Sub

    Private Sub MnuToolsManageUsers_Click(sender As Object, e As EventArgs) Handles MnuToolsManageUsers.Click
        FrmToolsManageUsers.MdiParent = Me
        FrmToolsManageUsers.Show()
    End Sub

    ''' <summary>
    ''' Tellers use 3013, in the same 30xx tools range as 3006 and 3009, and the form gets no
    ''' permission object.
    ''' </summary>
    Private Sub MnuToolsTellers_Click(sender As Object, e As EventArgs) Handles MnuToolsTellers.Click
        Dim myper As New ClsPermission(currentLoginUserId, 3013, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmTellers.MdiParent = Me
        FrmTellers.Show()
    End Sub

    Private Sub MnuToolsReasons_Click(sender As Object, e As EventArgs) Handles MnuToolsReasons.Click
        FrmReasons.MdiParent = Me
        FrmReasons.Show()
    End Sub

    Private Sub MnuToolsCustomers_Click(sender As Object, e As EventArgs) Handles MnuToolsCustomers.Click
        FrmCustomers.MdiParent = Me
        FrmCustomers.Show()
    End Sub

    Private Sub MnuToolsCountries_Click(sender As Object, e As EventArgs) Handles MnuToolsCountries.Click
        FrmToolsCountries.MdiParent = Me
        FrmToolsCountries.Show()
    End Sub

    Private Sub MnuToolsNationalities_Click(sender As Object, e As EventArgs) Handles MnuToolsNationalities.Click
        FrmToolsNationalities.MdiParent = Me
        FrmToolsNationalities.Show()
    End Sub

    Private Sub MnuToolsLanguages_Click(sender As Object, e As EventArgs) Handles MnuToolsLanguages.Click
        FrmSelectLanguage.MdiParent = Me
        FrmSelectLanguage.Show()
    End Sub

    Private Sub MnuToolsCustomize_Click(sender As Object, e As EventArgs) Handles MnuToolsCustomize.Click
        FrmCustomize.MdiParent = Me
        FrmCustomize.Show()
    End Sub

    Private Sub MnuToolsOptions_Click(sender As Object, e As EventArgs) Handles MnuToolsOptions.Click
        FrmToolsOptions.MdiParent = Me
        FrmToolsOptions.Show()
    End Sub

    ''' <summary>
    ''' Non-posting sits at 1002, between trial balance at 1001 and ledger at 1003, and the object
    ''' is not passed to the form.
    ''' </summary>
    Private Sub MnuToolsNonPosting_Click(sender As Object, e As EventArgs) Handles MnuToolsNonPosting.Click
        Dim myper As New ClsPermission(currentLoginUserId, 1002, currentLoginBranchId)
        If Not myper.Read Then
            MsgBox(getLanguage(364), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmNotGenerateEntry.MdiParent = Me
        FrmNotGenerateEntry.Show()
    End Sub

    Private Sub MnuToolsChangePassword_Click(sender As Object, e As EventArgs) Handles MnuToolsChangePassword.Click
        FrmToolsChangePassword.MdiParent = Me
        FrmToolsChangePassword.Show()
    End Sub

    Private Sub MnuToolsLogFile_Click(sender As Object, e As EventArgs) Handles MnuToolsLogFile.Click
        FrmToolsLogFile.MdiParent = Me
        FrmToolsLogFile.Show()
    End Sub

    ''' <summary>
    ''' About opens as a default instance with no permission check.
    ''' </summary>
    Private Sub MnuHelpAbout_Click(sender As Object, e As EventArgs) Handles MnuHelpAbout.Click
        FrmAbout.MdiParent = Me
        FrmAbout.Show()
    End Sub

End Class
