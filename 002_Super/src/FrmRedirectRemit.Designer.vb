Partial Class FrmRedirectRemit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRedirectRemit))
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.LblRemitTotalPaid = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LblRemitAmount = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LblRemitCurrency = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblRemitFromBranch = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblRemitReceiptAccount = New System.Windows.Forms.Label()
        Me.CMnuAccount = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMnuBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblRemitDate = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblRemitGeneralNo = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtRedCommPercent = New System.Windows.Forms.TextBox()
        Me.LnkRedWages = New System.Windows.Forms.LinkLabel()
        Me.TxtRedCommValue = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CmbRedCommCurrency = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CmbRedCommPriceMethod = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtRedCommResult = New System.Windows.Forms.TextBox()
        Me.TxtRedCommPrice = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CmbRedComm = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CmbRedAgent = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtRedRemainder = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DtpRedDate = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtRedDeserve = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblRedNet = New System.Windows.Forms.Label()
        Me.TxtRedAmount = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtRedPrice = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CmbRedPriceMethod = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbRedAccount = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CmbRedCurrency = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbReason = New System.Windows.Forms.ComboBox()
        Me.LblSender = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtRelationship = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbBeneficiaryAlternative = New System.Windows.Forms.ComboBox()
        Me.TxtBeneficiaryAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtBeneficiaryPhone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbBeneficiary = New System.Windows.Forms.ComboBox()
        Me.ImgLstTab = New System.Windows.Forms.ImageList(Me.components)
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LblSenderBeneficiaryInformation = New System.Windows.Forms.Label()
        Me.LblRedirectInformation = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnBeneficiaryAlternative = New System.Windows.Forms.Button()
        Me.BtnLock = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnBeneficiary = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnSource = New System.Windows.Forms.Button()
        Me.BtnQrCode = New System.Windows.Forms.Button()
        Me.BtnNotice = New System.Windows.Forms.Button()
        Me.BtnPaidMovements = New System.Windows.Forms.Button()
        Me.BtnInformation = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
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
        Me.ImgLstButton.Images.SetKeyName(10, "Payment.png")
        Me.ImgLstButton.Images.SetKeyName(11, "Redirect.png")
        Me.ImgLstButton.Images.SetKeyName(12, "Source.png")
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
        'LblRemitTotalPaid
        '
        resources.ApplyResources(Me.LblRemitTotalPaid, "LblRemitTotalPaid")
        Me.LblRemitTotalPaid.Name = "LblRemitTotalPaid"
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
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        Me.LblRemitReceiptAccount.ContextMenuStrip = Me.CMnuAccount
        resources.ApplyResources(Me.LblRemitReceiptAccount, "LblRemitReceiptAccount")
        Me.LblRemitReceiptAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRemitReceiptAccount.Name = "LblRemitReceiptAccount"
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
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Name = "Label32"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'TxtRedCommPercent
        '
        resources.ApplyResources(Me.TxtRedCommPercent, "TxtRedCommPercent")
        Me.TxtRedCommPercent.Name = "TxtRedCommPercent"
        '
        'LnkRedWages
        '
        resources.ApplyResources(Me.LnkRedWages, "LnkRedWages")
        Me.LnkRedWages.Name = "LnkRedWages"
        Me.LnkRedWages.TabStop = True
        '
        'TxtRedCommValue
        '
        resources.ApplyResources(Me.TxtRedCommValue, "TxtRedCommValue")
        Me.TxtRedCommValue.Name = "TxtRedCommValue"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'CmbRedCommCurrency
        '
        Me.CmbRedCommCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRedCommCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRedCommCurrency, "CmbRedCommCurrency")
        Me.CmbRedCommCurrency.Name = "CmbRedCommCurrency"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'CmbRedCommPriceMethod
        '
        Me.CmbRedCommPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRedCommPriceMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRedCommPriceMethod, "CmbRedCommPriceMethod")
        Me.CmbRedCommPriceMethod.Name = "CmbRedCommPriceMethod"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TxtRedCommResult
        '
        resources.ApplyResources(Me.TxtRedCommResult, "TxtRedCommResult")
        Me.TxtRedCommResult.Name = "TxtRedCommResult"
        Me.TxtRedCommResult.ReadOnly = True
        Me.TxtRedCommResult.TabStop = False
        '
        'TxtRedCommPrice
        '
        resources.ApplyResources(Me.TxtRedCommPrice, "TxtRedCommPrice")
        Me.TxtRedCommPrice.Name = "TxtRedCommPrice"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'CmbRedComm
        '
        Me.CmbRedComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRedComm.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRedComm, "CmbRedComm")
        Me.CmbRedComm.Name = "CmbRedComm"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'CmbRedAgent
        '
        Me.CmbRedAgent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRedAgent.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRedAgent, "CmbRedAgent")
        Me.CmbRedAgent.Name = "CmbRedAgent"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TxtRedRemainder
        '
        resources.ApplyResources(Me.TxtRedRemainder, "TxtRedRemainder")
        Me.TxtRedRemainder.Name = "TxtRedRemainder"
        Me.TxtRedRemainder.ReadOnly = True
        Me.TxtRedRemainder.TabStop = False
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'DtpRedDate
        '
        resources.ApplyResources(Me.DtpRedDate, "DtpRedDate")
        Me.DtpRedDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpRedDate.Name = "DtpRedDate"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'TxtRedDeserve
        '
        resources.ApplyResources(Me.TxtRedDeserve, "TxtRedDeserve")
        Me.TxtRedDeserve.Name = "TxtRedDeserve"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'LblRedNet
        '
        Me.LblRedNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(135, Byte), Integer))
        resources.ApplyResources(Me.LblRedNet, "LblRedNet")
        Me.LblRedNet.Name = "LblRedNet"
        '
        'TxtRedAmount
        '
        resources.ApplyResources(Me.TxtRedAmount, "TxtRedAmount")
        Me.TxtRedAmount.Name = "TxtRedAmount"
        Me.TxtRedAmount.ReadOnly = True
        Me.TxtRedAmount.TabStop = False
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'TxtRedPrice
        '
        resources.ApplyResources(Me.TxtRedPrice, "TxtRedPrice")
        Me.TxtRedPrice.Name = "TxtRedPrice"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'CmbRedPriceMethod
        '
        Me.CmbRedPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRedPriceMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRedPriceMethod, "CmbRedPriceMethod")
        Me.CmbRedPriceMethod.Name = "CmbRedPriceMethod"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'CmbRedAccount
        '
        Me.CmbRedAccount.ContextMenuStrip = Me.CMnuAccount
        Me.CmbRedAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRedAccount, "CmbRedAccount")
        Me.CmbRedAccount.Name = "CmbRedAccount"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'CmbRedCurrency
        '
        Me.CmbRedCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRedCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbRedCurrency, "CmbRedCurrency")
        Me.CmbRedCurrency.Name = "CmbRedCurrency"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'CmbReason
        '
        Me.CmbReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbReason.FormattingEnabled = True
        resources.ApplyResources(Me.CmbReason, "CmbReason")
        Me.CmbReason.Name = "CmbReason"
        '
        'LblSender
        '
        resources.ApplyResources(Me.LblSender, "LblSender")
        Me.LblSender.Name = "LblSender"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'TxtRelationship
        '
        resources.ApplyResources(Me.TxtRelationship, "TxtRelationship")
        Me.TxtRelationship.Name = "TxtRelationship"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'CmbBeneficiaryAlternative
        '
        Me.CmbBeneficiaryAlternative.FormattingEnabled = True
        resources.ApplyResources(Me.CmbBeneficiaryAlternative, "CmbBeneficiaryAlternative")
        Me.CmbBeneficiaryAlternative.Name = "CmbBeneficiaryAlternative"
        '
        'TxtBeneficiaryAddress
        '
        resources.ApplyResources(Me.TxtBeneficiaryAddress, "TxtBeneficiaryAddress")
        Me.TxtBeneficiaryAddress.Name = "TxtBeneficiaryAddress"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TxtBeneficiaryPhone
        '
        resources.ApplyResources(Me.TxtBeneficiaryPhone, "TxtBeneficiaryPhone")
        Me.TxtBeneficiaryPhone.Name = "TxtBeneficiaryPhone"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbBeneficiary
        '
        Me.CmbBeneficiary.FormattingEnabled = True
        resources.ApplyResources(Me.CmbBeneficiary, "CmbBeneficiary")
        Me.CmbBeneficiary.Name = "CmbBeneficiary"
        '
        'ImgLstTab
        '
        Me.ImgLstTab.ImageStream = CType(resources.GetObject("ImgLstTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstTab.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstTab.Images.SetKeyName(0, "Search.PNG")
        Me.ImgLstTab.Images.SetKeyName(1, "Redirect.png")
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.Name = "Label44"
        '
        'LblSenderBeneficiaryInformation
        '
        Me.LblSenderBeneficiaryInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblSenderBeneficiaryInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblSenderBeneficiaryInformation, "LblSenderBeneficiaryInformation")
        Me.LblSenderBeneficiaryInformation.Name = "LblSenderBeneficiaryInformation"
        '
        'LblRedirectInformation
        '
        Me.LblRedirectInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblRedirectInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblRedirectInformation, "LblRedirectInformation")
        Me.LblRedirectInformation.Name = "LblRedirectInformation"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Name = "Label6"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.ImageList = Me.ImgLstButton
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnBeneficiaryAlternative
        '
        Me.BtnBeneficiaryAlternative.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnBeneficiaryAlternative, "BtnBeneficiaryAlternative")
        Me.BtnBeneficiaryAlternative.ImageList = Me.ImgLstButton
        Me.BtnBeneficiaryAlternative.Name = "BtnBeneficiaryAlternative"
        Me.BtnBeneficiaryAlternative.TabStop = False
        Me.BtnBeneficiaryAlternative.UseVisualStyleBackColor = False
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
        'BtnBeneficiary
        '
        Me.BtnBeneficiary.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnBeneficiary, "BtnBeneficiary")
        Me.BtnBeneficiary.ImageList = Me.ImgLstButton
        Me.BtnBeneficiary.Name = "BtnBeneficiary"
        Me.BtnBeneficiary.TabStop = False
        Me.BtnBeneficiary.UseVisualStyleBackColor = False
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
        'BtnFirst
        '
        resources.ApplyResources(Me.BtnFirst, "BtnFirst")
        Me.BtnFirst.BackColor = System.Drawing.SystemColors.Control
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'FrmRedirectRemit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.TxtRedCommPrice)
        Me.Controls.Add(Me.TxtRedCommResult)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.CmbRedCommPriceMethod)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbReason)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.TxtRedCommPercent)
        Me.Controls.Add(Me.LnkRedWages)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtRedCommValue)
        Me.Controls.Add(Me.CmbRedComm)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.TxtRelationship)
        Me.Controls.Add(Me.CmbRedCommCurrency)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.TxtRedAmount)
        Me.Controls.Add(Me.BtnBeneficiaryAlternative)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtRedPrice)
        Me.Controls.Add(Me.CmbBeneficiaryAlternative)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.CmbRedAgent)
        Me.Controls.Add(Me.CmbRedPriceMethod)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.LblRedirectInformation)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtBeneficiaryAddress)
        Me.Controls.Add(Me.BtnLock)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblRedNet)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtBeneficiaryPhone)
        Me.Controls.Add(Me.LblSenderBeneficiaryInformation)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.LblSender)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnBeneficiary)
        Me.Controls.Add(Me.CmbRedAccount)
        Me.Controls.Add(Me.CmbBeneficiary)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.CmbRedCurrency)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LblRemitTotalPaid)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.DtpRedDate)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtRedRemainder)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.LblRemitAmount)
        Me.Controls.Add(Me.BtnSource)
        Me.Controls.Add(Me.TxtRedDeserve)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.BtnQrCode)
        Me.Controls.Add(Me.LblRemitCurrency)
        Me.Controls.Add(Me.BtnNotice)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.BtnPaidMovements)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblRemitFromBranch)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.LblRemitReceiptAccount)
        Me.Controls.Add(Me.BtnInformation)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.LblRemitDate)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.LblRemitGeneralNo)
        Me.Controls.Add(Me.TxtRecordNum)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LblRecordCount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmRedirectRemit"
        Me.CMnuAccount.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
