<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAccountsClosing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAccountsClosing))
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnSetting = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbAccount = New System.Windows.Forms.ComboBox()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.LnkRead = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.LblResult = New System.Windows.Forms.Label()
        Me.DgvTotal = New Super.exDataGridView()
        Me.ColSumCurrency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSumDebit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSumCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiffDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgvDetails = New Super.exDataGridView()
        Me.ColAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDebit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgvTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.ForeColor = System.Drawing.Color.Black
        Me.LblTitle.Name = "LblTitle"
        '
        'BtnFirst
        '
        resources.ApplyResources(Me.BtnFirst, "BtnFirst")
        Me.BtnFirst.BackColor = System.Drawing.SystemColors.Control
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.TabStop = False
        Me.BtnFirst.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.TabStop = False
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'TxtRecordNum
        '
        resources.ApplyResources(Me.TxtRecordNum, "TxtRecordNum")
        Me.TxtRecordNum.Name = "TxtRecordNum"
        Me.TxtRecordNum.TabStop = False
        '
        'LblRecordCount
        '
        resources.ApplyResources(Me.LblRecordCount, "LblRecordCount")
        Me.LblRecordCount.Name = "LblRecordCount"
        '
        'BtnNext
        '
        resources.ApplyResources(Me.BtnNext, "BtnNext")
        Me.BtnNext.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.TabStop = False
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'BtnLast
        '
        resources.ApplyResources(Me.BtnLast, "BtnLast")
        Me.BtnLast.BackColor = System.Drawing.SystemColors.Control
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.TabStop = False
        Me.BtnLast.UseVisualStyleBackColor = False
        '
        'BtnSetting
        '
        resources.ApplyResources(Me.BtnSetting, "BtnSetting")
        Me.BtnSetting.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSetting.Name = "BtnSetting"
        Me.BtnSetting.TabStop = False
        Me.BtnSetting.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'DtpDate
        '
        resources.ApplyResources(Me.DtpDate, "DtpDate")
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Name = "DtpDate"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'CmbAccount
        '
        Me.CmbAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbAccount, "CmbAccount")
        Me.CmbAccount.Name = "CmbAccount"
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.Name = "TxtNote"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnNew
        '
        resources.ApplyResources(Me.BtnNew, "BtnNew")
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'LnkRead
        '
        resources.ApplyResources(Me.LnkRead, "LnkRead")
        Me.LnkRead.Name = "LnkRead"
        Me.LnkRead.TabStop = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCurrency, "CmbCurrency")
        Me.CmbCurrency.Name = "CmbCurrency"
        '
        'LblResult
        '
        resources.ApplyResources(Me.LblResult, "LblResult")
        Me.LblResult.Name = "LblResult"
        '
        'DgvTotal
        '
        resources.ApplyResources(Me.DgvTotal, "DgvTotal")
        Me.DgvTotal.AllowUserToAddRows = False
        Me.DgvTotal.AllowUserToDeleteRows = False
        Me.DgvTotal.BackgroundColor = System.Drawing.Color.LightGray
        Me.DgvTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvTotal.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DgvTotal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvTotal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSumCurrency, Me.ColSumDebit, Me.ColSumCredit, Me.ColDiff, Me.ColDiffDesc})
        Me.DgvTotal.Name = "DgvTotal"
        Me.DgvTotal.ReadOnly = True
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvTotal.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.DgvTotal.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvTotal.StandardTab = True
        Me.DgvTotal.Tag = "0"
        '
        'ColSumCurrency
        '
        Me.ColSumCurrency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColSumCurrency, "ColSumCurrency")
        Me.ColSumCurrency.Name = "ColSumCurrency"
        Me.ColSumCurrency.ReadOnly = True
        '
        'ColSumDebit
        '
        resources.ApplyResources(Me.ColSumDebit, "ColSumDebit")
        Me.ColSumDebit.Name = "ColSumDebit"
        Me.ColSumDebit.ReadOnly = True
        '
        'ColSumCredit
        '
        resources.ApplyResources(Me.ColSumCredit, "ColSumCredit")
        Me.ColSumCredit.Name = "ColSumCredit"
        Me.ColSumCredit.ReadOnly = True
        '
        'ColDiff
        '
        resources.ApplyResources(Me.ColDiff, "ColDiff")
        Me.ColDiff.Name = "ColDiff"
        Me.ColDiff.ReadOnly = True
        '
        'ColDiffDesc
        '
        resources.ApplyResources(Me.ColDiffDesc, "ColDiffDesc")
        Me.ColDiffDesc.Name = "ColDiffDesc"
        Me.ColDiffDesc.ReadOnly = True
        '
        'DgvDetails
        '
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.AllowUserToAddRows = False
        Me.DgvDetails.AllowUserToDeleteRows = False
        Me.DgvDetails.BackgroundColor = System.Drawing.Color.LightGray
        Me.DgvDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccount, Me.ColCurrency, Me.ColDebit, Me.ColCredit, Me.ColNote})
        Me.DgvDetails.Name = "DgvDetails"
        Me.DgvDetails.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DgvDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvDetails.StandardTab = True
        Me.DgvDetails.Tag = "0"
        '
        'ColAccount
        '
        resources.ApplyResources(Me.ColAccount, "ColAccount")
        Me.ColAccount.Name = "ColAccount"
        Me.ColAccount.ReadOnly = True
        '
        'ColCurrency
        '
        resources.ApplyResources(Me.ColCurrency, "ColCurrency")
        Me.ColCurrency.Name = "ColCurrency"
        Me.ColCurrency.ReadOnly = True
        '
        'ColDebit
        '
        resources.ApplyResources(Me.ColDebit, "ColDebit")
        Me.ColDebit.Name = "ColDebit"
        Me.ColDebit.ReadOnly = True
        '
        'ColCredit
        '
        resources.ApplyResources(Me.ColCredit, "ColCredit")
        Me.ColCredit.Name = "ColCredit"
        Me.ColCredit.ReadOnly = True
        '
        'ColNote
        '
        Me.ColNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColNote, "ColNote")
        Me.ColNote.Name = "ColNote"
        Me.ColNote.ReadOnly = True
        '
        'FrmAccountsClosing
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LblResult)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(Me.DgvTotal)
        Me.Controls.Add(Me.LnkRead)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.DgvDetails)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbAccount)
        Me.Controls.Add(Me.DtpDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnSetting)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.TxtRecordNum)
        Me.Controls.Add(Me.LblRecordCount)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmAccountsClosing"
        CType(Me.DgvTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents BtnFirst As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents TxtRecordNum As System.Windows.Forms.TextBox
    Friend WithEvents LblRecordCount As System.Windows.Forms.Label
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnLast As System.Windows.Forms.Button
    Friend WithEvents BtnSetting As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbAccount As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DgvDetails As Super.exDataGridView
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents LnkRead As System.Windows.Forms.LinkLabel
    Friend WithEvents ColAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDebit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCredit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DgvTotal As Super.exDataGridView
    Friend WithEvents ColSumCurrency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSumDebit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSumCredit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiffDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents LblResult As System.Windows.Forms.Label
End Class
