<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMaterialsExceededBalance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMaterialsExceededBalance))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OptLess = New System.Windows.Forms.RadioButton()
        Me.OptHigher = New System.Windows.Forms.RadioButton()
        Me.DgvDetails = New System.Windows.Forms.DataGridView()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnDisplay = New System.Windows.Forms.Button()
        Me.CmbStore = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ColMaterialId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaterialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaterialUnit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBalanceUnit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaterialUnit2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBalanceUnit2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMaterialUnit3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBalanceUnit3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OptLess
        '
        resources.ApplyResources(Me.OptLess, "OptLess")
        Me.OptLess.Checked = True
        Me.OptLess.Name = "OptLess"
        Me.OptLess.TabStop = True
        Me.OptLess.UseVisualStyleBackColor = True
        '
        'OptHigher
        '
        resources.ApplyResources(Me.OptHigher, "OptHigher")
        Me.OptHigher.Name = "OptHigher"
        Me.OptHigher.TabStop = True
        Me.OptHigher.UseVisualStyleBackColor = True
        '
        'DgvDetails
        '
        Me.DgvDetails.AllowUserToAddRows = False
        Me.DgvDetails.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColMaterialId, Me.ColMaterialNo, Me.ColMaterial, Me.ColMaterialUnit1, Me.ColBalanceUnit1, Me.ColMaterialUnit2, Me.ColBalanceUnit2, Me.ColMaterialUnit3, Me.ColBalanceUnit3, Me.ColMin, Me.ColMax})
        Me.DgvDetails.MultiSelect = False
        Me.DgvDetails.Name = "DgvDetails"
        Me.DgvDetails.ReadOnly = True
        Me.DgvDetails.RowTemplate.Height = 27
        Me.DgvDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvDetails.StandardTab = True
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnDisplay
        '
        resources.ApplyResources(Me.BtnDisplay, "BtnDisplay")
        Me.BtnDisplay.Name = "BtnDisplay"
        Me.BtnDisplay.UseVisualStyleBackColor = True
        '
        'CmbStore
        '
        Me.CmbStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbStore.FormattingEnabled = True
        resources.ApplyResources(Me.CmbStore, "CmbStore")
        Me.CmbStore.Name = "CmbStore"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ColMaterialId
        '
        Me.ColMaterialId.DataPropertyName = "MaterialId"
        resources.ApplyResources(Me.ColMaterialId, "ColMaterialId")
        Me.ColMaterialId.Name = "ColMaterialId"
        Me.ColMaterialId.ReadOnly = True
        '
        'ColMaterialNo
        '
        Me.ColMaterialNo.DataPropertyName = "MaterialNo"
        resources.ApplyResources(Me.ColMaterialNo, "ColMaterialNo")
        Me.ColMaterialNo.Name = "ColMaterialNo"
        Me.ColMaterialNo.ReadOnly = True
        '
        'ColMaterial
        '
        Me.ColMaterial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColMaterial.DataPropertyName = "MaterialName"
        resources.ApplyResources(Me.ColMaterial, "ColMaterial")
        Me.ColMaterial.Name = "ColMaterial"
        Me.ColMaterial.ReadOnly = True
        '
        'ColMaterialUnit1
        '
        Me.ColMaterialUnit1.DataPropertyName = "MaterialUnit1"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMaterialUnit1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ColMaterialUnit1, "ColMaterialUnit1")
        Me.ColMaterialUnit1.Name = "ColMaterialUnit1"
        Me.ColMaterialUnit1.ReadOnly = True
        '
        'ColBalanceUnit1
        '
        Me.ColBalanceUnit1.DataPropertyName = "BalanceUnit1"
        resources.ApplyResources(Me.ColBalanceUnit1, "ColBalanceUnit1")
        Me.ColBalanceUnit1.Name = "ColBalanceUnit1"
        Me.ColBalanceUnit1.ReadOnly = True
        '
        'ColMaterialUnit2
        '
        Me.ColMaterialUnit2.DataPropertyName = "MaterialUnit2"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMaterialUnit2.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColMaterialUnit2, "ColMaterialUnit2")
        Me.ColMaterialUnit2.Name = "ColMaterialUnit2"
        Me.ColMaterialUnit2.ReadOnly = True
        '
        'ColBalanceUnit2
        '
        Me.ColBalanceUnit2.DataPropertyName = "BalanceUnit2"
        resources.ApplyResources(Me.ColBalanceUnit2, "ColBalanceUnit2")
        Me.ColBalanceUnit2.Name = "ColBalanceUnit2"
        Me.ColBalanceUnit2.ReadOnly = True
        '
        'ColMaterialUnit3
        '
        Me.ColMaterialUnit3.DataPropertyName = "MaterialUnit3"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColMaterialUnit3.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColMaterialUnit3, "ColMaterialUnit3")
        Me.ColMaterialUnit3.Name = "ColMaterialUnit3"
        Me.ColMaterialUnit3.ReadOnly = True
        '
        'ColBalanceUnit3
        '
        Me.ColBalanceUnit3.DataPropertyName = "BalanceUnit3"
        resources.ApplyResources(Me.ColBalanceUnit3, "ColBalanceUnit3")
        Me.ColBalanceUnit3.Name = "ColBalanceUnit3"
        Me.ColBalanceUnit3.ReadOnly = True
        '
        'ColMin
        '
        Me.ColMin.DataPropertyName = "MaterialMin"
        resources.ApplyResources(Me.ColMin, "ColMin")
        Me.ColMin.Name = "ColMin"
        Me.ColMin.ReadOnly = True
        '
        'ColMax
        '
        Me.ColMax.DataPropertyName = "MaterialMax"
        resources.ApplyResources(Me.ColMax, "ColMax")
        Me.ColMax.Name = "ColMax"
        Me.ColMax.ReadOnly = True
        '
        'FrmMaterialsExceededBalance
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CmbStore)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnDisplay)
        Me.Controls.Add(Me.DgvDetails)
        Me.Controls.Add(Me.OptHigher)
        Me.Controls.Add(Me.OptLess)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmMaterialsExceededBalance"
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OptLess As System.Windows.Forms.RadioButton
    Friend WithEvents OptHigher As System.Windows.Forms.RadioButton
    Friend WithEvents DgvDetails As System.Windows.Forms.DataGridView
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnDisplay As System.Windows.Forms.Button
    Friend WithEvents CmbStore As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColMaterialId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaterialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaterial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaterialUnit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBalanceUnit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaterialUnit2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBalanceUnit2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMaterialUnit3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBalanceUnit3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMax As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
