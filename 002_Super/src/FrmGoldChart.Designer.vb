<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmGoldChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGoldChart))
        Me.TreItems = New System.Windows.Forms.TreeView()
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
        Me.CmbSearch = New System.Windows.Forms.ComboBox()
        Me.CMnuTree.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreItems
        '
        resources.ApplyResources(Me.TreItems, "TreItems")
        Me.TreItems.ContextMenuStrip = Me.CMnuTree
        Me.TreItems.FullRowSelect = True
        Me.TreItems.HideSelection = False
        Me.TreItems.HotTracking = True
        Me.TreItems.Name = "TreItems"
        Me.TreItems.ShowNodeToolTips = True
        Me.ToolTip1.SetToolTip(Me.TreItems, resources.GetString("TreItems.ToolTip"))
        '
        'CMnuTree
        '
        resources.ApplyResources(Me.CMnuTree, "CMnuTree")
        Me.CMnuTree.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuAdd, Me.CMnuEdit, Me.CMnuDelete})
        Me.CMnuTree.Name = "CMnuTree"
        Me.ToolTip1.SetToolTip(Me.CMnuTree, resources.GetString("CMnuTree.ToolTip"))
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
        'CmbSearch
        '
        resources.ApplyResources(Me.CmbSearch, "CmbSearch")
        Me.CmbSearch.FormattingEnabled = True
        Me.CmbSearch.Name = "CmbSearch"
        Me.ToolTip1.SetToolTip(Me.CmbSearch, resources.GetString("CmbSearch.ToolTip"))
        '
        'FrmGoldChart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CmbSearch)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.TreItems)
        Me.Controls.Add(Me.BtnSearch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmGoldChart"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.CMnuTree.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreItems As TreeView
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnRefresh As Button
    Friend WithEvents BtnAdd As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BtnSearch As Button
    Friend WithEvents CmbSearch As ComboBox
    Friend WithEvents CMnuTree As ContextMenuStrip
    Friend WithEvents CMnuAdd As ToolStripMenuItem
    Friend WithEvents CMnuEdit As ToolStripMenuItem
    Friend WithEvents CMnuDelete As ToolStripMenuItem
End Class
