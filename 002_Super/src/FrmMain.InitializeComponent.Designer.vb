Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.UI
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.Menu_Main = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileOpenFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileDb_Backup = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileDb_Restore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileRotateDb = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsChartOfAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsChecks = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsFunds = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuAccountsJournal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsTrialBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuAccountsTransfer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsCuttingValuation = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsClosing = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuAccountsIncomeStatement = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsFinal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsRotateDb = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuAccountsDormant = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsCostCenters = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsDefaultAccounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAccountsMatches = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVouchers = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVouchersBeginningEntry = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVouchersEntry = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuVouchersReceipt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVouchersPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVouchersDaily = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVouchersAdjustment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuVouchersReviewEntries = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittance = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceReceipt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceBank = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceApprove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuRemittancePaid = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceDeposit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceRedirect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuRemittanceFaxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuRemittanceStatements = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceUndelivered = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceGeneralQuery = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceUndeliveredTotal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittancesProfit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuRemittanceTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceWages = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceAgents = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceBanksAddresses = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittanceBooking = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRemittancesExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchange = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangeInvoiceSaleAndPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangeInvoicePurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangeInvoiceSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuExchangeTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuExchangeTellerBalances = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangeStatements = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangeTellerJournal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangeCurrencyLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangePurchasesAndSalesDetection = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExchangeAveragePrices = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStores = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterials = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStoresMaterialsInvoices = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStoresMaterialsPurchaseReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsSaleReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStoresFirstTimeGoods = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresManufacturing = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresManufacturingModels = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresManufacturingProcess = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStoresMaterialMovement = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsMovement = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStoresPricesList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsProfit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresInvoicesProfit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresInvoicesInquiry = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStoresMaterialsTransport = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsAdjustment = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsMerge = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStoresMaterialsExceededBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCars = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsGalleries = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuCarsPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsExpense = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuCarsInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsProfit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsInvoicesInquiry = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsInquiry = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsExpensesInquiry = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuCarsProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsExpensesType = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCarsContracts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGold = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGoldList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGoldGalleries = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGoldInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGoldInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsCurrencies = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsBranches = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsManageUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuToolsPriceBulletin = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsArchivedPriceBulletins = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuToolsTellers = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsCustomers = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsReasons = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsCountries = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsNationalities = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuToolsLogFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsNonPosting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuToolsChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsLanguages = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsCustomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuToolsOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.TmrDate = New System.Windows.Forms.Timer(Me.components)
        Me.MnuToolsAccountsBulletins = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menu_Main
        '
        Me.Menu_Main.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Menu_Main, "Menu_Main")
        Me.Menu_Main.ImageScalingSize = New System.Drawing.Size(25, 25)
        Me.Menu_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuAccounts, Me.MnuVouchers, Me.MnuRemittance, Me.MnuExchange, Me.MnuStores, Me.MnuCars, Me.MnuGold, Me.MnuTools, Me.MnuHelp})
        Me.Menu_Main.Name = "Menu_Main"
        Me.Menu_Main.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileOpenFile, Me.ToolStripMenuItem1, Me.MnuFileDb_Backup, Me.MnuFileDb_Restore, Me.ToolStripSeparator1, Me.MnuFileRotateDb, Me.ToolStripSeparator3, Me.MnuFileExit})
        Me.MnuFile.Name = "MnuFile"
        resources.ApplyResources(Me.MnuFile, "MnuFile")
        '
        'MnuFileOpenFile
        '
        Me.MnuFileOpenFile.BackColor = System.Drawing.Color.White
        Me.MnuFileOpenFile.Name = "MnuFileOpenFile"
        resources.ApplyResources(Me.MnuFileOpenFile, "MnuFileOpenFile")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'MnuFileDb_Backup
        '
        Me.MnuFileDb_Backup.BackColor = System.Drawing.Color.White
        Me.MnuFileDb_Backup.Name = "MnuFileDb_Backup"
        resources.ApplyResources(Me.MnuFileDb_Backup, "MnuFileDb_Backup")
        '
        'MnuFileDb_Restore
        '
        Me.MnuFileDb_Restore.BackColor = System.Drawing.Color.White
        Me.MnuFileDb_Restore.Name = "MnuFileDb_Restore"
        resources.ApplyResources(Me.MnuFileDb_Restore, "MnuFileDb_Restore")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'MnuFileRotateDb
        '
        Me.MnuFileRotateDb.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.MnuFileRotateDb, "MnuFileRotateDb")
        Me.MnuFileRotateDb.Name = "MnuFileRotateDb"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'MnuFileExit
        '
        Me.MnuFileExit.BackColor = System.Drawing.Color.White
        Me.MnuFileExit.Name = "MnuFileExit"
        resources.ApplyResources(Me.MnuFileExit, "MnuFileExit")
        '
        'MnuAccounts
        '
        Me.MnuAccounts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAccountsChartOfAccounts, Me.MnuAccountsChecks, Me.MnuAccountsFunds, Me.ToolStripMenuItem6, Me.MnuAccountsJournal, Me.MnuAccountsLedger, Me.MnuAccountsTrialBalance, Me.ToolStripMenuItem12, Me.MnuAccountsTransfer, Me.MnuAccountsCuttingValuation, Me.MnuAccountsClosing, Me.ToolStripMenuItem4, Me.MnuAccountsIncomeStatement, Me.MnuAccountsFinal, Me.MnuAccountsRotateDb, Me.ToolStripMenuItem8, Me.MnuAccountsDormant, Me.MnuAccountsCostCenters, Me.MnuAccountsDefaultAccounts, Me.MnuAccountsMatches})
        Me.MnuAccounts.Name = "MnuAccounts"
        resources.ApplyResources(Me.MnuAccounts, "MnuAccounts")
        '
        'MnuAccountsChartOfAccounts
        '
        Me.MnuAccountsChartOfAccounts.Name = "MnuAccountsChartOfAccounts"
        resources.ApplyResources(Me.MnuAccountsChartOfAccounts, "MnuAccountsChartOfAccounts")
        '
        'MnuAccountsChecks
        '
        Me.MnuAccountsChecks.Name = "MnuAccountsChecks"
        resources.ApplyResources(Me.MnuAccountsChecks, "MnuAccountsChecks")
        '
        'MnuAccountsFunds
        '
        Me.MnuAccountsFunds.Name = "MnuAccountsFunds"
        resources.ApplyResources(Me.MnuAccountsFunds, "MnuAccountsFunds")
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        '
        'MnuAccountsJournal
        '
        Me.MnuAccountsJournal.Name = "MnuAccountsJournal"
        resources.ApplyResources(Me.MnuAccountsJournal, "MnuAccountsJournal")
        '
        'MnuAccountsLedger
        '
        Me.MnuAccountsLedger.Name = "MnuAccountsLedger"
        resources.ApplyResources(Me.MnuAccountsLedger, "MnuAccountsLedger")
        '
        'MnuAccountsTrialBalance
        '
        Me.MnuAccountsTrialBalance.Name = "MnuAccountsTrialBalance"
        resources.ApplyResources(Me.MnuAccountsTrialBalance, "MnuAccountsTrialBalance")
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        '
        'MnuAccountsTransfer
        '
        Me.MnuAccountsTransfer.Name = "MnuAccountsTransfer"
        resources.ApplyResources(Me.MnuAccountsTransfer, "MnuAccountsTransfer")
        '
        'MnuAccountsCuttingValuation
        '
        Me.MnuAccountsCuttingValuation.Name = "MnuAccountsCuttingValuation"
        resources.ApplyResources(Me.MnuAccountsCuttingValuation, "MnuAccountsCuttingValuation")
        '
        'MnuAccountsClosing
        '
        Me.MnuAccountsClosing.Name = "MnuAccountsClosing"
        resources.ApplyResources(Me.MnuAccountsClosing, "MnuAccountsClosing")
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'MnuAccountsIncomeStatement
        '
        Me.MnuAccountsIncomeStatement.Name = "MnuAccountsIncomeStatement"
        resources.ApplyResources(Me.MnuAccountsIncomeStatement, "MnuAccountsIncomeStatement")
        '
        'MnuAccountsFinal
        '
        Me.MnuAccountsFinal.Name = "MnuAccountsFinal"
        resources.ApplyResources(Me.MnuAccountsFinal, "MnuAccountsFinal")
        '
        'MnuAccountsRotateDb
        '
        resources.ApplyResources(Me.MnuAccountsRotateDb, "MnuAccountsRotateDb")
        Me.MnuAccountsRotateDb.Name = "MnuAccountsRotateDb"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        '
        'MnuAccountsDormant
        '
        Me.MnuAccountsDormant.Name = "MnuAccountsDormant"
        resources.ApplyResources(Me.MnuAccountsDormant, "MnuAccountsDormant")
        '
        'MnuAccountsCostCenters
        '
        Me.MnuAccountsCostCenters.Name = "MnuAccountsCostCenters"
        resources.ApplyResources(Me.MnuAccountsCostCenters, "MnuAccountsCostCenters")
        '
        'MnuAccountsDefaultAccounts
        '
        Me.MnuAccountsDefaultAccounts.Name = "MnuAccountsDefaultAccounts"
        resources.ApplyResources(Me.MnuAccountsDefaultAccounts, "MnuAccountsDefaultAccounts")
        '
        'MnuAccountsMatches
        '
        Me.MnuAccountsMatches.Name = "MnuAccountsMatches"
        resources.ApplyResources(Me.MnuAccountsMatches, "MnuAccountsMatches")
        '
        'MnuVouchers
        '
        Me.MnuVouchers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuVouchersBeginningEntry, Me.MnuVouchersEntry, Me.ToolStripMenuItem3, Me.MnuVouchersReceipt, Me.MnuVouchersPayment, Me.MnuVouchersDaily, Me.MnuVouchersAdjustment, Me.ToolStripMenuItem5, Me.MnuVouchersReviewEntries})
        Me.MnuVouchers.Name = "MnuVouchers"
        resources.ApplyResources(Me.MnuVouchers, "MnuVouchers")
        '
        'MnuVouchersBeginningEntry
        '
        Me.MnuVouchersBeginningEntry.Name = "MnuVouchersBeginningEntry"
        resources.ApplyResources(Me.MnuVouchersBeginningEntry, "MnuVouchersBeginningEntry")
        '
        'MnuVouchersEntry
        '
        Me.MnuVouchersEntry.Name = "MnuVouchersEntry"
        resources.ApplyResources(Me.MnuVouchersEntry, "MnuVouchersEntry")
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'MnuVouchersReceipt
        '
        Me.MnuVouchersReceipt.Name = "MnuVouchersReceipt"
        resources.ApplyResources(Me.MnuVouchersReceipt, "MnuVouchersReceipt")
        '
        'MnuVouchersPayment
        '
        Me.MnuVouchersPayment.Name = "MnuVouchersPayment"
        resources.ApplyResources(Me.MnuVouchersPayment, "MnuVouchersPayment")
        '
        'MnuVouchersDaily
        '
        Me.MnuVouchersDaily.Name = "MnuVouchersDaily"
        resources.ApplyResources(Me.MnuVouchersDaily, "MnuVouchersDaily")
        '
        'MnuVouchersAdjustment
        '
        Me.MnuVouchersAdjustment.Name = "MnuVouchersAdjustment"
        resources.ApplyResources(Me.MnuVouchersAdjustment, "MnuVouchersAdjustment")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'MnuVouchersReviewEntries
        '
        Me.MnuVouchersReviewEntries.Name = "MnuVouchersReviewEntries"
        resources.ApplyResources(Me.MnuVouchersReviewEntries, "MnuVouchersReviewEntries")
        '
        'MnuRemittance
        '
        Me.MnuRemittance.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuRemittanceReceipt, Me.MnuRemittanceBank, Me.MnuRemittanceApprove, Me.ToolStripMenuItem13, Me.MnuRemittancePaid, Me.MnuRemittanceDeposit, Me.MnuRemittanceRedirect, Me.ToolStripMenuItem14, Me.MnuRemittanceFaxes, Me.ToolStripMenuItem15, Me.MnuRemittanceStatements, Me.ToolStripMenuItem16, Me.MnuRemittanceTools})
        Me.MnuRemittance.Name = "MnuRemittance"
        resources.ApplyResources(Me.MnuRemittance, "MnuRemittance")
        '
        'MnuRemittanceReceipt
        '
        Me.MnuRemittanceReceipt.Name = "MnuRemittanceReceipt"
        resources.ApplyResources(Me.MnuRemittanceReceipt, "MnuRemittanceReceipt")
        '
        'MnuRemittanceBank
        '
        Me.MnuRemittanceBank.Name = "MnuRemittanceBank"
        resources.ApplyResources(Me.MnuRemittanceBank, "MnuRemittanceBank")
        '
        'MnuRemittanceApprove
        '
        Me.MnuRemittanceApprove.Name = "MnuRemittanceApprove"
        resources.ApplyResources(Me.MnuRemittanceApprove, "MnuRemittanceApprove")
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        '
        'MnuRemittancePaid
        '
        Me.MnuRemittancePaid.Name = "MnuRemittancePaid"
        resources.ApplyResources(Me.MnuRemittancePaid, "MnuRemittancePaid")
        '
        'MnuRemittanceDeposit
        '
        Me.MnuRemittanceDeposit.Name = "MnuRemittanceDeposit"
        resources.ApplyResources(Me.MnuRemittanceDeposit, "MnuRemittanceDeposit")
        '
        'MnuRemittanceRedirect
        '
        Me.MnuRemittanceRedirect.Name = "MnuRemittanceRedirect"
        resources.ApplyResources(Me.MnuRemittanceRedirect, "MnuRemittanceRedirect")
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        '
        'MnuRemittanceFaxes
        '
        Me.MnuRemittanceFaxes.Name = "MnuRemittanceFaxes"
        resources.ApplyResources(Me.MnuRemittanceFaxes, "MnuRemittanceFaxes")
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        '
        'MnuRemittanceStatements
        '
        Me.MnuRemittanceStatements.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuRemittanceUndelivered, Me.MnuRemittanceGeneralQuery, Me.MnuRemittanceUndeliveredTotal, Me.MnuRemittancesProfit})
        Me.MnuRemittanceStatements.Name = "MnuRemittanceStatements"
        resources.ApplyResources(Me.MnuRemittanceStatements, "MnuRemittanceStatements")
        '
        'MnuRemittanceUndelivered
        '
        Me.MnuRemittanceUndelivered.Name = "MnuRemittanceUndelivered"
        resources.ApplyResources(Me.MnuRemittanceUndelivered, "MnuRemittanceUndelivered")
        '
        'MnuRemittanceGeneralQuery
        '
        Me.MnuRemittanceGeneralQuery.Name = "MnuRemittanceGeneralQuery"
        resources.ApplyResources(Me.MnuRemittanceGeneralQuery, "MnuRemittanceGeneralQuery")
        '
        'MnuRemittanceUndeliveredTotal
        '
        Me.MnuRemittanceUndeliveredTotal.Name = "MnuRemittanceUndeliveredTotal"
        resources.ApplyResources(Me.MnuRemittanceUndeliveredTotal, "MnuRemittanceUndeliveredTotal")
        '
        'MnuRemittancesProfit
        '
        Me.MnuRemittancesProfit.Name = "MnuRemittancesProfit"
        resources.ApplyResources(Me.MnuRemittancesProfit, "MnuRemittancesProfit")
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        '
        'MnuRemittanceTools
        '
        Me.MnuRemittanceTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuRemittanceWages, Me.MnuRemittanceAgents, Me.MnuRemittanceBanksAddresses, Me.MnuRemittanceBooking, Me.MnuRemittancesExport})
        Me.MnuRemittanceTools.Name = "MnuRemittanceTools"
        resources.ApplyResources(Me.MnuRemittanceTools, "MnuRemittanceTools")
        '
        'MnuRemittanceWages
        '
        Me.MnuRemittanceWages.Name = "MnuRemittanceWages"
        resources.ApplyResources(Me.MnuRemittanceWages, "MnuRemittanceWages")
        '
        'MnuRemittanceAgents
        '
        Me.MnuRemittanceAgents.Name = "MnuRemittanceAgents"
        resources.ApplyResources(Me.MnuRemittanceAgents, "MnuRemittanceAgents")
        '
        'MnuRemittanceBanksAddresses
        '
        Me.MnuRemittanceBanksAddresses.Name = "MnuRemittanceBanksAddresses"
        resources.ApplyResources(Me.MnuRemittanceBanksAddresses, "MnuRemittanceBanksAddresses")
        '
        'MnuRemittanceBooking
        '
        Me.MnuRemittanceBooking.Name = "MnuRemittanceBooking"
        resources.ApplyResources(Me.MnuRemittanceBooking, "MnuRemittanceBooking")
        '
        'MnuRemittancesExport
        '
        Me.MnuRemittancesExport.Name = "MnuRemittancesExport"
        resources.ApplyResources(Me.MnuRemittancesExport, "MnuRemittancesExport")
        '
        'MnuExchange
        '
        Me.MnuExchange.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuExchangeInvoiceSaleAndPurchase, Me.MnuExchangeInvoicePurchase, Me.MnuExchangeInvoiceSale, Me.ToolStripMenuItem7, Me.MnuExchangeTransactions, Me.ToolStripMenuItem11, Me.MnuExchangeTellerBalances, Me.MnuExchangeStatements})
        Me.MnuExchange.Name = "MnuExchange"
        resources.ApplyResources(Me.MnuExchange, "MnuExchange")
        '
        'MnuExchangeInvoiceSaleAndPurchase
        '
        Me.MnuExchangeInvoiceSaleAndPurchase.Name = "MnuExchangeInvoiceSaleAndPurchase"
        resources.ApplyResources(Me.MnuExchangeInvoiceSaleAndPurchase, "MnuExchangeInvoiceSaleAndPurchase")
        '
        'MnuExchangeInvoicePurchase
        '
        Me.MnuExchangeInvoicePurchase.Name = "MnuExchangeInvoicePurchase"
        resources.ApplyResources(Me.MnuExchangeInvoicePurchase, "MnuExchangeInvoicePurchase")
        '
        'MnuExchangeInvoiceSale
        '
        Me.MnuExchangeInvoiceSale.Name = "MnuExchangeInvoiceSale"
        resources.ApplyResources(Me.MnuExchangeInvoiceSale, "MnuExchangeInvoiceSale")
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        '
        'MnuExchangeTransactions
        '
        Me.MnuExchangeTransactions.Name = "MnuExchangeTransactions"
        resources.ApplyResources(Me.MnuExchangeTransactions, "MnuExchangeTransactions")
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        '
        'MnuExchangeTellerBalances
        '
        Me.MnuExchangeTellerBalances.Name = "MnuExchangeTellerBalances"
        resources.ApplyResources(Me.MnuExchangeTellerBalances, "MnuExchangeTellerBalances")
        '
        'MnuExchangeStatements
        '
        Me.MnuExchangeStatements.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuExchangeTellerJournal, Me.MnuExchangeCurrencyLedger, Me.MnuExchangePurchasesAndSalesDetection, Me.MnuExchangeAveragePrices})
        Me.MnuExchangeStatements.Name = "MnuExchangeStatements"
        resources.ApplyResources(Me.MnuExchangeStatements, "MnuExchangeStatements")
        '
        'MnuExchangeTellerJournal
        '
        Me.MnuExchangeTellerJournal.Name = "MnuExchangeTellerJournal"
        resources.ApplyResources(Me.MnuExchangeTellerJournal, "MnuExchangeTellerJournal")
        '
        'MnuExchangeCurrencyLedger
        '
        Me.MnuExchangeCurrencyLedger.Name = "MnuExchangeCurrencyLedger"
        resources.ApplyResources(Me.MnuExchangeCurrencyLedger, "MnuExchangeCurrencyLedger")
        '
        'MnuExchangePurchasesAndSalesDetection
        '
        Me.MnuExchangePurchasesAndSalesDetection.Name = "MnuExchangePurchasesAndSalesDetection"
        resources.ApplyResources(Me.MnuExchangePurchasesAndSalesDetection, "MnuExchangePurchasesAndSalesDetection")
        '
        'MnuExchangeAveragePrices
        '
        Me.MnuExchangeAveragePrices.Name = "MnuExchangeAveragePrices"
        resources.ApplyResources(Me.MnuExchangeAveragePrices, "MnuExchangeAveragePrices")
        '
        'MnuStores
        '
        Me.MnuStores.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStoresMaterials, Me.MnuStoresList, Me.ToolStripMenuItem17, Me.MnuStoresMaterialsInvoices, Me.MnuStoresManufacturing, Me.ToolStripMenuItem18, Me.MnuStoresMaterialMovement, Me.MnuStoresMaterialsMovement, Me.MnuStoresMaterialsInventory, Me.ToolStripMenuItem19, Me.MnuStoresPricesList, Me.MnuStoresMaterialsProfit, Me.MnuStoresInvoicesProfit, Me.MnuStoresInvoicesInquiry, Me.ToolStripMenuItem20, Me.MnuStoresMaterialsTransport, Me.MnuStoresMaterialsAdjustment, Me.MnuStoresMaterialsMerge, Me.MnuStoresMaterialsExceededBalance})
        Me.MnuStores.Name = "MnuStores"
        resources.ApplyResources(Me.MnuStores, "MnuStores")
        '
        'MnuStoresMaterials
        '
        Me.MnuStoresMaterials.Name = "MnuStoresMaterials"
        resources.ApplyResources(Me.MnuStoresMaterials, "MnuStoresMaterials")
        '
        'MnuStoresList
        '
        Me.MnuStoresList.Name = "MnuStoresList"
        resources.ApplyResources(Me.MnuStoresList, "MnuStoresList")
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        '
        'MnuStoresMaterialsInvoices
        '
        Me.MnuStoresMaterialsInvoices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStoresMaterialsPurchase, Me.MnuStoresMaterialsSale, Me.ToolStripMenuItem21, Me.MnuStoresMaterialsPurchaseReturn, Me.MnuStoresMaterialsSaleReturn, Me.ToolStripMenuItem22, Me.MnuStoresFirstTimeGoods})
        Me.MnuStoresMaterialsInvoices.Name = "MnuStoresMaterialsInvoices"
        resources.ApplyResources(Me.MnuStoresMaterialsInvoices, "MnuStoresMaterialsInvoices")
        '
        'MnuStoresMaterialsPurchase
        '
        Me.MnuStoresMaterialsPurchase.Name = "MnuStoresMaterialsPurchase"
        resources.ApplyResources(Me.MnuStoresMaterialsPurchase, "MnuStoresMaterialsPurchase")
        '
        'MnuStoresMaterialsSale
        '
        Me.MnuStoresMaterialsSale.Name = "MnuStoresMaterialsSale"
        resources.ApplyResources(Me.MnuStoresMaterialsSale, "MnuStoresMaterialsSale")
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        resources.ApplyResources(Me.ToolStripMenuItem21, "ToolStripMenuItem21")
        '
        'MnuStoresMaterialsPurchaseReturn
        '
        Me.MnuStoresMaterialsPurchaseReturn.Name = "MnuStoresMaterialsPurchaseReturn"
        resources.ApplyResources(Me.MnuStoresMaterialsPurchaseReturn, "MnuStoresMaterialsPurchaseReturn")
        '
        'MnuStoresMaterialsSaleReturn
        '
        Me.MnuStoresMaterialsSaleReturn.Name = "MnuStoresMaterialsSaleReturn"
        resources.ApplyResources(Me.MnuStoresMaterialsSaleReturn, "MnuStoresMaterialsSaleReturn")
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        resources.ApplyResources(Me.ToolStripMenuItem22, "ToolStripMenuItem22")
        '
        'MnuStoresFirstTimeGoods
        '
        Me.MnuStoresFirstTimeGoods.Name = "MnuStoresFirstTimeGoods"
        resources.ApplyResources(Me.MnuStoresFirstTimeGoods, "MnuStoresFirstTimeGoods")
        '
        'MnuStoresManufacturing
        '
        Me.MnuStoresManufacturing.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStoresManufacturingModels, Me.MnuStoresManufacturingProcess})
        Me.MnuStoresManufacturing.Name = "MnuStoresManufacturing"
        resources.ApplyResources(Me.MnuStoresManufacturing, "MnuStoresManufacturing")
        '
        'MnuStoresManufacturingModels
        '
        Me.MnuStoresManufacturingModels.Name = "MnuStoresManufacturingModels"
        resources.ApplyResources(Me.MnuStoresManufacturingModels, "MnuStoresManufacturingModels")
        '
        'MnuStoresManufacturingProcess
        '
        Me.MnuStoresManufacturingProcess.Name = "MnuStoresManufacturingProcess"
        resources.ApplyResources(Me.MnuStoresManufacturingProcess, "MnuStoresManufacturingProcess")
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        '
        'MnuStoresMaterialMovement
        '
        Me.MnuStoresMaterialMovement.Name = "MnuStoresMaterialMovement"
        resources.ApplyResources(Me.MnuStoresMaterialMovement, "MnuStoresMaterialMovement")
        '
        'MnuStoresMaterialsMovement
        '
        Me.MnuStoresMaterialsMovement.Name = "MnuStoresMaterialsMovement"
        resources.ApplyResources(Me.MnuStoresMaterialsMovement, "MnuStoresMaterialsMovement")
        '
        'MnuStoresMaterialsInventory
        '
        Me.MnuStoresMaterialsInventory.Name = "MnuStoresMaterialsInventory"
        resources.ApplyResources(Me.MnuStoresMaterialsInventory, "MnuStoresMaterialsInventory")
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        '
        'MnuStoresPricesList
        '
        Me.MnuStoresPricesList.Name = "MnuStoresPricesList"
        resources.ApplyResources(Me.MnuStoresPricesList, "MnuStoresPricesList")
        '
        'MnuStoresMaterialsProfit
        '
        Me.MnuStoresMaterialsProfit.Name = "MnuStoresMaterialsProfit"
        resources.ApplyResources(Me.MnuStoresMaterialsProfit, "MnuStoresMaterialsProfit")
        '
        'MnuStoresInvoicesProfit
        '
        Me.MnuStoresInvoicesProfit.Name = "MnuStoresInvoicesProfit"
        resources.ApplyResources(Me.MnuStoresInvoicesProfit, "MnuStoresInvoicesProfit")
        '
        'MnuStoresInvoicesInquiry
        '
        Me.MnuStoresInvoicesInquiry.Name = "MnuStoresInvoicesInquiry"
        resources.ApplyResources(Me.MnuStoresInvoicesInquiry, "MnuStoresInvoicesInquiry")
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        resources.ApplyResources(Me.ToolStripMenuItem20, "ToolStripMenuItem20")
        '
        'MnuStoresMaterialsTransport
        '
        Me.MnuStoresMaterialsTransport.Name = "MnuStoresMaterialsTransport"
        resources.ApplyResources(Me.MnuStoresMaterialsTransport, "MnuStoresMaterialsTransport")
        '
        'MnuStoresMaterialsAdjustment
        '
        Me.MnuStoresMaterialsAdjustment.Name = "MnuStoresMaterialsAdjustment"
        resources.ApplyResources(Me.MnuStoresMaterialsAdjustment, "MnuStoresMaterialsAdjustment")
        '
        'MnuStoresMaterialsMerge
        '
        Me.MnuStoresMaterialsMerge.Name = "MnuStoresMaterialsMerge"
        resources.ApplyResources(Me.MnuStoresMaterialsMerge, "MnuStoresMaterialsMerge")
        '
        'MnuStoresMaterialsExceededBalance
        '
        Me.MnuStoresMaterialsExceededBalance.Name = "MnuStoresMaterialsExceededBalance"
        resources.ApplyResources(Me.MnuStoresMaterialsExceededBalance, "MnuStoresMaterialsExceededBalance")
        '
        'MnuCars
        '
        Me.MnuCars.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCarsList, Me.MnuCarsGalleries, Me.ToolStripMenuItem23, Me.MnuCarsPurchase, Me.MnuCarsSale, Me.MnuCarsExpense, Me.MnuCarsPayment, Me.ToolStripSeparator2, Me.MnuCarsInventory, Me.MnuCarsProfit, Me.MnuCarsInvoicesInquiry, Me.MnuCarsInquiry, Me.MnuCarsExpensesInquiry, Me.ToolStripMenuItem24, Me.MnuCarsProperties, Me.MnuCarsExpensesType, Me.MnuCarsContracts})
        Me.MnuCars.Name = "MnuCars"
        resources.ApplyResources(Me.MnuCars, "MnuCars")
        '
        'MnuCarsList
        '
        Me.MnuCarsList.Name = "MnuCarsList"
        resources.ApplyResources(Me.MnuCarsList, "MnuCarsList")
        '
        'MnuCarsGalleries
        '
        Me.MnuCarsGalleries.Name = "MnuCarsGalleries"
        resources.ApplyResources(Me.MnuCarsGalleries, "MnuCarsGalleries")
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        resources.ApplyResources(Me.ToolStripMenuItem23, "ToolStripMenuItem23")
        '
        'MnuCarsPurchase
        '
        Me.MnuCarsPurchase.Name = "MnuCarsPurchase"
        resources.ApplyResources(Me.MnuCarsPurchase, "MnuCarsPurchase")
        '
        'MnuCarsSale
        '
        Me.MnuCarsSale.Name = "MnuCarsSale"
        resources.ApplyResources(Me.MnuCarsSale, "MnuCarsSale")
        '
        'MnuCarsExpense
        '
        Me.MnuCarsExpense.Name = "MnuCarsExpense"
        resources.ApplyResources(Me.MnuCarsExpense, "MnuCarsExpense")
        '
        'MnuCarsPayment
        '
        Me.MnuCarsPayment.Name = "MnuCarsPayment"
        resources.ApplyResources(Me.MnuCarsPayment, "MnuCarsPayment")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'MnuCarsInventory
        '
        Me.MnuCarsInventory.Name = "MnuCarsInventory"
        resources.ApplyResources(Me.MnuCarsInventory, "MnuCarsInventory")
        '
        'MnuCarsProfit
        '
        Me.MnuCarsProfit.Name = "MnuCarsProfit"
        resources.ApplyResources(Me.MnuCarsProfit, "MnuCarsProfit")
        '
        'MnuCarsInvoicesInquiry
        '
        Me.MnuCarsInvoicesInquiry.Name = "MnuCarsInvoicesInquiry"
        resources.ApplyResources(Me.MnuCarsInvoicesInquiry, "MnuCarsInvoicesInquiry")
        '
        'MnuCarsInquiry
        '
        Me.MnuCarsInquiry.Name = "MnuCarsInquiry"
        resources.ApplyResources(Me.MnuCarsInquiry, "MnuCarsInquiry")
        '
        'MnuCarsExpensesInquiry
        '
        Me.MnuCarsExpensesInquiry.Name = "MnuCarsExpensesInquiry"
        resources.ApplyResources(Me.MnuCarsExpensesInquiry, "MnuCarsExpensesInquiry")
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        resources.ApplyResources(Me.ToolStripMenuItem24, "ToolStripMenuItem24")
        '
        'MnuCarsProperties
        '
        Me.MnuCarsProperties.Name = "MnuCarsProperties"
        resources.ApplyResources(Me.MnuCarsProperties, "MnuCarsProperties")
        '
        'MnuCarsExpensesType
        '
        Me.MnuCarsExpensesType.Name = "MnuCarsExpensesType"
        resources.ApplyResources(Me.MnuCarsExpensesType, "MnuCarsExpensesType")
        '
        'MnuCarsContracts
        '
        Me.MnuCarsContracts.Name = "MnuCarsContracts"
        resources.ApplyResources(Me.MnuCarsContracts, "MnuCarsContracts")
        '
        'MnuGold
        '
        Me.MnuGold.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuGoldList, Me.MnuGoldGalleries, Me.ToolStripSeparator5, Me.MnuGoldInvoice, Me.ToolStripSeparator6, Me.MnuGoldInventory})
        Me.MnuGold.Name = "MnuGold"
        resources.ApplyResources(Me.MnuGold, "MnuGold")
        '
        'MnuGoldList
        '
        Me.MnuGoldList.Name = "MnuGoldList"
        resources.ApplyResources(Me.MnuGoldList, "MnuGoldList")
        '
        'MnuGoldGalleries
        '
        Me.MnuGoldGalleries.Name = "MnuGoldGalleries"
        resources.ApplyResources(Me.MnuGoldGalleries, "MnuGoldGalleries")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'MnuGoldInvoice
        '
        Me.MnuGoldInvoice.Name = "MnuGoldInvoice"
        resources.ApplyResources(Me.MnuGoldInvoice, "MnuGoldInvoice")
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'MnuGoldInventory
        '
        Me.MnuGoldInventory.Name = "MnuGoldInventory"
        resources.ApplyResources(Me.MnuGoldInventory, "MnuGoldInventory")
        '
        'MnuTools
        '
        Me.MnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuToolsCurrencies, Me.MnuToolsBranches, Me.MnuToolsManageUsers, Me.ToolStripSeparator4, Me.MnuToolsPriceBulletin, Me.MnuToolsArchivedPriceBulletins, Me.MnuToolsAccountsBulletins, Me.ToolStripMenuItem10, Me.MnuToolsTellers, Me.MnuToolsCustomers, Me.MnuToolsReasons, Me.MnuToolsCountries, Me.MnuToolsNationalities, Me.ToolStripMenuItem9, Me.MnuToolsLogFile, Me.MnuToolsNonPosting, Me.ToolStripMenuItem2, Me.MnuToolsChangePassword, Me.MnuToolsLanguages, Me.MnuToolsCustomize, Me.MnuToolsOptions})
        Me.MnuTools.Name = "MnuTools"
        resources.ApplyResources(Me.MnuTools, "MnuTools")
        '
        'MnuToolsCurrencies
        '
        Me.MnuToolsCurrencies.Name = "MnuToolsCurrencies"
        resources.ApplyResources(Me.MnuToolsCurrencies, "MnuToolsCurrencies")
        '
        'MnuToolsBranches
        '
        Me.MnuToolsBranches.Name = "MnuToolsBranches"
        resources.ApplyResources(Me.MnuToolsBranches, "MnuToolsBranches")
        '
        'MnuToolsManageUsers
        '
        Me.MnuToolsManageUsers.Name = "MnuToolsManageUsers"
        resources.ApplyResources(Me.MnuToolsManageUsers, "MnuToolsManageUsers")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'MnuToolsPriceBulletin
        '
        Me.MnuToolsPriceBulletin.Name = "MnuToolsPriceBulletin"
        resources.ApplyResources(Me.MnuToolsPriceBulletin, "MnuToolsPriceBulletin")
        '
        'MnuToolsArchivedPriceBulletins
        '
        Me.MnuToolsArchivedPriceBulletins.Name = "MnuToolsArchivedPriceBulletins"
        resources.ApplyResources(Me.MnuToolsArchivedPriceBulletins, "MnuToolsArchivedPriceBulletins")
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        '
        'MnuToolsTellers
        '
        Me.MnuToolsTellers.Name = "MnuToolsTellers"
        resources.ApplyResources(Me.MnuToolsTellers, "MnuToolsTellers")
        '
        'MnuToolsCustomers
        '
        Me.MnuToolsCustomers.Name = "MnuToolsCustomers"
        resources.ApplyResources(Me.MnuToolsCustomers, "MnuToolsCustomers")
        '
        'MnuToolsReasons
        '
        Me.MnuToolsReasons.Name = "MnuToolsReasons"
        resources.ApplyResources(Me.MnuToolsReasons, "MnuToolsReasons")
        '
        'MnuToolsCountries
        '
        Me.MnuToolsCountries.Name = "MnuToolsCountries"
        resources.ApplyResources(Me.MnuToolsCountries, "MnuToolsCountries")
        '
        'MnuToolsNationalities
        '
        Me.MnuToolsNationalities.Name = "MnuToolsNationalities"
        resources.ApplyResources(Me.MnuToolsNationalities, "MnuToolsNationalities")
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        '
        'MnuToolsLogFile
        '
        Me.MnuToolsLogFile.Name = "MnuToolsLogFile"
        resources.ApplyResources(Me.MnuToolsLogFile, "MnuToolsLogFile")
        '
        'MnuToolsNonPosting
        '
        Me.MnuToolsNonPosting.Name = "MnuToolsNonPosting"
        resources.ApplyResources(Me.MnuToolsNonPosting, "MnuToolsNonPosting")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'MnuToolsChangePassword
        '
        Me.MnuToolsChangePassword.Name = "MnuToolsChangePassword"
        resources.ApplyResources(Me.MnuToolsChangePassword, "MnuToolsChangePassword")
        '
        'MnuToolsLanguages
        '
        Me.MnuToolsLanguages.Name = "MnuToolsLanguages"
        resources.ApplyResources(Me.MnuToolsLanguages, "MnuToolsLanguages")
        '
        'MnuToolsCustomize
        '
        Me.MnuToolsCustomize.Name = "MnuToolsCustomize"
        resources.ApplyResources(Me.MnuToolsCustomize, "MnuToolsCustomize")
        '
        'MnuToolsOptions
        '
        Me.MnuToolsOptions.Name = "MnuToolsOptions"
        resources.ApplyResources(Me.MnuToolsOptions, "MnuToolsOptions")
        '
        'MnuHelp
        '
        Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelpAbout})
        Me.MnuHelp.Name = "MnuHelp"
        resources.ApplyResources(Me.MnuHelp, "MnuHelp")
        '
        'MnuHelpAbout
        '
        Me.MnuHelpAbout.Name = "MnuHelpAbout"
        resources.ApplyResources(Me.MnuHelpAbout, "MnuHelpAbout")
        '
        'TmrDate
        '
        Me.TmrDate.Enabled = True
        Me.TmrDate.Interval = 40000
        '
        'MnuToolsAccountsBulletins
        '
        Me.MnuToolsAccountsBulletins.Name = "MnuToolsAccountsBulletins"
        resources.ApplyResources(Me.MnuToolsAccountsBulletins, "MnuToolsAccountsBulletins")
        '
        'FrmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Menu_Main)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.IsMdiContainer = True
        Me.Name = "FrmMain"
        Me.Tag = "0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Menu_Main.ResumeLayout(False)
        Me.Menu_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
