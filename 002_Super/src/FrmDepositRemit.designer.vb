Partial Class FrmDepositRemit
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDepositRemit))
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.BtnSource = New System.Windows.Forms.Button()
        Me.BtnNotice = New System.Windows.Forms.Button()
        Me.BtnPaidMovements = New System.Windows.Forms.Button()
        Me.BtnInformation = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnConfirm = New System.Windows.Forms.Button()
        Me.BtnLock = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.TabPaid = New System.Windows.Forms.TabControl()
        Me.TabPageSearch = New System.Windows.Forms.TabPage()
        Me.DgvResult = New Super.exDataGridView()
        Me.ColStatus = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColGeneralNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBeneficiary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCommission = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDeserve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBeneficiaryAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBeneficiaryPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReceiptAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFromBranch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpPreviewOption = New System.Windows.Forms.GroupBox()
        Me.ChkShowShowRemittancesPaid = New System.Windows.Forms.CheckBox()
        Me.BtnPaid = New System.Windows.Forms.Button()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.TxtSearchAmount = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtSearchGeneralNo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CmbSearchCurrency = New System.Windows.Forms.ComboBox()
        Me.TxtSearchAddress = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtSearchPhone = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnSearchSender = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbSearchSender = New System.Windows.Forms.ComboBox()
        Me.BtnSearchBeneficiary = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbSearchBeneficiary = New System.Windows.Forms.ComboBox()
        Me.TabPagePaid = New System.Windows.Forms.TabPage()
        Me.GrpRemitInformation = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CmbBeneficiary = New System.Windows.Forms.ComboBox()
        Me.BtnBeneficiary = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblSender = New System.Windows.Forms.Label()
        Me.LblRemitTotalPaid = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LblRemitAmount = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LblRemitCurrency = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LblRemitFromBranch = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblRemitReceiptAccount = New System.Windows.Forms.Label()
        Me.CMnuAccount = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMnuBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LblRemitDate = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblRemitGeneralNo = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.GrpPaymentInformation = New System.Windows.Forms.GroupBox()
        Me.TxtPayRemainder = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DtpPayDate = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtPayDeserve = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmbPayAccount = New System.Windows.Forms.ComboBox()
        Me.PnlPayCommCurrency = New System.Windows.Forms.Panel()
        Me.TxtPayNet = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtPayCommPercent = New System.Windows.Forms.TextBox()
        Me.LnkPayWages = New System.Windows.Forms.LinkLabel()
        Me.TxtPayCommValue = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LblPayNet = New System.Windows.Forms.Label()
        Me.CmbPayComm = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtPayAmount = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtPayPrice = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CmbPayPriceMethod = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbPayCurrency = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ImgLstTab = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.TabPaid.SuspendLayout()
        Me.TabPageSearch.SuspendLayout()
        CType(Me.DgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpPreviewOption.SuspendLayout()
        Me.TabPagePaid.SuspendLayout()
        Me.GrpRemitInformation.SuspendLayout()
        Me.CMnuAccount.SuspendLayout()
        Me.GrpPaymentInformation.SuspendLayout()
        Me.PnlPayCommCurrency.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "Save.PNG")
        Me.ImgLstButton.Images.SetKeyName(1, "New.PNG")
        Me.ImgLstButton.Images.SetKeyName(2, "Delete.PNG")
        Me.ImgLstButton.Images.SetKeyName(3, "Cancel.png")
        Me.ImgLstButton.Images.SetKeyName(4, "Lock.png")
        Me.ImgLstButton.Images.SetKeyName(5, "Unlock.png")
        Me.ImgLstButton.Images.SetKeyName(6, "Print.png")
        Me.ImgLstButton.Images.SetKeyName(7, "Confirm.png")
        Me.ImgLstButton.Images.SetKeyName(8, "Convert.png")
        Me.ImgLstButton.Images.SetKeyName(9, "User.png")
        Me.ImgLstButton.Images.SetKeyName(10, "Payment.png")
        Me.ImgLstButton.Images.SetKeyName(11, "Source.png")
        '
        'PnlTop
        '
        resources.ApplyResources(Me.PnlTop, "PnlTop")
        Me.PnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.PnlTop.Controls.Add(Me.BtnSource)
        Me.PnlTop.Controls.Add(Me.BtnNotice)
        Me.PnlTop.Controls.Add(Me.BtnPaidMovements)
        Me.PnlTop.Controls.Add(Me.BtnInformation)
        Me.PnlTop.Controls.Add(Me.LblTitle)
        Me.PnlTop.Controls.Add(Me.TxtRecordNum)
        Me.PnlTop.Controls.Add(Me.LblRecordCount)
        Me.PnlTop.Controls.Add(Me.BtnLast)
        Me.PnlTop.Controls.Add(Me.BtnNext)
        Me.PnlTop.Controls.Add(Me.BtnBack)
        Me.PnlTop.Controls.Add(Me.BtnFirst)
        Me.PnlTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlTop.Name = "PnlTop"
        '
        'BtnSource
        '
        resources.ApplyResources(Me.BtnSource, "BtnSource")
        Me.BtnSource.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSource.ImageList = Me.ImgLstButton
        Me.BtnSource.Name = "BtnSource"
        Me.BtnSource.UseVisualStyleBackColor = False
        '
        'BtnNotice
        '
        resources.ApplyResources(Me.BtnNotice, "BtnNotice")
        Me.BtnNotice.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNotice.Name = "BtnNotice"
        Me.BtnNotice.UseVisualStyleBackColor = False
        '
        'BtnPaidMovements
        '
        resources.ApplyResources(Me.BtnPaidMovements, "BtnPaidMovements")
        Me.BtnPaidMovements.BackColor = System.Drawing.SystemColors.Control
        Me.BtnPaidMovements.ImageList = Me.ImgLstButton
        Me.BtnPaidMovements.Name = "BtnPaidMovements"
        Me.BtnPaidMovements.UseVisualStyleBackColor = False
        '
        'BtnInformation
        '
        resources.ApplyResources(Me.BtnInformation, "BtnInformation")
        Me.BtnInformation.BackColor = System.Drawing.SystemColors.Control
        Me.BtnInformation.Name = "BtnInformation"
        Me.BtnInformation.UseVisualStyleBackColor = False
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.ForeColor = System.Drawing.Color.Black
        Me.LblTitle.Name = "LblTitle"
        '
        'TxtRecordNum
        '
        resources.ApplyResources(Me.TxtRecordNum, "TxtRecordNum")
        Me.TxtRecordNum.Name = "TxtRecordNum"
        '
        'LblRecordCount
        '
        resources.ApplyResources(Me.LblRecordCount, "LblRecordCount")
        Me.LblRecordCount.Name = "LblRecordCount"
        '
        'BtnLast
        '
        resources.ApplyResources(Me.BtnLast, "BtnLast")
        Me.BtnLast.BackColor = System.Drawing.SystemColors.Control
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.UseVisualStyleBackColor = False
        '
        'BtnNext
        '
        resources.ApplyResources(Me.BtnNext, "BtnNext")
        Me.BtnNext.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'BtnFirst
        '
        resources.ApplyResources(Me.BtnFirst, "BtnFirst")
        Me.BtnFirst.BackColor = System.Drawing.SystemColors.Control
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.UseVisualStyleBackColor = False
        '
        'PnlBottom
        '
        resources.ApplyResources(Me.PnlBottom, "PnlBottom")
        Me.PnlBottom.BackColor = System.Drawing.SystemColors.Control
        Me.PnlBottom.Controls.Add(Me.BtnPrint)
        Me.PnlBottom.Controls.Add(Me.BtnConfirm)
        Me.PnlBottom.Controls.Add(Me.BtnLock)
        Me.PnlBottom.Controls.Add(Me.BtnDelete)
        Me.PnlBottom.Controls.Add(Me.BtnNew)
        Me.PnlBottom.Controls.Add(Me.BtnSave)
        Me.PnlBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.PnlBottom.Name = "PnlBottom"
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.ImageList = Me.ImgLstButton
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnConfirm
        '
        resources.ApplyResources(Me.BtnConfirm, "BtnConfirm")
        Me.BtnConfirm.ImageList = Me.ImgLstButton
        Me.BtnConfirm.Name = "BtnConfirm"
        Me.BtnConfirm.UseVisualStyleBackColor = True
        '
        'BtnLock
        '
        resources.ApplyResources(Me.BtnLock, "BtnLock")
        Me.BtnLock.ImageList = Me.ImgLstButton
        Me.BtnLock.Name = "BtnLock"
        Me.BtnLock.UseVisualStyleBackColor = True
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.ImageList = Me.ImgLstButton
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnNew
        '
        resources.ApplyResources(Me.BtnNew, "BtnNew")
        Me.BtnNew.ImageList = Me.ImgLstButton
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.ImageList = Me.ImgLstButton
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'TabPaid
        '
        resources.ApplyResources(Me.TabPaid, "TabPaid")
        Me.TabPaid.Controls.Add(Me.TabPageSearch)
        Me.TabPaid.Controls.Add(Me.TabPagePaid)
        Me.TabPaid.ImageList = Me.ImgLstTab
        Me.TabPaid.Multiline = True
        Me.TabPaid.Name = "TabPaid"
        Me.TabPaid.SelectedIndex = 0
        '
        'TabPageSearch
        '
        resources.ApplyResources(Me.TabPageSearch, "TabPageSearch")
        Me.TabPageSearch.Controls.Add(Me.DgvResult)
        Me.TabPageSearch.Controls.Add(Me.GrpPreviewOption)
        Me.TabPageSearch.Name = "TabPageSearch"
        '
        'DgvResult
        '
        resources.ApplyResources(Me.DgvResult, "DgvResult")
        Me.DgvResult.AllowUserToAddRows = False
        Me.DgvResult.AllowUserToDeleteRows = False
        Me.DgvResult.AllowUserToResizeRows = False
        Me.DgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStatus, Me.ColGeneralNo, Me.ColBeneficiary, Me.ColDate, Me.ColCurrency, Me.ColAmount, Me.ColCommission, Me.ColPaid, Me.ColDeserve, Me.ColBeneficiaryAddress, Me.ColBeneficiaryPhone, Me.ColSender, Me.ColReceiptAccount, Me.ColFromBranch})
        Me.DgvResult.MultiSelect = False
        Me.DgvResult.Name = "DgvResult"
        Me.DgvResult.ReadOnly = True
        Me.DgvResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvResult.StandardTab = True
        Me.DgvResult.TabStop = False
        '
        'ColStatus
        '
        Me.ColStatus.DataPropertyName = "Remitt_Status"
        Me.ColStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.ColStatus, "ColStatus")
        Me.ColStatus.Name = "ColStatus"
        Me.ColStatus.ReadOnly = True
        Me.ColStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColGeneralNo
        '
        Me.ColGeneralNo.DataPropertyName = "R_UID"
        resources.ApplyResources(Me.ColGeneralNo, "ColGeneralNo")
        Me.ColGeneralNo.Name = "ColGeneralNo"
        Me.ColGeneralNo.ReadOnly = True
        '
        'ColBeneficiary
        '
        Me.ColBeneficiary.DataPropertyName = "BeneficiaryName"
        resources.ApplyResources(Me.ColBeneficiary, "ColBeneficiary")
        Me.ColBeneficiary.Name = "ColBeneficiary"
        Me.ColBeneficiary.ReadOnly = True
        '
        'ColDate
        '
        Me.ColDate.DataPropertyName = "R_Date"
        resources.ApplyResources(Me.ColDate, "ColDate")
        Me.ColDate.Name = "ColDate"
        Me.ColDate.ReadOnly = True
        '
        'ColCurrency
        '
        Me.ColCurrency.DataPropertyName = "R_currency_name"
        resources.ApplyResources(Me.ColCurrency, "ColCurrency")
        Me.ColCurrency.Name = "ColCurrency"
        Me.ColCurrency.ReadOnly = True
        '
        'ColAmount
        '
        Me.ColAmount.DataPropertyName = "R_Amount"
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        Me.ColAmount.ReadOnly = True
        '
        'ColCommission
        '
        Me.ColCommission.DataPropertyName = "R_Commission_V"
        resources.ApplyResources(Me.ColCommission, "ColCommission")
        Me.ColCommission.Name = "ColCommission"
        Me.ColCommission.ReadOnly = True
        '
        'ColPaid
        '
        Me.ColPaid.DataPropertyName = "Total_Paid"
        resources.ApplyResources(Me.ColPaid, "ColPaid")
        Me.ColPaid.Name = "ColPaid"
        Me.ColPaid.ReadOnly = True
        '
        'ColDeserve
        '
        Me.ColDeserve.DataPropertyName = "DeserveAmount"
        resources.ApplyResources(Me.ColDeserve, "ColDeserve")
        Me.ColDeserve.Name = "ColDeserve"
        Me.ColDeserve.ReadOnly = True
        '
        'ColBeneficiaryAddress
        '
        Me.ColBeneficiaryAddress.DataPropertyName = "Beneficiary_Address"
        resources.ApplyResources(Me.ColBeneficiaryAddress, "ColBeneficiaryAddress")
        Me.ColBeneficiaryAddress.Name = "ColBeneficiaryAddress"
        Me.ColBeneficiaryAddress.ReadOnly = True
        '
        'ColBeneficiaryPhone
        '
        Me.ColBeneficiaryPhone.DataPropertyName = "Beneficiary_Phones"
        resources.ApplyResources(Me.ColBeneficiaryPhone, "ColBeneficiaryPhone")
        Me.ColBeneficiaryPhone.Name = "ColBeneficiaryPhone"
        Me.ColBeneficiaryPhone.ReadOnly = True
        '
        'ColSender
        '
        Me.ColSender.DataPropertyName = "SenderName"
        resources.ApplyResources(Me.ColSender, "ColSender")
        Me.ColSender.Name = "ColSender"
        Me.ColSender.ReadOnly = True
        '
        'ColReceiptAccount
        '
        resources.ApplyResources(Me.ColReceiptAccount, "ColReceiptAccount")
        Me.ColReceiptAccount.Name = "ColReceiptAccount"
        Me.ColReceiptAccount.ReadOnly = True
        '
        'ColFromBranch
        '
        resources.ApplyResources(Me.ColFromBranch, "ColFromBranch")
        Me.ColFromBranch.Name = "ColFromBranch"
        Me.ColFromBranch.ReadOnly = True
        '
        'GrpPreviewOption
        '
        resources.ApplyResources(Me.GrpPreviewOption, "GrpPreviewOption")
        Me.GrpPreviewOption.Controls.Add(Me.ChkShowShowRemittancesPaid)
        Me.GrpPreviewOption.Controls.Add(Me.BtnPaid)
        Me.GrpPreviewOption.Controls.Add(Me.BtnPreview)
        Me.GrpPreviewOption.Controls.Add(Me.TxtSearchAmount)
        Me.GrpPreviewOption.Controls.Add(Me.Label17)
        Me.GrpPreviewOption.Controls.Add(Me.TxtSearchGeneralNo)
        Me.GrpPreviewOption.Controls.Add(Me.Label13)
        Me.GrpPreviewOption.Controls.Add(Me.Label14)
        Me.GrpPreviewOption.Controls.Add(Me.CmbSearchCurrency)
        Me.GrpPreviewOption.Controls.Add(Me.TxtSearchAddress)
        Me.GrpPreviewOption.Controls.Add(Me.Label19)
        Me.GrpPreviewOption.Controls.Add(Me.TxtSearchPhone)
        Me.GrpPreviewOption.Controls.Add(Me.Label6)
        Me.GrpPreviewOption.Controls.Add(Me.BtnSearchSender)
        Me.GrpPreviewOption.Controls.Add(Me.Label7)
        Me.GrpPreviewOption.Controls.Add(Me.CmbSearchSender)
        Me.GrpPreviewOption.Controls.Add(Me.BtnSearchBeneficiary)
        Me.GrpPreviewOption.Controls.Add(Me.Label8)
        Me.GrpPreviewOption.Controls.Add(Me.CmbSearchBeneficiary)
        Me.GrpPreviewOption.Name = "GrpPreviewOption"
        Me.GrpPreviewOption.TabStop = False
        '
        'ChkShowShowRemittancesPaid
        '
        resources.ApplyResources(Me.ChkShowShowRemittancesPaid, "ChkShowShowRemittancesPaid")
        Me.ChkShowShowRemittancesPaid.Name = "ChkShowShowRemittancesPaid"
        Me.ChkShowShowRemittancesPaid.UseVisualStyleBackColor = True
        '
        'BtnPaid
        '
        resources.ApplyResources(Me.BtnPaid, "BtnPaid")
        Me.BtnPaid.ImageList = Me.ImgLstButton
        Me.BtnPaid.Name = "BtnPaid"
        Me.BtnPaid.UseVisualStyleBackColor = True
        '
        'BtnPreview
        '
        resources.ApplyResources(Me.BtnPreview, "BtnPreview")
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.UseVisualStyleBackColor = True
        '
        'TxtSearchAmount
        '
        resources.ApplyResources(Me.TxtSearchAmount, "TxtSearchAmount")
        Me.TxtSearchAmount.Name = "TxtSearchAmount"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'TxtSearchGeneralNo
        '
        resources.ApplyResources(Me.TxtSearchGeneralNo, "TxtSearchGeneralNo")
        Me.TxtSearchGeneralNo.Name = "TxtSearchGeneralNo"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'CmbSearchCurrency
        '
        resources.ApplyResources(Me.CmbSearchCurrency, "CmbSearchCurrency")
        Me.CmbSearchCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSearchCurrency.FormattingEnabled = True
        Me.CmbSearchCurrency.Items.AddRange(New Object() {resources.GetString("CmbSearchCurrency.Items"), resources.GetString("CmbSearchCurrency.Items1"), resources.GetString("CmbSearchCurrency.Items2"), resources.GetString("CmbSearchCurrency.Items3"), resources.GetString("CmbSearchCurrency.Items4"), resources.GetString("CmbSearchCurrency.Items5"), resources.GetString("CmbSearchCurrency.Items6")})
        Me.CmbSearchCurrency.Name = "CmbSearchCurrency"
        '
        'TxtSearchAddress
        '
        resources.ApplyResources(Me.TxtSearchAddress, "TxtSearchAddress")
        Me.TxtSearchAddress.Name = "TxtSearchAddress"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'TxtSearchPhone
        '
        resources.ApplyResources(Me.TxtSearchPhone, "TxtSearchPhone")
        Me.TxtSearchPhone.Name = "TxtSearchPhone"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'BtnSearchSender
        '
        resources.ApplyResources(Me.BtnSearchSender, "BtnSearchSender")
        Me.BtnSearchSender.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSearchSender.ImageList = Me.ImgLstButton
        Me.BtnSearchSender.Name = "BtnSearchSender"
        Me.BtnSearchSender.TabStop = False
        Me.BtnSearchSender.UseVisualStyleBackColor = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'CmbSearchSender
        '
        resources.ApplyResources(Me.CmbSearchSender, "CmbSearchSender")
        Me.CmbSearchSender.FormattingEnabled = True
        Me.CmbSearchSender.Name = "CmbSearchSender"
        '
        'BtnSearchBeneficiary
        '
        resources.ApplyResources(Me.BtnSearchBeneficiary, "BtnSearchBeneficiary")
        Me.BtnSearchBeneficiary.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSearchBeneficiary.ImageList = Me.ImgLstButton
        Me.BtnSearchBeneficiary.Name = "BtnSearchBeneficiary"
        Me.BtnSearchBeneficiary.TabStop = False
        Me.BtnSearchBeneficiary.UseVisualStyleBackColor = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbSearchBeneficiary
        '
        resources.ApplyResources(Me.CmbSearchBeneficiary, "CmbSearchBeneficiary")
        Me.CmbSearchBeneficiary.FormattingEnabled = True
        Me.CmbSearchBeneficiary.Name = "CmbSearchBeneficiary"
        '
        'TabPagePaid
        '
        resources.ApplyResources(Me.TabPagePaid, "TabPagePaid")
        Me.TabPagePaid.Controls.Add(Me.GrpRemitInformation)
        Me.TabPagePaid.Controls.Add(Me.Label45)
        Me.TabPagePaid.Controls.Add(Me.TxtNote)
        Me.TabPagePaid.Controls.Add(Me.GrpPaymentInformation)
        Me.TabPagePaid.Name = "TabPagePaid"
        '
        'GrpRemitInformation
        '
        resources.ApplyResources(Me.GrpRemitInformation, "GrpRemitInformation")
        Me.GrpRemitInformation.Controls.Add(Me.GroupBox1)
        Me.GrpRemitInformation.Controls.Add(Me.CmbBeneficiary)
        Me.GrpRemitInformation.Controls.Add(Me.BtnBeneficiary)
        Me.GrpRemitInformation.Controls.Add(Me.Label2)
        Me.GrpRemitInformation.Controls.Add(Me.LblSender)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitTotalPaid)
        Me.GrpRemitInformation.Controls.Add(Me.Label29)
        Me.GrpRemitInformation.Controls.Add(Me.Label42)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitAmount)
        Me.GrpRemitInformation.Controls.Add(Me.Label38)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitCurrency)
        Me.GrpRemitInformation.Controls.Add(Me.Label36)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitFromBranch)
        Me.GrpRemitInformation.Controls.Add(Me.Label34)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitReceiptAccount)
        Me.GrpRemitInformation.Controls.Add(Me.Label32)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitDate)
        Me.GrpRemitInformation.Controls.Add(Me.Label30)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitGeneralNo)
        Me.GrpRemitInformation.Controls.Add(Me.Label28)
        Me.GrpRemitInformation.Name = "GrpRemitInformation"
        Me.GrpRemitInformation.TabStop = False
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CmbBeneficiary
        '
        resources.ApplyResources(Me.CmbBeneficiary, "CmbBeneficiary")
        Me.CmbBeneficiary.FormattingEnabled = True
        Me.CmbBeneficiary.Name = "CmbBeneficiary"
        '
        'BtnBeneficiary
        '
        resources.ApplyResources(Me.BtnBeneficiary, "BtnBeneficiary")
        Me.BtnBeneficiary.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBeneficiary.ImageList = Me.ImgLstButton
        Me.BtnBeneficiary.Name = "BtnBeneficiary"
        Me.BtnBeneficiary.TabStop = False
        Me.BtnBeneficiary.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Name = "Label2"
        '
        'LblSender
        '
        resources.ApplyResources(Me.LblSender, "LblSender")
        Me.LblSender.Name = "LblSender"
        '
        'LblRemitTotalPaid
        '
        resources.ApplyResources(Me.LblRemitTotalPaid, "LblRemitTotalPaid")
        Me.LblRemitTotalPaid.Name = "LblRemitTotalPaid"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Name = "Label29"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.Gray
        Me.Label42.Name = "Label42"
        '
        'LblRemitAmount
        '
        resources.ApplyResources(Me.LblRemitAmount, "LblRemitAmount")
        Me.LblRemitAmount.Name = "LblRemitAmount"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.Gray
        Me.Label38.Name = "Label38"
        '
        'LblRemitCurrency
        '
        resources.ApplyResources(Me.LblRemitCurrency, "LblRemitCurrency")
        Me.LblRemitCurrency.Name = "LblRemitCurrency"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.Gray
        Me.Label36.Name = "Label36"
        '
        'LblRemitFromBranch
        '
        resources.ApplyResources(Me.LblRemitFromBranch, "LblRemitFromBranch")
        Me.LblRemitFromBranch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRemitFromBranch.Name = "LblRemitFromBranch"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.Gray
        Me.Label34.Name = "Label34"
        '
        'LblRemitReceiptAccount
        '
        resources.ApplyResources(Me.LblRemitReceiptAccount, "LblRemitReceiptAccount")
        Me.LblRemitReceiptAccount.ContextMenuStrip = Me.CMnuAccount
        Me.LblRemitReceiptAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRemitReceiptAccount.Name = "LblRemitReceiptAccount"
        '
        'CMnuAccount
        '
        resources.ApplyResources(Me.CMnuAccount, "CMnuAccount")
        Me.CMnuAccount.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuAccount.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuCard, Me.CMnuLedger, Me.ToolStripMenuItem1, Me.CMnuBalance})
        Me.CMnuAccount.Name = "CMnuGrid"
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
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'CMnuBalance
        '
        resources.ApplyResources(Me.CMnuBalance, "CMnuBalance")
        Me.CMnuBalance.Name = "CMnuBalance"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Name = "Label32"
        '
        'LblRemitDate
        '
        resources.ApplyResources(Me.LblRemitDate, "LblRemitDate")
        Me.LblRemitDate.Name = "LblRemitDate"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Gray
        Me.Label30.Name = "Label30"
        '
        'LblRemitGeneralNo
        '
        resources.ApplyResources(Me.LblRemitGeneralNo, "LblRemitGeneralNo")
        Me.LblRemitGeneralNo.Name = "LblRemitGeneralNo"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Gray
        Me.Label28.Name = "Label28"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.Name = "TxtNote"
        '
        'GrpPaymentInformation
        '
        resources.ApplyResources(Me.GrpPaymentInformation, "GrpPaymentInformation")
        Me.GrpPaymentInformation.Controls.Add(Me.TxtPayRemainder)
        Me.GrpPaymentInformation.Controls.Add(Me.Label26)
        Me.GrpPaymentInformation.Controls.Add(Me.DtpPayDate)
        Me.GrpPaymentInformation.Controls.Add(Me.Label16)
        Me.GrpPaymentInformation.Controls.Add(Me.TxtPayDeserve)
        Me.GrpPaymentInformation.Controls.Add(Me.Label20)
        Me.GrpPaymentInformation.Controls.Add(Me.Label15)
        Me.GrpPaymentInformation.Controls.Add(Me.CmbPayAccount)
        Me.GrpPaymentInformation.Controls.Add(Me.PnlPayCommCurrency)
        Me.GrpPaymentInformation.Controls.Add(Me.LblPayNet)
        Me.GrpPaymentInformation.Controls.Add(Me.CmbPayComm)
        Me.GrpPaymentInformation.Controls.Add(Me.Label24)
        Me.GrpPaymentInformation.Controls.Add(Me.TxtPayAmount)
        Me.GrpPaymentInformation.Controls.Add(Me.Label23)
        Me.GrpPaymentInformation.Controls.Add(Me.TxtPayPrice)
        Me.GrpPaymentInformation.Controls.Add(Me.Label22)
        Me.GrpPaymentInformation.Controls.Add(Me.CmbPayPriceMethod)
        Me.GrpPaymentInformation.Controls.Add(Me.Label21)
        Me.GrpPaymentInformation.Controls.Add(Me.CmbPayCurrency)
        Me.GrpPaymentInformation.Controls.Add(Me.Label18)
        Me.GrpPaymentInformation.Name = "GrpPaymentInformation"
        Me.GrpPaymentInformation.TabStop = False
        '
        'TxtPayRemainder
        '
        resources.ApplyResources(Me.TxtPayRemainder, "TxtPayRemainder")
        Me.TxtPayRemainder.Name = "TxtPayRemainder"
        Me.TxtPayRemainder.ReadOnly = True
        Me.TxtPayRemainder.TabStop = False
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'DtpPayDate
        '
        resources.ApplyResources(Me.DtpPayDate, "DtpPayDate")
        Me.DtpPayDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpPayDate.Name = "DtpPayDate"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'TxtPayDeserve
        '
        resources.ApplyResources(Me.TxtPayDeserve, "TxtPayDeserve")
        Me.TxtPayDeserve.Name = "TxtPayDeserve"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'CmbPayAccount
        '
        resources.ApplyResources(Me.CmbPayAccount, "CmbPayAccount")
        Me.CmbPayAccount.ContextMenuStrip = Me.CMnuAccount
        Me.CmbPayAccount.FormattingEnabled = True
        Me.CmbPayAccount.Name = "CmbPayAccount"
        '
        'PnlPayCommCurrency
        '
        resources.ApplyResources(Me.PnlPayCommCurrency, "PnlPayCommCurrency")
        Me.PnlPayCommCurrency.Controls.Add(Me.TxtPayNet)
        Me.PnlPayCommCurrency.Controls.Add(Me.Label25)
        Me.PnlPayCommCurrency.Controls.Add(Me.TxtPayCommPercent)
        Me.PnlPayCommCurrency.Controls.Add(Me.LnkPayWages)
        Me.PnlPayCommCurrency.Controls.Add(Me.TxtPayCommValue)
        Me.PnlPayCommCurrency.Controls.Add(Me.Label27)
        Me.PnlPayCommCurrency.Name = "PnlPayCommCurrency"
        '
        'TxtPayNet
        '
        resources.ApplyResources(Me.TxtPayNet, "TxtPayNet")
        Me.TxtPayNet.Name = "TxtPayNet"
        Me.TxtPayNet.ReadOnly = True
        Me.TxtPayNet.TabStop = False
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'TxtPayCommPercent
        '
        resources.ApplyResources(Me.TxtPayCommPercent, "TxtPayCommPercent")
        Me.TxtPayCommPercent.Name = "TxtPayCommPercent"
        '
        'LnkPayWages
        '
        resources.ApplyResources(Me.LnkPayWages, "LnkPayWages")
        Me.LnkPayWages.Name = "LnkPayWages"
        Me.LnkPayWages.TabStop = True
        '
        'TxtPayCommValue
        '
        resources.ApplyResources(Me.TxtPayCommValue, "TxtPayCommValue")
        Me.TxtPayCommValue.Name = "TxtPayCommValue"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'LblPayNet
        '
        resources.ApplyResources(Me.LblPayNet, "LblPayNet")
        Me.LblPayNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.LblPayNet.Name = "LblPayNet"
        '
        'CmbPayComm
        '
        resources.ApplyResources(Me.CmbPayComm, "CmbPayComm")
        Me.CmbPayComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayComm.FormattingEnabled = True
        Me.CmbPayComm.Name = "CmbPayComm"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'TxtPayAmount
        '
        resources.ApplyResources(Me.TxtPayAmount, "TxtPayAmount")
        Me.TxtPayAmount.Name = "TxtPayAmount"
        Me.TxtPayAmount.ReadOnly = True
        Me.TxtPayAmount.TabStop = False
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'TxtPayPrice
        '
        resources.ApplyResources(Me.TxtPayPrice, "TxtPayPrice")
        Me.TxtPayPrice.Name = "TxtPayPrice"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'CmbPayPriceMethod
        '
        resources.ApplyResources(Me.CmbPayPriceMethod, "CmbPayPriceMethod")
        Me.CmbPayPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayPriceMethod.FormattingEnabled = True
        Me.CmbPayPriceMethod.Name = "CmbPayPriceMethod"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'CmbPayCurrency
        '
        resources.ApplyResources(Me.CmbPayCurrency, "CmbPayCurrency")
        Me.CmbPayCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayCurrency.FormattingEnabled = True
        Me.CmbPayCurrency.Name = "CmbPayCurrency"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'ImgLstTab
        '
        Me.ImgLstTab.ImageStream = CType(resources.GetObject("ImgLstTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstTab.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstTab.Images.SetKeyName(0, "Search.PNG")
        Me.ImgLstTab.Images.SetKeyName(1, "Payment.png")
        '
        'FrmDepositRemit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabPaid)
        Me.Controls.Add(Me.PnlBottom)
        Me.Controls.Add(Me.PnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmDepositRemit"
        Me.PnlTop.ResumeLayout(False)
        Me.PnlTop.PerformLayout()
        Me.PnlBottom.ResumeLayout(False)
        Me.TabPaid.ResumeLayout(False)
        Me.TabPageSearch.ResumeLayout(False)
        CType(Me.DgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpPreviewOption.ResumeLayout(False)
        Me.GrpPreviewOption.PerformLayout()
        Me.TabPagePaid.ResumeLayout(False)
        Me.TabPagePaid.PerformLayout()
        Me.GrpRemitInformation.ResumeLayout(False)
        Me.CMnuAccount.ResumeLayout(False)
        Me.GrpPaymentInformation.ResumeLayout(False)
        Me.GrpPaymentInformation.PerformLayout()
        Me.PnlPayCommCurrency.ResumeLayout(False)
        Me.PnlPayCommCurrency.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
