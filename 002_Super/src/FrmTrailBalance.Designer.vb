<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrailBalance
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
        Dim GridViewDataColumn28 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn29 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn30 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn31 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn32 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn33 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim ConditionalFormattingObject1 As Telerik.WinControls.UI.ConditionalFormattingObject = New Telerik.WinControls.UI.ConditionalFormattingObject()
        Dim GridViewDataColumn34 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim ConditionalFormattingObject2 As Telerik.WinControls.UI.ConditionalFormattingObject = New Telerik.WinControls.UI.ConditionalFormattingObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTrailBalance))
        Dim GridViewDataColumn1 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn2 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn3 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn4 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn5 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn6 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn7 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn8 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim ConditionalFormattingObject3 As Telerik.WinControls.UI.ConditionalFormattingObject = New Telerik.WinControls.UI.ConditionalFormattingObject()
        Dim GridViewDataColumn9 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim ConditionalFormattingObject4 As Telerik.WinControls.UI.ConditionalFormattingObject = New Telerik.WinControls.UI.ConditionalFormattingObject()
        Dim GridViewDataColumn10 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn11 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn12 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewRelation1 As Telerik.WinControls.UI.GridViewRelation = New Telerik.WinControls.UI.GridViewRelation()
        Me.GridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.DgvAccounts = New Telerik.WinControls.UI.RadGridView()
        Me.CMnuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChkValuationByCurrentRate = New System.Windows.Forms.CheckBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtAddress = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DgvFilterAccount = New Super.exDataGridView()
        Me.ColFilterAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbLevelAccount = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbPriceType = New System.Windows.Forms.ComboBox()
        Me.LnkSelectCurrency = New System.Windows.Forms.LinkLabel()
        Me.LstCurrency = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LnkSelectMove = New System.Windows.Forms.LinkLabel()
        Me.LstMoveKind = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtnDisplay = New System.Windows.Forms.Button()
        Me.ChkShowBalanced = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbCostCenter = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.LblCreditBalance = New System.Windows.Forms.Label()
        Me.LblDebitBalance = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblDifference = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblTotalCredit = New System.Windows.Forms.Label()
        Me.LblTotalDebit = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtSearchAccount = New Telerik.WinControls.UI.RadTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvAccounts.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMnuGrid.SuspendLayout()
        CType(Me.DgvFilterAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSearchAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridViewTemplate1
        '
        Me.GridViewTemplate1.AllowColumnHeaderContextMenu = False
        Me.GridViewTemplate1.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewDataColumn28.FieldName = "Account_ID"
        GridViewDataColumn28.IsVisible = False
        GridViewDataColumn28.Name = "ColD1AccountId"
        GridViewDataColumn29.FieldName = "Currency_ID"
        GridViewDataColumn29.IsVisible = False
        GridViewDataColumn29.Name = "ColD1CurrencyId"
        GridViewDataColumn30.FieldName = "currency_name"
        GridViewDataColumn30.MinWidth = 120
        GridViewDataColumn30.Name = "ColD1CurrencyName"
        GridViewDataColumn30.Width = 150
        GridViewDataColumn31.FieldName = "Total_Debt"
        GridViewDataColumn31.MinWidth = 100
        GridViewDataColumn31.Name = "ColD1TotalDebit"
        GridViewDataColumn31.Width = 100
        GridViewDataColumn32.FieldName = "Total_Credit"
        GridViewDataColumn32.MinWidth = 100
        GridViewDataColumn32.Name = "ColD1TotalCredit"
        GridViewDataColumn32.Width = 100
        ConditionalFormattingObject1.CellBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject1.CellForeColor = System.Drawing.Color.Green
        ConditionalFormattingObject1.ConditionType = Telerik.WinControls.UI.ConditionTypes.GreaterOrEqual
        ConditionalFormattingObject1.Name = "NewCondition"
        ConditionalFormattingObject1.RowBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject1.RowForeColor = System.Drawing.Color.Empty
        ConditionalFormattingObject1.TValue1 = "0"
        GridViewDataColumn33.ConditionalFormattingObjectList.Add(ConditionalFormattingObject1)
        GridViewDataColumn33.FieldName = "DebtBalance"
        GridViewDataColumn33.MinWidth = 100
        GridViewDataColumn33.Name = "ColD1BalanceDebit"
        GridViewDataColumn33.Width = 100
        ConditionalFormattingObject2.CellBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject2.CellForeColor = System.Drawing.Color.Red
        ConditionalFormattingObject2.ConditionType = Telerik.WinControls.UI.ConditionTypes.GreaterOrEqual
        ConditionalFormattingObject2.Name = "NewCondition"
        ConditionalFormattingObject2.RowBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject2.RowForeColor = System.Drawing.Color.Empty
        ConditionalFormattingObject2.TValue1 = "0"
        GridViewDataColumn34.ConditionalFormattingObjectList.Add(ConditionalFormattingObject2)
        GridViewDataColumn34.FieldName = "CreditBalance"
        GridViewDataColumn34.MinWidth = 100
        GridViewDataColumn34.Name = "ColD1CreditBalance"
        GridViewDataColumn34.Width = 100
        Me.GridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewDataColumn28, GridViewDataColumn29, GridViewDataColumn30, GridViewDataColumn31, GridViewDataColumn32, GridViewDataColumn33, GridViewDataColumn34})
        '
        'DgvAccounts
        '
        Me.DgvAccounts.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.DgvAccounts, "DgvAccounts")
        Me.DgvAccounts.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.DgvAccounts.ContextMenuStrip = Me.CMnuGrid
        '
        '
        '
        Me.DgvAccounts.MasterTemplate.AllowAddNewRow = False
        Me.DgvAccounts.MasterTemplate.AllowColumnHeaderContextMenu = False
        Me.DgvAccounts.MasterTemplate.AllowRowResize = False
        GridViewDataColumn1.FieldName = "Account_ID"
        GridViewDataColumn1.IsVisible = False
        GridViewDataColumn1.Name = "ColAccountId"
        GridViewDataColumn1.Width = 100
        GridViewDataColumn2.FieldName = "Acc_No"
        GridViewDataColumn2.MinWidth = 75
        GridViewDataColumn2.Name = "ColAccountNo"
        GridViewDataColumn2.Width = 100
        GridViewDataColumn3.FieldName = "Acc_Name"
        GridViewDataColumn3.MinWidth = 150
        GridViewDataColumn3.Name = "ColAccountName"
        GridViewDataColumn3.Width = 200
        GridViewDataColumn4.FieldName = "CurrencyIdAdjust"
        GridViewDataColumn4.IsVisible = False
        GridViewDataColumn4.Name = "ColCurrencyId"
        GridViewDataColumn5.FieldName = "CurrencyNameAdjust"
        GridViewDataColumn5.MinWidth = 100
        GridViewDataColumn5.Name = "ColCurrencyName"
        GridViewDataColumn5.Width = 125
        GridViewDataColumn6.FieldName = "Total_Debt"
        GridViewDataColumn6.MinWidth = 100
        GridViewDataColumn6.Name = "ColTotalDebit"
        GridViewDataColumn6.Width = 125
        GridViewDataColumn7.FieldName = "Total_Credit"
        GridViewDataColumn7.MinWidth = 100
        GridViewDataColumn7.Name = "ColTotalCredit"
        GridViewDataColumn7.Width = 125
        ConditionalFormattingObject3.CellBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject3.CellForeColor = System.Drawing.Color.Green
        ConditionalFormattingObject3.ConditionType = Telerik.WinControls.UI.ConditionTypes.GreaterOrEqual
        ConditionalFormattingObject3.Name = "NewCondition"
        ConditionalFormattingObject3.RowBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject3.RowForeColor = System.Drawing.Color.Empty
        ConditionalFormattingObject3.TValue1 = "0"
        GridViewDataColumn8.ConditionalFormattingObjectList.Add(ConditionalFormattingObject3)
        GridViewDataColumn8.FieldName = "DebtBalance"
        GridViewDataColumn8.FormatInfo = New System.Globalization.CultureInfo("")
        GridViewDataColumn8.MinWidth = 100
        GridViewDataColumn8.Name = "ColDebitBalance"
        GridViewDataColumn8.Width = 125
        ConditionalFormattingObject4.CellBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject4.CellForeColor = System.Drawing.Color.Red
        ConditionalFormattingObject4.ConditionType = Telerik.WinControls.UI.ConditionTypes.GreaterOrEqual
        ConditionalFormattingObject4.Name = "NewCondition"
        ConditionalFormattingObject4.RowBackColor = System.Drawing.Color.Empty
        ConditionalFormattingObject4.RowForeColor = System.Drawing.Color.Empty
        ConditionalFormattingObject4.TValue1 = "0"
        GridViewDataColumn9.ConditionalFormattingObjectList.Add(ConditionalFormattingObject4)
        GridViewDataColumn9.FieldName = "CreditBalance"
        GridViewDataColumn9.MinWidth = 100
        GridViewDataColumn9.Name = "ColCreditBalance"
        GridViewDataColumn9.Width = 125
        GridViewDataColumn10.FieldName = "Mobile"
        GridViewDataColumn10.MinWidth = 100
        GridViewDataColumn10.Name = "ColMobile"
        GridViewDataColumn10.Width = 125
        GridViewDataColumn11.FieldName = "Acc_Branch_ID"
        GridViewDataColumn11.IsVisible = False
        GridViewDataColumn11.MinWidth = 50
        GridViewDataColumn11.Name = "ColBranchId"
        GridViewDataColumn11.Width = 100
        GridViewDataColumn12.FieldName = "Branch_Name"
        GridViewDataColumn12.MinWidth = 100
        GridViewDataColumn12.Name = "ColBranchName"
        GridViewDataColumn12.Width = 125
        Me.DgvAccounts.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewDataColumn1, GridViewDataColumn2, GridViewDataColumn3, GridViewDataColumn4, GridViewDataColumn5, GridViewDataColumn6, GridViewDataColumn7, GridViewDataColumn8, GridViewDataColumn9, GridViewDataColumn10, GridViewDataColumn11, GridViewDataColumn12})
        Me.DgvAccounts.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate1})
        Me.DgvAccounts.Name = "DgvAccounts"
        '
        '
        '
        Me.DgvAccounts.ReadOnly = True
        GridViewRelation1.ChildColumnNames = CType(resources.GetObject("GridViewRelation1.ChildColumnNames"), System.Collections.Specialized.StringCollection)
        GridViewRelation1.ChildTemplate = Me.GridViewTemplate1
        GridViewRelation1.ParentColumnNames = CType(resources.GetObject("GridViewRelation1.ParentColumnNames"), System.Collections.Specialized.StringCollection)
        GridViewRelation1.ParentTemplate = Me.DgvAccounts.MasterTemplate
        Me.DgvAccounts.Relations.AddRange(New Telerik.WinControls.UI.GridViewRelation() {GridViewRelation1})
        Me.DgvAccounts.RootElement.AccessibleDescription = resources.GetString("DgvAccounts.RootElement.AccessibleDescription")
        Me.DgvAccounts.RootElement.AccessibleName = resources.GetString("DgvAccounts.RootElement.AccessibleName")
        Me.DgvAccounts.RootElement.Alignment = CType(resources.GetObject("DgvAccounts.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.DgvAccounts.RootElement.AngleTransform = CType(resources.GetObject("DgvAccounts.RootElement.AngleTransform"), Single)
        Me.DgvAccounts.RootElement.ControlBounds = New System.Drawing.Rectangle(352, 47, 893, 636)
        Me.DgvAccounts.RootElement.FlipText = CType(resources.GetObject("DgvAccounts.RootElement.FlipText"), Boolean)
        Me.DgvAccounts.RootElement.Margin = CType(resources.GetObject("DgvAccounts.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.DgvAccounts.RootElement.Text = resources.GetString("DgvAccounts.RootElement.Text")
        Me.DgvAccounts.RootElement.TextOrientation = CType(resources.GetObject("DgvAccounts.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        '
        'CMnuGrid
        '
        Me.CMnuGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuCard, Me.ToolStripMenuItem1, Me.CMnuLedger})
        Me.CMnuGrid.Name = "CMnuGrid"
        resources.ApplyResources(Me.CMnuGrid, "CMnuGrid")
        '
        'CMnuCard
        '
        resources.ApplyResources(Me.CMnuCard, "CMnuCard")
        Me.CMnuCard.Name = "CMnuCard"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'CMnuLedger
        '
        resources.ApplyResources(Me.CMnuLedger, "CMnuLedger")
        Me.CMnuLedger.Name = "CMnuLedger"
        '
        'ChkValuationByCurrentRate
        '
        resources.ApplyResources(Me.ChkValuationByCurrentRate, "ChkValuationByCurrentRate")
        Me.ChkValuationByCurrentRate.BackColor = System.Drawing.SystemColors.Control
        Me.ChkValuationByCurrentRate.Checked = True
        Me.ChkValuationByCurrentRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkValuationByCurrentRate.Name = "ChkValuationByCurrentRate"
        Me.ChkValuationByCurrentRate.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.ImageList = Me.ImgLstButton
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "Print.png")
        '
        'TxtAddress
        '
        resources.ApplyResources(Me.TxtAddress, "TxtAddress")
        Me.TxtAddress.Name = "TxtAddress"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'DgvFilterAccount
        '
        Me.DgvFilterAccount.AllowUserToResizeColumns = False
        Me.DgvFilterAccount.AllowUserToResizeRows = False
        Me.DgvFilterAccount.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DgvFilterAccount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.DgvFilterAccount, "DgvFilterAccount")
        Me.DgvFilterAccount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvFilterAccount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFilterAccount})
        Me.DgvFilterAccount.Name = "DgvFilterAccount"
        Me.DgvFilterAccount.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        '
        'ColFilterAccount
        '
        Me.ColFilterAccount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColFilterAccount, "ColFilterAccount")
        Me.ColFilterAccount.Name = "ColFilterAccount"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Name = "Label4"
        '
        'CmbLevelAccount
        '
        Me.CmbLevelAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLevelAccount.FormattingEnabled = True
        Me.CmbLevelAccount.Items.AddRange(New Object() {resources.GetString("CmbLevelAccount.Items"), resources.GetString("CmbLevelAccount.Items1"), resources.GetString("CmbLevelAccount.Items2"), resources.GetString("CmbLevelAccount.Items3")})
        resources.ApplyResources(Me.CmbLevelAccount, "CmbLevelAccount")
        Me.CmbLevelAccount.Name = "CmbLevelAccount"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CmbPriceType
        '
        Me.CmbPriceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPriceType.FormattingEnabled = True
        Me.CmbPriceType.Items.AddRange(New Object() {resources.GetString("CmbPriceType.Items"), resources.GetString("CmbPriceType.Items1")})
        resources.ApplyResources(Me.CmbPriceType, "CmbPriceType")
        Me.CmbPriceType.Name = "CmbPriceType"
        '
        'LnkSelectCurrency
        '
        resources.ApplyResources(Me.LnkSelectCurrency, "LnkSelectCurrency")
        Me.LnkSelectCurrency.Name = "LnkSelectCurrency"
        Me.LnkSelectCurrency.TabStop = True
        Me.LnkSelectCurrency.Tag = "1"
        '
        'LstCurrency
        '
        Me.LstCurrency.CheckBoxes = True
        Me.LstCurrency.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.LstCurrency.HideSelection = False
        resources.ApplyResources(Me.LstCurrency, "LstCurrency")
        Me.LstCurrency.Name = "LstCurrency"
        Me.LstCurrency.UseCompatibleStateImageBehavior = False
        Me.LstCurrency.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'LnkSelectMove
        '
        resources.ApplyResources(Me.LnkSelectMove, "LnkSelectMove")
        Me.LnkSelectMove.Name = "LnkSelectMove"
        Me.LnkSelectMove.TabStop = True
        Me.LnkSelectMove.Tag = "1"
        '
        'LstMoveKind
        '
        resources.ApplyResources(Me.LstMoveKind, "LstMoveKind")
        Me.LstMoveKind.CheckBoxes = True
        Me.LstMoveKind.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.LstMoveKind.HideSelection = False
        Me.LstMoveKind.Name = "LstMoveKind"
        Me.LstMoveKind.UseCompatibleStateImageBehavior = False
        Me.LstMoveKind.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'BtnDisplay
        '
        resources.ApplyResources(Me.BtnDisplay, "BtnDisplay")
        Me.BtnDisplay.Name = "BtnDisplay"
        Me.BtnDisplay.UseVisualStyleBackColor = True
        '
        'ChkShowBalanced
        '
        resources.ApplyResources(Me.ChkShowBalanced, "ChkShowBalanced")
        Me.ChkShowBalanced.BackColor = System.Drawing.SystemColors.Control
        Me.ChkShowBalanced.Checked = True
        Me.ChkShowBalanced.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkShowBalanced.Name = "ChkShowBalanced"
        Me.ChkShowBalanced.UseVisualStyleBackColor = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'CmbCostCenter
        '
        Me.CmbCostCenter.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCostCenter, "CmbCostCenter")
        Me.CmbCostCenter.Name = "CmbCostCenter"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbBranch
        '
        Me.CmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBranch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbBranch, "CmbBranch")
        Me.CmbBranch.Name = "CmbBranch"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DtpToDate
        '
        resources.ApplyResources(Me.DtpToDate, "DtpToDate")
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Name = "DtpToDate"
        '
        'DtpFromDate
        '
        Me.DtpFromDate.Checked = False
        resources.ApplyResources(Me.DtpFromDate, "DtpFromDate")
        Me.DtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFromDate.Name = "DtpFromDate"
        Me.DtpFromDate.ShowCheckBox = True
        '
        'LblCreditBalance
        '
        resources.ApplyResources(Me.LblCreditBalance, "LblCreditBalance")
        Me.LblCreditBalance.Name = "LblCreditBalance"
        '
        'LblDebitBalance
        '
        resources.ApplyResources(Me.LblDebitBalance, "LblDebitBalance")
        Me.LblDebitBalance.Name = "LblDebitBalance"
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
        'LblDifference
        '
        resources.ApplyResources(Me.LblDifference, "LblDifference")
        Me.LblDifference.BackColor = System.Drawing.Color.Transparent
        Me.LblDifference.Name = "LblDifference"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'LblTotalCredit
        '
        resources.ApplyResources(Me.LblTotalCredit, "LblTotalCredit")
        Me.LblTotalCredit.Name = "LblTotalCredit"
        '
        'LblTotalDebit
        '
        resources.ApplyResources(Me.LblTotalDebit, "LblTotalDebit")
        Me.LblTotalDebit.Name = "LblTotalDebit"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TxtSearchAccount
        '
        Me.TxtSearchAccount.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.TxtSearchAccount, "TxtSearchAccount")
        Me.TxtSearchAccount.MaxLength = 100
        Me.TxtSearchAccount.Name = "TxtSearchAccount"
        Me.TxtSearchAccount.RootElement.AccessibleDescription = resources.GetString("TxtSearchAccount.RootElement.AccessibleDescription")
        Me.TxtSearchAccount.RootElement.AccessibleName = resources.GetString("TxtSearchAccount.RootElement.AccessibleName")
        Me.TxtSearchAccount.RootElement.Alignment = CType(resources.GetObject("TxtSearchAccount.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.TxtSearchAccount.RootElement.AngleTransform = CType(resources.GetObject("TxtSearchAccount.RootElement.AngleTransform"), Single)
        Me.TxtSearchAccount.RootElement.ControlBounds = New System.Drawing.Rectangle(352, 15, 498, 24)
        Me.TxtSearchAccount.RootElement.FlipText = CType(resources.GetObject("TxtSearchAccount.RootElement.FlipText"), Boolean)
        Me.TxtSearchAccount.RootElement.Margin = CType(resources.GetObject("TxtSearchAccount.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.TxtSearchAccount.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.TxtSearchAccount.RootElement.Text = resources.GetString("TxtSearchAccount.RootElement.Text")
        Me.TxtSearchAccount.RootElement.TextOrientation = CType(resources.GetObject("TxtSearchAccount.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Name = "Label10"
        '
        'FrmTrailBalance
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LblCreditBalance)
        Me.Controls.Add(Me.LblDebitBalance)
        Me.Controls.Add(Me.BtnDisplay)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ChkValuationByCurrentRate)
        Me.Controls.Add(Me.LblDifference)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LstMoveKind)
        Me.Controls.Add(Me.LblTotalCredit)
        Me.Controls.Add(Me.ChkShowBalanced)
        Me.Controls.Add(Me.LblTotalDebit)
        Me.Controls.Add(Me.LnkSelectMove)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtAddress)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtSearchAccount)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DgvAccounts)
        Me.Controls.Add(Me.DgvFilterAccount)
        Me.Controls.Add(Me.CmbLevelAccount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtpFromDate)
        Me.Controls.Add(Me.CmbPriceType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LstCurrency)
        Me.Controls.Add(Me.LnkSelectCurrency)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CmbCostCenter)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbBranch)
        Me.KeyPreview = True
        Me.Name = "FrmTrailBalance"
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvAccounts.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMnuGrid.ResumeLayout(False)
        CType(Me.DgvFilterAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSearchAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LnkSelectMove As System.Windows.Forms.LinkLabel
    Friend WithEvents LstMoveKind As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnDisplay As System.Windows.Forms.Button
    Friend WithEvents ChkShowBalanced As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CmbCostCenter As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents LnkSelectCurrency As System.Windows.Forms.LinkLabel
    Friend WithEvents LstCurrency As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbPriceType As System.Windows.Forms.ComboBox
    Friend WithEvents LblDifference As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblTotalCredit As System.Windows.Forms.Label
    Friend WithEvents LblTotalDebit As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblCreditBalance As System.Windows.Forms.Label
    Friend WithEvents LblDebitBalance As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CMnuGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMnuLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbLevelAccount As System.Windows.Forms.ComboBox
    Friend WithEvents DgvFilterAccount As System.Windows.Forms.DataGridView
    Friend WithEvents ColFilterAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ImgLstButton As System.Windows.Forms.ImageList
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Private WithEvents TxtSearchAccount As Telerik.WinControls.UI.RadTextBox
    Private WithEvents DgvAccounts As Telerik.WinControls.UI.RadGridView
    Friend WithEvents ChkValuationByCurrentRate As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
