Partial Class FrmMaterialsInvoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMaterialsInvoice))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.CmbMethod = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbAccount = New System.Windows.Forms.ComboBox()
        Me.CMnuAccount = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMnuBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.TxtDiscountItems = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtDiscountValue = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtNet = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblNetWrite = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.LnkCheck = New System.Windows.Forms.LinkLabel()
        Me.LnkPriceType = New System.Windows.Forms.LinkLabel()
        Me.MnuPrices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDistributor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWhole = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuLastPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLastSale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuLastPurchaseOfAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLastSaleOfAccount = New System.Windows.Forms.ToolStripMenuItem()
        Me.TxtPayment = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtRemaining = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CmbCashAccount = New System.Windows.Forms.ComboBox()
        Me.TxtAccountBalance = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblInvoiceProfit = New System.Windows.Forms.Label()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnSetting = New System.Windows.Forms.Button()
        Me.MnuSetting = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuHideLastPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.TxtAddedValue = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnLock = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DgvExpenses = New Super.exDataGridView()
        Me.ColExDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExAdded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExCurrency = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColExAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExContraAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvDetails = New Super.exDataGridView()
        Me.ColStore = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColMaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit1Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit2Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit3Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit2ToUnit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit3ToUnit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPriceCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtDocumentNo = New System.Windows.Forms.TextBox()
        Me.LblDocumentNo = New System.Windows.Forms.Label()
        Me.CMnuAccount.SuspendLayout()
        Me.MnuPrices.SuspendLayout()
        Me.MnuSetting.SuspendLayout()
        CType(Me.DgvExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BtnFirst
        '
        resources.ApplyResources(Me.BtnFirst, "BtnFirst")
        Me.BtnFirst.BackColor = System.Drawing.SystemColors.Control
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.TabStop = False
        Me.BtnFirst.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.TabStop = False
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'TxtRecordNum
        '
        resources.ApplyResources(Me.TxtRecordNum, "TxtRecordNum")
        Me.TxtRecordNum.Name = "TxtRecordNum"
        Me.TxtRecordNum.TabStop = False
        '
        'LblRecordCount
        '
        resources.ApplyResources(Me.LblRecordCount, "LblRecordCount")
        Me.LblRecordCount.Name = "LblRecordCount"
        '
        'BtnNext
        '
        resources.ApplyResources(Me.BtnNext, "BtnNext")
        Me.BtnNext.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.TabStop = False
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'BtnLast
        '
        resources.ApplyResources(Me.BtnLast, "BtnLast")
        Me.BtnLast.BackColor = System.Drawing.SystemColors.Control
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.TabStop = False
        Me.BtnLast.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DtpDate
        '
        resources.ApplyResources(Me.DtpDate, "DtpDate")
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Name = "DtpDate"
        '
        'CmbMethod
        '
        Me.CmbMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbMethod, "CmbMethod")
        Me.CmbMethod.Name = "CmbMethod"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbAccount
        '
        Me.CmbAccount.ContextMenuStrip = Me.CMnuAccount
        Me.CmbAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbAccount, "CmbAccount")
        Me.CmbAccount.Name = "CmbAccount"
        '
        'CMnuAccount
        '
        Me.CMnuAccount.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuAccount.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuCard, Me.CMnuLedger, Me.ToolStripSeparator1, Me.CMnuBalance})
        Me.CMnuAccount.Name = "CMnuGrid"
        resources.ApplyResources(Me.CMnuAccount, "CMnuAccount")
        '
        'CMnuCard
        '
        resources.ApplyResources(Me.CMnuCard, "CMnuCard")
        Me.CMnuCard.Name = "CMnuCard"
        '
        'CMnuLedger
        '
        resources.ApplyResources(Me.CMnuLedger, "CMnuLedger")
        Me.CMnuLedger.Name = "CMnuLedger"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'CMnuBalance
        '
        resources.ApplyResources(Me.CMnuBalance, "CMnuBalance")
        Me.CMnuBalance.Name = "CMnuBalance"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCurrency, "CmbCurrency")
        Me.CmbCurrency.Name = "CmbCurrency"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TxtTotal
        '
        resources.ApplyResources(Me.TxtTotal, "TxtTotal")
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.ReadOnly = True
        Me.TxtTotal.TabStop = False
        '
        'TxtDiscountItems
        '
        resources.ApplyResources(Me.TxtDiscountItems, "TxtDiscountItems")
        Me.TxtDiscountItems.Name = "TxtDiscountItems"
        Me.TxtDiscountItems.ReadOnly = True
        Me.TxtDiscountItems.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TxtDiscountValue
        '
        resources.ApplyResources(Me.TxtDiscountValue, "TxtDiscountValue")
        Me.TxtDiscountValue.Name = "TxtDiscountValue"
        Me.TxtDiscountValue.ReadOnly = True
        Me.TxtDiscountValue.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TxtNet
        '
        resources.ApplyResources(Me.TxtNet, "TxtNet")
        Me.TxtNet.Name = "TxtNet"
        Me.TxtNet.ReadOnly = True
        Me.TxtNet.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.Name = "TxtNote"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'LblNetWrite
        '
        Me.LblNetWrite.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.LblNetWrite, "LblNetWrite")
        Me.LblNetWrite.ForeColor = System.Drawing.Color.White
        Me.LblNetWrite.Name = "LblNetWrite"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnNew
        '
        resources.ApplyResources(Me.BtnNew, "BtnNew")
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.ForeColor = System.Drawing.Color.Black
        Me.LblTitle.Name = "LblTitle"
        '
        'LnkCheck
        '
        resources.ApplyResources(Me.LnkCheck, "LnkCheck")
        Me.LnkCheck.Name = "LnkCheck"
        Me.LnkCheck.TabStop = True
        '
        'LnkPriceType
        '
        Me.LnkPriceType.ContextMenuStrip = Me.MnuPrices
        resources.ApplyResources(Me.LnkPriceType, "LnkPriceType")
        Me.LnkPriceType.Name = "LnkPriceType"
        Me.LnkPriceType.TabStop = True
        Me.LnkPriceType.Tag = "0"
        '
        'MnuPrices
        '
        Me.MnuPrices.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuPrices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCost, Me.MnuPurchase, Me.MnuSale, Me.MnuDistributor, Me.MnuWhole, Me.ToolStripMenuItem1, Me.MnuLastPurchase, Me.MnuLastSale, Me.ToolStripMenuItem2, Me.MnuLastPurchaseOfAccount, Me.MnuLastSaleOfAccount})
        Me.MnuPrices.Name = "MnuPrices"
        resources.ApplyResources(Me.MnuPrices, "MnuPrices")
        '
        'MnuCost
        '
        Me.MnuCost.Name = "MnuCost"
        resources.ApplyResources(Me.MnuCost, "MnuCost")
        Me.MnuCost.Tag = "0"
        '
        'MnuPurchase
        '
        Me.MnuPurchase.Name = "MnuPurchase"
        resources.ApplyResources(Me.MnuPurchase, "MnuPurchase")
        Me.MnuPurchase.Tag = "1"
        '
        'MnuSale
        '
        Me.MnuSale.Name = "MnuSale"
        resources.ApplyResources(Me.MnuSale, "MnuSale")
        Me.MnuSale.Tag = "2"
        '
        'MnuDistributor
        '
        Me.MnuDistributor.Name = "MnuDistributor"
        resources.ApplyResources(Me.MnuDistributor, "MnuDistributor")
        Me.MnuDistributor.Tag = "3"
        '
        'MnuWhole
        '
        Me.MnuWhole.Name = "MnuWhole"
        resources.ApplyResources(Me.MnuWhole, "MnuWhole")
        Me.MnuWhole.Tag = "4"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'MnuLastPurchase
        '
        Me.MnuLastPurchase.Name = "MnuLastPurchase"
        resources.ApplyResources(Me.MnuLastPurchase, "MnuLastPurchase")
        Me.MnuLastPurchase.Tag = "5"
        '
        'MnuLastSale
        '
        Me.MnuLastSale.Name = "MnuLastSale"
        resources.ApplyResources(Me.MnuLastSale, "MnuLastSale")
        Me.MnuLastSale.Tag = "6"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'MnuLastPurchaseOfAccount
        '
        Me.MnuLastPurchaseOfAccount.Name = "MnuLastPurchaseOfAccount"
        resources.ApplyResources(Me.MnuLastPurchaseOfAccount, "MnuLastPurchaseOfAccount")
        Me.MnuLastPurchaseOfAccount.Tag = "7"
        '
        'MnuLastSaleOfAccount
        '
        Me.MnuLastSaleOfAccount.Name = "MnuLastSaleOfAccount"
        resources.ApplyResources(Me.MnuLastSaleOfAccount, "MnuLastSaleOfAccount")
        Me.MnuLastSaleOfAccount.Tag = "8"
        '
        'TxtPayment
        '
        resources.ApplyResources(Me.TxtPayment, "TxtPayment")
        Me.TxtPayment.Name = "TxtPayment"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'TxtRemaining
        '
        resources.ApplyResources(Me.TxtRemaining, "TxtRemaining")
        Me.TxtRemaining.Name = "TxtRemaining"
        Me.TxtRemaining.ReadOnly = True
        Me.TxtRemaining.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'CmbCashAccount
        '
        Me.CmbCashAccount.ContextMenuStrip = Me.CMnuAccount
        Me.CmbCashAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCashAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCashAccount, "CmbCashAccount")
        Me.CmbCashAccount.Name = "CmbCashAccount"
        '
        'TxtAccountBalance
        '
        resources.ApplyResources(Me.TxtAccountBalance, "TxtAccountBalance")
        Me.TxtAccountBalance.Name = "TxtAccountBalance"
        Me.TxtAccountBalance.ReadOnly = True
        Me.TxtAccountBalance.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Name = "Label14"
        '
        'LblInvoiceProfit
        '
        resources.ApplyResources(Me.LblInvoiceProfit, "LblInvoiceProfit")
        Me.LblInvoiceProfit.BackColor = System.Drawing.Color.Transparent
        Me.LblInvoiceProfit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoiceProfit.ForeColor = System.Drawing.Color.Green
        Me.LblInvoiceProfit.Name = "LblInvoiceProfit"
        Me.LblInvoiceProfit.Tag = "0"
        '
        'TxtSearch
        '
        Me.TxtSearch.ForeColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtSearch, "TxtSearch")
        Me.TxtSearch.Name = "TxtSearch"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'BtnSetting
        '
        resources.ApplyResources(Me.BtnSetting, "BtnSetting")
        Me.BtnSetting.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSetting.Name = "BtnSetting"
        Me.BtnSetting.TabStop = False
        Me.BtnSetting.UseVisualStyleBackColor = False
        '
        'MnuSetting
        '
        Me.MnuSetting.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuSetting.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHideLastPurchase})
        Me.MnuSetting.Name = "MnuSetting"
        resources.ApplyResources(Me.MnuSetting, "MnuSetting")
        '
        'MnuHideLastPurchase
        '
        Me.MnuHideLastPurchase.Name = "MnuHideLastPurchase"
        resources.ApplyResources(Me.MnuHideLastPurchase, "MnuHideLastPurchase")
        '
        'TxtAddedValue
        '
        resources.ApplyResources(Me.TxtAddedValue, "TxtAddedValue")
        Me.TxtAddedValue.Name = "TxtAddedValue"
        Me.TxtAddedValue.ReadOnly = True
        Me.TxtAddedValue.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'BtnLock
        '
        resources.ApplyResources(Me.BtnLock, "BtnLock")
        Me.BtnLock.Name = "BtnLock"
        Me.BtnLock.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        '
        'DgvExpenses
        '
        resources.ApplyResources(Me.DgvExpenses, "DgvExpenses")
        Me.DgvExpenses.BackgroundColor = System.Drawing.Color.LightGray
        Me.DgvExpenses.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvExpenses.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvExpenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvExpenses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColExDiscount, Me.ColExAdded, Me.ColExCurrency, Me.ColExAccount, Me.ColExContraAccount, Me.ColExNote, Me.ColExPrice, Me.ColExValue})
        Me.DgvExpenses.Name = "DgvExpenses"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvExpenses.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvExpenses.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvExpenses.StandardTab = True
        Me.DgvExpenses.Tag = "0"
        '
        'ColExDiscount
        '
        resources.ApplyResources(Me.ColExDiscount, "ColExDiscount")
        Me.ColExDiscount.Name = "ColExDiscount"
        '
        'ColExAdded
        '
        resources.ApplyResources(Me.ColExAdded, "ColExAdded")
        Me.ColExAdded.Name = "ColExAdded"
        '
        'ColExCurrency
        '
        Me.ColExCurrency.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColExCurrency, "ColExCurrency")
        Me.ColExCurrency.Name = "ColExCurrency"
        Me.ColExCurrency.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColExCurrency.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColExAccount
        '
        Me.ColExAccount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColExAccount.FillWeight = 129.3103!
        resources.ApplyResources(Me.ColExAccount, "ColExAccount")
        Me.ColExAccount.Name = "ColExAccount"
        '
        'ColExContraAccount
        '
        Me.ColExContraAccount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColExContraAccount.FillWeight = 70.68963!
        resources.ApplyResources(Me.ColExContraAccount, "ColExContraAccount")
        Me.ColExContraAccount.Name = "ColExContraAccount"
        '
        'ColExNote
        '
        resources.ApplyResources(Me.ColExNote, "ColExNote")
        Me.ColExNote.Name = "ColExNote"
        '
        'ColExPrice
        '
        resources.ApplyResources(Me.ColExPrice, "ColExPrice")
        Me.ColExPrice.Name = "ColExPrice"
        '
        'ColExValue
        '
        resources.ApplyResources(Me.ColExValue, "ColExValue")
        Me.ColExValue.Name = "ColExValue"
        '
        'DgvDetails
        '
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.BackgroundColor = System.Drawing.Color.LightGray
        Me.DgvDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStore, Me.ColMaterial, Me.ColUnit, Me.ColCount, Me.ColPrice, Me.ColTotal, Me.ColDiscount, Me.ColNet, Me.ColNote, Me.ColUnit1Price, Me.ColUnit2Price, Me.ColUnit3Price, Me.ColUnit2ToUnit1, Me.ColUnit3ToUnit1, Me.ColPriceCost})
        Me.DgvDetails.Name = "DgvDetails"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DgvDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvDetails.StandardTab = True
        Me.DgvDetails.Tag = "0"
        '
        'ColStore
        '
        Me.ColStore.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColStore, "ColStore")
        Me.ColStore.Name = "ColStore"
        '
        'ColMaterial
        '
        Me.ColMaterial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColMaterial, "ColMaterial")
        Me.ColMaterial.Name = "ColMaterial"
        '
        'ColUnit
        '
        Me.ColUnit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColUnit, "ColUnit")
        Me.ColUnit.Name = "ColUnit"
        '
        'ColCount
        '
        resources.ApplyResources(Me.ColCount, "ColCount")
        Me.ColCount.Name = "ColCount"
        '
        'ColPrice
        '
        resources.ApplyResources(Me.ColPrice, "ColPrice")
        Me.ColPrice.Name = "ColPrice"
        '
        'ColTotal
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColTotal.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColTotal, "ColTotal")
        Me.ColTotal.Name = "ColTotal"
        '
        'ColDiscount
        '
        resources.ApplyResources(Me.ColDiscount, "ColDiscount")
        Me.ColDiscount.Name = "ColDiscount"
        Me.ColDiscount.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'ColNet
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColNet.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColNet, "ColNet")
        Me.ColNet.Name = "ColNet"
        Me.ColNet.ReadOnly = True
        '
        'ColNote
        '
        resources.ApplyResources(Me.ColNote, "ColNote")
        Me.ColNote.Name = "ColNote"
        '
        'ColUnit1Price
        '
        resources.ApplyResources(Me.ColUnit1Price, "ColUnit1Price")
        Me.ColUnit1Price.Name = "ColUnit1Price"
        '
        'ColUnit2Price
        '
        resources.ApplyResources(Me.ColUnit2Price, "ColUnit2Price")
        Me.ColUnit2Price.Name = "ColUnit2Price"
        '
        'ColUnit3Price
        '
        resources.ApplyResources(Me.ColUnit3Price, "ColUnit3Price")
        Me.ColUnit3Price.Name = "ColUnit3Price"
        '
        'ColUnit2ToUnit1
        '
        resources.ApplyResources(Me.ColUnit2ToUnit1, "ColUnit2ToUnit1")
        Me.ColUnit2ToUnit1.Name = "ColUnit2ToUnit1"
        '
        'ColUnit3ToUnit1
        '
        resources.ApplyResources(Me.ColUnit3ToUnit1, "ColUnit3ToUnit1")
        Me.ColUnit3ToUnit1.Name = "ColUnit3ToUnit1"
        '
        'ColPriceCost
        '
        resources.ApplyResources(Me.ColPriceCost, "ColPriceCost")
        Me.ColPriceCost.Name = "ColPriceCost"
        '
        'TxtDocumentNo
        '
        resources.ApplyResources(Me.TxtDocumentNo, "TxtDocumentNo")
        Me.TxtDocumentNo.Name = "TxtDocumentNo"
        '
        'LblDocumentNo
        '
        resources.ApplyResources(Me.LblDocumentNo, "LblDocumentNo")
        Me.LblDocumentNo.BackColor = System.Drawing.Color.Transparent
        Me.LblDocumentNo.Name = "LblDocumentNo"
        '
        'FrmMaterialsInvoice
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.LblDocumentNo)
        Me.Controls.Add(Me.TxtDocumentNo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TxtAddedValue)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.DgvExpenses)
        Me.Controls.Add(Me.BtnSetting)
        Me.Controls.Add(Me.TxtSearch)
        Me.Controls.Add(Me.LblInvoiceProfit)
        Me.Controls.Add(Me.TxtAccountBalance)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CmbCashAccount)
        Me.Controls.Add(Me.TxtRemaining)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtPayment)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LnkPriceType)
        Me.Controls.Add(Me.LnkCheck)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnLock)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblNetWrite)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtNet)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDiscountValue)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtDiscountItems)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DgvDetails)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbAccount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbMethod)
        Me.Controls.Add(Me.DtpDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.TxtRecordNum)
        Me.Controls.Add(Me.LblRecordCount)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.Label15)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmMaterialsInvoice"
        Me.TopMost = True
        Me.CMnuAccount.ResumeLayout(False)
        Me.MnuPrices.ResumeLayout(False)
        Me.MnuSetting.ResumeLayout(False)
        CType(Me.DgvExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
