<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNotGenerateEntry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNotGenerateEntry))
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.RadDVGEntry = New Telerik.WinControls.UI.RadGridView()
        Me.CMnuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtGeneralNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LnkSelectMove = New System.Windows.Forms.LinkLabel()
        Me.LstMoveKind = New System.Windows.Forms.ListView()
        Me.LstColMoveKind = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtnDisplay = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        CType(Me.RadDVGEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadDVGEntry.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMnuGrid.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadDVGEntry
        '
        resources.ApplyResources(Me.RadDVGEntry, "RadDVGEntry")
        Me.RadDVGEntry.ContextMenuStrip = Me.CMnuGrid
        '
        '
        '
        Me.RadDVGEntry.MasterTemplate.AllowAddNewRow = False
        resources.ApplyResources(Me.RadDVGEntry.MasterTemplate, "RadDVGEntry")
        resources.ApplyResources(GridViewTextBoxColumn1, "GridViewTextBoxColumn1")
        GridViewTextBoxColumn1.FieldName = "ID"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Col_ID"
        resources.ApplyResources(GridViewTextBoxColumn2, "GridViewTextBoxColumn2")
        GridViewTextBoxColumn2.FieldName = "KindEntry"
        GridViewTextBoxColumn2.IsVisible = False
        GridViewTextBoxColumn2.Name = "ColKindEntry"
        resources.ApplyResources(GridViewTextBoxColumn3, "GridViewTextBoxColumn3")
        GridViewTextBoxColumn3.FieldName = "OperateTitle"
        GridViewTextBoxColumn3.Name = "ColOperate_Title"
        GridViewTextBoxColumn3.Width = 100
        resources.ApplyResources(GridViewTextBoxColumn4, "GridViewTextBoxColumn4")
        GridViewTextBoxColumn4.FieldName = "DateEntry"
        GridViewTextBoxColumn4.Name = "ColDateEntry"
        GridViewTextBoxColumn4.Width = 100
        resources.ApplyResources(GridViewTextBoxColumn5, "GridViewTextBoxColumn5")
        GridViewTextBoxColumn5.FieldName = "No_move"
        GridViewTextBoxColumn5.Name = "ColNo_move"
        GridViewTextBoxColumn5.Width = 80
        resources.ApplyResources(GridViewTextBoxColumn6, "GridViewTextBoxColumn6")
        GridViewTextBoxColumn6.FieldName = "Branch_ID"
        GridViewTextBoxColumn6.IsVisible = False
        GridViewTextBoxColumn6.Name = "ColBranch_ID"
        resources.ApplyResources(GridViewTextBoxColumn7, "GridViewTextBoxColumn7")
        GridViewTextBoxColumn7.FieldName = "Branch_Name"
        GridViewTextBoxColumn7.Name = "ColBranch_Name"
        GridViewTextBoxColumn7.Width = 100
        resources.ApplyResources(GridViewCheckBoxColumn1, "GridViewCheckBoxColumn1")
        GridViewCheckBoxColumn1.FieldName = "Confirm_Status"
        GridViewCheckBoxColumn1.Name = "ColConfirm_Status"
        GridViewCheckBoxColumn1.Width = 100
        resources.ApplyResources(GridViewTextBoxColumn8, "GridViewTextBoxColumn8")
        GridViewTextBoxColumn8.FieldName = "Notes"
        GridViewTextBoxColumn8.Name = "ColNotes"
        GridViewTextBoxColumn8.Width = 120
        resources.ApplyResources(GridViewTextBoxColumn9, "GridViewTextBoxColumn9")
        GridViewTextBoxColumn9.FieldName = "R_UID"
        GridViewTextBoxColumn9.Name = "ColR_UID"
        GridViewTextBoxColumn9.Width = 100
        Me.RadDVGEntry.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewCheckBoxColumn1, GridViewTextBoxColumn8, GridViewTextBoxColumn9})
        Me.RadDVGEntry.Name = "RadDVGEntry"
        Me.RadDVGEntry.ReadOnly = True
        '
        '
        '
        Me.RadDVGEntry.RootElement.AccessibleDescription = resources.GetString("RadDVGEntry.RootElement.AccessibleDescription")
        Me.RadDVGEntry.RootElement.AccessibleName = resources.GetString("RadDVGEntry.RootElement.AccessibleName")
        Me.RadDVGEntry.RootElement.Alignment = CType(resources.GetObject("RadDVGEntry.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.RadDVGEntry.RootElement.AngleTransform = CType(resources.GetObject("RadDVGEntry.RootElement.AngleTransform"), Single)
        Me.RadDVGEntry.RootElement.FlipText = CType(resources.GetObject("RadDVGEntry.RootElement.FlipText"), Boolean)
        Me.RadDVGEntry.RootElement.KeyTip = resources.GetString("RadDVGEntry.RootElement.KeyTip")
        Me.RadDVGEntry.RootElement.Margin = CType(resources.GetObject("RadDVGEntry.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.RadDVGEntry.RootElement.Text = resources.GetString("RadDVGEntry.RootElement.Text")
        Me.RadDVGEntry.RootElement.TextOrientation = CType(resources.GetObject("RadDVGEntry.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.RadDVGEntry.RootElement.ToolTipText = resources.GetString("RadDVGEntry.RootElement.ToolTipText")
        '
        'CMnuGrid
        '
        resources.ApplyResources(Me.CMnuGrid, "CMnuGrid")
        Me.CMnuGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuSource})
        Me.CMnuGrid.Name = "CMnuGrid"
        '
        'CMnuSource
        '
        resources.ApplyResources(Me.CMnuSource, "CMnuSource")
        Me.CMnuSource.Name = "CMnuSource"
        '
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "Print.png")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TxtGeneralNo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.BtnPrint)
        Me.GroupBox1.Controls.Add(Me.LnkSelectMove)
        Me.GroupBox1.Controls.Add(Me.LstMoveKind)
        Me.GroupBox1.Controls.Add(Me.BtnDisplay)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CmbBranch)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DtpToDate)
        Me.GroupBox1.Controls.Add(Me.DtpFromDate)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TxtGeneralNo
        '
        resources.ApplyResources(Me.TxtGeneralNo, "TxtGeneralNo")
        Me.TxtGeneralNo.Name = "TxtGeneralNo"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.ImageList = Me.ImgLstButton
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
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
        Me.LstMoveKind.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LstColMoveKind})
        Me.LstMoveKind.Name = "LstMoveKind"
        Me.LstMoveKind.UseCompatibleStateImageBehavior = False
        Me.LstMoveKind.View = System.Windows.Forms.View.Details
        '
        'LstColMoveKind
        '
        resources.ApplyResources(Me.LstColMoveKind, "LstColMoveKind")
        '
        'BtnDisplay
        '
        resources.ApplyResources(Me.BtnDisplay, "BtnDisplay")
        Me.BtnDisplay.Name = "BtnDisplay"
        Me.BtnDisplay.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbBranch
        '
        resources.ApplyResources(Me.CmbBranch, "CmbBranch")
        Me.CmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBranch.FormattingEnabled = True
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
        resources.ApplyResources(Me.DtpFromDate, "DtpFromDate")
        Me.DtpFromDate.Checked = False
        Me.DtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFromDate.Name = "DtpFromDate"
        '
        'FrmNotGenerateEntry
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RadDVGEntry)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FrmNotGenerateEntry"
        CType(Me.RadDVGEntry.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadDVGEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMnuGrid.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RadDVGEntry As Telerik.WinControls.UI.RadGridView
    Friend WithEvents CMnuGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImgLstButton As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents LnkSelectMove As System.Windows.Forms.LinkLabel
    Friend WithEvents LstMoveKind As System.Windows.Forms.ListView
    Friend WithEvents LstColMoveKind As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtnDisplay As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtGeneralNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
