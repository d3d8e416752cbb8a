Partial Class FrmPaidRemit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaidRemit))
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbReason = New System.Windows.Forms.ComboBox()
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
        Me.TxtPayRemainder = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DtpPayDate = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtPayDeserve = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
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
        Me.CmbPayAccount = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LnkCheck = New System.Windows.Forms.LinkLabel()
        Me.OptCheck = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbPayMethod = New System.Windows.Forms.ComboBox()
        Me.CmbPayCurrency = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LblSender = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtRelationship = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtReceiverAddress = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtReceiverPhone = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbReceiver = New System.Windows.Forms.ComboBox()
        Me.TxtBeneficiaryAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtBeneficiaryPhone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbBeneficiary = New System.Windows.Forms.ComboBox()
        Me.ImgLstTab = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LblReceiverInformation = New System.Windows.Forms.Label()
        Me.LblPaymentInformation = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.OptPayment = New System.Windows.Forms.RadioButton()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnReceiver = New System.Windows.Forms.Button()
        Me.BtnConfirm = New System.Windows.Forms.Button()
        Me.BtnBeneficiary = New System.Windows.Forms.Button()
        Me.BtnLock = New System.Windows.Forms.Button()
        Me.BtnSource = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnNotice = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnPaidMovements = New System.Windows.Forms.Button()
        Me.BtnInformation = New System.Windows.Forms.Button()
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
        Me.ImgLstButton.Images.SetKeyName(10, "Pay.png")
        Me.ImgLstButton.Images.SetKeyName(11, "Source.png")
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
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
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
        Me.LblPayNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(183, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(253, Byte), Integer))
        resources.ApplyResources(Me.LblPayNet, "LblPayNet")
        Me.LblPayNet.Name = "LblPayNet"
        '
        'CmbPayComm
        '
        Me.CmbPayComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayComm.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPayComm, "CmbPayComm")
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
        Me.CmbPayPriceMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayPriceMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPayPriceMethod, "CmbPayPriceMethod")
        Me.CmbPayPriceMethod.Name = "CmbPayPriceMethod"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'CmbPayAccount
        '
        Me.CmbPayAccount.ContextMenuStrip = Me.CMnuAccount
        Me.CmbPayAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPayAccount, "CmbPayAccount")
        Me.CmbPayAccount.Name = "CmbPayAccount"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'LnkCheck
        '
        resources.ApplyResources(Me.LnkCheck, "LnkCheck")
        Me.LnkCheck.Name = "LnkCheck"
        Me.LnkCheck.TabStop = True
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CmbPayMethod
        '
        Me.CmbPayMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPayMethod, "CmbPayMethod")
        Me.CmbPayMethod.Name = "CmbPayMethod"
        '
        'CmbPayCurrency
        '
        Me.CmbPayCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPayCurrency, "CmbPayCurrency")
        Me.CmbPayCurrency.Name = "CmbPayCurrency"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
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
        'TxtReceiverAddress
        '
        resources.ApplyResources(Me.TxtReceiverAddress, "TxtReceiverAddress")
        Me.TxtReceiverAddress.Name = "TxtReceiverAddress"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'TxtReceiverPhone
        '
        resources.ApplyResources(Me.TxtReceiverPhone, "TxtReceiverPhone")
        Me.TxtReceiverPhone.Name = "TxtReceiverPhone"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'CmbReceiver
        '
        Me.CmbReceiver.FormattingEnabled = True
        resources.ApplyResources(Me.CmbReceiver, "CmbReceiver")
        Me.CmbReceiver.Name = "CmbReceiver"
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
        resources.ApplyResources(Me.CmbBeneficiary, "CmbBeneficiary")
        Me.CmbBeneficiary.FormattingEnabled = True
        Me.CmbBeneficiary.Name = "CmbBeneficiary"
        '
        'ImgLstTab
        '
        Me.ImgLstTab.ImageStream = CType(resources.GetObject("ImgLstTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstTab.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstTab.Images.SetKeyName(0, "Search.PNG")
        Me.ImgLstTab.Images.SetKeyName(1, "Pay.png")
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
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label44.Name = "Label44"
        '
        'LblReceiverInformation
        '
        Me.LblReceiverInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblReceiverInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblReceiverInformation, "LblReceiverInformation")
        Me.LblReceiverInformation.Name = "LblReceiverInformation"
        '
        'LblPaymentInformation
        '
        Me.LblPaymentInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblPaymentInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblPaymentInformation, "LblPaymentInformation")
        Me.LblPaymentInformation.Name = "LblPaymentInformation"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Name = "Label6"
        '
        'OptPayment
        '
        resources.ApplyResources(Me.OptPayment, "OptPayment")
        Me.OptPayment.Checked = True
        Me.OptPayment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPayment.Name = "OptPayment"
        Me.OptPayment.TabStop = True
        Me.OptPayment.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.ImageList = Me.ImgLstButton
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnReceiver
        '
        Me.BtnReceiver.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.BtnReceiver, "BtnReceiver")
        Me.BtnReceiver.ImageList = Me.ImgLstButton
        Me.BtnReceiver.Name = "BtnReceiver"
        Me.BtnReceiver.TabStop = False
        Me.BtnReceiver.UseVisualStyleBackColor = False
        '
        'BtnConfirm
        '
        resources.ApplyResources(Me.BtnConfirm, "BtnConfirm")
        Me.BtnConfirm.ImageList = Me.ImgLstButton
        Me.BtnConfirm.Name = "BtnConfirm"
        Me.BtnConfirm.UseVisualStyleBackColor = True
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
        'BtnLock
        '
        resources.ApplyResources(Me.BtnLock, "BtnLock")
        Me.BtnLock.ImageList = Me.ImgLstButton
        Me.BtnLock.Name = "BtnLock"
        Me.BtnLock.UseVisualStyleBackColor = True
        '
        'BtnSource
        '
        resources.ApplyResources(Me.BtnSource, "BtnSource")
        Me.BtnSource.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSource.ImageList = Me.ImgLstButton
        Me.BtnSource.Name = "BtnSource"
        Me.BtnSource.UseVisualStyleBackColor = False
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
        'BtnNotice
        '
        resources.ApplyResources(Me.BtnNotice, "BtnNotice")
        Me.BtnNotice.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNotice.Name = "BtnNotice"
        Me.BtnNotice.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.ImageList = Me.ImgLstButton
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = True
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
        'FrmPaidRemit
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.OptPayment)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblPayNet)
        Me.Controls.Add(Me.TxtPayNet)
        Me.Controls.Add(Me.LnkCheck)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TxtPayCommPercent)
        Me.Controls.Add(Me.TxtPayRemainder)
        Me.Controls.Add(Me.LnkPayWages)
        Me.Controls.Add(Me.CmbPayComm)
        Me.Controls.Add(Me.TxtPayCommValue)
        Me.Controls.Add(Me.LblPaymentInformation)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.OptCheck)
        Me.Controls.Add(Me.TxtPayAmount)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.TxtPayPrice)
        Me.Controls.Add(Me.DtpPayDate)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbPayPriceMethod)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.CmbPayAccount)
        Me.Controls.Add(Me.TxtPayDeserve)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtRelationship)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.CmbReason)
        Me.Controls.Add(Me.LblSender)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CmbPayMethod)
        Me.Controls.Add(Me.LblReceiverInformation)
        Me.Controls.Add(Me.CmbPayCurrency)
        Me.Controls.Add(Me.TxtReceiverAddress)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblRemitTotalPaid)
        Me.Controls.Add(Me.TxtReceiverPhone)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CmbReceiver)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnReceiver)
        Me.Controls.Add(Me.LblRemitAmount)
        Me.Controls.Add(Me.TxtBeneficiaryAddress)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.TxtBeneficiaryPhone)
        Me.Controls.Add(Me.BtnConfirm)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblRemitCurrency)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbBeneficiary)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.BtnBeneficiary)
        Me.Controls.Add(Me.BtnLock)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnSource)
        Me.Controls.Add(Me.LblRemitFromBranch)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.LblRemitReceiptAccount)
        Me.Controls.Add(Me.BtnNotice)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblRemitDate)
        Me.Controls.Add(Me.BtnPaidMovements)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.BtnInformation)
        Me.Controls.Add(Me.LblRemitGeneralNo)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TxtRecordNum)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.LblRecordCount)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.BtnBack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmPaidRemit"
        Me.CMnuAccount.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
