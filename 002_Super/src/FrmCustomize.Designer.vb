<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCustomize
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCustomize))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabOption = New System.Windows.Forms.TabControl()
        Me.TabPageNumbersDate = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblTime = New System.Windows.Forms.Label()
        Me.LblDate = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbFormatTime = New System.Windows.Forms.ComboBox()
        Me.CmbFormatDate = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblNumberNegative = New System.Windows.Forms.Label()
        Me.LblNumber = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbDigitsAfterDecimalPrice = New System.Windows.Forms.ComboBox()
        Me.CmbNegative = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.CmbDigitsAfterDecimal = New System.Windows.Forms.ComboBox()
        Me.ChkDigitGrouping = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPageColor = New System.Windows.Forms.TabPage()
        Me.BtnCreditColor = New System.Windows.Forms.Button()
        Me.LblCreditColor = New System.Windows.Forms.Label()
        Me.BtnDebitColor = New System.Windows.Forms.Button()
        Me.LblDebitColor = New System.Windows.Forms.Label()
        Me.BtnBackgroundColor = New System.Windows.Forms.Button()
        Me.LblBackgroundColor = New System.Windows.Forms.Label()
        Me.TabPageHardware = New System.Windows.Forms.TabPage()
        Me.lblCopiesSaleInvoice = New System.Windows.Forms.Label()
        Me.cmbCopiesSaleInvoice = New System.Windows.Forms.ComboBox()
        Me.lblLength3 = New System.Windows.Forms.Label()
        Me.cmbDecimalWeightLength = New System.Windows.Forms.ComboBox()
        Me.lblFrom3 = New System.Windows.Forms.Label()
        Me.lblDecimalWeight = New System.Windows.Forms.Label()
        Me.cmbDecimalWeightFrom = New System.Windows.Forms.ComboBox()
        Me.lblLength2 = New System.Windows.Forms.Label()
        Me.cmbIntegerWeightLength = New System.Windows.Forms.ComboBox()
        Me.lblFrom2 = New System.Windows.Forms.Label()
        Me.lblIntegerWeight = New System.Windows.Forms.Label()
        Me.cmbIntegerWeightFrom = New System.Windows.Forms.ComboBox()
        Me.lblLength1 = New System.Windows.Forms.Label()
        Me.cmbMaterialBarcodeLength = New System.Windows.Forms.ComboBox()
        Me.lblFrom1 = New System.Windows.Forms.Label()
        Me.lblMaterialBarcode = New System.Windows.Forms.Label()
        Me.cmbMaterialBarcodeFrom = New System.Windows.Forms.ComboBox()
        Me.lblBalanceBarcodeSetting = New System.Windows.Forms.Label()
        Me.ChkUseRollPrinterLedger = New System.Windows.Forms.CheckBox()
        Me.ChkUseRollPrinterStores = New System.Windows.Forms.CheckBox()
        Me.ChkUseRollPrinterExchange = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmbPrinterRoll = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbPrinter = New System.Windows.Forms.ComboBox()
        Me.TabPageToolsbar = New System.Windows.Forms.TabPage()
        Me.BtnMoveUpFunction = New System.Windows.Forms.Button()
        Me.BtnMoveDownFunction = New System.Windows.Forms.Button()
        Me.DgvFunctions = New Super.exDataGridView()
        Me.ColFunction = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ImgTab = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TabOption.SuspendLayout()
        Me.TabPageNumbersDate.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPageColor.SuspendLayout()
        Me.TabPageHardware.SuspendLayout()
        Me.TabPageToolsbar.SuspendLayout()
        CType(Me.DgvFunctions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabOption
        '
        resources.ApplyResources(Me.TabOption, "TabOption")
        Me.TabOption.Controls.Add(Me.TabPageNumbersDate)
        Me.TabOption.Controls.Add(Me.TabPageColor)
        Me.TabOption.Controls.Add(Me.TabPageHardware)
        Me.TabOption.Controls.Add(Me.TabPageToolsbar)
        Me.TabOption.ImageList = Me.ImgTab
        Me.TabOption.Multiline = True
        Me.TabOption.Name = "TabOption"
        Me.TabOption.SelectedIndex = 0
        '
        'TabPageNumbersDate
        '
        Me.TabPageNumbersDate.Controls.Add(Me.GroupBox4)
        Me.TabPageNumbersDate.Controls.Add(Me.GroupBox3)
        Me.TabPageNumbersDate.Controls.Add(Me.GroupBox2)
        Me.TabPageNumbersDate.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPageNumbersDate, "TabPageNumbersDate")
        Me.TabPageNumbersDate.Name = "TabPageNumbersDate"
        Me.TabPageNumbersDate.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LblTime)
        Me.GroupBox4.Controls.Add(Me.LblDate)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'LblTime
        '
        resources.ApplyResources(Me.LblTime, "LblTime")
        Me.LblTime.Name = "LblTime"
        '
        'LblDate
        '
        resources.ApplyResources(Me.LblDate, "LblDate")
        Me.LblDate.Name = "LblDate"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.CmbFormatTime)
        Me.GroupBox3.Controls.Add(Me.CmbFormatDate)
        Me.GroupBox3.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbFormatTime
        '
        Me.CmbFormatTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFormatTime.FormattingEnabled = True
        Me.CmbFormatTime.Items.AddRange(New Object() {resources.GetString("CmbFormatTime.Items"), resources.GetString("CmbFormatTime.Items1"), resources.GetString("CmbFormatTime.Items2"), resources.GetString("CmbFormatTime.Items3")})
        resources.ApplyResources(Me.CmbFormatTime, "CmbFormatTime")
        Me.CmbFormatTime.Name = "CmbFormatTime"
        '
        'CmbFormatDate
        '
        Me.CmbFormatDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFormatDate.FormattingEnabled = True
        Me.CmbFormatDate.Items.AddRange(New Object() {resources.GetString("CmbFormatDate.Items"), resources.GetString("CmbFormatDate.Items1"), resources.GetString("CmbFormatDate.Items2"), resources.GetString("CmbFormatDate.Items3"), resources.GetString("CmbFormatDate.Items4"), resources.GetString("CmbFormatDate.Items5"), resources.GetString("CmbFormatDate.Items6"), resources.GetString("CmbFormatDate.Items7"), resources.GetString("CmbFormatDate.Items8"), resources.GetString("CmbFormatDate.Items9"), resources.GetString("CmbFormatDate.Items10"), resources.GetString("CmbFormatDate.Items11")})
        resources.ApplyResources(Me.CmbFormatDate, "CmbFormatDate")
        Me.CmbFormatDate.Name = "CmbFormatDate"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LblNumberNegative)
        Me.GroupBox2.Controls.Add(Me.LblNumber)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'LblNumberNegative
        '
        resources.ApplyResources(Me.LblNumberNegative, "LblNumberNegative")
        Me.LblNumberNegative.Name = "LblNumberNegative"
        '
        'LblNumber
        '
        resources.ApplyResources(Me.LblNumber, "LblNumber")
        Me.LblNumber.Name = "LblNumber"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CmbDigitsAfterDecimalPrice)
        Me.GroupBox1.Controls.Add(Me.CmbNegative)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CmbType)
        Me.GroupBox1.Controls.Add(Me.CmbDigitsAfterDecimal)
        Me.GroupBox1.Controls.Add(Me.ChkDigitGrouping)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CmbDigitsAfterDecimalPrice
        '
        Me.CmbDigitsAfterDecimalPrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDigitsAfterDecimalPrice.FormattingEnabled = True
        Me.CmbDigitsAfterDecimalPrice.Items.AddRange(New Object() {resources.GetString("CmbDigitsAfterDecimalPrice.Items"), resources.GetString("CmbDigitsAfterDecimalPrice.Items1"), resources.GetString("CmbDigitsAfterDecimalPrice.Items2"), resources.GetString("CmbDigitsAfterDecimalPrice.Items3"), resources.GetString("CmbDigitsAfterDecimalPrice.Items4"), resources.GetString("CmbDigitsAfterDecimalPrice.Items5"), resources.GetString("CmbDigitsAfterDecimalPrice.Items6"), resources.GetString("CmbDigitsAfterDecimalPrice.Items7"), resources.GetString("CmbDigitsAfterDecimalPrice.Items8"), resources.GetString("CmbDigitsAfterDecimalPrice.Items9")})
        resources.ApplyResources(Me.CmbDigitsAfterDecimalPrice, "CmbDigitsAfterDecimalPrice")
        Me.CmbDigitsAfterDecimalPrice.Name = "CmbDigitsAfterDecimalPrice"
        '
        'CmbNegative
        '
        Me.CmbNegative.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNegative.FormattingEnabled = True
        Me.CmbNegative.Items.AddRange(New Object() {resources.GetString("CmbNegative.Items"), resources.GetString("CmbNegative.Items1")})
        resources.ApplyResources(Me.CmbNegative, "CmbNegative")
        Me.CmbNegative.Name = "CmbNegative"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbType
        '
        Me.CmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbType.FormattingEnabled = True
        Me.CmbType.Items.AddRange(New Object() {resources.GetString("CmbType.Items"), resources.GetString("CmbType.Items1")})
        resources.ApplyResources(Me.CmbType, "CmbType")
        Me.CmbType.Name = "CmbType"
        '
        'CmbDigitsAfterDecimal
        '
        Me.CmbDigitsAfterDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDigitsAfterDecimal.FormattingEnabled = True
        Me.CmbDigitsAfterDecimal.Items.AddRange(New Object() {resources.GetString("CmbDigitsAfterDecimal.Items"), resources.GetString("CmbDigitsAfterDecimal.Items1"), resources.GetString("CmbDigitsAfterDecimal.Items2"), resources.GetString("CmbDigitsAfterDecimal.Items3"), resources.GetString("CmbDigitsAfterDecimal.Items4"), resources.GetString("CmbDigitsAfterDecimal.Items5"), resources.GetString("CmbDigitsAfterDecimal.Items6"), resources.GetString("CmbDigitsAfterDecimal.Items7"), resources.GetString("CmbDigitsAfterDecimal.Items8"), resources.GetString("CmbDigitsAfterDecimal.Items9")})
        resources.ApplyResources(Me.CmbDigitsAfterDecimal, "CmbDigitsAfterDecimal")
        Me.CmbDigitsAfterDecimal.Name = "CmbDigitsAfterDecimal"
        '
        'ChkDigitGrouping
        '
        resources.ApplyResources(Me.ChkDigitGrouping, "ChkDigitGrouping")
        Me.ChkDigitGrouping.Name = "ChkDigitGrouping"
        Me.ChkDigitGrouping.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TabPageColor
        '
        Me.TabPageColor.Controls.Add(Me.BtnCreditColor)
        Me.TabPageColor.Controls.Add(Me.LblCreditColor)
        Me.TabPageColor.Controls.Add(Me.BtnDebitColor)
        Me.TabPageColor.Controls.Add(Me.LblDebitColor)
        Me.TabPageColor.Controls.Add(Me.BtnBackgroundColor)
        Me.TabPageColor.Controls.Add(Me.LblBackgroundColor)
        resources.ApplyResources(Me.TabPageColor, "TabPageColor")
        Me.TabPageColor.Name = "TabPageColor"
        Me.TabPageColor.UseVisualStyleBackColor = True
        '
        'BtnCreditColor
        '
        resources.ApplyResources(Me.BtnCreditColor, "BtnCreditColor")
        Me.BtnCreditColor.Name = "BtnCreditColor"
        Me.BtnCreditColor.UseVisualStyleBackColor = True
        '
        'LblCreditColor
        '
        Me.LblCreditColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblCreditColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblCreditColor, "LblCreditColor")
        Me.LblCreditColor.Name = "LblCreditColor"
        '
        'BtnDebitColor
        '
        resources.ApplyResources(Me.BtnDebitColor, "BtnDebitColor")
        Me.BtnDebitColor.Name = "BtnDebitColor"
        Me.BtnDebitColor.UseVisualStyleBackColor = True
        '
        'LblDebitColor
        '
        Me.LblDebitColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblDebitColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblDebitColor, "LblDebitColor")
        Me.LblDebitColor.Name = "LblDebitColor"
        '
        'BtnBackgroundColor
        '
        resources.ApplyResources(Me.BtnBackgroundColor, "BtnBackgroundColor")
        Me.BtnBackgroundColor.Name = "BtnBackgroundColor"
        Me.BtnBackgroundColor.UseVisualStyleBackColor = True
        '
        'LblBackgroundColor
        '
        Me.LblBackgroundColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LblBackgroundColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblBackgroundColor, "LblBackgroundColor")
        Me.LblBackgroundColor.Name = "LblBackgroundColor"
        '
        'TabPageHardware
        '
        Me.TabPageHardware.Controls.Add(Me.lblCopiesSaleInvoice)
        Me.TabPageHardware.Controls.Add(Me.cmbCopiesSaleInvoice)
        Me.TabPageHardware.Controls.Add(Me.lblLength3)
        Me.TabPageHardware.Controls.Add(Me.cmbDecimalWeightLength)
        Me.TabPageHardware.Controls.Add(Me.lblFrom3)
        Me.TabPageHardware.Controls.Add(Me.lblDecimalWeight)
        Me.TabPageHardware.Controls.Add(Me.cmbDecimalWeightFrom)
        Me.TabPageHardware.Controls.Add(Me.lblLength2)
        Me.TabPageHardware.Controls.Add(Me.cmbIntegerWeightLength)
        Me.TabPageHardware.Controls.Add(Me.lblFrom2)
        Me.TabPageHardware.Controls.Add(Me.lblIntegerWeight)
        Me.TabPageHardware.Controls.Add(Me.cmbIntegerWeightFrom)
        Me.TabPageHardware.Controls.Add(Me.lblLength1)
        Me.TabPageHardware.Controls.Add(Me.cmbMaterialBarcodeLength)
        Me.TabPageHardware.Controls.Add(Me.lblFrom1)
        Me.TabPageHardware.Controls.Add(Me.lblMaterialBarcode)
        Me.TabPageHardware.Controls.Add(Me.cmbMaterialBarcodeFrom)
        Me.TabPageHardware.Controls.Add(Me.lblBalanceBarcodeSetting)
        Me.TabPageHardware.Controls.Add(Me.ChkUseRollPrinterLedger)
        Me.TabPageHardware.Controls.Add(Me.ChkUseRollPrinterStores)
        Me.TabPageHardware.Controls.Add(Me.ChkUseRollPrinterExchange)
        Me.TabPageHardware.Controls.Add(Me.Label7)
        Me.TabPageHardware.Controls.Add(Me.CmbPrinterRoll)
        Me.TabPageHardware.Controls.Add(Me.Label5)
        Me.TabPageHardware.Controls.Add(Me.CmbPrinter)
        resources.ApplyResources(Me.TabPageHardware, "TabPageHardware")
        Me.TabPageHardware.Name = "TabPageHardware"
        Me.TabPageHardware.UseVisualStyleBackColor = True
        '
        'lblCopiesSaleInvoice
        '
        resources.ApplyResources(Me.lblCopiesSaleInvoice, "lblCopiesSaleInvoice")
        Me.lblCopiesSaleInvoice.Name = "lblCopiesSaleInvoice"
        '
        'cmbCopiesSaleInvoice
        '
        Me.cmbCopiesSaleInvoice.FormattingEnabled = True
        Me.cmbCopiesSaleInvoice.Items.AddRange(New Object() {resources.GetString("cmbCopiesSaleInvoice.Items"), resources.GetString("cmbCopiesSaleInvoice.Items1"), resources.GetString("cmbCopiesSaleInvoice.Items2"), resources.GetString("cmbCopiesSaleInvoice.Items3"), resources.GetString("cmbCopiesSaleInvoice.Items4"), resources.GetString("cmbCopiesSaleInvoice.Items5"), resources.GetString("cmbCopiesSaleInvoice.Items6"), resources.GetString("cmbCopiesSaleInvoice.Items7"), resources.GetString("cmbCopiesSaleInvoice.Items8"), resources.GetString("cmbCopiesSaleInvoice.Items9"), resources.GetString("cmbCopiesSaleInvoice.Items10"), resources.GetString("cmbCopiesSaleInvoice.Items11"), resources.GetString("cmbCopiesSaleInvoice.Items12"), resources.GetString("cmbCopiesSaleInvoice.Items13"), resources.GetString("cmbCopiesSaleInvoice.Items14"), resources.GetString("cmbCopiesSaleInvoice.Items15"), resources.GetString("cmbCopiesSaleInvoice.Items16"), resources.GetString("cmbCopiesSaleInvoice.Items17"), resources.GetString("cmbCopiesSaleInvoice.Items18"), resources.GetString("cmbCopiesSaleInvoice.Items19")})
        resources.ApplyResources(Me.cmbCopiesSaleInvoice, "cmbCopiesSaleInvoice")
        Me.cmbCopiesSaleInvoice.Name = "cmbCopiesSaleInvoice"
        '
        'lblLength3
        '
        resources.ApplyResources(Me.lblLength3, "lblLength3")
        Me.lblLength3.Name = "lblLength3"
        '
        'cmbDecimalWeightLength
        '
        Me.cmbDecimalWeightLength.FormattingEnabled = True
        Me.cmbDecimalWeightLength.Items.AddRange(New Object() {resources.GetString("cmbDecimalWeightLength.Items"), resources.GetString("cmbDecimalWeightLength.Items1"), resources.GetString("cmbDecimalWeightLength.Items2"), resources.GetString("cmbDecimalWeightLength.Items3"), resources.GetString("cmbDecimalWeightLength.Items4"), resources.GetString("cmbDecimalWeightLength.Items5"), resources.GetString("cmbDecimalWeightLength.Items6"), resources.GetString("cmbDecimalWeightLength.Items7"), resources.GetString("cmbDecimalWeightLength.Items8"), resources.GetString("cmbDecimalWeightLength.Items9"), resources.GetString("cmbDecimalWeightLength.Items10"), resources.GetString("cmbDecimalWeightLength.Items11"), resources.GetString("cmbDecimalWeightLength.Items12"), resources.GetString("cmbDecimalWeightLength.Items13"), resources.GetString("cmbDecimalWeightLength.Items14"), resources.GetString("cmbDecimalWeightLength.Items15"), resources.GetString("cmbDecimalWeightLength.Items16"), resources.GetString("cmbDecimalWeightLength.Items17"), resources.GetString("cmbDecimalWeightLength.Items18"), resources.GetString("cmbDecimalWeightLength.Items19"), resources.GetString("cmbDecimalWeightLength.Items20")})
        resources.ApplyResources(Me.cmbDecimalWeightLength, "cmbDecimalWeightLength")
        Me.cmbDecimalWeightLength.Name = "cmbDecimalWeightLength"
        '
        'lblFrom3
        '
        resources.ApplyResources(Me.lblFrom3, "lblFrom3")
        Me.lblFrom3.Name = "lblFrom3"
        '
        'lblDecimalWeight
        '
        Me.lblDecimalWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.lblDecimalWeight, "lblDecimalWeight")
        Me.lblDecimalWeight.Name = "lblDecimalWeight"
        '
        'cmbDecimalWeightFrom
        '
        Me.cmbDecimalWeightFrom.FormattingEnabled = True
        Me.cmbDecimalWeightFrom.Items.AddRange(New Object() {resources.GetString("cmbDecimalWeightFrom.Items"), resources.GetString("cmbDecimalWeightFrom.Items1"), resources.GetString("cmbDecimalWeightFrom.Items2"), resources.GetString("cmbDecimalWeightFrom.Items3"), resources.GetString("cmbDecimalWeightFrom.Items4"), resources.GetString("cmbDecimalWeightFrom.Items5"), resources.GetString("cmbDecimalWeightFrom.Items6"), resources.GetString("cmbDecimalWeightFrom.Items7"), resources.GetString("cmbDecimalWeightFrom.Items8"), resources.GetString("cmbDecimalWeightFrom.Items9"), resources.GetString("cmbDecimalWeightFrom.Items10"), resources.GetString("cmbDecimalWeightFrom.Items11"), resources.GetString("cmbDecimalWeightFrom.Items12"), resources.GetString("cmbDecimalWeightFrom.Items13"), resources.GetString("cmbDecimalWeightFrom.Items14"), resources.GetString("cmbDecimalWeightFrom.Items15"), resources.GetString("cmbDecimalWeightFrom.Items16"), resources.GetString("cmbDecimalWeightFrom.Items17"), resources.GetString("cmbDecimalWeightFrom.Items18"), resources.GetString("cmbDecimalWeightFrom.Items19"), resources.GetString("cmbDecimalWeightFrom.Items20")})
        resources.ApplyResources(Me.cmbDecimalWeightFrom, "cmbDecimalWeightFrom")
        Me.cmbDecimalWeightFrom.Name = "cmbDecimalWeightFrom"
        '
        'lblLength2
        '
        resources.ApplyResources(Me.lblLength2, "lblLength2")
        Me.lblLength2.Name = "lblLength2"
        '
        'cmbIntegerWeightLength
        '
        Me.cmbIntegerWeightLength.FormattingEnabled = True
        Me.cmbIntegerWeightLength.Items.AddRange(New Object() {resources.GetString("cmbIntegerWeightLength.Items"), resources.GetString("cmbIntegerWeightLength.Items1"), resources.GetString("cmbIntegerWeightLength.Items2"), resources.GetString("cmbIntegerWeightLength.Items3"), resources.GetString("cmbIntegerWeightLength.Items4"), resources.GetString("cmbIntegerWeightLength.Items5"), resources.GetString("cmbIntegerWeightLength.Items6"), resources.GetString("cmbIntegerWeightLength.Items7"), resources.GetString("cmbIntegerWeightLength.Items8"), resources.GetString("cmbIntegerWeightLength.Items9"), resources.GetString("cmbIntegerWeightLength.Items10"), resources.GetString("cmbIntegerWeightLength.Items11"), resources.GetString("cmbIntegerWeightLength.Items12"), resources.GetString("cmbIntegerWeightLength.Items13"), resources.GetString("cmbIntegerWeightLength.Items14"), resources.GetString("cmbIntegerWeightLength.Items15"), resources.GetString("cmbIntegerWeightLength.Items16"), resources.GetString("cmbIntegerWeightLength.Items17"), resources.GetString("cmbIntegerWeightLength.Items18"), resources.GetString("cmbIntegerWeightLength.Items19"), resources.GetString("cmbIntegerWeightLength.Items20")})
        resources.ApplyResources(Me.cmbIntegerWeightLength, "cmbIntegerWeightLength")
        Me.cmbIntegerWeightLength.Name = "cmbIntegerWeightLength"
        '
        'lblFrom2
        '
        resources.ApplyResources(Me.lblFrom2, "lblFrom2")
        Me.lblFrom2.Name = "lblFrom2"
        '
        'lblIntegerWeight
        '
        Me.lblIntegerWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.lblIntegerWeight, "lblIntegerWeight")
        Me.lblIntegerWeight.Name = "lblIntegerWeight"
        '
        'cmbIntegerWeightFrom
        '
        Me.cmbIntegerWeightFrom.FormattingEnabled = True
        Me.cmbIntegerWeightFrom.Items.AddRange(New Object() {resources.GetString("cmbIntegerWeightFrom.Items"), resources.GetString("cmbIntegerWeightFrom.Items1"), resources.GetString("cmbIntegerWeightFrom.Items2"), resources.GetString("cmbIntegerWeightFrom.Items3"), resources.GetString("cmbIntegerWeightFrom.Items4"), resources.GetString("cmbIntegerWeightFrom.Items5"), resources.GetString("cmbIntegerWeightFrom.Items6"), resources.GetString("cmbIntegerWeightFrom.Items7"), resources.GetString("cmbIntegerWeightFrom.Items8"), resources.GetString("cmbIntegerWeightFrom.Items9"), resources.GetString("cmbIntegerWeightFrom.Items10"), resources.GetString("cmbIntegerWeightFrom.Items11"), resources.GetString("cmbIntegerWeightFrom.Items12"), resources.GetString("cmbIntegerWeightFrom.Items13"), resources.GetString("cmbIntegerWeightFrom.Items14"), resources.GetString("cmbIntegerWeightFrom.Items15"), resources.GetString("cmbIntegerWeightFrom.Items16"), resources.GetString("cmbIntegerWeightFrom.Items17"), resources.GetString("cmbIntegerWeightFrom.Items18"), resources.GetString("cmbIntegerWeightFrom.Items19"), resources.GetString("cmbIntegerWeightFrom.Items20")})
        resources.ApplyResources(Me.cmbIntegerWeightFrom, "cmbIntegerWeightFrom")
        Me.cmbIntegerWeightFrom.Name = "cmbIntegerWeightFrom"
        '
        'lblLength1
        '
        resources.ApplyResources(Me.lblLength1, "lblLength1")
        Me.lblLength1.Name = "lblLength1"
        '
        'cmbMaterialBarcodeLength
        '
        Me.cmbMaterialBarcodeLength.FormattingEnabled = True
        Me.cmbMaterialBarcodeLength.Items.AddRange(New Object() {resources.GetString("cmbMaterialBarcodeLength.Items"), resources.GetString("cmbMaterialBarcodeLength.Items1"), resources.GetString("cmbMaterialBarcodeLength.Items2"), resources.GetString("cmbMaterialBarcodeLength.Items3"), resources.GetString("cmbMaterialBarcodeLength.Items4"), resources.GetString("cmbMaterialBarcodeLength.Items5"), resources.GetString("cmbMaterialBarcodeLength.Items6"), resources.GetString("cmbMaterialBarcodeLength.Items7"), resources.GetString("cmbMaterialBarcodeLength.Items8"), resources.GetString("cmbMaterialBarcodeLength.Items9"), resources.GetString("cmbMaterialBarcodeLength.Items10"), resources.GetString("cmbMaterialBarcodeLength.Items11"), resources.GetString("cmbMaterialBarcodeLength.Items12"), resources.GetString("cmbMaterialBarcodeLength.Items13"), resources.GetString("cmbMaterialBarcodeLength.Items14"), resources.GetString("cmbMaterialBarcodeLength.Items15"), resources.GetString("cmbMaterialBarcodeLength.Items16"), resources.GetString("cmbMaterialBarcodeLength.Items17"), resources.GetString("cmbMaterialBarcodeLength.Items18"), resources.GetString("cmbMaterialBarcodeLength.Items19"), resources.GetString("cmbMaterialBarcodeLength.Items20")})
        resources.ApplyResources(Me.cmbMaterialBarcodeLength, "cmbMaterialBarcodeLength")
        Me.cmbMaterialBarcodeLength.Name = "cmbMaterialBarcodeLength"
        '
        'lblFrom1
        '
        resources.ApplyResources(Me.lblFrom1, "lblFrom1")
        Me.lblFrom1.Name = "lblFrom1"
        '
        'lblMaterialBarcode
        '
        Me.lblMaterialBarcode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.lblMaterialBarcode, "lblMaterialBarcode")
        Me.lblMaterialBarcode.Name = "lblMaterialBarcode"
        '
        'cmbMaterialBarcodeFrom
        '
        Me.cmbMaterialBarcodeFrom.FormattingEnabled = True
        Me.cmbMaterialBarcodeFrom.Items.AddRange(New Object() {resources.GetString("cmbMaterialBarcodeFrom.Items"), resources.GetString("cmbMaterialBarcodeFrom.Items1"), resources.GetString("cmbMaterialBarcodeFrom.Items2"), resources.GetString("cmbMaterialBarcodeFrom.Items3"), resources.GetString("cmbMaterialBarcodeFrom.Items4"), resources.GetString("cmbMaterialBarcodeFrom.Items5"), resources.GetString("cmbMaterialBarcodeFrom.Items6"), resources.GetString("cmbMaterialBarcodeFrom.Items7"), resources.GetString("cmbMaterialBarcodeFrom.Items8"), resources.GetString("cmbMaterialBarcodeFrom.Items9"), resources.GetString("cmbMaterialBarcodeFrom.Items10"), resources.GetString("cmbMaterialBarcodeFrom.Items11"), resources.GetString("cmbMaterialBarcodeFrom.Items12"), resources.GetString("cmbMaterialBarcodeFrom.Items13"), resources.GetString("cmbMaterialBarcodeFrom.Items14"), resources.GetString("cmbMaterialBarcodeFrom.Items15"), resources.GetString("cmbMaterialBarcodeFrom.Items16"), resources.GetString("cmbMaterialBarcodeFrom.Items17"), resources.GetString("cmbMaterialBarcodeFrom.Items18"), resources.GetString("cmbMaterialBarcodeFrom.Items19"), resources.GetString("cmbMaterialBarcodeFrom.Items20")})
        resources.ApplyResources(Me.cmbMaterialBarcodeFrom, "cmbMaterialBarcodeFrom")
        Me.cmbMaterialBarcodeFrom.Name = "cmbMaterialBarcodeFrom"
        '
        'lblBalanceBarcodeSetting
        '
        Me.lblBalanceBarcodeSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.lblBalanceBarcodeSetting, "lblBalanceBarcodeSetting")
        Me.lblBalanceBarcodeSetting.Name = "lblBalanceBarcodeSetting"
        '
        'ChkUseRollPrinterLedger
        '
        resources.ApplyResources(Me.ChkUseRollPrinterLedger, "ChkUseRollPrinterLedger")
        Me.ChkUseRollPrinterLedger.Name = "ChkUseRollPrinterLedger"
        Me.ChkUseRollPrinterLedger.UseVisualStyleBackColor = True
        '
        'ChkUseRollPrinterStores
        '
        resources.ApplyResources(Me.ChkUseRollPrinterStores, "ChkUseRollPrinterStores")
        Me.ChkUseRollPrinterStores.Name = "ChkUseRollPrinterStores"
        Me.ChkUseRollPrinterStores.UseVisualStyleBackColor = True
        '
        'ChkUseRollPrinterExchange
        '
        resources.ApplyResources(Me.ChkUseRollPrinterExchange, "ChkUseRollPrinterExchange")
        Me.ChkUseRollPrinterExchange.Name = "ChkUseRollPrinterExchange"
        Me.ChkUseRollPrinterExchange.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'CmbPrinterRoll
        '
        Me.CmbPrinterRoll.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPrinterRoll, "CmbPrinterRoll")
        Me.CmbPrinterRoll.Name = "CmbPrinterRoll"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'CmbPrinter
        '
        Me.CmbPrinter.FormattingEnabled = True
        resources.ApplyResources(Me.CmbPrinter, "CmbPrinter")
        Me.CmbPrinter.Name = "CmbPrinter"
        '
        'TabPageToolsbar
        '
        Me.TabPageToolsbar.Controls.Add(Me.BtnMoveUpFunction)
        Me.TabPageToolsbar.Controls.Add(Me.BtnMoveDownFunction)
        Me.TabPageToolsbar.Controls.Add(Me.DgvFunctions)
        resources.ApplyResources(Me.TabPageToolsbar, "TabPageToolsbar")
        Me.TabPageToolsbar.Name = "TabPageToolsbar"
        Me.TabPageToolsbar.UseVisualStyleBackColor = True
        '
        'BtnMoveUpFunction
        '
        resources.ApplyResources(Me.BtnMoveUpFunction, "BtnMoveUpFunction")
        Me.BtnMoveUpFunction.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMoveUpFunction.Name = "BtnMoveUpFunction"
        Me.BtnMoveUpFunction.UseVisualStyleBackColor = False
        '
        'BtnMoveDownFunction
        '
        resources.ApplyResources(Me.BtnMoveDownFunction, "BtnMoveDownFunction")
        Me.BtnMoveDownFunction.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMoveDownFunction.Name = "BtnMoveDownFunction"
        Me.BtnMoveDownFunction.UseVisualStyleBackColor = False
        '
        'DgvFunctions
        '
        Me.DgvFunctions.AllowUserToAddRows = False
        Me.DgvFunctions.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvFunctions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DgvFunctions, "DgvFunctions")
        Me.DgvFunctions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvFunctions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFunction})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvFunctions.DefaultCellStyle = DataGridViewCellStyle2
        Me.DgvFunctions.MultiSelect = False
        Me.DgvFunctions.Name = "DgvFunctions"
        Me.DgvFunctions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColFunction
        '
        Me.ColFunction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFunction.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColFunction, "ColFunction")
        Me.ColFunction.Name = "ColFunction"
        '
        'ImgTab
        '
        Me.ImgTab.ImageStream = CType(resources.GetObject("ImgTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTab.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgTab.Images.SetKeyName(0, "DateTime.png")
        Me.ImgTab.Images.SetKeyName(1, "Color.png")
        Me.ImgTab.Images.SetKeyName(2, "PrintSetting.png")
        Me.ImgTab.Images.SetKeyName(3, "Toolbar.png")
        '
        'BtnCancel
        '
        resources.ApplyResources(Me.BtnCancel, "BtnCancel")
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'FrmCustomize
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TabOption)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmCustomize"
        Me.TabOption.ResumeLayout(False)
        Me.TabPageNumbersDate.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPageColor.ResumeLayout(False)
        Me.TabPageHardware.ResumeLayout(False)
        Me.TabPageToolsbar.ResumeLayout(False)
        CType(Me.DgvFunctions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabOption As System.Windows.Forms.TabControl
    Friend WithEvents TabPageNumbersDate As System.Windows.Forms.TabPage
    Friend WithEvents ImgTab As System.Windows.Forms.ImageList
    Friend WithEvents ChkDigitGrouping As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbDigitsAfterDecimal As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbNegative As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblNumber As System.Windows.Forms.Label
    Friend WithEvents LblNumberNegative As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbFormatDate As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LblDate As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbFormatTime As System.Windows.Forms.ComboBox
    Friend WithEvents LblTime As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbDigitsAfterDecimalPrice As System.Windows.Forms.ComboBox
    Friend WithEvents TabPageColor As System.Windows.Forms.TabPage
    Friend WithEvents LblBackgroundColor As System.Windows.Forms.Label
    Friend WithEvents BtnBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents TabPageHardware As System.Windows.Forms.TabPage
    Friend WithEvents CmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CmbPrinterRoll As System.Windows.Forms.ComboBox
    Friend WithEvents ChkUseRollPrinterExchange As System.Windows.Forms.CheckBox
    Friend WithEvents TabPageToolsbar As System.Windows.Forms.TabPage
    Friend WithEvents DgvFunctions As System.Windows.Forms.DataGridView
    Friend WithEvents ColFunction As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents BtnMoveUpFunction As System.Windows.Forms.Button
    Friend WithEvents BtnMoveDownFunction As System.Windows.Forms.Button
    Friend WithEvents ChkUseRollPrinterStores As System.Windows.Forms.CheckBox
    Friend WithEvents BtnCreditColor As System.Windows.Forms.Button
    Friend WithEvents LblCreditColor As System.Windows.Forms.Label
    Friend WithEvents BtnDebitColor As System.Windows.Forms.Button
    Friend WithEvents LblDebitColor As System.Windows.Forms.Label
    Friend WithEvents ChkUseRollPrinterLedger As System.Windows.Forms.CheckBox
    Friend WithEvents lblLength3 As System.Windows.Forms.Label
    Friend WithEvents cmbDecimalWeightLength As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrom3 As System.Windows.Forms.Label
    Friend WithEvents lblDecimalWeight As System.Windows.Forms.Label
    Friend WithEvents cmbDecimalWeightFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblLength2 As System.Windows.Forms.Label
    Friend WithEvents cmbIntegerWeightLength As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrom2 As System.Windows.Forms.Label
    Friend WithEvents lblIntegerWeight As System.Windows.Forms.Label
    Friend WithEvents cmbIntegerWeightFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblLength1 As System.Windows.Forms.Label
    Friend WithEvents cmbMaterialBarcodeLength As System.Windows.Forms.ComboBox
    Friend WithEvents lblFrom1 As System.Windows.Forms.Label
    Friend WithEvents lblMaterialBarcode As System.Windows.Forms.Label
    Friend WithEvents cmbMaterialBarcodeFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblBalanceBarcodeSetting As System.Windows.Forms.Label
    Friend WithEvents lblCopiesSaleInvoice As System.Windows.Forms.Label
    Friend WithEvents cmbCopiesSaleInvoice As System.Windows.Forms.ComboBox
End Class
