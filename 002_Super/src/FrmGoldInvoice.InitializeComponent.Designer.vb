Partial Class FrmGoldInvoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGoldInvoice))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.TxtPurchaseTotal = New System.Windows.Forms.TextBox()
        Me.TxtPurchaseDiscountValue = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtPurchaseNet = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.LnkCheck = New System.Windows.Forms.LinkLabel()
        Me.TxtPayment = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtRemaining = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CmbCashAccount = New System.Windows.Forms.ComboBox()
        Me.TxtAccountBalance = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.BtnSetting = New System.Windows.Forms.Button()
        Me.TxtPurchaseAddedValue = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BtnLock = New System.Windows.Forms.Button()
        Me.CmbPurchaseDiscountAcc = New System.Windows.Forms.ComboBox()
        Me.CmbPurchaseAddedAcc = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CmbSaleAddedAcc = New System.Windows.Forms.ComboBox()
        Me.CmbSaleDiscountAcc = New System.Windows.Forms.ComboBox()
        Me.TxtSaleAddedValue = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtSaleNet = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtSaleDiscountValue = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtSaleTotal = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtNet = New System.Windows.Forms.TextBox()
        Me.LblNetWrite = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblNetStatus = New System.Windows.Forms.Label()
        Me.DgvDetails = New Super.exDataGridView()
        Me.ColKind = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColGallery = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColMaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiscountValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiscountWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAddedValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAddedWeight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMnuAccount.SuspendLayout()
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
        'TxtPurchaseTotal
        '
        resources.ApplyResources(Me.TxtPurchaseTotal, "TxtPurchaseTotal")
        Me.TxtPurchaseTotal.Name = "TxtPurchaseTotal"
        Me.TxtPurchaseTotal.ReadOnly = True
        Me.TxtPurchaseTotal.TabStop = False
        '
        'TxtPurchaseDiscountValue
        '
        resources.ApplyResources(Me.TxtPurchaseDiscountValue, "TxtPurchaseDiscountValue")
        Me.TxtPurchaseDiscountValue.Name = "TxtPurchaseDiscountValue"
        Me.TxtPurchaseDiscountValue.ReadOnly = True
        Me.TxtPurchaseDiscountValue.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TxtPurchaseNet
        '
        resources.ApplyResources(Me.TxtPurchaseNet, "TxtPurchaseNet")
        Me.TxtPurchaseNet.Name = "TxtPurchaseNet"
        Me.TxtPurchaseNet.ReadOnly = True
        Me.TxtPurchaseNet.TabStop = False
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
        'TxtSearch
        '
        Me.TxtSearch.ForeColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtSearch, "TxtSearch")
        Me.TxtSearch.Name = "TxtSearch"
        '
        'BtnSetting
        '
        resources.ApplyResources(Me.BtnSetting, "BtnSetting")
        Me.BtnSetting.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSetting.Name = "BtnSetting"
        Me.BtnSetting.TabStop = False
        Me.BtnSetting.UseVisualStyleBackColor = False
        '
        'TxtPurchaseAddedValue
        '
        resources.ApplyResources(Me.TxtPurchaseAddedValue, "TxtPurchaseAddedValue")
        Me.TxtPurchaseAddedValue.Name = "TxtPurchaseAddedValue"
        Me.TxtPurchaseAddedValue.ReadOnly = True
        Me.TxtPurchaseAddedValue.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'BtnLock
        '
        resources.ApplyResources(Me.BtnLock, "BtnLock")
        Me.BtnLock.Name = "BtnLock"
        Me.BtnLock.UseVisualStyleBackColor = True
        '
        'CmbPurchaseDiscountAcc
        '
        Me.CmbPurchaseDiscountAcc.ContextMenuStrip = Me.CMnuAccount
        Me.CmbPurchaseDiscountAcc.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPurchaseDiscountAcc, "CmbPurchaseDiscountAcc")
        Me.CmbPurchaseDiscountAcc.Name = "CmbPurchaseDiscountAcc"
        '
        'CmbPurchaseAddedAcc
        '
        Me.CmbPurchaseAddedAcc.ContextMenuStrip = Me.CMnuAccount
        Me.CmbPurchaseAddedAcc.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPurchaseAddedAcc, "CmbPurchaseAddedAcc")
        Me.CmbPurchaseAddedAcc.Name = "CmbPurchaseAddedAcc"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'CmbSaleAddedAcc
        '
        Me.CmbSaleAddedAcc.ContextMenuStrip = Me.CMnuAccount
        Me.CmbSaleAddedAcc.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSaleAddedAcc, "CmbSaleAddedAcc")
        Me.CmbSaleAddedAcc.Name = "CmbSaleAddedAcc"
        '
        'CmbSaleDiscountAcc
        '
        Me.CmbSaleDiscountAcc.ContextMenuStrip = Me.CMnuAccount
        Me.CmbSaleDiscountAcc.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSaleDiscountAcc, "CmbSaleDiscountAcc")
        Me.CmbSaleDiscountAcc.Name = "CmbSaleDiscountAcc"
        '
        'TxtSaleAddedValue
        '
        resources.ApplyResources(Me.TxtSaleAddedValue, "TxtSaleAddedValue")
        Me.TxtSaleAddedValue.Name = "TxtSaleAddedValue"
        Me.TxtSaleAddedValue.ReadOnly = True
        Me.TxtSaleAddedValue.TabStop = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'TxtSaleNet
        '
        resources.ApplyResources(Me.TxtSaleNet, "TxtSaleNet")
        Me.TxtSaleNet.Name = "TxtSaleNet"
        Me.TxtSaleNet.ReadOnly = True
        Me.TxtSaleNet.TabStop = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'TxtSaleDiscountValue
        '
        resources.ApplyResources(Me.TxtSaleDiscountValue, "TxtSaleDiscountValue")
        Me.TxtSaleDiscountValue.Name = "TxtSaleDiscountValue"
        Me.TxtSaleDiscountValue.ReadOnly = True
        Me.TxtSaleDiscountValue.TabStop = False
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'TxtSaleTotal
        '
        resources.ApplyResources(Me.TxtSaleTotal, "TxtSaleTotal")
        Me.TxtSaleTotal.Name = "TxtSaleTotal"
        Me.TxtSaleTotal.ReadOnly = True
        Me.TxtSaleTotal.TabStop = False
        '
        'Label22
        '
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.Label26.Name = "Label26"
        '
        'Label27
        '
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'TxtNet
        '
        resources.ApplyResources(Me.TxtNet, "TxtNet")
        Me.TxtNet.Name = "TxtNet"
        Me.TxtNet.ReadOnly = True
        Me.TxtNet.TabStop = False
        '
        'LblNetWrite
        '
        resources.ApplyResources(Me.LblNetWrite, "LblNetWrite")
        Me.LblNetWrite.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblNetWrite.ForeColor = System.Drawing.Color.White
        Me.LblNetWrite.Name = "LblNetWrite"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Name = "Label28"
        '
        'lblNetStatus
        '
        resources.ApplyResources(Me.lblNetStatus, "lblNetStatus")
        Me.lblNetStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblNetStatus.Name = "lblNetStatus"
        '
        'DgvDetails
        '
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.BackgroundColor = System.Drawing.Color.LightGray
        Me.DgvDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColKind, Me.ColGallery, Me.ColMaterial, Me.ColCount, Me.ColWeight, Me.ColPrice, Me.ColTotal, Me.ColDiscountValue, Me.ColDiscountWeight, Me.ColAddedValue, Me.ColAddedWeight, Me.ColNet})
        Me.DgvDetails.Name = "DgvDetails"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvDetails.StandardTab = True
        Me.DgvDetails.Tag = "0"
        '
        'ColKind
        '
        Me.ColKind.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColKind, "ColKind")
        Me.ColKind.Name = "ColKind"
        '
        'ColGallery
        '
        Me.ColGallery.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColGallery, "ColGallery")
        Me.ColGallery.Name = "ColGallery"
        '
        'ColMaterial
        '
        Me.ColMaterial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColMaterial, "ColMaterial")
        Me.ColMaterial.Name = "ColMaterial"
        '
        'ColCount
        '
        resources.ApplyResources(Me.ColCount, "ColCount")
        Me.ColCount.Name = "ColCount"
        '
        'ColWeight
        '
        resources.ApplyResources(Me.ColWeight, "ColWeight")
        Me.ColWeight.Name = "ColWeight"
        '
        'ColPrice
        '
        resources.ApplyResources(Me.ColPrice, "ColPrice")
        Me.ColPrice.Name = "ColPrice"
        '
        'ColTotal
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColTotal.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ColTotal, "ColTotal")
        Me.ColTotal.Name = "ColTotal"
        '
        'ColDiscountValue
        '
        resources.ApplyResources(Me.ColDiscountValue, "ColDiscountValue")
        Me.ColDiscountValue.Name = "ColDiscountValue"
        '
        'ColDiscountWeight
        '
        resources.ApplyResources(Me.ColDiscountWeight, "ColDiscountWeight")
        Me.ColDiscountWeight.Name = "ColDiscountWeight"
        '
        'ColAddedValue
        '
        resources.ApplyResources(Me.ColAddedValue, "ColAddedValue")
        Me.ColAddedValue.Name = "ColAddedValue"
        '
        'ColAddedWeight
        '
        resources.ApplyResources(Me.ColAddedWeight, "ColAddedWeight")
        Me.ColAddedWeight.Name = "ColAddedWeight"
        '
        'ColNet
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColNet.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColNet, "ColNet")
        Me.ColNet.Name = "ColNet"
        Me.ColNet.ReadOnly = True
        '
        'FrmGoldInvoice
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lblNetStatus)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LblNetWrite)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TxtNet)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.CmbSaleAddedAcc)
        Me.Controls.Add(Me.CmbSaleDiscountAcc)
        Me.Controls.Add(Me.TxtSaleAddedValue)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtSaleNet)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtSaleDiscountValue)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtSaleTotal)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbPurchaseAddedAcc)
        Me.Controls.Add(Me.CmbPurchaseDiscountAcc)
        Me.Controls.Add(Me.TxtPurchaseAddedValue)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.BtnSetting)
        Me.Controls.Add(Me.TxtSearch)
        Me.Controls.Add(Me.TxtAccountBalance)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CmbCashAccount)
        Me.Controls.Add(Me.TxtRemaining)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtPayment)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LnkCheck)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnLock)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtPurchaseNet)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtPurchaseDiscountValue)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtPurchaseTotal)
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
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmGoldInvoice"
        Me.TopMost = True
        Me.CMnuAccount.ResumeLayout(False)
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
