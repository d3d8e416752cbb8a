' Prepares the main window when it loads: each menu item gets its caption from getLanguage by a
' numeric key, and many items also get an icon read from the img/form folder under the startup
' path. Control then passes to a modal open-file dialog. A modal login dialog follows only when
' currentDatabaseStatus is 1 and checkUpdate returns True. Next the handler hooks paint and resize
' handlers onto the form's MDI client area, starts the shared watcher field with the shared query
' field, and finally calls ShowMainMenu. All of this runs inside the Load event, so both dialogs
' appear before the main window is first drawn.
Imports System.IO
Imports System.Security.Permissions
Imports System.Security.AccessControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports Super.FrmOpenFile
Imports Super.FrmBranches
Imports Super.FrmAgents
Imports Super.FrmTransfers
Imports Super.FrmCurrrenciesList
Imports Super.FrmInvoicesSale
Imports Super.FrmInvoicesPurchase
Imports Super.FrmInvoicesExchange
Imports Super.FrmCustomers
Imports Super.FrmEntriesList
Imports Super.FrmReasons
Imports Super.FrmChequesBook
Imports Super.FrmTransportCompanies

Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WinForms raises Load once per form instance, just before the form is first displayed.
    ''' Everything below therefore runs before the user sees the main window, and anything that
    ''' throws here stops the remaining steps.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The window caption is localized the same way as the menus. getLanguage takes a numeric
        ' key, and its result is used directly as display text.
        Me.Text = getLanguage(567)


        '-------------- main menu
        MnuFile.Text = getLanguage(17)
        ' A trailing "..." follows the Windows convention of marking items that open another
        ' window. Top-level headers, MnuFileExit and a few items such as MnuExchangeStatements,
        ' MnuStoresManufacturing and MnuToolsNonPosting get their text without it.
        MnuFileOpenFile.Text = getLanguage(13) + "..."
        MnuFileDb_Backup.Text = getLanguage(692) + "..."
        MnuFileDb_Restore.Text = getLanguage(697) + "..."
        MnuFileRotateDb.Text = getLanguage(861) + "..."
        MnuFileExit.Text = getLanguage(18)

        '-------------- accounts
        MnuAccounts.Text = getLanguage(360)
        MnuAccountsChartOfAccounts.Text = getLanguage(20) + "..."
        MnuAccountsJournal.Text = getLanguage(370) + "..."
        MnuAccountsLedger.Text = getLanguage(25) + "..."
        MnuAccountsTrialBalance.Text = getLanguage(26) + "..."
        MnuAccountsCuttingValuation.Text = getLanguage(555) + "..."
        MnuAccountsChecks.Text = getLanguage(420) + "..."
        MnuAccountsTransfer.Text = getLanguage(416) + "..."
        MnuAccountsCostCenters.Text = getLanguage(254) + "..."
        MnuAccountsDefaultAccounts.Text = getLanguage(27) + "..."
        MnuAccountsFunds.Text = getLanguage(701) + "..."
        MnuAccountsDormant.Text = getLanguage(538) + "..."
        MnuAccountsIncomeStatement.Text = getLanguage(533) + "..."
        MnuAccountsFinal.Text = getLanguage(28) + "..."
        MnuAccountsClosing.Text = getLanguage(1093) + "..."    '  closing accounts
        MnuAccountsMatches.Text = getLanguage(1110) + "..."

        '-------------- vouchers
        MnuVouchers.Text = getLanguage(361)
        MnuVouchersEntry.Text = getLanguage(23) + "..."
        MnuVouchersBeginningEntry.Text = getLanguage(363) + "..."
        MnuVouchersReceipt.Text = getLanguage(21) + "..."
        MnuVouchersPayment.Text = getLanguage(22) + "..."
        MnuVouchersDaily.Text = getLanguage(582) + "..."
        MnuVouchersAdjustment.Text = getLanguage(400) + "..."
        MnuVouchersReviewEntries.Text = getLanguage(24) + "..."

        '-------------- exchange
        MnuExchange.Text = getLanguage(455)
        MnuExchangeInvoiceSaleAndPurchase.Text = getLanguage(496) + "..."
        MnuExchangeInvoiceSale.Text = getLanguage(33) + "..."
        MnuExchangeInvoicePurchase.Text = getLanguage(32) + "..."
        MnuExchangeTransactions.Text = getLanguage(531) + "..."
        MnuExchangeTellerBalances.Text = getLanguage(546) + "..."
        MnuExchangeTellerJournal.Text = getLanguage(543) + "..."
        MnuExchangeCurrencyLedger.Text = getLanguage(548) + "..."
        MnuExchangePurchasesAndSalesDetection.Text = getLanguage(551) + "..."
        MnuExchangeAveragePrices.Text = getLanguage(552) + "..."
        MnuExchangeStatements.Text = getLanguage(402)


        '-------------- remittance
        MnuRemittance.Text = getLanguage(460)
        MnuRemittanceReceipt.Text = getLanguage(706) + "..."
        MnuRemittanceBank.Text = getLanguage(804) + "..."
        MnuRemittancePaid.Text = getLanguage(776) + "..."
        MnuRemittanceDeposit.Text = getLanguage(791) + "..."
        MnuRemittanceRedirect.Text = getLanguage(773) + "..."
        MnuRemittanceApprove.Text = getLanguage(730) + "..."
        MnuRemittanceStatements.Text = getLanguage(402)
        MnuRemittanceUndelivered.Text = getLanguage(751) + "..."
        MnuRemittanceUndeliveredTotal.Text = getLanguage(858) + "..."
        MnuRemittanceGeneralQuery.Text = getLanguage(796) + "..."
        MnuRemittanceFaxes.Text = getLanguage(826) + "..."
        MnuRemittanceWages.Text = getLanguage(687) + "..."
        MnuRemittanceAgents.Text = getLanguage(671) + "..."
        MnuRemittanceBanksAddresses.Text = getLanguage(673) + "..."
        MnuRemittanceBooking.Text = getLanguage(678) + "..."


        ' MnuRemittanceTools reuses key 36, the same key as the top-level MnuTools header. Both
        ' show the same caption, so changing that one entry changes both.
        MnuRemittanceTools.Text = getLanguage(36)

        MnuRemittancesProfit.Text = getLanguage(1082) + "..."
        MnuRemittancesExport.Text = getLanguage(1084) + "..."


        '-------------- stores
        MnuStores.Text = getLanguage(882)
        MnuStoresMaterials.Text = getLanguage(885) + "..."
        MnuStoresList.Text = getLanguage(31) + "..."
        ' MnuStoresMaterialsInvoices and MnuStoresManufacturing take their text without the
        ' ellipsis, although they still receive icons further down.
        MnuStoresMaterialsInvoices.Text = getLanguage(968)
        MnuStoresMaterialsPurchase.Text = getLanguage(899) + "..."
        MnuStoresMaterialsSale.Text = getLanguage(900) + "..."
        MnuStoresMaterialsPurchaseReturn.Text = getLanguage(966) + "..."
        MnuStoresMaterialsSaleReturn.Text = getLanguage(967) + "..."
        MnuStoresFirstTimeGoods.Text = getLanguage(910) + "..."
        MnuStoresMaterialMovement.Text = getLanguage(35) + "..."
        MnuStoresMaterialsMovement.Text = getLanguage(1031) + "..."
        MnuStoresMaterialsInventory.Text = getLanguage(34) + "..."
        MnuStoresPricesList.Text = getLanguage(30) + "..."
        MnuStoresInvoicesProfit.Text = getLanguage(916) + "..."
        MnuStoresInvoicesInquiry.Text = getLanguage(917) + "..."

        MnuStoresMaterialsProfit.Text = getLanguage(919) + "..."
        MnuStoresMaterialsAdjustment.Text = getLanguage(920) + "..."
        MnuStoresManufacturing.Text = getLanguage(969)
        MnuStoresManufacturingModels.Text = getLanguage(926) + "..."
        MnuStoresManufacturingProcess.Text = getLanguage(928) + "..."
        MnuStoresMaterialsMerge.Text = getLanguage(929) + "..."
        MnuStoresMaterialsExceededBalance.Text = getLanguage(961) + "..."
        MnuStoresMaterialsTransport.Text = getLanguage(841) + "..."

        '-------------- cars 
        MnuCars.Text = getLanguage(970)
        MnuCarsList.Text = getLanguage(981) + "..."
        MnuCarsGalleries.Text = getLanguage(971) + "..."
        MnuCarsProperties.Text = getLanguage(973) + "..."
        MnuCarsPurchase.Text = getLanguage(987) + "..."
        MnuCarsSale.Text = getLanguage(988) + "..."
        MnuCarsExpense.Text = getLanguage(1004) + "..."
        MnuCarsExpensesType.Text = getLanguage(1005) + "..."
        MnuCarsInventory.Text = getLanguage(1014) + "..."
        MnuCarsProfit.Text = getLanguage(1016) + "..."
        ' Key 917 is shared with MnuStoresInvoicesInquiry, so the inquiry items in the stores and
        ' cars menus always read the same text.
        MnuCarsInvoicesInquiry.Text = getLanguage(917) + "..."
        MnuCarsInquiry.Text = getLanguage(1042) + "..."
        MnuCarsPayment.Text = getLanguage(1041) + "..."
        MnuCarsExpensesInquiry.Text = getLanguage(1052) + "..."
        MnuCarsContracts.Text = getLanguage(1055) + "..."


        '-------------- gold 
        MnuGold.Text = getLanguage(1036)
        MnuGoldList.Text = getLanguage(1037) + "..."
        ' Key 971 is also used by MnuCarsGalleries, so the gallery items in the cars and gold
        ' menus share one caption.
        MnuGoldGalleries.Text = getLanguage(971) + "..."
        MnuGoldInvoice.Text = getLanguage(1038) + "..."
        MnuGoldInventory.Text = getLanguage(1040) + "..."

        '-------------- tools
        MnuTools.Text = getLanguage(36)
        MnuToolsCurrencies.Text = getLanguage(209) + "..."
        MnuToolsBranches.Text = getLanguage(222) + "..."
        MnuToolsManageUsers.Text = getLanguage(236) + "..."
        ' MnuToolsArchivedPriceBulletins, MnuToolsAccountsBulletins and the remaining Tools items
        ' get captions here, but only six Tools items get icons below.
        MnuToolsPriceBulletin.Text = getLanguage(1030) + "..."
        MnuToolsArchivedPriceBulletins.Text = getLanguage(291) + "..."
        MnuToolsAccountsBulletins.Text = getLanguage(1119) + "..."
        MnuToolsTellers.Text = getLanguage(453) + "..."
        MnuToolsReasons.Text = getLanguage(462) + "..."
        MnuToolsCustomers.Text = getLanguage(464) + "..."
        MnuToolsCountries.Text = getLanguage(196) + "..."
        MnuToolsNationalities.Text = getLanguage(203) + "..."
        MnuToolsLanguages.Text = getLanguage(37) + "..."
        MnuToolsCustomize.Text = getLanguage(442) + "..."
        MnuToolsOptions.Text = getLanguage(513) + "..."
        MnuToolsNonPosting.Text = getLanguage(851)
        MnuToolsChangePassword.Text = getLanguage(864) + "..."
        MnuToolsLogFile.Text = getLanguage(846) + "..."

        '-------------- help 
        MnuHelp.Text = getLanguage(38)
        MnuHelpAbout.Text = getLanguage(39) + "..."


        '-------------- images

        '-------------- files
        MnuFileOpenFile.Image = Image.FromFile(Application.StartupPath + "/img/form/open.png")
        MnuFileDb_Backup.Image = Image.FromFile(Application.StartupPath + "/img/form/db_backup.png")
        MnuFileDb_Restore.Image = Image.FromFile(Application.StartupPath + "/img/form/db_restore.png")
        MnuFileDb_Restore.Image = Image.FromFile(Application.StartupPath + "/img/form/db_restore.png")
        MnuFileRotateDb.Image = Image.FromFile(Application.StartupPath + "/img/form/rotate.png")

        '-------------- accounts
        MnuAccountsChartOfAccounts.Image = Image.FromFile(Application.StartupPath + "/img/form/tree_accounts.png")
        MnuAccountsChecks.Image = Image.FromFile(Application.StartupPath + "/img/form/check.png")
        MnuAccountsFunds.Image = Image.FromFile(Application.StartupPath + "/img/form/cash.png")
        MnuAccountsJournal.Image = Image.FromFile(Application.StartupPath + "/img/form/journal.png")
        MnuAccountsLedger.Image = Image.FromFile(Application.StartupPath + "/img/form/ledger.png")
        MnuAccountsTrialBalance.Image = Image.FromFile(Application.StartupPath + "/img/form/balance.png")
        MnuAccountsTransfer.Image = Image.FromFile(Application.StartupPath + "/img/form/replace_account.png")
        MnuAccountsCuttingValuation.Image = Image.FromFile(Application.StartupPath + "/img/form/valuation.png")
        MnuAccountsIncomeStatement.Image = Image.FromFile(Application.StartupPath + "/img/form/income.png")
        MnuAccountsFinal.Image = Image.FromFile(Application.StartupPath + "/img/form/final.png")
        MnuAccountsMatches.Image = Image.FromFile(Application.StartupPath + "/img/form/checked.png")

        '-------------- vouchers
        MnuVouchersBeginningEntry.Image = Image.FromFile(Application.StartupPath + "/img/form/entry_beginning.png")
        MnuVouchersEntry.Image = Image.FromFile(Application.StartupPath + "/img/form/entry.png")
        MnuVouchersReceipt.Image = Image.FromFile(Application.StartupPath + "/img/form/cash_receipt.png")
        MnuVouchersPayment.Image = Image.FromFile(Application.StartupPath + "/img/form/cash_payment.png")
        MnuVouchersDaily.Image = Image.FromFile(Application.StartupPath + "/img/form/cash_daily.png")
        MnuVouchersAdjustment.Image = Image.FromFile(Application.StartupPath + "/img/form/adjustment.png")
        MnuVouchersReviewEntries.Image = Image.FromFile(Application.StartupPath + "/img/form/entry_review.png")

        '-------------- remittance
        MnuRemittanceReceipt.Image = Image.FromFile(Application.StartupPath + "/img/form/remittance_receipt.png")
        MnuRemittanceBank.Image = Image.FromFile(Application.StartupPath + "/img/form/remittance_bank.png")
        MnuRemittanceApprove.Image = Image.FromFile(Application.StartupPath + "/img/form/remittance_approve.png")
        MnuRemittancePaid.Image = Image.FromFile(Application.StartupPath + "/img/form/remittance_payment.png")
        MnuRemittanceDeposit.Image = Image.FromFile(Application.StartupPath + "/img/form/remittance_deposit.png")

        '-------------- exchange
        MnuExchangeInvoiceSaleAndPurchase.Image = Image.FromFile(Application.StartupPath + "/img/form/currencies_purchase_sale.png")
        MnuExchangeInvoicePurchase.Image = Image.FromFile(Application.StartupPath + "/img/form/currencies_purchase.png")
        MnuExchangeInvoiceSale.Image = Image.FromFile(Application.StartupPath + "/img/form/currencies_sale.png")

        '-------------- stores
        MnuStoresMaterials.Image = Image.FromFile(Application.StartupPath + "/img/form/materials.png")
        MnuStoresList.Image = Image.FromFile(Application.StartupPath + "/img/form/warehouse.png")
        MnuStoresMaterialsInvoices.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_invoice.png")
        MnuStoresMaterialsPurchase.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_purchase.png")
        MnuStoresMaterialsSale.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_sale.png")
        MnuStoresMaterialsPurchaseReturn.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_purchase_return.png")
        MnuStoresMaterialsSaleReturn.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_sale_return.png")

        ' The manufacturing header and its models item both read manufacturing_models.png. This
        ' loads the file into two separate Image objects.
        MnuStoresManufacturing.Image = Image.FromFile(Application.StartupPath + "/img/form/manufacturing_models.png")
        MnuStoresManufacturingModels.Image = Image.FromFile(Application.StartupPath + "/img/form/manufacturing_models.png")
        MnuStoresManufacturingProcess.Image = Image.FromFile(Application.StartupPath + "/img/form/manufacturing_process.png")

        MnuStoresMaterialMovement.Image = Image.FromFile(Application.StartupPath + "/img/form/material_movement.png")
        MnuStoresMaterialsMovement.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_movement.png")
        MnuStoresMaterialsInventory.Image = Image.FromFile(Application.StartupPath + "/img/form/stocktaking.png")
        MnuStoresPricesList.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_prices.png")
        MnuStoresInvoicesProfit.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_invoices_profit.png")
        MnuStoresMaterialsProfit.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_profit.png")
        MnuStoresMaterialsMerge.Image = Image.FromFile(Application.StartupPath + "/img/form/merge.png")
        MnuStoresMaterialsExceededBalance.Image = Image.FromFile(Application.StartupPath + "/img/form/range.png")
        MnuStoresMaterialsTransport.Image = Image.FromFile(Application.StartupPath + "/img/form/materials_transport.png")

        '-------------- cars
        MnuCarsList.Image = Image.FromFile(Application.StartupPath + "/img/form/cars.png")
        MnuCarsGalleries.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_gallery.png")
        MnuCarsPurchase.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_purchase.png")
        MnuCarsSale.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_sale.png")
        MnuCarsExpense.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_expense.png")
        MnuCarsProperties.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_properties.png")
        MnuCarsExpensesType.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_expenses_type.png")


        MnuCarsInventory.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_inventory.png")
        MnuCarsProfit.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_profit.png")
        MnuCarsPayment.Image = Image.FromFile(Application.StartupPath + "/img/form/car_payment.png")
        MnuCarsInquiry.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_inquiry.png")
        MnuCarsExpensesInquiry.Image = Image.FromFile(Application.StartupPath + "/img/form/cars_expense_inquiry.png")
        MnuCarsContracts.Image = Image.FromFile(Application.StartupPath + "/img/form/contract.png")


        '-------------- gold
        MnuGoldGalleries.Image = Image.FromFile(Application.StartupPath + "/img/form/gold_gallery.png")
        MnuGoldList.Image = Image.FromFile(Application.StartupPath + "/img/form/gold_list.png")
        MnuGoldInvoice.Image = Image.FromFile(Application.StartupPath + "/img/form/gold_invoice.png")
        MnuGoldInventory.Image = Image.FromFile(Application.StartupPath + "/img/form/gold_inventory.png")

        '-------------- tools
        MnuToolsCurrencies.Image = Image.FromFile(Application.StartupPath + "/img/form/currencies.png")
        MnuToolsBranches.Image = Image.FromFile(Application.StartupPath + "/img/form/branches.png")
        MnuToolsPriceBulletin.Image = Image.FromFile(Application.StartupPath + "/img/form/exchange_rate.png")
        MnuToolsTellers.Image = Image.FromFile(Application.StartupPath + "/img/form/teller.png")
        MnuToolsManageUsers.Image = Image.FromFile(Application.StartupPath + "/img/form/user.png")
        MnuToolsCustomers.Image = Image.FromFile(Application.StartupPath + "/img/form/user_group.png")

        '-------------- help 
        MnuHelpAbout.Image = Image.FromFile(Application.StartupPath + "/img/form/about.png")

        ' ShowDialog on the default form instance blocks until that dialog closes. Because Load
        ' has not finished, the main window is not yet on screen while the database file is
        ' chosen, and the code below only runs after the dialog returns.
        FrmOpenFile.ShowDialog() ' open database file 

        ' The login identifiers are cleared after the file dialog and before any login. If the
        ' login dialog below is skipped, they stay at Nothing.
        currentLoginBranchId = Nothing
        currentLoginUserId = Nothing

        ' The login prompt is shown only when currentDatabaseStatus equals 1 and checkUpdate then
        ' returns True. With any other status, checkUpdate is not called at all, because the
        ' checks are nested. A False result likewise falls straight through to the handler wiring
        ' with no login.
        If currentDatabaseStatus = 1 Then
            If checkUpdate() Then
                FrmLogin.ShowDialog()
            End If
        End If


        ' This loop scans only the form's top-level controls for the MdiClient, the control that
        ' hosts child windows in an MDI parent. A form holds at most one, so Exit For stops at the
        ' first match. If the form is not an MDI container, nothing is attached and the loop
        ' simply ends.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is MdiClient Then
                ' Subscribing to the MdiClient's own Paint and SizeChanged events, rather than the
                ' form's, routes drawing and resizing of the child-window area to
                ' myMdiControlPaint and myMdiControlResize.
                AddHandler ctl.Paint, New PaintEventHandler(AddressOf myMdiControlPaint)
                AddHandler ctl.SizeChanged, New EventHandler(AddressOf myMdiControlResize)
                Exit For
            End If
        Next ctl

        ' The handler is attached before Start, so no arrived event can be raised without a
        ' subscriber. ManagementEventWatcher raises EventArrived on a worker thread rather than
        ' the UI thread, so watcher_EventArrived runs there.
        AddHandler watcher.EventArrived, New EventArrivedEventHandler(AddressOf watcher_EventArrived)
        ' Start uses whatever query is assigned at that moment, so the query field must be set up
        ' before this point. Replacing it later does not affect a watcher that is already running.
        watcher.Query = query
        ' Start begins listening asynchronously and returns at once. The watcher keeps delivering
        ' events until it is stopped or disposed, independent of this handler finishing.
        watcher.Start()

        ' ShowMainMenu runs last, after both dialogs and the watcher setup. It is called whether
        ' or not the login dialog was shown, so it sees the login identifiers either as set by the
        ' login or still at Nothing.
        Call ShowMainMenu()

    End Sub


End Class
