<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRemitUnDelivtotal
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
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRemitUnDelivtotal))
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.DgvResult = New Telerik.WinControls.UI.RadGridView()
        Me.CMnuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.TabOperations = New System.Windows.Forms.TabControl()
        Me.TabPageInformation = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbBranch = New System.Windows.Forms.ComboBox()
        CType(Me.DgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvResult.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMnuGrid.SuspendLayout()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOperations.SuspendLayout()
        Me.TabPageInformation.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvResult
        '
        Me.DgvResult.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.DgvResult.ContextMenuStrip = Me.CMnuGrid
        resources.ApplyResources(Me.DgvResult, "DgvResult")
        '
        'DgvResult.MasterTemplate
        '
        Me.DgvResult.MasterTemplate.AllowAddNewRow = False
        Me.DgvResult.MasterTemplate.AllowColumnReorder = False
        Me.DgvResult.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.FieldName = "Currency_ID"
        resources.ApplyResources(GridViewTextBoxColumn1, "GridViewTextBoxColumn1")
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "ColCurrency_ID"
        GridViewTextBoxColumn1.VisibleInColumnChooser = False
        GridViewTextBoxColumn1.Width = 204
        GridViewTextBoxColumn2.FieldName = "currency_name"
        resources.ApplyResources(GridViewTextBoxColumn2, "GridViewTextBoxColumn2")
        GridViewTextBoxColumn2.Name = "Colcurrency_name"
        GridViewTextBoxColumn2.Width = 178
        GridViewTextBoxColumn3.FieldName = "CountRemit"
        resources.ApplyResources(GridViewTextBoxColumn3, "GridViewTextBoxColumn3")
        GridViewTextBoxColumn3.Name = "ColCountRemit"
        GridViewTextBoxColumn3.Width = 47
        GridViewTextBoxColumn4.FieldName = "ExTotal_NoneDelivery"
        resources.ApplyResources(GridViewTextBoxColumn4, "GridViewTextBoxColumn4")
        GridViewTextBoxColumn4.Name = "ColExTotal_NoneDelivery"
        GridViewTextBoxColumn4.Width = 87
        GridViewTextBoxColumn5.FieldName = "ExTotal_Paid"
        resources.ApplyResources(GridViewTextBoxColumn5, "GridViewTextBoxColumn5")
        GridViewTextBoxColumn5.Name = "ColExTotal_Paid"
        GridViewTextBoxColumn5.Width = 87
        GridViewTextBoxColumn6.FieldName = "ExDeserveAmount"
        resources.ApplyResources(GridViewTextBoxColumn6, "GridViewTextBoxColumn6")
        GridViewTextBoxColumn6.Name = "ColExDeserveAmount"
        GridViewTextBoxColumn6.Width = 99
        Me.DgvResult.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6})
        Me.DgvResult.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate1})
        Me.DgvResult.Name = "DgvResult"
        Me.DgvResult.ReadOnly = True
        '
        '
        '
        Me.DgvResult.RootElement.AccessibleDescription = resources.GetString("DgvResult.RootElement.AccessibleDescription")
        Me.DgvResult.RootElement.AccessibleName = resources.GetString("DgvResult.RootElement.AccessibleName")
        Me.DgvResult.RootElement.Alignment = CType(resources.GetObject("DgvResult.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.DgvResult.RootElement.AngleTransform = CType(resources.GetObject("DgvResult.RootElement.AngleTransform"), Single)
        Me.DgvResult.RootElement.ControlBounds = New System.Drawing.Rectangle(0, 0, 240, 150)
        Me.DgvResult.RootElement.FlipText = CType(resources.GetObject("DgvResult.RootElement.FlipText"), Boolean)
        Me.DgvResult.RootElement.Margin = CType(resources.GetObject("DgvResult.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.DgvResult.RootElement.Text = resources.GetString("DgvResult.RootElement.Text")
        Me.DgvResult.RootElement.TextOrientation = CType(resources.GetObject("DgvResult.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.DgvResult.ShowGroupPanel = False
        '
        'CMnuGrid
        '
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
        'GridViewTemplate1
        '
        Me.GridViewTemplate1.AllowAddNewRow = False
        Me.GridViewTemplate1.AllowCellContextMenu = False
        Me.GridViewTemplate1.AllowColumnHeaderContextMenu = False
        Me.GridViewTemplate1.AllowDeleteRow = False
        Me.GridViewTemplate1.AllowEditRow = False
        Me.GridViewTemplate1.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn7.FieldName = "Agent_ID"
        resources.ApplyResources(GridViewTextBoxColumn7, "GridViewTextBoxColumn7")
        GridViewTextBoxColumn7.IsVisible = False
        GridViewTextBoxColumn7.Name = "ColDAgent_ID"
        GridViewTextBoxColumn7.VisibleInColumnChooser = False
        GridViewTextBoxColumn8.FieldName = "Agent_Name"
        resources.ApplyResources(GridViewTextBoxColumn8, "GridViewTextBoxColumn8")
        GridViewTextBoxColumn8.Name = "ColDAgent_Name"
        GridViewTextBoxColumn8.Width = 120
        GridViewTextBoxColumn9.FieldName = "Currency_ID"
        resources.ApplyResources(GridViewTextBoxColumn9, "GridViewTextBoxColumn9")
        GridViewTextBoxColumn9.IsVisible = False
        GridViewTextBoxColumn9.Name = "ColDCurrency_ID"
        GridViewTextBoxColumn9.VisibleInColumnChooser = False
        GridViewTextBoxColumn10.FieldName = "CountRemit"
        resources.ApplyResources(GridViewTextBoxColumn10, "GridViewTextBoxColumn10")
        GridViewTextBoxColumn10.Name = "ColDCountRemit"
        GridViewTextBoxColumn11.FieldName = "Total_NoneDelivery"
        resources.ApplyResources(GridViewTextBoxColumn11, "GridViewTextBoxColumn11")
        GridViewTextBoxColumn11.MinWidth = 50
        GridViewTextBoxColumn11.Name = "ColDTotal_NoneDelivery"
        GridViewTextBoxColumn11.Width = 80
        GridViewTextBoxColumn12.FieldName = "Total_Paid"
        resources.ApplyResources(GridViewTextBoxColumn12, "GridViewTextBoxColumn12")
        GridViewTextBoxColumn12.Name = "ColDTotal_Paid"
        GridViewTextBoxColumn12.Width = 80
        GridViewTextBoxColumn13.FieldName = "DeserveAmount"
        resources.ApplyResources(GridViewTextBoxColumn13, "GridViewTextBoxColumn13")
        GridViewTextBoxColumn13.Name = "ColDDeserveAmount"
        GridViewTextBoxColumn13.Width = 80
        Me.GridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13})
        Me.GridViewTemplate1.EnableGrouping = False
        '
        'TabOperations
        '
        resources.ApplyResources(Me.TabOperations, "TabOperations")
        Me.TabOperations.Controls.Add(Me.TabPageInformation)
        Me.TabOperations.Name = "TabOperations"
        Me.TabOperations.SelectedIndex = 0
        '
        'TabPageInformation
        '
        Me.TabPageInformation.Controls.Add(Me.DgvResult)
        resources.ApplyResources(Me.TabPageInformation, "TabPageInformation")
        Me.TabPageInformation.Name = "TabPageInformation"
        Me.TabPageInformation.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.BtnPrint)
        Me.GroupBox1.Controls.Add(Me.BtnPreview)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CmbBranch)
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
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "Print.png")
        '
        'BtnPreview
        '
        resources.ApplyResources(Me.BtnPreview, "BtnPreview")
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CmbBranch
        '
        Me.CmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBranch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbBranch, "CmbBranch")
        Me.CmbBranch.Name = "CmbBranch"
        '
        'FrmRemitUnDelivtotal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabOperations)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmRemitUnDelivtotal"
        CType(Me.DgvResult.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMnuGrid.ResumeLayout(False)
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOperations.ResumeLayout(False)
        Me.TabPageInformation.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabOperations As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInformation As System.Windows.Forms.TabPage
    Friend WithEvents TxtNet As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents ImgLstButton As System.Windows.Forms.ImageList
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents GridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents CMnuGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMnuLedger As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DgvResult As Telerik.WinControls.UI.RadGridView
End Class
