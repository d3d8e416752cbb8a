Partial Class FrmReceiptRemit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReceiptRemit))
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.LblUID = New System.Windows.Forms.Label()
        Me.TxtUID = New System.Windows.Forms.TextBox()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.CmbCity = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbService = New System.Windows.Forms.ComboBox()
        Me.CmbDeliveryType = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtRemitCommValue = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtRemitCommPercent = New System.Windows.Forms.TextBox()
        Me.TxtRemitAmount = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbRemitCurrency = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbRemitType = New System.Windows.Forms.ComboBox()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbReason = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtBeneficiaryPhone = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtBeneficiaryAddress = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtSenderAddress = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbBeneficiary = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbSender = New System.Windows.Forms.ComboBox()
        Me.TxtUIDIn = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtRecCommPercent = New System.Windows.Forms.TextBox()
        Me.LnkRecWages = New System.Windows.Forms.LinkLabel()
        Me.TxtRecCommValue = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CmbRecCommCurrency = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CmbRecCommPriceMethod = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtRecCommResult = New System.Windows.Forms.TextBox()
        Me.TxtRecCommPrice = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblRecNet = New System.Windows.Forms.Label()
        Me.CmbRecComm = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtRecAmount = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtRecPrice = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CmbRecPriceMethod = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbRecAccount = New System.Windows.Forms.ComboBox()
        Me.CMnuAccount = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMnuBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmbRecMethod = New System.Windows.Forms.ComboBox()
        Me.CmbRecCurrency = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LnkCheck = New System.Windows.Forms.LinkLabel()
        Me.OptPayment = New System.Windows.Forms.RadioButton()
        Me.OptCheck = New System.Windows.Forms.RadioButton()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtSenCommPercent = New System.Windows.Forms.TextBox()
        Me.LnkSenWages = New System.Windows.Forms.LinkLabel()
        Me.TxtSenCommValue = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CmbSenCommCurrency = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CmbSenCommPriceMethod = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TxtSenCommResult = New System.Windows.Forms.TextBox()
        Me.TxtSenCommPrice = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LblSenNet = New System.Windows.Forms.Label()
        Me.CmbSenComm = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtSenAmount = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtSenPrice = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.CmbSenPriceMethod = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.CmbSenAgentBranch = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CmbSenAccount = New System.Windows.Forms.ComboBox()
        Me.CmbSenCurrency = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TipInformation = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblReceiptInformation = New System.Windows.Forms.Label()
        Me.LblSendInformation = New System.Windows.Forms.Label()
        Me.LblRecNetWrite = New System.Windows.Forms.Label()
        Me.LblSenNetWrite = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnConfirm = New System.Windows.Forms.Button()
        Me.BtnLock = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnBeneficiary = New System.Windows.Forms.Button()
        Me.BtnSource = New System.Windows.Forms.Button()
        Me.BtnQrCode = New System.Windows.Forms.Button()
        Me.BtnInformation = New System.Windows.Forms.Button()
        Me.BtnSender = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.BtnProfit = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CMnuAccount.SuspendLayout()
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
        Me.ImgLstButton.Images.SetKeyName(10, "Source.png")
        '
        'LblUID
        '
        resources.ApplyResources(Me.LblUID, "LblUID")
        Me.LblUID.Name = "LblUID"
        '
        'TxtUID
        '
        resources.ApplyResources(Me.TxtUID, "TxtUID")
        Me.TxtUID.Name = "TxtUID"
        Me.TxtUID.ReadOnly = True
        Me.TxtUID.TabStop = False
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
        'CmbCity
        '
        Me.CmbCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCity.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCity, "CmbCity")
        Me.CmbCity.Name = "CmbCity"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'CmbService
        '
        Me.CmbService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbService.FormattingEnabled = True
        resources.ApplyResources(Me.CmbService, "CmbService")
        Me.CmbService.Name = "CmbService"
        '
        'CmbDeliveryType
        '
        Me.CmbDeliveryType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDeliveryType.FormattingEnabled = True
        resources.ApplyResources(Me.CmbDeliveryType, "CmbDeliveryType")
        Me.CmbDeliveryType.Name = "CmbDeliveryType"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbCountry
        '
        Me.CmbCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCountry.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.CmbCountry.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCountry, "CmbCountry")
        Me.CmbCountry.Name = "CmbCountry"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TxtRemitCommValue
        '
        resources.ApplyResources(Me.TxtRemitCommValue, "TxtRemitCommValue")
        Me.TxtRemitCommValue.Name = "TxtRemitCommValue"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TxtRemitCommPercent
        '
        resources.ApplyResources(Me.TxtRemitCommPercent, "TxtRemitCommPercent")
        Me.TxtRemitCommPercent.Name = "TxtRemitCommPercent"
        '
        'TxtRemitAmount
        '
        resources.ApplyResources(Me.TxtRemitAmount, "TxtRemitAmount")
        Me.TxtRemitAmount.Name = "TxtRemitAmount"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CmbRemitCurrency
        '
        Me.CmbRemitCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRemitCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRemitCurrency, "CmbRemitCurrency")
        Me.CmbRemitCurrency.Name = "CmbRemitCurrency"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CmbRemitType
        '
        Me.CmbRemitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRemitType.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRemitType, "CmbRemitType")
        Me.CmbRemitType.Name = "CmbRemitType"
        '
        'DtpDate
        '
        resources.ApplyResources(Me.DtpDate, "DtpDate")
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Name = "DtpDate"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CmbReason
        '
        Me.CmbReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReason.FormattingEnabled = True
        resources.ApplyResources(Me.CmbReason, "CmbReason")
        Me.CmbReason.Name = "CmbReason"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TxtBeneficiaryPhone
        '
        resources.ApplyResources(Me.TxtBeneficiaryPhone, "TxtBeneficiaryPhone")
        Me.TxtBeneficiaryPhone.Name = "TxtBeneficiaryPhone"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'TxtBeneficiaryAddress
        '
        resources.ApplyResources(Me.TxtBeneficiaryAddress, "TxtBeneficiaryAddress")
        Me.TxtBeneficiaryAddress.Name = "TxtBeneficiaryAddress"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'TxtSenderAddress
        '
        resources.ApplyResources(Me.TxtSenderAddress, "TxtSenderAddress")
        Me.TxtSenderAddress.Name = "TxtSenderAddress"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'CmbBeneficiary
        '
        Me.CmbBeneficiary.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbBeneficiary.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.CmbBeneficiary.FormattingEnabled = True
        Me.CmbBeneficiary.Items.AddRange(New Object() {resources.GetString("CmbBeneficiary.Items"), resources.GetString("CmbBeneficiary.Items1"), resources.GetString("CmbBeneficiary.Items2"), resources.GetString("CmbBeneficiary.Items3")})
        resources.ApplyResources(Me.CmbBeneficiary, "CmbBeneficiary")
        Me.CmbBeneficiary.Name = "CmbBeneficiary"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'CmbSender
        '
        Me.CmbSender.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbSender.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.CmbSender.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSender, "CmbSender")
        Me.CmbSender.Name = "CmbSender"
        '
        'TxtUIDIn
        '
        resources.ApplyResources(Me.TxtUIDIn, "TxtUIDIn")
        Me.TxtUIDIn.Name = "TxtUIDIn"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'TxtRecCommPercent
        '
        resources.ApplyResources(Me.TxtRecCommPercent, "TxtRecCommPercent")
        Me.TxtRecCommPercent.Name = "TxtRecCommPercent"
        '
        'LnkRecWages
        '
        resources.ApplyResources(Me.LnkRecWages, "LnkRecWages")
        Me.LnkRecWages.Name = "LnkRecWages"
        Me.LnkRecWages.TabStop = True
        '
        'TxtRecCommValue
        '
        resources.ApplyResources(Me.TxtRecCommValue, "TxtRecCommValue")
        Me.TxtRecCommValue.Name = "TxtRecCommValue"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'CmbRecCommCurrency
        '
        Me.CmbRecCommCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRecCommCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRecCommCurrency, "CmbRecCommCurrency")
        Me.CmbRecCommCurrency.Name = "CmbRecCommCurrency"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'CmbRecCommPriceMethod
        '
        Me.CmbRecCommPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRecCommPriceMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRecCommPriceMethod, "CmbRecCommPriceMethod")
        Me.CmbRecCommPriceMethod.Name = "CmbRecCommPriceMethod"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'TxtRecCommResult
        '
        resources.ApplyResources(Me.TxtRecCommResult, "TxtRecCommResult")
        Me.TxtRecCommResult.Name = "TxtRecCommResult"
        Me.TxtRecCommResult.ReadOnly = True
        Me.TxtRecCommResult.TabStop = False
        '
        'TxtRecCommPrice
        '
        resources.ApplyResources(Me.TxtRecCommPrice, "TxtRecCommPrice")
        Me.TxtRecCommPrice.Name = "TxtRecCommPrice"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'LblRecNet
        '
        Me.LblRecNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(180, Byte), Integer))
        resources.ApplyResources(Me.LblRecNet, "LblRecNet")
        Me.LblRecNet.Name = "LblRecNet"
        '
        'CmbRecComm
        '
        Me.CmbRecComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRecComm.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRecComm, "CmbRecComm")
        Me.CmbRecComm.Name = "CmbRecComm"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'TxtRecAmount
        '
        resources.ApplyResources(Me.TxtRecAmount, "TxtRecAmount")
        Me.TxtRecAmount.Name = "TxtRecAmount"
        Me.TxtRecAmount.ReadOnly = True
        Me.TxtRecAmount.TabStop = False
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'TxtRecPrice
        '
        resources.ApplyResources(Me.TxtRecPrice, "TxtRecPrice")
        Me.TxtRecPrice.Name = "TxtRecPrice"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'CmbRecPriceMethod
        '
        Me.CmbRecPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRecPriceMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRecPriceMethod, "CmbRecPriceMethod")
        Me.CmbRecPriceMethod.Name = "CmbRecPriceMethod"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'CmbRecAccount
        '
        Me.CmbRecAccount.ContextMenuStrip = Me.CMnuAccount
        Me.CmbRecAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRecAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRecAccount, "CmbRecAccount")
        Me.CmbRecAccount.Name = "CmbRecAccount"
        '
        'CMnuAccount
        '
        Me.CMnuAccount.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuAccount.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuCard, Me.CMnuLedger, Me.ToolStripMenuItem1, Me.CMnuBalance})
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
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'CMnuBalance
        '
        resources.ApplyResources(Me.CMnuBalance, "CMnuBalance")
        Me.CMnuBalance.Name = "CMnuBalance"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'CmbRecMethod
        '
        Me.CmbRecMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRecMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRecMethod, "CmbRecMethod")
        Me.CmbRecMethod.Name = "CmbRecMethod"
        '
        'CmbRecCurrency
        '
        Me.CmbRecCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRecCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRecCurrency, "CmbRecCurrency")
        Me.CmbRecCurrency.Name = "CmbRecCurrency"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'LnkCheck
        '
        resources.ApplyResources(Me.LnkCheck, "LnkCheck")
        Me.LnkCheck.Name = "LnkCheck"
        Me.LnkCheck.TabStop = True
        '
        'OptPayment
        '
        resources.ApplyResources(Me.OptPayment, "OptPayment")
        Me.OptPayment.Name = "OptPayment"
        Me.OptPayment.TabStop = True
        Me.OptPayment.UseVisualStyleBackColor = True
        '
        'OptCheck
        '
        resources.ApplyResources(Me.OptCheck, "OptCheck")
        Me.OptCheck.Checked = True
        Me.OptCheck.ForeColor = System.Drawing.Color.Blue
        Me.OptCheck.Name = "OptCheck"
        Me.OptCheck.TabStop = True
        Me.OptCheck.UseVisualStyleBackColor = True
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'TxtSenCommPercent
        '
        resources.ApplyResources(Me.TxtSenCommPercent, "TxtSenCommPercent")
        Me.TxtSenCommPercent.Name = "TxtSenCommPercent"
        '
        'LnkSenWages
        '
        resources.ApplyResources(Me.LnkSenWages, "LnkSenWages")
        Me.LnkSenWages.Name = "LnkSenWages"
        Me.LnkSenWages.TabStop = True
        '
        'TxtSenCommValue
        '
        resources.ApplyResources(Me.TxtSenCommValue, "TxtSenCommValue")
        Me.TxtSenCommValue.Name = "TxtSenCommValue"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'CmbSenCommCurrency
        '
        Me.CmbSenCommCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSenCommCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSenCommCurrency, "CmbSenCommCurrency")
        Me.CmbSenCommCurrency.Name = "CmbSenCommCurrency"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'CmbSenCommPriceMethod
        '
        Me.CmbSenCommPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSenCommPriceMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSenCommPriceMethod, "CmbSenCommPriceMethod")
        Me.CmbSenCommPriceMethod.Name = "CmbSenCommPriceMethod"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'TxtSenCommResult
        '
        resources.ApplyResources(Me.TxtSenCommResult, "TxtSenCommResult")
        Me.TxtSenCommResult.Name = "TxtSenCommResult"
        Me.TxtSenCommResult.ReadOnly = True
        Me.TxtSenCommResult.TabStop = False
        '
        'TxtSenCommPrice
        '
        resources.ApplyResources(Me.TxtSenCommPrice, "TxtSenCommPrice")
        Me.TxtSenCommPrice.Name = "TxtSenCommPrice"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'LblSenNet
        '
        Me.LblSenNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(252, Byte), Integer))
        resources.ApplyResources(Me.LblSenNet, "LblSenNet")
        Me.LblSenNet.Name = "LblSenNet"
        '
        'CmbSenComm
        '
        Me.CmbSenComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSenComm.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSenComm, "CmbSenComm")
        Me.CmbSenComm.Name = "CmbSenComm"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'TxtSenAmount
        '
        resources.ApplyResources(Me.TxtSenAmount, "TxtSenAmount")
        Me.TxtSenAmount.Name = "TxtSenAmount"
        Me.TxtSenAmount.ReadOnly = True
        Me.TxtSenAmount.TabStop = False
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'TxtSenPrice
        '
        resources.ApplyResources(Me.TxtSenPrice, "TxtSenPrice")
        Me.TxtSenPrice.Name = "TxtSenPrice"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'CmbSenPriceMethod
        '
        Me.CmbSenPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSenPriceMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSenPriceMethod, "CmbSenPriceMethod")
        Me.CmbSenPriceMethod.Name = "CmbSenPriceMethod"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'CmbSenAgentBranch
        '
        Me.CmbSenAgentBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSenAgentBranch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSenAgentBranch, "CmbSenAgentBranch")
        Me.CmbSenAgentBranch.Name = "CmbSenAgentBranch"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'CmbSenAccount
        '
        Me.CmbSenAccount.ContextMenuStrip = Me.CMnuAccount
        Me.CmbSenAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSenAccount, "CmbSenAccount")
        Me.CmbSenAccount.Name = "CmbSenAccount"
        '
        'CmbSenCurrency
        '
        Me.CmbSenCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSenCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSenCurrency, "CmbSenCurrency")
        Me.CmbSenCurrency.Name = "CmbSenCurrency"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.Name = "TxtNote"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'TipInformation
        '
        Me.TipInformation.ShowAlways = True
        Me.TipInformation.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.Name = "Label44"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Name = "Label2"
        '
        'LblReceiptInformation
        '
        resources.ApplyResources(Me.LblReceiptInformation, "LblReceiptInformation")
        Me.LblReceiptInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblReceiptInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblReceiptInformation.Name = "LblReceiptInformation"
        '
        'LblSendInformation
        '
        resources.ApplyResources(Me.LblSendInformation, "LblSendInformation")
        Me.LblSendInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblSendInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSendInformation.Name = "LblSendInformation"
        '
        'LblRecNetWrite
        '
        Me.LblRecNetWrite.BackColor = System.Drawing.Color.FromArgb(CType(CType(134, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(180, Byte), Integer))
        resources.ApplyResources(Me.LblRecNetWrite, "LblRecNetWrite")
        Me.LblRecNetWrite.Name = "LblRecNetWrite"
        '
        'LblSenNetWrite
        '
        Me.LblSenNetWrite.BackColor = System.Drawing.Color.FromArgb(CType(CType(173, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(252, Byte), Integer))
        resources.ApplyResources(Me.LblSenNetWrite, "LblSenNetWrite")
        Me.LblSenNetWrite.Name = "LblSenNetWrite"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label46.Name = "Label46"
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
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.ImageList = Me.ImgLstButton
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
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
        'BtnBeneficiary
        '
        resources.ApplyResources(Me.BtnBeneficiary, "BtnBeneficiary")
        Me.BtnBeneficiary.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBeneficiary.ImageList = Me.ImgLstButton
        Me.BtnBeneficiary.Name = "BtnBeneficiary"
        Me.BtnBeneficiary.TabStop = False
        Me.BtnBeneficiary.UseVisualStyleBackColor = False
        '
        'BtnSource
        '
        Me.BtnSource.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnSource, "BtnSource")
        Me.BtnSource.ImageList = Me.ImgLstButton
        Me.BtnSource.Name = "BtnSource"
        Me.BtnSource.UseVisualStyleBackColor = False
        '
        'BtnQrCode
        '
        resources.ApplyResources(Me.BtnQrCode, "BtnQrCode")
        Me.BtnQrCode.BackColor = System.Drawing.SystemColors.Control
        Me.BtnQrCode.Name = "BtnQrCode"
        Me.BtnQrCode.UseVisualStyleBackColor = False
        '
        'BtnInformation
        '
        resources.ApplyResources(Me.BtnInformation, "BtnInformation")
        Me.BtnInformation.BackColor = System.Drawing.SystemColors.Control
        Me.BtnInformation.Name = "BtnInformation"
        Me.BtnInformation.UseVisualStyleBackColor = False
        '
        'BtnSender
        '
        resources.ApplyResources(Me.BtnSender, "BtnSender")
        Me.BtnSender.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSender.ImageList = Me.ImgLstButton
        Me.BtnSender.Name = "BtnSender"
        Me.BtnSender.TabStop = False
        Me.BtnSender.UseVisualStyleBackColor = False
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.Name = "Label48"
        '
        'BtnProfit
        '
        resources.ApplyResources(Me.BtnProfit, "BtnProfit")
        Me.BtnProfit.BackColor = System.Drawing.SystemColors.Control
        Me.BtnProfit.ImageList = Me.ImageList1
        Me.BtnProfit.Name = "BtnProfit"
        Me.BtnProfit.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "income.png")
        '
        'FrmReceiptRemit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnProfit)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.BtnConfirm)
        Me.Controls.Add(Me.LblSenNetWrite)
        Me.Controls.Add(Me.BtnLock)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.CmbSenCommPriceMethod)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.LblSenNet)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.TxtSenCommResult)
        Me.Controls.Add(Me.CmbSenCommCurrency)
        Me.Controls.Add(Me.TxtSenCommPrice)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.TxtSenCommPercent)
        Me.Controls.Add(Me.LnkSenWages)
        Me.Controls.Add(Me.LblRecNetWrite)
        Me.Controls.Add(Me.TxtSenCommValue)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.CmbSenComm)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.LblRecNet)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TxtSenAmount)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.TxtRecCommResult)
        Me.Controls.Add(Me.CmbRecCommPriceMethod)
        Me.Controls.Add(Me.TxtSenPrice)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TxtRecCommPrice)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.CmbSenPriceMethod)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.CmbRecCommCurrency)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.CmbSenAgentBranch)
        Me.Controls.Add(Me.TxtUIDIn)
        Me.Controls.Add(Me.TxtRecCommPercent)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.LnkRecWages)
        Me.Controls.Add(Me.CmbSenAccount)
        Me.Controls.Add(Me.OptCheck)
        Me.Controls.Add(Me.CmbSenCurrency)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TxtRecCommValue)
        Me.Controls.Add(Me.LnkCheck)
        Me.Controls.Add(Me.CmbRecComm)
        Me.Controls.Add(Me.OptPayment)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtRecAmount)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TxtRecPrice)
        Me.Controls.Add(Me.LblSendInformation)
        Me.Controls.Add(Me.LblReceiptInformation)
        Me.Controls.Add(Me.CmbRecPriceMethod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.CmbRecAccount)
        Me.Controls.Add(Me.CmbReason)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.CmbCity)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtBeneficiaryPhone)
        Me.Controls.Add(Me.CmbRecMethod)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.CmbRecCurrency)
        Me.Controls.Add(Me.CmbCountry)
        Me.Controls.Add(Me.TxtBeneficiaryAddress)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbService)
        Me.Controls.Add(Me.LblUID)
        Me.Controls.Add(Me.BtnBeneficiary)
        Me.Controls.Add(Me.TxtSenderAddress)
        Me.Controls.Add(Me.CmbBeneficiary)
        Me.Controls.Add(Me.BtnQrCode)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtUID)
        Me.Controls.Add(Me.CmbDeliveryType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtRemitCommValue)
        Me.Controls.Add(Me.BtnSender)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbSender)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.TxtRemitCommPercent)
        Me.Controls.Add(Me.BtnSource)
        Me.Controls.Add(Me.TxtRemitAmount)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.CmbRemitCurrency)
        Me.Controls.Add(Me.BtnInformation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbRemitType)
        Me.Controls.Add(Me.TxtRecordNum)
        Me.Controls.Add(Me.LblRecordCount)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.DtpDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnFirst)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmReceiptRemit"
        Me.CMnuAccount.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
