<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCarsExpensesInquiry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCarsExpensesInquiry))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DgvDetails = New System.Windows.Forms.DataGridView()
        Me.ColId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpenseDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpenseName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCardId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpenseAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrencyId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrencyName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCostCenterId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCostCenterName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExpenseNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAdjustAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAdjustCurrency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMnuGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnDisplay = New System.Windows.Forms.Button()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSumTotal = New System.Windows.Forms.TextBox()
        Me.LblCount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbExpesesType = New System.Windows.Forms.ComboBox()
        Me.CmbCar = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCard = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ChkValuationByCurrentRate = New System.Windows.Forms.CheckBox()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMnuGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvDetails
        '
        Me.DgvDetails.AllowUserToAddRows = False
        Me.DgvDetails.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId, Me.ColExpenseDate, Me.ColExpenseName, Me.ColCarNo, Me.ColCarName, Me.ColCardId, Me.ColExpenseAmount, Me.ColCurrencyId, Me.ColCurrencyName, Me.ColCostCenterId, Me.ColCostCenterName, Me.ColExpenseNote, Me.ColAdjustAmount, Me.ColAdjustCurrency})
        Me.DgvDetails.ContextMenuStrip = Me.CMnuGrid
        Me.DgvDetails.MultiSelect = False
        Me.DgvDetails.Name = "DgvDetails"
        Me.DgvDetails.ReadOnly = True
        Me.DgvDetails.RowTemplate.Height = 27
        Me.DgvDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvDetails.StandardTab = True
        '
        'ColId
        '
        Me.ColId.DataPropertyName = "Id"
        resources.ApplyResources(Me.ColId, "ColId")
        Me.ColId.Name = "ColId"
        Me.ColId.ReadOnly = True
        '
        'ColExpenseDate
        '
        Me.ColExpenseDate.DataPropertyName = "ExpenseDate"
        resources.ApplyResources(Me.ColExpenseDate, "ColExpenseDate")
        Me.ColExpenseDate.Name = "ColExpenseDate"
        Me.ColExpenseDate.ReadOnly = True
        '
        'ColExpenseName
        '
        Me.ColExpenseName.DataPropertyName = "ExpenseName"
        resources.ApplyResources(Me.ColExpenseName, "ColExpenseName")
        Me.ColExpenseName.Name = "ColExpenseName"
        Me.ColExpenseName.ReadOnly = True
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
        Me.ColCardId.DataPropertyName = "CardId"
        resources.ApplyResources(Me.ColCardId, "ColCardId")
        Me.ColCardId.Name = "ColCardId"
        Me.ColCardId.ReadOnly = True
        '
        'ColExpenseAmount
        '
        Me.ColExpenseAmount.DataPropertyName = "ExpenseAmount"
        resources.ApplyResources(Me.ColExpenseAmount, "ColExpenseAmount")
        Me.ColExpenseAmount.Name = "ColExpenseAmount"
        Me.ColExpenseAmount.ReadOnly = True
        '
        'ColCurrencyId
        '
        Me.ColCurrencyId.DataPropertyName = "CurrencyId"
        resources.ApplyResources(Me.ColCurrencyId, "ColCurrencyId")
        Me.ColCurrencyId.Name = "ColCurrencyId"
        Me.ColCurrencyId.ReadOnly = True
        '
        'ColCurrencyName
        '
        Me.ColCurrencyName.DataPropertyName = "CurrencyName"
        resources.ApplyResources(Me.ColCurrencyName, "ColCurrencyName")
        Me.ColCurrencyName.Name = "ColCurrencyName"
        Me.ColCurrencyName.ReadOnly = True
        '
        'ColCostCenterId
        '
        Me.ColCostCenterId.DataPropertyName = "CostCenterId"
        resources.ApplyResources(Me.ColCostCenterId, "ColCostCenterId")
        Me.ColCostCenterId.Name = "ColCostCenterId"
        Me.ColCostCenterId.ReadOnly = True
        '
        'ColCostCenterName
        '
        Me.ColCostCenterName.DataPropertyName = "CostCenterName"
        resources.ApplyResources(Me.ColCostCenterName, "ColCostCenterName")
        Me.ColCostCenterName.Name = "ColCostCenterName"
        Me.ColCostCenterName.ReadOnly = True
        '
        'ColExpenseNote
        '
        Me.ColExpenseNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColExpenseNote.DataPropertyName = "ExpenseNote"
        resources.ApplyResources(Me.ColExpenseNote, "ColExpenseNote")
        Me.ColExpenseNote.Name = "ColExpenseNote"
        Me.ColExpenseNote.ReadOnly = True
        '
        'ColAdjustAmount
        '
        Me.ColAdjustAmount.DataPropertyName = "AdjustAmount"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColAdjustAmount.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ColAdjustAmount, "ColAdjustAmount")
        Me.ColAdjustAmount.Name = "ColAdjustAmount"
        Me.ColAdjustAmount.ReadOnly = True
        '
        'ColAdjustCurrency
        '
        Me.ColAdjustCurrency.DataPropertyName = "AdjustCurrency"
        resources.ApplyResources(Me.ColAdjustCurrency, "ColAdjustCurrency")
        Me.ColAdjustCurrency.Name = "ColAdjustCurrency"
        Me.ColAdjustCurrency.ReadOnly = True
        '
        'CMnuGrid
        '
        Me.CMnuGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuSource})
        Me.CMnuGrid.Name = "CMnuGrid"
        resources.ApplyResources(Me.CMnuGrid, "CMnuGrid")
        '
        'CMnuSource
        '
        resources.ApplyResources(Me.CMnuSource, "CMnuSource")
        Me.CMnuSource.Name = "CMnuSource"
        '
        'BtnDisplay
        '
        resources.ApplyResources(Me.BtnDisplay, "BtnDisplay")
        Me.BtnDisplay.Name = "BtnDisplay"
        Me.BtnDisplay.UseVisualStyleBackColor = True
        '
        'DtpToDate
        '
        Me.DtpToDate.Checked = False
        resources.ApplyResources(Me.DtpToDate, "DtpToDate")
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Name = "DtpToDate"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'DtpFromDate
        '
        Me.DtpFromDate.Checked = False
        resources.ApplyResources(Me.DtpFromDate, "DtpFromDate")
        Me.DtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFromDate.Name = "DtpFromDate"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCurrency, "CmbCurrency")
        Me.CmbCurrency.Name = "CmbCurrency"
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'TxtSumTotal
        '
        resources.ApplyResources(Me.TxtSumTotal, "TxtSumTotal")
        Me.TxtSumTotal.Name = "TxtSumTotal"
        Me.TxtSumTotal.ReadOnly = True
        '
        'LblCount
        '
        resources.ApplyResources(Me.LblCount, "LblCount")
        Me.LblCount.BackColor = System.Drawing.SystemColors.Control
        Me.LblCount.ForeColor = System.Drawing.Color.Black
        Me.LblCount.Name = "LblCount"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CmbExpesesType
        '
        Me.CmbExpesesType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbExpesesType.FormattingEnabled = True
        resources.ApplyResources(Me.CmbExpesesType, "CmbExpesesType")
        Me.CmbExpesesType.Name = "CmbExpesesType"
        '
        'CmbCar
        '
        Me.CmbCar.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCar, "CmbCar")
        Me.CmbCar.Name = "CmbCar"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TxtCard
        '
        resources.ApplyResources(Me.TxtCard, "TxtCard")
        Me.TxtCard.Name = "TxtCard"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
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
        'FrmCarsExpensesInquiry
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ChkValuationByCurrentRate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtCard)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbCar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbExpesesType)
        Me.Controls.Add(Me.BtnDisplay)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblCount)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtSumTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(Me.DgvDetails)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.DtpFromDate)
        Me.KeyPreview = True
        Me.Name = "FrmCarsExpensesInquiry"
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMnuGrid.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DgvDetails As System.Windows.Forms.DataGridView
    Friend WithEvents BtnDisplay As System.Windows.Forms.Button
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents CMnuGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSumTotal As System.Windows.Forms.TextBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents LblCount As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbExpesesType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCar As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ColId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExpenseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExpenseName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCarNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCarName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCardId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExpenseAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrencyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrencyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCostCenterId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCostCenterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExpenseNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAdjustAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAdjustCurrency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtCard As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ChkValuationByCurrentRate As CheckBox
End Class
