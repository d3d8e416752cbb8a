<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMaterialsChart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMaterialsChart))
        Me.TreMaterials = New System.Windows.Forms.TreeView()
        Me.CMnuTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnBalancesRange = New System.Windows.Forms.Button()
        Me.CmbSearch = New System.Windows.Forms.ComboBox()
        Me.BtnBarcode = New System.Windows.Forms.Button()
        Me.CMnuTree.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreMaterials
        '
        resources.ApplyResources(Me.TreMaterials, "TreMaterials")
        Me.TreMaterials.ContextMenuStrip = Me.CMnuTree
        Me.TreMaterials.FullRowSelect = True
        Me.TreMaterials.HideSelection = False
        Me.TreMaterials.HotTracking = True
        Me.TreMaterials.Name = "TreMaterials"
        Me.TreMaterials.ShowNodeToolTips = True
        '
        'CMnuTree
        '
        Me.CMnuTree.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuAdd, Me.CMnuEdit, Me.CMnuDelete})
        Me.CMnuTree.Name = "CMnuTree"
        resources.ApplyResources(Me.CMnuTree, "CMnuTree")
        '
        'CMnuAdd
        '
        resources.ApplyResources(Me.CMnuAdd, "CMnuAdd")
        Me.CMnuAdd.Name = "CMnuAdd"
        '
        'CMnuEdit
        '
        resources.ApplyResources(Me.CMnuEdit, "CMnuEdit")
        Me.CMnuEdit.Name = "CMnuEdit"
        '
        'CMnuDelete
        '
        resources.ApplyResources(Me.CMnuDelete, "CMnuDelete")
        Me.CMnuDelete.Name = "CMnuDelete"
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.Name = "BtnDelete"
        Me.ToolTip1.SetToolTip(Me.BtnDelete, resources.GetString("BtnDelete.ToolTip"))
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnRefresh
        '
        resources.ApplyResources(Me.BtnRefresh, "BtnRefresh")
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.ToolTip1.SetToolTip(Me.BtnRefresh, resources.GetString("BtnRefresh.ToolTip"))
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        resources.ApplyResources(Me.BtnAdd, "BtnAdd")
        Me.BtnAdd.Name = "BtnAdd"
        Me.ToolTip1.SetToolTip(Me.BtnAdd, resources.GetString("BtnAdd.ToolTip"))
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnEdit
        '
        resources.ApplyResources(Me.BtnEdit, "BtnEdit")
        Me.BtnEdit.Name = "BtnEdit"
        Me.ToolTip1.SetToolTip(Me.BtnEdit, resources.GetString("BtnEdit.ToolTip"))
        Me.BtnEdit.UseVisualStyleBackColor = True
        '
        'BtnSearch
        '
        resources.ApplyResources(Me.BtnSearch, "BtnSearch")
        Me.BtnSearch.Name = "BtnSearch"
        Me.ToolTip1.SetToolTip(Me.BtnSearch, resources.GetString("BtnSearch.ToolTip"))
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'BtnBalancesRange
        '
        resources.ApplyResources(Me.BtnBalancesRange, "BtnBalancesRange")
        Me.BtnBalancesRange.Name = "BtnBalancesRange"
        Me.BtnBalancesRange.UseVisualStyleBackColor = True
        '
        'CmbSearch
        '
        Me.CmbSearch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbSearch, "CmbSearch")
        Me.CmbSearch.Name = "CmbSearch"
        '
        'BtnBarcode
        '
        resources.ApplyResources(Me.BtnBarcode, "BtnBarcode")
        Me.BtnBarcode.Name = "BtnBarcode"
        Me.BtnBarcode.UseVisualStyleBackColor = True
        '
        'FrmMaterialsChart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnBarcode)
        Me.Controls.Add(Me.BtnBalancesRange)
        Me.Controls.Add(Me.CmbSearch)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.TreMaterials)
        Me.Controls.Add(Me.BtnSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmMaterialsChart"
        Me.CMnuTree.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreMaterials As System.Windows.Forms.TreeView
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents CmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents CMnuTree As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnBalancesRange As Button
    Friend WithEvents BtnBarcode As System.Windows.Forms.Button
End Class
