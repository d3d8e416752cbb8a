<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFinalAccounts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFinalAccounts))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn15 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn16 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn17 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn18 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn19 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn20 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn21 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn22 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn23 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn24 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.DgvFinalCredit = New Telerik.WinControls.UI.RadGridView()
        Me.GridViewTemplate2 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.DgvFinalDebit = New Telerik.WinControls.UI.RadGridView()
        Me.GridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbFinalAccount = New System.Windows.Forms.ComboBox()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.CmbPriceType = New System.Windows.Forms.ComboBox()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbBranch = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblDifference = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblTotalDebit = New System.Windows.Forms.Label()
        Me.LblTotalCredit = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkShowBalanced = New System.Windows.Forms.CheckBox()
        Me.ChkValuationByCurrentRate = New System.Windows.Forms.CheckBox()
        CType(Me.DgvFinalCredit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvFinalCredit.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvFinalDebit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvFinalDebit.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvFinalCredit
        '
        Me.DgvFinalCredit.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.DgvFinalCredit, "DgvFinalCredit")
        Me.DgvFinalCredit.BackColor = System.Drawing.SystemColors.ControlLightLight
        '
        '
        '
        Me.DgvFinalCredit.MasterTemplate.AllowAddNewRow = False
        Me.DgvFinalCredit.MasterTemplate.AllowCellContextMenu = False
        Me.DgvFinalCredit.MasterTemplate.AllowColumnHeaderContextMenu = False
        Me.DgvFinalCredit.MasterTemplate.AllowRowResize = False
        GridViewTextBoxColumn1.FieldName = "ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "ColMId"
        GridViewTextBoxColumn1.VisibleInColumnChooser = False
        GridViewTextBoxColumn2.FieldName = "Acc_No"
        GridViewTextBoxColumn2.MinWidth = 75
        GridViewTextBoxColumn2.Name = "ColMAccountNo"
        GridViewTextBoxColumn2.Width = 75
        GridViewTextBoxColumn3.FieldName = "Acc_Name"
        GridViewTextBoxColumn3.MinWidth = 150
        GridViewTextBoxColumn3.Name = "ColMAccount"
        GridViewTextBoxColumn3.Width = 200
        GridViewTextBoxColumn4.FieldName = "Acc_Name_Latin"
        GridViewTextBoxColumn4.IsVisible = False
        GridViewTextBoxColumn4.Name = "ColMAccountLatin"
        GridViewTextBoxColumn4.VisibleInColumnChooser = False
        GridViewTextBoxColumn5.FieldName = "Exch_Balance"
        GridViewTextBoxColumn5.MinWidth = 125
        GridViewTextBoxColumn5.Name = "ColMBalance"
        GridViewTextBoxColumn5.Width = 150
        GridViewTextBoxColumn6.FieldName = "Type_Acc"
        GridViewTextBoxColumn6.IsVisible = False
        GridViewTextBoxColumn6.Name = "column1"
        GridViewTextBoxColumn6.VisibleInColumnChooser = False
        Me.DgvFinalCredit.MasterTemplate.Columns.Add(GridViewTextBoxColumn1)
        Me.DgvFinalCredit.MasterTemplate.Columns.Add(GridViewTextBoxColumn2)
        Me.DgvFinalCredit.MasterTemplate.Columns.Add(GridViewTextBoxColumn3)
        Me.DgvFinalCredit.MasterTemplate.Columns.Add(GridViewTextBoxColumn4)
        Me.DgvFinalCredit.MasterTemplate.Columns.Add(GridViewTextBoxColumn5)
        Me.DgvFinalCredit.MasterTemplate.Columns.Add(GridViewTextBoxColumn6)
        Me.DgvFinalCredit.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate2})
        Me.DgvFinalCredit.Name = "DgvFinalCredit"
        Me.DgvFinalCredit.ReadOnly = True
        '
        '
        '
        Me.DgvFinalCredit.RootElement.AccessibleDescription = resources.GetString("DgvFinalCredit.RootElement.AccessibleDescription")
        Me.DgvFinalCredit.RootElement.AccessibleName = resources.GetString("DgvFinalCredit.RootElement.AccessibleName")
        Me.DgvFinalCredit.RootElement.Alignment = CType(resources.GetObject("DgvFinalCredit.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.DgvFinalCredit.RootElement.AngleTransform = CType(resources.GetObject("DgvFinalCredit.RootElement.AngleTransform"), Single)
        Me.DgvFinalCredit.RootElement.ControlBounds = New System.Drawing.Rectangle(582, 139, 566, 493)
        Me.DgvFinalCredit.RootElement.FlipText = CType(resources.GetObject("DgvFinalCredit.RootElement.FlipText"), Boolean)
        Me.DgvFinalCredit.RootElement.Margin = CType(resources.GetObject("DgvFinalCredit.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.DgvFinalCredit.RootElement.Text = resources.GetString("DgvFinalCredit.RootElement.Text")
        Me.DgvFinalCredit.RootElement.TextOrientation = CType(resources.GetObject("DgvFinalCredit.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        '
        'GridViewTemplate2
        '
        Me.GridViewTemplate2.AllowCellContextMenu = False
        Me.GridViewTemplate2.AllowColumnHeaderContextMenu = False
        GridViewTextBoxColumn7.FieldName = "ParentID"
        GridViewTextBoxColumn7.IsVisible = False
        GridViewTextBoxColumn7.Name = "ColD1ParentId"
        GridViewTextBoxColumn7.VisibleInColumnChooser = False
        GridViewTextBoxColumn8.FieldName = "ID"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "ColD1Id"
        GridViewTextBoxColumn8.VisibleInColumnChooser = False
        GridViewTextBoxColumn9.FieldName = "Acc_No"
        GridViewTextBoxColumn9.MinWidth = 60
        GridViewTextBoxColumn9.Name = "ColD1AccountNo"
        GridViewTextBoxColumn9.Width = 60
        GridViewTextBoxColumn10.FieldName = "Acc_Name"
        GridViewTextBoxColumn10.MinWidth = 125
        GridViewTextBoxColumn10.Name = "ColD1Account"
        GridViewTextBoxColumn10.Width = 150
        GridViewTextBoxColumn11.FieldName = "currency_name"
        GridViewTextBoxColumn11.MinWidth = 90
        GridViewTextBoxColumn11.Name = "ColD1Currency"
        GridViewTextBoxColumn11.Width = 90
        GridViewTextBoxColumn12.FieldName = "Total_Balance"
        GridViewTextBoxColumn12.MinWidth = 90
        GridViewTextBoxColumn12.Name = "ColD1Balance"
        GridViewTextBoxColumn12.Width = 90
        Me.GridViewTemplate2.Columns.Add(GridViewTextBoxColumn7)
        Me.GridViewTemplate2.Columns.Add(GridViewTextBoxColumn8)
        Me.GridViewTemplate2.Columns.Add(GridViewTextBoxColumn9)
        Me.GridViewTemplate2.Columns.Add(GridViewTextBoxColumn10)
        Me.GridViewTemplate2.Columns.Add(GridViewTextBoxColumn11)
        Me.GridViewTemplate2.Columns.Add(GridViewTextBoxColumn12)
        '
        'DgvFinalDebit
        '
        Me.DgvFinalDebit.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        resources.ApplyResources(Me.DgvFinalDebit, "DgvFinalDebit")
        Me.DgvFinalDebit.BackColor = System.Drawing.SystemColors.ControlLightLight
        '
        '
        '
        Me.DgvFinalDebit.MasterTemplate.AllowAddNewRow = False
        Me.DgvFinalDebit.MasterTemplate.AllowCellContextMenu = False
        Me.DgvFinalDebit.MasterTemplate.AllowColumnHeaderContextMenu = False
        Me.DgvFinalDebit.MasterTemplate.AllowRowResize = False
        GridViewTextBoxColumn13.FieldName = "ID"
        GridViewTextBoxColumn13.IsVisible = False
        GridViewTextBoxColumn13.Name = "ColMId"
        GridViewTextBoxColumn13.VisibleInColumnChooser = False
        GridViewTextBoxColumn14.FieldName = "Acc_No"
        GridViewTextBoxColumn14.MinWidth = 75
        GridViewTextBoxColumn14.Name = "ColMAccountNo"
        GridViewTextBoxColumn14.Width = 75
        GridViewTextBoxColumn15.FieldName = "Acc_Name"
        GridViewTextBoxColumn15.MinWidth = 150
        GridViewTextBoxColumn15.Name = "ColMAccount"
        GridViewTextBoxColumn15.Width = 200
        GridViewTextBoxColumn16.FieldName = "Acc_Name_Latin"
        GridViewTextBoxColumn16.IsVisible = False
        GridViewTextBoxColumn16.Name = "ColMAccountLatin"
        GridViewTextBoxColumn16.VisibleInColumnChooser = False
        GridViewTextBoxColumn17.FieldName = "Exch_Balance"
        GridViewTextBoxColumn17.MinWidth = 125
        GridViewTextBoxColumn17.Name = "ColMBalance"
        GridViewTextBoxColumn17.Width = 150
        GridViewTextBoxColumn18.FieldName = "Type_Acc"
        GridViewTextBoxColumn18.IsVisible = False
        GridViewTextBoxColumn18.Name = "column1"
        GridViewTextBoxColumn18.VisibleInColumnChooser = False
        Me.DgvFinalDebit.MasterTemplate.Columns.Add(GridViewTextBoxColumn13)
        Me.DgvFinalDebit.MasterTemplate.Columns.Add(GridViewTextBoxColumn14)
        Me.DgvFinalDebit.MasterTemplate.Columns.Add(GridViewTextBoxColumn15)
        Me.DgvFinalDebit.MasterTemplate.Columns.Add(GridViewTextBoxColumn16)
        Me.DgvFinalDebit.MasterTemplate.Columns.Add(GridViewTextBoxColumn17)
        Me.DgvFinalDebit.MasterTemplate.Columns.Add(GridViewTextBoxColumn18)
        Me.DgvFinalDebit.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate1})
        Me.DgvFinalDebit.Name = "DgvFinalDebit"
        Me.DgvFinalDebit.ReadOnly = True
        '
        '
        '
        Me.DgvFinalDebit.RootElement.AccessibleDescription = resources.GetString("DgvFinalDebit.RootElement.AccessibleDescription")
        Me.DgvFinalDebit.RootElement.AccessibleName = resources.GetString("DgvFinalDebit.RootElement.AccessibleName")
        Me.DgvFinalDebit.RootElement.Alignment = CType(resources.GetObject("DgvFinalDebit.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.DgvFinalDebit.RootElement.AngleTransform = CType(resources.GetObject("DgvFinalDebit.RootElement.AngleTransform"), Single)
        Me.DgvFinalDebit.RootElement.ControlBounds = New System.Drawing.Rectangle(12, 139, 564, 493)
        Me.DgvFinalDebit.RootElement.FlipText = CType(resources.GetObject("DgvFinalDebit.RootElement.FlipText"), Boolean)
        Me.DgvFinalDebit.RootElement.Margin = CType(resources.GetObject("DgvFinalDebit.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.DgvFinalDebit.RootElement.Text = resources.GetString("DgvFinalDebit.RootElement.Text")
        Me.DgvFinalDebit.RootElement.TextOrientation = CType(resources.GetObject("DgvFinalDebit.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        '
        'GridViewTemplate1
        '
        Me.GridViewTemplate1.AllowCellContextMenu = False
        Me.GridViewTemplate1.AllowColumnHeaderContextMenu = False
        GridViewTextBoxColumn19.FieldName = "ParentID"
        GridViewTextBoxColumn19.IsVisible = False
        GridViewTextBoxColumn19.Name = "ColD1ParentId"
        GridViewTextBoxColumn19.VisibleInColumnChooser = False
        GridViewTextBoxColumn20.FieldName = "ID"
        GridViewTextBoxColumn20.IsVisible = False
        GridViewTextBoxColumn20.Name = "ColD1Id"
        GridViewTextBoxColumn20.VisibleInColumnChooser = False
        GridViewTextBoxColumn21.FieldName = "Acc_No"
        GridViewTextBoxColumn21.MinWidth = 60
        GridViewTextBoxColumn21.Name = "ColD1AccountNo"
        GridViewTextBoxColumn21.Width = 60
        GridViewTextBoxColumn22.FieldName = "Acc_Name"
        GridViewTextBoxColumn22.MinWidth = 125
        GridViewTextBoxColumn22.Name = "ColD1Account"
        GridViewTextBoxColumn22.Width = 150
        GridViewTextBoxColumn23.FieldName = "currency_name"
        GridViewTextBoxColumn23.MinWidth = 90
        GridViewTextBoxColumn23.Name = "ColD1Currency"
        GridViewTextBoxColumn23.Width = 90
        GridViewTextBoxColumn24.FieldName = "Total_Balance"
        GridViewTextBoxColumn24.MinWidth = 90
        GridViewTextBoxColumn24.Name = "ColD1Balance"
        GridViewTextBoxColumn24.Width = 90
        Me.GridViewTemplate1.Columns.Add(GridViewTextBoxColumn19)
        Me.GridViewTemplate1.Columns.Add(GridViewTextBoxColumn20)
        Me.GridViewTemplate1.Columns.Add(GridViewTextBoxColumn21)
        Me.GridViewTemplate1.Columns.Add(GridViewTextBoxColumn22)
        Me.GridViewTemplate1.Columns.Add(GridViewTextBoxColumn23)
        Me.GridViewTemplate1.Columns.Add(GridViewTextBoxColumn24)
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
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'DtpToDate
        '
        resources.ApplyResources(Me.DtpToDate, "DtpToDate")
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Name = "DtpToDate"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'CmbFinalAccount
        '
        Me.CmbFinalAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFinalAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbFinalAccount, "CmbFinalAccount")
        Me.CmbFinalAccount.Name = "CmbFinalAccount"
        '
        'DtpFromDate
        '
        Me.DtpFromDate.Checked = False
        resources.ApplyResources(Me.DtpFromDate, "DtpFromDate")
        Me.DtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFromDate.Name = "DtpFromDate"
        Me.DtpFromDate.ShowCheckBox = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.ImageList = Me.ImgLstButton
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'CmbPriceType
        '
        Me.CmbPriceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPriceType.FormattingEnabled = True
        Me.CmbPriceType.Items.AddRange(New Object() {resources.GetString("CmbPriceType.Items"), resources.GetString("CmbPriceType.Items1")})
        resources.ApplyResources(Me.CmbPriceType, "CmbPriceType")
        Me.CmbPriceType.Name = "CmbPriceType"
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCurrency, "CmbCurrency")
        Me.CmbCurrency.Name = "CmbCurrency"
        Me.CmbCurrency.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'BtnPreview
        '
        resources.ApplyResources(Me.BtnPreview, "BtnPreview")
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbBranch
        '
        Me.CmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBranch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbBranch, "CmbBranch")
        Me.CmbBranch.Name = "CmbBranch"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LblDifference
        '
        Me.LblDifference.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblDifference, "LblDifference")
        Me.LblDifference.Name = "LblDifference"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'LblTotalDebit
        '
        resources.ApplyResources(Me.LblTotalDebit, "LblTotalDebit")
        Me.LblTotalDebit.Name = "LblTotalDebit"
        '
        'LblTotalCredit
        '
        resources.ApplyResources(Me.LblTotalCredit, "LblTotalCredit")
        Me.LblTotalCredit.Name = "LblTotalCredit"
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
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'ChkValuationByCurrentRate
        '
        resources.ApplyResources(Me.ChkValuationByCurrentRate, "ChkValuationByCurrentRate")
        Me.ChkValuationByCurrentRate.BackColor = System.Drawing.SystemColors.Control
        Me.ChkValuationByCurrentRate.Checked = True
        Me.ChkValuationByCurrentRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkValuationByCurrentRate.Name = "ChkValuationByCurrentRate"
        Me.ChkValuationByCurrentRate.UseVisualStyleBackColor = False
        '
        'FrmFinalAccounts
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ChkValuationByCurrentRate)
        Me.Controls.Add(Me.ChkShowBalanced)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblDifference)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblTotalDebit)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.LblTotalCredit)
        Me.Controls.Add(Me.DgvFinalDebit)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.CmbPriceType)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbFinalAccount)
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(Me.DgvFinalCredit)
        Me.Controls.Add(Me.DtpFromDate)
        Me.Controls.Add(Me.CmbBranch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmFinalAccounts"
        CType(Me.DgvFinalCredit.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvFinalCredit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvFinalDebit.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvFinalDebit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImgLstButton As System.Windows.Forms.ImageList
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents CmbPriceType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbFinalAccount As System.Windows.Forms.ComboBox
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GridViewTemplate2 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents LblDifference As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblTotalDebit As System.Windows.Forms.Label
    Friend WithEvents LblTotalCredit As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Private WithEvents DgvFinalCredit As Telerik.WinControls.UI.RadGridView
    Private WithEvents DgvFinalDebit As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkShowBalanced As System.Windows.Forms.CheckBox
    Friend WithEvents ChkValuationByCurrentRate As System.Windows.Forms.CheckBox
End Class
