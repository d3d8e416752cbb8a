<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCarsInventory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCarsInventory))
        Me.DgvDetails = New System.Windows.Forms.DataGridView()
        Me.ColRowIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColGalleryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCardNo = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ColCarId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCarName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPurchaseDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPurchasePrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSumExpense = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnDisplay = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbGallery = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.LblWrite = New System.Windows.Forms.Label()
        Me.TxtCar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkValuationByCurrentRate = New System.Windows.Forms.CheckBox()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvDetails
        '
        Me.DgvDetails.AllowUserToAddRows = False
        Me.DgvDetails.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRowIndex, Me.ColGalleryName, Me.ColCardNo, Me.ColCarId, Me.ColCarNo, Me.ColCarName, Me.Column1, Me.Column2, Me.Column3, Me.ColPurchaseDate, Me.ColPurchasePrice, Me.ColSumExpense, Me.ColTotal})
        Me.DgvDetails.MultiSelect = False
        Me.DgvDetails.Name = "DgvDetails"
        Me.DgvDetails.ReadOnly = True
        Me.DgvDetails.RowTemplate.Height = 27
        Me.DgvDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvDetails.StandardTab = True
        '
        'ColRowIndex
        '
        Me.ColRowIndex.DataPropertyName = "RowIndex"
        resources.ApplyResources(Me.ColRowIndex, "ColRowIndex")
        Me.ColRowIndex.Name = "ColRowIndex"
        Me.ColRowIndex.ReadOnly = True
        '
        'ColGalleryName
        '
        Me.ColGalleryName.DataPropertyName = "GalleryName"
        resources.ApplyResources(Me.ColGalleryName, "ColGalleryName")
        Me.ColGalleryName.Name = "ColGalleryName"
        Me.ColGalleryName.ReadOnly = True
        '
        'ColCardNo
        '
        Me.ColCardNo.DataPropertyName = "CardId"
        resources.ApplyResources(Me.ColCardNo, "ColCardNo")
        Me.ColCardNo.Name = "ColCardNo"
        Me.ColCardNo.ReadOnly = True
        Me.ColCardNo.TrackVisitedState = False
        '
        'ColCarId
        '
        Me.ColCarId.DataPropertyName = "Id"
        resources.ApplyResources(Me.ColCarId, "ColCarId")
        Me.ColCarId.Name = "ColCarId"
        Me.ColCarId.ReadOnly = True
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
        Me.ColCarName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCarName.DataPropertyName = "CarName"
        resources.ApplyResources(Me.ColCarName, "ColCarName")
        Me.ColCarName.Name = "ColCarName"
        Me.ColCarName.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "1"
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "2"
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "3"
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'ColPurchaseDate
        '
        Me.ColPurchaseDate.DataPropertyName = "InvoiceDate"
        resources.ApplyResources(Me.ColPurchaseDate, "ColPurchaseDate")
        Me.ColPurchaseDate.Name = "ColPurchaseDate"
        Me.ColPurchaseDate.ReadOnly = True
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
        'ColTotal
        '
        Me.ColTotal.DataPropertyName = "Total"
        resources.ApplyResources(Me.ColTotal, "ColTotal")
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.ReadOnly = True
        '
        'BtnDisplay
        '
        resources.ApplyResources(Me.BtnDisplay, "BtnDisplay")
        Me.BtnDisplay.Name = "BtnDisplay"
        Me.BtnDisplay.UseVisualStyleBackColor = True
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CmbGallery
        '
        Me.CmbGallery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbGallery.FormattingEnabled = True
        resources.ApplyResources(Me.CmbGallery, "CmbGallery")
        Me.CmbGallery.Name = "CmbGallery"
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
        'LblWrite
        '
        resources.ApplyResources(Me.LblWrite, "LblWrite")
        Me.LblWrite.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.LblWrite.ForeColor = System.Drawing.Color.White
        Me.LblWrite.Name = "LblWrite"
        Me.LblWrite.Tag = "0"
        '
        'TxtCar
        '
        resources.ApplyResources(Me.TxtCar, "TxtCar")
        Me.TxtCar.Name = "TxtCar"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        Me.Label7.Tag = "0"
        '
        'DtpToDate
        '
        Me.DtpToDate.Checked = False
        resources.ApplyResources(Me.DtpToDate, "DtpToDate")
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Name = "DtpToDate"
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
        Me.DtpFromDate.ShowCheckBox = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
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
        'FrmCarsInventory
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ChkValuationByCurrentRate)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DtpFromDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.TxtCar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnDisplay)
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbGallery)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblWrite)
        Me.Controls.Add(Me.DgvDetails)
        Me.Controls.Add(Me.Label7)
        Me.KeyPreview = True
        Me.Name = "FrmCarsInventory"
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DgvDetails As System.Windows.Forms.DataGridView
    Friend WithEvents BtnDisplay As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbGallery As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents LblWrite As System.Windows.Forms.Label
    Friend WithEvents TxtCar As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColRowIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColGalleryName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCardNo As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents ColCarId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCarNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCarName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPurchaseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPurchasePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSumExpense As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChkValuationByCurrentRate As System.Windows.Forms.CheckBox
End Class
