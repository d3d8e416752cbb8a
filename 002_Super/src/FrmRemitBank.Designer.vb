Partial Class FrmRemitBank
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRemitBank))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.BtnSource = New System.Windows.Forms.Button()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.LblUID = New System.Windows.Forms.Label()
        Me.TxtUID = New System.Windows.Forms.TextBox()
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
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.GrpRemitInformation = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbKind = New System.Windows.Forms.ComboBox()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtRemitAmount = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbRemitCurrency = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbRemitType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbReason = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtBeneficiaryAddress = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbBeneficiary = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbSender = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GrpReceiptInformation = New System.Windows.Forms.GroupBox()
        Me.TxtUIDIn = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PnlRecCommCurrency = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtRecCommPercent = New System.Windows.Forms.TextBox()
        Me.LnkRecWages = New System.Windows.Forms.LinkLabel()
        Me.TxtRecCommValue = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CmbRecCommCurrency = New System.Windows.Forms.ComboBox()
        Me.PnlRecComm = New System.Windows.Forms.Panel()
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
        Me.PnlBank = New System.Windows.Forms.Panel()
        Me.LnkCheck = New System.Windows.Forms.LinkLabel()
        Me.OptPayment = New System.Windows.Forms.RadioButton()
        Me.OptCheck = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmbRecMethod = New System.Windows.Forms.ComboBox()
        Me.CmbRecCurrency = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GrpSendInformation = New System.Windows.Forms.GroupBox()
        Me.PnlSenCommCurrency = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtSenCommPercent = New System.Windows.Forms.TextBox()
        Me.LnkSenWages = New System.Windows.Forms.LinkLabel()
        Me.TxtSenCommValue = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CmbSenCommCurrency = New System.Windows.Forms.ComboBox()
        Me.PnlSenComm = New System.Windows.Forms.Panel()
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
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CmbSenAccount = New System.Windows.Forms.ComboBox()
        Me.CmbSenCurrency = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TabBank = New System.Windows.Forms.TabControl()
        Me.TabPageSenderBeneficiary = New System.Windows.Forms.TabPage()
        Me.TxtIBANCode = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtAccountNo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BtnSender = New System.Windows.Forms.Button()
        Me.BtnBeneficiary = New System.Windows.Forms.Button()
        Me.TabPageBank = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.DtpMaturityDate = New System.Windows.Forms.DateTimePicker()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TxtBankNote = New System.Windows.Forms.TextBox()
        Me.TxtBankCode = New System.Windows.Forms.TextBox()
        Me.LblCodeType = New System.Windows.Forms.Label()
        Me.TxtBankAddress = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CmbIntermediaryBank = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BtnBank = New System.Windows.Forms.Button()
        Me.CmbBank = New System.Windows.Forms.ComboBox()
        Me.PnlGoods = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TxtGoodsDescription = New System.Windows.Forms.TextBox()
        Me.TxtShippingNo = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TxtCountryOrigin = New System.Windows.Forms.TextBox()
        Me.TxtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.PnlTop.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.GrpRemitInformation.SuspendLayout()
        Me.GrpReceiptInformation.SuspendLayout()
        Me.PnlRecCommCurrency.SuspendLayout()
        Me.PnlRecComm.SuspendLayout()
        Me.CMnuAccount.SuspendLayout()
        Me.PnlBank.SuspendLayout()
        Me.GrpSendInformation.SuspendLayout()
        Me.PnlSenCommCurrency.SuspendLayout()
        Me.PnlSenComm.SuspendLayout()
        Me.TabBank.SuspendLayout()
        Me.TabPageSenderBeneficiary.SuspendLayout()
        Me.TabPageBank.SuspendLayout()
        Me.PnlGoods.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTop
        '
        Me.PnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.PnlTop.Controls.Add(Me.BtnSource)
        Me.PnlTop.Controls.Add(Me.LblUID)
        Me.PnlTop.Controls.Add(Me.TxtUID)
        Me.PnlTop.Controls.Add(Me.BtnInformation)
        Me.PnlTop.Controls.Add(Me.LblTitle)
        Me.PnlTop.Controls.Add(Me.TxtRecordNum)
        Me.PnlTop.Controls.Add(Me.LblRecordCount)
        Me.PnlTop.Controls.Add(Me.BtnLast)
        Me.PnlTop.Controls.Add(Me.BtnNext)
        Me.PnlTop.Controls.Add(Me.BtnBack)
        Me.PnlTop.Controls.Add(Me.BtnFirst)
        Me.PnlTop.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.PnlTop, "PnlTop")
        Me.PnlTop.Name = "PnlTop"
        '
        'BtnSource
        '
        Me.BtnSource.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnSource, "BtnSource")
        Me.BtnSource.ImageList = Me.ImgLstButton
        Me.BtnSource.Name = "BtnSource"
        Me.BtnSource.UseVisualStyleBackColor = False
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
        Me.PnlBottom.Controls.Add(Me.BtnCancel)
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
        'GrpRemitInformation
        '
        Me.GrpRemitInformation.Controls.Add(Me.Label8)
        Me.GrpRemitInformation.Controls.Add(Me.CmbKind)
        Me.GrpRemitInformation.Controls.Add(Me.CmbCountry)
        Me.GrpRemitInformation.Controls.Add(Me.Label7)
        Me.GrpRemitInformation.Controls.Add(Me.TxtRemitAmount)
        Me.GrpRemitInformation.Controls.Add(Me.Label4)
        Me.GrpRemitInformation.Controls.Add(Me.CmbRemitCurrency)
        Me.GrpRemitInformation.Controls.Add(Me.Label3)
        Me.GrpRemitInformation.Controls.Add(Me.CmbRemitType)
        Me.GrpRemitInformation.Controls.Add(Me.Label2)
        Me.GrpRemitInformation.Controls.Add(Me.DtpDate)
        Me.GrpRemitInformation.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GrpRemitInformation, "GrpRemitInformation")
        Me.GrpRemitInformation.Name = "GrpRemitInformation"
        Me.GrpRemitInformation.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbKind
        '
        Me.CmbKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKind.FormattingEnabled = True
        resources.ApplyResources(Me.CmbKind, "CmbKind")
        Me.CmbKind.Name = "CmbKind"
        '
        'CmbCountry
        '
        Me.CmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCountry.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCountry, "CmbCountry")
        Me.CmbCountry.Name = "CmbCountry"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'CmbBeneficiary
        '
        Me.CmbBeneficiary.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbBeneficiary.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.CmbBeneficiary.FormattingEnabled = True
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
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GrpReceiptInformation
        '
        Me.GrpReceiptInformation.Controls.Add(Me.TxtUIDIn)
        Me.GrpReceiptInformation.Controls.Add(Me.Label5)
        Me.GrpReceiptInformation.Controls.Add(Me.PnlRecCommCurrency)
        Me.GrpReceiptInformation.Controls.Add(Me.PnlRecComm)
        Me.GrpReceiptInformation.Controls.Add(Me.LblRecNet)
        Me.GrpReceiptInformation.Controls.Add(Me.CmbRecComm)
        Me.GrpReceiptInformation.Controls.Add(Me.Label24)
        Me.GrpReceiptInformation.Controls.Add(Me.TxtRecAmount)
        Me.GrpReceiptInformation.Controls.Add(Me.Label23)
        Me.GrpReceiptInformation.Controls.Add(Me.TxtRecPrice)
        Me.GrpReceiptInformation.Controls.Add(Me.Label22)
        Me.GrpReceiptInformation.Controls.Add(Me.CmbRecPriceMethod)
        Me.GrpReceiptInformation.Controls.Add(Me.Label21)
        Me.GrpReceiptInformation.Controls.Add(Me.CmbRecAccount)
        Me.GrpReceiptInformation.Controls.Add(Me.Label20)
        Me.GrpReceiptInformation.Controls.Add(Me.PnlBank)
        Me.GrpReceiptInformation.Controls.Add(Me.Label19)
        Me.GrpReceiptInformation.Controls.Add(Me.CmbRecMethod)
        Me.GrpReceiptInformation.Controls.Add(Me.CmbRecCurrency)
        Me.GrpReceiptInformation.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.GrpReceiptInformation, "GrpReceiptInformation")
        Me.GrpReceiptInformation.Name = "GrpReceiptInformation"
        Me.GrpReceiptInformation.TabStop = False
        '
        'TxtUIDIn
        '
        resources.ApplyResources(Me.TxtUIDIn, "TxtUIDIn")
        Me.TxtUIDIn.Name = "TxtUIDIn"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'PnlRecCommCurrency
        '
        Me.PnlRecCommCurrency.Controls.Add(Me.Label25)
        Me.PnlRecCommCurrency.Controls.Add(Me.TxtRecCommPercent)
        Me.PnlRecCommCurrency.Controls.Add(Me.LnkRecWages)
        Me.PnlRecCommCurrency.Controls.Add(Me.TxtRecCommValue)
        Me.PnlRecCommCurrency.Controls.Add(Me.Label27)
        Me.PnlRecCommCurrency.Controls.Add(Me.CmbRecCommCurrency)
        resources.ApplyResources(Me.PnlRecCommCurrency, "PnlRecCommCurrency")
        Me.PnlRecCommCurrency.Name = "PnlRecCommCurrency"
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
        'PnlRecComm
        '
        Me.PnlRecComm.Controls.Add(Me.Label28)
        Me.PnlRecComm.Controls.Add(Me.CmbRecCommPriceMethod)
        Me.PnlRecComm.Controls.Add(Me.Label29)
        Me.PnlRecComm.Controls.Add(Me.TxtRecCommResult)
        Me.PnlRecComm.Controls.Add(Me.TxtRecCommPrice)
        Me.PnlRecComm.Controls.Add(Me.Label30)
        resources.ApplyResources(Me.PnlRecComm, "PnlRecComm")
        Me.PnlRecComm.Name = "PnlRecComm"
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
        'PnlBank
        '
        Me.PnlBank.Controls.Add(Me.LnkCheck)
        Me.PnlBank.Controls.Add(Me.OptPayment)
        Me.PnlBank.Controls.Add(Me.OptCheck)
        resources.ApplyResources(Me.PnlBank, "PnlBank")
        Me.PnlBank.Name = "PnlBank"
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
        'GrpSendInformation
        '
        Me.GrpSendInformation.Controls.Add(Me.PnlSenCommCurrency)
        Me.GrpSendInformation.Controls.Add(Me.PnlSenComm)
        Me.GrpSendInformation.Controls.Add(Me.LblSenNet)
        Me.GrpSendInformation.Controls.Add(Me.CmbSenComm)
        Me.GrpSendInformation.Controls.Add(Me.Label37)
        Me.GrpSendInformation.Controls.Add(Me.TxtSenAmount)
        Me.GrpSendInformation.Controls.Add(Me.Label36)
        Me.GrpSendInformation.Controls.Add(Me.TxtSenPrice)
        Me.GrpSendInformation.Controls.Add(Me.Label35)
        Me.GrpSendInformation.Controls.Add(Me.CmbSenPriceMethod)
        Me.GrpSendInformation.Controls.Add(Me.Label34)
        Me.GrpSendInformation.Controls.Add(Me.Label32)
        Me.GrpSendInformation.Controls.Add(Me.CmbSenAccount)
        Me.GrpSendInformation.Controls.Add(Me.CmbSenCurrency)
        Me.GrpSendInformation.Controls.Add(Me.Label31)
        resources.ApplyResources(Me.GrpSendInformation, "GrpSendInformation")
        Me.GrpSendInformation.Name = "GrpSendInformation"
        Me.GrpSendInformation.TabStop = False
        '
        'PnlSenCommCurrency
        '
        Me.PnlSenCommCurrency.Controls.Add(Me.Label38)
        Me.PnlSenCommCurrency.Controls.Add(Me.TxtSenCommPercent)
        Me.PnlSenCommCurrency.Controls.Add(Me.LnkSenWages)
        Me.PnlSenCommCurrency.Controls.Add(Me.TxtSenCommValue)
        Me.PnlSenCommCurrency.Controls.Add(Me.Label40)
        Me.PnlSenCommCurrency.Controls.Add(Me.CmbSenCommCurrency)
        resources.ApplyResources(Me.PnlSenCommCurrency, "PnlSenCommCurrency")
        Me.PnlSenCommCurrency.Name = "PnlSenCommCurrency"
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
        'PnlSenComm
        '
        Me.PnlSenComm.Controls.Add(Me.Label41)
        Me.PnlSenComm.Controls.Add(Me.CmbSenCommPriceMethod)
        Me.PnlSenComm.Controls.Add(Me.Label42)
        Me.PnlSenComm.Controls.Add(Me.TxtSenCommResult)
        Me.PnlSenComm.Controls.Add(Me.TxtSenCommPrice)
        Me.PnlSenComm.Controls.Add(Me.Label43)
        resources.ApplyResources(Me.PnlSenComm, "PnlSenComm")
        Me.PnlSenComm.Name = "PnlSenComm"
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
        'TabBank
        '
        Me.TabBank.Controls.Add(Me.TabPageSenderBeneficiary)
        Me.TabBank.Controls.Add(Me.TabPageBank)
        resources.ApplyResources(Me.TabBank, "TabBank")
        Me.TabBank.Name = "TabBank"
        Me.TabBank.SelectedIndex = 0
        '
        'TabPageSenderBeneficiary
        '
        Me.TabPageSenderBeneficiary.Controls.Add(Me.TxtIBANCode)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.Label13)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.TxtAccountNo)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.Label16)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.CmbReason)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.Label10)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.Label17)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.CmbSender)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.BtnSender)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.Label12)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.CmbBeneficiary)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.Label14)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.TxtBeneficiaryAddress)
        Me.TabPageSenderBeneficiary.Controls.Add(Me.BtnBeneficiary)
        resources.ApplyResources(Me.TabPageSenderBeneficiary, "TabPageSenderBeneficiary")
        Me.TabPageSenderBeneficiary.Name = "TabPageSenderBeneficiary"
        Me.TabPageSenderBeneficiary.UseVisualStyleBackColor = True
        '
        'TxtIBANCode
        '
        resources.ApplyResources(Me.TxtIBANCode, "TxtIBANCode")
        Me.TxtIBANCode.Name = "TxtIBANCode"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'TxtAccountNo
        '
        resources.ApplyResources(Me.TxtAccountNo, "TxtAccountNo")
        Me.TxtAccountNo.Name = "TxtAccountNo"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'BtnSender
        '
        Me.BtnSender.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnSender, "BtnSender")
        Me.BtnSender.ImageList = Me.ImgLstButton
        Me.BtnSender.Name = "BtnSender"
        Me.BtnSender.TabStop = False
        Me.BtnSender.UseVisualStyleBackColor = False
        '
        'BtnBeneficiary
        '
        Me.BtnBeneficiary.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnBeneficiary, "BtnBeneficiary")
        Me.BtnBeneficiary.ImageList = Me.ImgLstButton
        Me.BtnBeneficiary.Name = "BtnBeneficiary"
        Me.BtnBeneficiary.TabStop = False
        Me.BtnBeneficiary.UseVisualStyleBackColor = False
        '
        'TabPageBank
        '
        Me.TabPageBank.Controls.Add(Me.Label44)
        Me.TabPageBank.Controls.Add(Me.DtpMaturityDate)
        Me.TabPageBank.Controls.Add(Me.Label46)
        Me.TabPageBank.Controls.Add(Me.TxtBankNote)
        Me.TabPageBank.Controls.Add(Me.TxtBankCode)
        Me.TabPageBank.Controls.Add(Me.LblCodeType)
        Me.TabPageBank.Controls.Add(Me.TxtBankAddress)
        Me.TabPageBank.Controls.Add(Me.Label26)
        Me.TabPageBank.Controls.Add(Me.CmbIntermediaryBank)
        Me.TabPageBank.Controls.Add(Me.Label15)
        Me.TabPageBank.Controls.Add(Me.Label11)
        Me.TabPageBank.Controls.Add(Me.BtnBank)
        Me.TabPageBank.Controls.Add(Me.CmbBank)
        resources.ApplyResources(Me.TabPageBank, "TabPageBank")
        Me.TabPageBank.Name = "TabPageBank"
        Me.TabPageBank.UseVisualStyleBackColor = True
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'DtpMaturityDate
        '
        resources.ApplyResources(Me.DtpMaturityDate, "DtpMaturityDate")
        Me.DtpMaturityDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpMaturityDate.Name = "DtpMaturityDate"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'TxtBankNote
        '
        resources.ApplyResources(Me.TxtBankNote, "TxtBankNote")
        Me.TxtBankNote.Name = "TxtBankNote"
        '
        'TxtBankCode
        '
        resources.ApplyResources(Me.TxtBankCode, "TxtBankCode")
        Me.TxtBankCode.Name = "TxtBankCode"
        Me.TxtBankCode.ReadOnly = True
        Me.TxtBankCode.TabStop = False
        '
        'LblCodeType
        '
        resources.ApplyResources(Me.LblCodeType, "LblCodeType")
        Me.LblCodeType.Name = "LblCodeType"
        '
        'TxtBankAddress
        '
        resources.ApplyResources(Me.TxtBankAddress, "TxtBankAddress")
        Me.TxtBankAddress.Name = "TxtBankAddress"
        Me.TxtBankAddress.ReadOnly = True
        Me.TxtBankAddress.TabStop = False
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'CmbIntermediaryBank
        '
        Me.CmbIntermediaryBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbIntermediaryBank.FormattingEnabled = True
        resources.ApplyResources(Me.CmbIntermediaryBank, "CmbIntermediaryBank")
        Me.CmbIntermediaryBank.Name = "CmbIntermediaryBank"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'BtnBank
        '
        resources.ApplyResources(Me.BtnBank, "BtnBank")
        Me.BtnBank.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBank.ImageList = Me.ImgLstButton
        Me.BtnBank.Name = "BtnBank"
        Me.BtnBank.TabStop = False
        Me.BtnBank.UseVisualStyleBackColor = False
        '
        'CmbBank
        '
        Me.CmbBank.FormattingEnabled = True
        resources.ApplyResources(Me.CmbBank, "CmbBank")
        Me.CmbBank.Name = "CmbBank"
        Me.CmbBank.Tag = ""
        '
        'PnlGoods
        '
        Me.PnlGoods.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PnlGoods.Controls.Add(Me.Label47)
        Me.PnlGoods.Controls.Add(Me.TxtGoodsDescription)
        Me.PnlGoods.Controls.Add(Me.TxtShippingNo)
        Me.PnlGoods.Controls.Add(Me.Label48)
        Me.PnlGoods.Controls.Add(Me.Label50)
        Me.PnlGoods.Controls.Add(Me.TxtCountryOrigin)
        Me.PnlGoods.Controls.Add(Me.TxtInvoiceNo)
        Me.PnlGoods.Controls.Add(Me.Label49)
        resources.ApplyResources(Me.PnlGoods, "PnlGoods")
        Me.PnlGoods.Name = "PnlGoods"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'TxtGoodsDescription
        '
        resources.ApplyResources(Me.TxtGoodsDescription, "TxtGoodsDescription")
        Me.TxtGoodsDescription.Name = "TxtGoodsDescription"
        '
        'TxtShippingNo
        '
        resources.ApplyResources(Me.TxtShippingNo, "TxtShippingNo")
        Me.TxtShippingNo.Name = "TxtShippingNo"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'TxtCountryOrigin
        '
        resources.ApplyResources(Me.TxtCountryOrigin, "TxtCountryOrigin")
        Me.TxtCountryOrigin.Name = "TxtCountryOrigin"
        '
        'TxtInvoiceNo
        '
        resources.ApplyResources(Me.TxtInvoiceNo, "TxtInvoiceNo")
        Me.TxtInvoiceNo.Name = "TxtInvoiceNo"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'FrmRemitBank
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PnlGoods)
        Me.Controls.Add(Me.TabBank)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.GrpSendInformation)
        Me.Controls.Add(Me.GrpReceiptInformation)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GrpRemitInformation)
        Me.Controls.Add(Me.PnlBottom)
        Me.Controls.Add(Me.PnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmRemitBank"
        Me.PnlTop.ResumeLayout(False)
        Me.PnlTop.PerformLayout()
        Me.PnlBottom.ResumeLayout(False)
        Me.GrpRemitInformation.ResumeLayout(False)
        Me.GrpRemitInformation.PerformLayout()
        Me.GrpReceiptInformation.ResumeLayout(False)
        Me.GrpReceiptInformation.PerformLayout()
        Me.PnlRecCommCurrency.ResumeLayout(False)
        Me.PnlRecCommCurrency.PerformLayout()
        Me.PnlRecComm.ResumeLayout(False)
        Me.PnlRecComm.PerformLayout()
        Me.CMnuAccount.ResumeLayout(False)
        Me.PnlBank.ResumeLayout(False)
        Me.PnlBank.PerformLayout()
        Me.GrpSendInformation.ResumeLayout(False)
        Me.GrpSendInformation.PerformLayout()
        Me.PnlSenCommCurrency.ResumeLayout(False)
        Me.PnlSenCommCurrency.PerformLayout()
        Me.PnlSenComm.ResumeLayout(False)
        Me.PnlSenComm.PerformLayout()
        Me.TabBank.ResumeLayout(False)
        Me.TabPageSenderBeneficiary.ResumeLayout(False)
        Me.TabPageSenderBeneficiary.PerformLayout()
        Me.TabPageBank.ResumeLayout(False)
        Me.TabPageBank.PerformLayout()
        Me.PnlGoods.ResumeLayout(False)
        Me.PnlGoods.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
