<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAccountsDefault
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAccountsDefault))
        Me.DgvAccounts = New System.Windows.Forms.DataGridView()
        Me.ColDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.PnlButton = New System.Windows.Forms.Panel()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        CType(Me.DgvAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvAccounts
        '
        Me.DgvAccounts.AllowUserToAddRows = False
        Me.DgvAccounts.AllowUserToDeleteRows = False
        Me.DgvAccounts.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DgvAccounts, "DgvAccounts")
        Me.DgvAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColDescription, Me.ColAccount})
        Me.DgvAccounts.Name = "DgvAccounts"
        '
        'ColDescription
        '
        resources.ApplyResources(Me.ColDescription, "ColDescription")
        Me.ColDescription.Name = "ColDescription"
        Me.ColDescription.ReadOnly = True
        '
        'ColAccount
        '
        Me.ColAccount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColAccount, "ColAccount")
        Me.ColAccount.Name = "ColAccount"
        '
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "Refresh.PNG")
        Me.ImgLstButton.Images.SetKeyName(1, "Save.PNG")
        '
        'BtnRefresh
        '
        resources.ApplyResources(Me.BtnRefresh, "BtnRefresh")
        Me.BtnRefresh.ImageList = Me.ImgLstButton
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'PnlButton
        '
        Me.PnlButton.Controls.Add(Me.BtnSave)
        Me.PnlButton.Controls.Add(Me.ShapeContainer1)
        resources.ApplyResources(Me.PnlButton, "PnlButton")
        Me.PnlButton.Name = "PnlButton"
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.ImageList = Me.ImgLstButton
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.TabStop = False
        '
        'FrmAccountsDefault
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.DgvAccounts)
        Me.Controls.Add(Me.PnlButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmAccountsDefault"
        CType(Me.DgvAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvAccounts As System.Windows.Forms.DataGridView
    Friend WithEvents ImgLstButton As System.Windows.Forms.ImageList
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents PnlButton As System.Windows.Forms.Panel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ColDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAccount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
