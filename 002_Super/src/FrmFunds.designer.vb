<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFunds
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFunds))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ChkShowBalanced = New System.Windows.Forms.CheckBox()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbBranch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbAdjustingCurrency = New System.Windows.Forms.ComboBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkShowPreviousBalance = New System.Windows.Forms.CheckBox()
        Me.DgvCurrencies = New Super.exDataGridView()
        Me.ColAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPreBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSumDebit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSumCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColExchangeBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgvCurrencies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkShowBalanced
        '
        resources.ApplyResources(Me.ChkShowBalanced, "ChkShowBalanced")
        Me.ChkShowBalanced.BackColor = System.Drawing.SystemColors.Control
        Me.ChkShowBalanced.Name = "ChkShowBalanced"
        Me.ChkShowBalanced.UseVisualStyleBackColor = False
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
        Me.CmbBranch.BackColor = System.Drawing.SystemColors.Control
        Me.CmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBranch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbBranch, "CmbBranch")
        Me.CmbBranch.Name = "CmbBranch"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbAdjustingCurrency
        '
        Me.CmbAdjustingCurrency.BackColor = System.Drawing.SystemColors.Control
        Me.CmbAdjustingCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAdjustingCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbAdjustingCurrency, "CmbAdjustingCurrency")
        Me.CmbAdjustingCurrency.Name = "CmbAdjustingCurrency"
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'DtpToDate
        '
        resources.ApplyResources(Me.DtpToDate, "DtpToDate")
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Name = "DtpToDate"
        '
        'DtpFromDate
        '
        Me.DtpFromDate.Checked = False
        resources.ApplyResources(Me.DtpFromDate, "DtpFromDate")
        Me.DtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFromDate.Name = "DtpFromDate"
        Me.DtpFromDate.ShowCheckBox = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ChkShowPreviousBalance
        '
        resources.ApplyResources(Me.ChkShowPreviousBalance, "ChkShowPreviousBalance")
        Me.ChkShowPreviousBalance.BackColor = System.Drawing.SystemColors.Control
        Me.ChkShowPreviousBalance.Checked = True
        Me.ChkShowPreviousBalance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkShowPreviousBalance.Name = "ChkShowPreviousBalance"
        Me.ChkShowPreviousBalance.UseVisualStyleBackColor = False
        '
        'DgvCurrencies
        '
        resources.ApplyResources(Me.DgvCurrencies, "DgvCurrencies")
        Me.DgvCurrencies.AllowUserToAddRows = False
        Me.DgvCurrencies.AllowUserToDeleteRows = False
        Me.DgvCurrencies.AllowUserToResizeColumns = False
        Me.DgvCurrencies.AllowUserToResizeRows = False
        Me.DgvCurrencies.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DgvCurrencies.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgvCurrencies.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCurrencies.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvCurrencies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvCurrencies.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccount, Me.ColPreBalance, Me.ColSumDebit, Me.ColSumCredit, Me.ColBalance, Me.ColExchangeBalance})
        Me.DgvCurrencies.EnableHeadersVisualStyles = False
        Me.DgvCurrencies.GridColor = System.Drawing.SystemColors.Control
        Me.DgvCurrencies.MultiSelect = False
        Me.DgvCurrencies.Name = "DgvCurrencies"
        Me.DgvCurrencies.ReadOnly = True
        Me.DgvCurrencies.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvCurrencies.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DgvCurrencies.RowHeadersVisible = False
        Me.DgvCurrencies.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvCurrencies.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DgvCurrencies.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Control
        Me.DgvCurrencies.RowTemplate.Height = 25
        Me.DgvCurrencies.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvCurrencies.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvCurrencies.StandardTab = True
        Me.DgvCurrencies.Tag = "0"
        '
        'ColAccount
        '
        Me.ColAccount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColAccount, "ColAccount")
        Me.ColAccount.Name = "ColAccount"
        Me.ColAccount.ReadOnly = True
        Me.ColAccount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColPreBalance
        '
        resources.ApplyResources(Me.ColPreBalance, "ColPreBalance")
        Me.ColPreBalance.Name = "ColPreBalance"
        Me.ColPreBalance.ReadOnly = True
        '
        'ColSumDebit
        '
        resources.ApplyResources(Me.ColSumDebit, "ColSumDebit")
        Me.ColSumDebit.Name = "ColSumDebit"
        Me.ColSumDebit.ReadOnly = True
        Me.ColSumDebit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColSumCredit
        '
        resources.ApplyResources(Me.ColSumCredit, "ColSumCredit")
        Me.ColSumCredit.Name = "ColSumCredit"
        Me.ColSumCredit.ReadOnly = True
        Me.ColSumCredit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColBalance
        '
        resources.ApplyResources(Me.ColBalance, "ColBalance")
        Me.ColBalance.Name = "ColBalance"
        Me.ColBalance.ReadOnly = True
        Me.ColBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColExchangeBalance
        '
        resources.ApplyResources(Me.ColExchangeBalance, "ColExchangeBalance")
        Me.ColExchangeBalance.Name = "ColExchangeBalance"
        Me.ColExchangeBalance.ReadOnly = True
        Me.ColExchangeBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FrmFunds
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ChkShowPreviousBalance)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.DtpFromDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DgvCurrencies)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.ChkShowBalanced)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbBranch)
        Me.Controls.Add(Me.CmbAdjustingCurrency)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFunds"
        CType(Me.DgvCurrencies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbAdjustingCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents ChkShowBalanced As System.Windows.Forms.CheckBox
    Friend WithEvents DgvCurrencies As Super.exDataGridView
    Friend WithEvents ColAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPreBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSumDebit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSumCredit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExchangeBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkShowPreviousBalance As System.Windows.Forms.CheckBox
End Class
