<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCardSearch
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCardSearch))
        Me.DgvData = New System.Windows.Forms.DataGridView()
        Me.ColId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCardId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPurchasePrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSumExpense = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvData
        '
        Me.DgvData.AllowUserToAddRows = False
        Me.DgvData.AllowUserToDeleteRows = False
        Me.DgvData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgvData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DgvData, "DgvData")
        Me.DgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId, Me.ColCarNo, Me.ColCarName, Me.ColCardId, Me.ColPurchasePrice, Me.ColSumExpense, Me.Column1, Me.Column2, Me.Column3})
        Me.DgvData.MultiSelect = False
        Me.DgvData.Name = "DgvData"
        Me.DgvData.ReadOnly = True
        Me.DgvData.RowHeadersVisible = False
        Me.DgvData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ColId
        '
        Me.ColId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColId.DataPropertyName = "Id"
        resources.ApplyResources(Me.ColId, "ColId")
        Me.ColId.Name = "ColId"
        Me.ColId.ReadOnly = True
        '
        'ColCarNo
        '
        Me.ColCarNo.DataPropertyName = "CarNo"
        resources.ApplyResources(Me.ColCarNo, "ColCarNo")
        Me.ColCarNo.Name = "ColCarNo"
        Me.ColCarNo.ReadOnly = True
        '
        'ColCarName
        '
        Me.ColCarName.DataPropertyName = "CarName"
        resources.ApplyResources(Me.ColCarName, "ColCarName")
        Me.ColCarName.Name = "ColCarName"
        Me.ColCarName.ReadOnly = True
        '
        'ColCardId
        '
        Me.ColCardId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCardId.DataPropertyName = "CardId"
        resources.ApplyResources(Me.ColCardId, "ColCardId")
        Me.ColCardId.Name = "ColCardId"
        Me.ColCardId.ReadOnly = True
        '
        'ColPurchasePrice
        '
        Me.ColPurchasePrice.DataPropertyName = "PurchasePrice"
        resources.ApplyResources(Me.ColPurchasePrice, "ColPurchasePrice")
        Me.ColPurchasePrice.Name = "ColPurchasePrice"
        Me.ColPurchasePrice.ReadOnly = True
        '
        'ColSumExpense
        '
        Me.ColSumExpense.DataPropertyName = "SumExpense"
        resources.ApplyResources(Me.ColSumExpense, "ColSumExpense")
        Me.ColSumExpense.Name = "ColSumExpense"
        Me.ColSumExpense.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.DataPropertyName = "1"
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.DataPropertyName = "2"
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.DataPropertyName = "3"
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'FrmCardSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.DgvData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCardSearch"
        CType(Me.DgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvData As System.Windows.Forms.DataGridView
    Friend WithEvents ColId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCarNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCarName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCardId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPurchasePrice As DataGridViewTextBoxColumn
    Friend WithEvents ColSumExpense As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
End Class
