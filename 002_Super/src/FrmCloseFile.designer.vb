<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCloseFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCloseFile))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabWizard = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CmbAccountStoreMaterials = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CmbMainCurrency = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmbAccountCutting = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CmbAccountCapital = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblEntrySum = New System.Windows.Forms.Label()
        Me.BtnInsertEntry = New System.Windows.Forms.Button()
        Me.TabEntries = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.BtnInsertCutting = New System.Windows.Forms.Button()
        Me.DgvOperate = New System.Windows.Forms.DataGridView()
        Me.ColCurrencyId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrencyLatin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCDebit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBalanceDebit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBalanceCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TxtFirstTimeGoods = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.BtnLocate = New System.Windows.Forms.Button()
        Me.TxtOpeningEntry = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtFilePath = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.TxtFileName = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.PnlTitle = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnRotate = New System.Windows.Forms.Button()
        Me.TabWizard.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.DgvOperate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.PnlTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabWizard
        '
        resources.ApplyResources(Me.TabWizard, "TabWizard")
        Me.TabWizard.Controls.Add(Me.TabPage1)
        Me.TabWizard.Controls.Add(Me.TabPage2)
        Me.TabWizard.Controls.Add(Me.TabPage3)
        Me.TabWizard.Controls.Add(Me.TabPage4)
        Me.TabWizard.Controls.Add(Me.TabPage5)
        Me.TabWizard.Controls.Add(Me.TabPage6)
        Me.TabWizard.Name = "TabWizard"
        Me.TabWizard.SelectedIndex = 0
        Me.TabWizard.TabStop = False
        Me.TabWizard.Tag = "0"
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Name = "Label12"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Name = "Label14"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Name = "Label2"
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.CmbAccountStoreMaterials)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.CmbMainCurrency)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.CmbAccountCutting)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.CmbAccountCapital)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'CmbAccountStoreMaterials
        '
        resources.ApplyResources(Me.CmbAccountStoreMaterials, "CmbAccountStoreMaterials")
        Me.CmbAccountStoreMaterials.FormattingEnabled = True
        Me.CmbAccountStoreMaterials.Name = "CmbAccountStoreMaterials"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Name = "Label28"
        '
        'CmbMainCurrency
        '
        resources.ApplyResources(Me.CmbMainCurrency, "CmbMainCurrency")
        Me.CmbMainCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMainCurrency.FormattingEnabled = True
        Me.CmbMainCurrency.Name = "CmbMainCurrency"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Name = "Label19"
        '
        'CmbAccountCutting
        '
        resources.ApplyResources(Me.CmbAccountCutting, "CmbAccountCutting")
        Me.CmbAccountCutting.FormattingEnabled = True
        Me.CmbAccountCutting.Name = "CmbAccountCutting"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Name = "Label18"
        '
        'CmbAccountCapital
        '
        resources.ApplyResources(Me.CmbAccountCapital, "CmbAccountCapital")
        Me.CmbAccountCapital.FormattingEnabled = True
        Me.CmbAccountCapital.Name = "CmbAccountCapital"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Name = "Label11"
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.LblEntrySum)
        Me.TabPage3.Controls.Add(Me.BtnInsertEntry)
        Me.TabPage3.Controls.Add(Me.TabEntries)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Name = "Label17"
        '
        'LblEntrySum
        '
        resources.ApplyResources(Me.LblEntrySum, "LblEntrySum")
        Me.LblEntrySum.Name = "LblEntrySum"
        '
        'BtnInsertEntry
        '
        resources.ApplyResources(Me.BtnInsertEntry, "BtnInsertEntry")
        Me.BtnInsertEntry.Name = "BtnInsertEntry"
        Me.BtnInsertEntry.UseVisualStyleBackColor = True
        '
        'TabEntries
        '
        resources.ApplyResources(Me.TabEntries, "TabEntries")
        Me.TabEntries.Name = "TabEntries"
        Me.TabEntries.SelectedIndex = 0
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.LblTotal)
        Me.TabPage4.Controls.Add(Me.BtnInsertCutting)
        Me.TabPage4.Controls.Add(Me.DgvOperate)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Name = "Label20"
        '
        'LblTotal
        '
        resources.ApplyResources(Me.LblTotal, "LblTotal")
        Me.LblTotal.ForeColor = System.Drawing.Color.Black
        Me.LblTotal.Name = "LblTotal"
        '
        'BtnInsertCutting
        '
        resources.ApplyResources(Me.BtnInsertCutting, "BtnInsertCutting")
        Me.BtnInsertCutting.Name = "BtnInsertCutting"
        Me.BtnInsertCutting.UseVisualStyleBackColor = True
        '
        'DgvOperate
        '
        resources.ApplyResources(Me.DgvOperate, "DgvOperate")
        Me.DgvOperate.AllowUserToAddRows = False
        Me.DgvOperate.AllowUserToDeleteRows = False
        Me.DgvOperate.AllowUserToResizeRows = False
        Me.DgvOperate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvOperate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColCurrencyId, Me.ColCurrency, Me.ColCurrencyLatin, Me.ColCDebit, Me.ColCCredit, Me.ColPrice, Me.ColBalanceDebit, Me.ColBalanceCredit})
        Me.DgvOperate.Name = "DgvOperate"
        Me.DgvOperate.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvOperate.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvOperate.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvOperate.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DgvOperate.RowTemplate.Height = 25
        Me.DgvOperate.StandardTab = True
        '
        'ColCurrencyId
        '
        Me.ColCurrencyId.DataPropertyName = "Currency_ID"
        resources.ApplyResources(Me.ColCurrencyId, "ColCurrencyId")
        Me.ColCurrencyId.Name = "ColCurrencyId"
        Me.ColCurrencyId.ReadOnly = True
        '
        'ColCurrency
        '
        Me.ColCurrency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCurrency.DataPropertyName = "currency_name"
        resources.ApplyResources(Me.ColCurrency, "ColCurrency")
        Me.ColCurrency.Name = "ColCurrency"
        Me.ColCurrency.ReadOnly = True
        '
        'ColCurrencyLatin
        '
        Me.ColCurrencyLatin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCurrencyLatin.DataPropertyName = "currency_name_Latin"
        resources.ApplyResources(Me.ColCurrencyLatin, "ColCurrencyLatin")
        Me.ColCurrencyLatin.Name = "ColCurrencyLatin"
        Me.ColCurrencyLatin.ReadOnly = True
        '
        'ColCDebit
        '
        Me.ColCDebit.DataPropertyName = "B_Debt"
        resources.ApplyResources(Me.ColCDebit, "ColCDebit")
        Me.ColCDebit.Name = "ColCDebit"
        Me.ColCDebit.ReadOnly = True
        '
        'ColCCredit
        '
        Me.ColCCredit.DataPropertyName = "B_Credit"
        resources.ApplyResources(Me.ColCCredit, "ColCCredit")
        Me.ColCCredit.Name = "ColCCredit"
        Me.ColCCredit.ReadOnly = True
        '
        'ColPrice
        '
        Me.ColPrice.DataPropertyName = "ExchangePrice"
        resources.ApplyResources(Me.ColPrice, "ColPrice")
        Me.ColPrice.Name = "ColPrice"
        Me.ColPrice.ReadOnly = True
        '
        'ColBalanceDebit
        '
        Me.ColBalanceDebit.DataPropertyName = "Exch_Debt"
        resources.ApplyResources(Me.ColBalanceDebit, "ColBalanceDebit")
        Me.ColBalanceDebit.Name = "ColBalanceDebit"
        Me.ColBalanceDebit.ReadOnly = True
        '
        'ColBalanceCredit
        '
        Me.ColBalanceCredit.DataPropertyName = "Exch_credit"
        resources.ApplyResources(Me.ColBalanceCredit, "ColBalanceCredit")
        Me.ColBalanceCredit.Name = "ColBalanceCredit"
        Me.ColBalanceCredit.ReadOnly = True
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.TxtFirstTimeGoods)
        Me.TabPage5.Controls.Add(Me.Label21)
        Me.TabPage5.Controls.Add(Me.BtnLocate)
        Me.TabPage5.Controls.Add(Me.TxtOpeningEntry)
        Me.TabPage5.Controls.Add(Me.Label27)
        Me.TabPage5.Controls.Add(Me.TxtFilePath)
        Me.TabPage5.Controls.Add(Me.Label26)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Controls.Add(Me.DtpDate)
        Me.TabPage5.Controls.Add(Me.TxtFileName)
        Me.TabPage5.Controls.Add(Me.Label24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TxtFirstTimeGoods
        '
        resources.ApplyResources(Me.TxtFirstTimeGoods, "TxtFirstTimeGoods")
        Me.TxtFirstTimeGoods.Name = "TxtFirstTimeGoods"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'BtnLocate
        '
        resources.ApplyResources(Me.BtnLocate, "BtnLocate")
        Me.BtnLocate.Name = "BtnLocate"
        Me.BtnLocate.UseVisualStyleBackColor = True
        '
        'TxtOpeningEntry
        '
        resources.ApplyResources(Me.TxtOpeningEntry, "TxtOpeningEntry")
        Me.TxtOpeningEntry.Name = "TxtOpeningEntry"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'TxtFilePath
        '
        resources.ApplyResources(Me.TxtFilePath, "TxtFilePath")
        Me.TxtFilePath.Name = "TxtFilePath"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'DtpDate
        '
        resources.ApplyResources(Me.DtpDate, "DtpDate")
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Name = "DtpDate"
        '
        'TxtFileName
        '
        resources.ApplyResources(Me.TxtFileName, "TxtFileName")
        Me.TxtFileName.Name = "TxtFileName"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'TabPage6
        '
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Controls.Add(Me.Label23)
        Me.TabPage6.Controls.Add(Me.ProgressBar1)
        Me.TabPage6.Controls.Add(Me.Label22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Name = "Label23"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(179, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.Label22.Name = "Label22"
        '
        'PnlTitle
        '
        resources.ApplyResources(Me.PnlTitle, "PnlTitle")
        Me.PnlTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.PnlTitle.Controls.Add(Me.LblTitle)
        Me.PnlTitle.Name = "PnlTitle"
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.ForeColor = System.Drawing.Color.White
        Me.LblTitle.Name = "LblTitle"
        '
        'BtnNext
        '
        resources.ApplyResources(Me.BtnNext, "BtnNext")
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BtnRotate
        '
        resources.ApplyResources(Me.BtnRotate, "BtnRotate")
        Me.BtnRotate.Name = "BtnRotate"
        Me.BtnRotate.UseVisualStyleBackColor = True
        '
        'FrmCloseFile
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnRotate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.PnlTitle)
        Me.Controls.Add(Me.TabWizard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmCloseFile"
        Me.TabWizard.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DgvOperate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.PnlTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabWizard As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents PnlTitle As Panel
    Friend WithEvents BtnNext As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnRotate As Button
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TabEntries As TabControl
    Friend WithEvents CmbAccountCutting As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents CmbAccountCapital As ComboBox
    Friend WithEvents CmbMainCurrency As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents BtnInsertEntry As Button
    Friend WithEvents DgvOperate As DataGridView
    Friend WithEvents BtnInsertCutting As Button
    Friend WithEvents LblTitle As Label
    Friend WithEvents LblTotal As Label
    Friend WithEvents ColCurrencyId As DataGridViewTextBoxColumn
    Friend WithEvents ColCurrency As DataGridViewTextBoxColumn
    Friend WithEvents ColCurrencyLatin As DataGridViewTextBoxColumn
    Friend WithEvents ColCDebit As DataGridViewTextBoxColumn
    Friend WithEvents ColCCredit As DataGridViewTextBoxColumn
    Friend WithEvents ColPrice As DataGridViewTextBoxColumn
    Friend WithEvents ColBalanceDebit As DataGridViewTextBoxColumn
    Friend WithEvents ColBalanceCredit As DataGridViewTextBoxColumn
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents TxtFileName As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents DtpDate As DateTimePicker
    Friend WithEvents TxtFilePath As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TxtOpeningEntry As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents BtnLocate As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents TxtFirstTimeGoods As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents CmbAccountStoreMaterials As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents LblEntrySum As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label7 As Label
End Class
