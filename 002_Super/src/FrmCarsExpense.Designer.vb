<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCarsExpense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCarsExpense))
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LnkCheck = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbAccount = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbMethod = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblNetWrite = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnLock = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.CMnuAccount = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMnuCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMnuLedger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CMnuBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.DgvDetails = New Super.exDataGridView()
        Me.ColType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColCar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCostCenter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProperties = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CMnuAccount.SuspendLayout()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.ForeColor = System.Drawing.Color.Black
        Me.LblTitle.Name = "LblTitle"
        '
        'TxtSearch
        '
        Me.TxtSearch.ForeColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtSearch, "TxtSearch")
        Me.TxtSearch.Name = "TxtSearch"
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
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'DtpDate
        '
        resources.ApplyResources(Me.DtpDate, "DtpDate")
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Name = "DtpDate"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'LnkCheck
        '
        resources.ApplyResources(Me.LnkCheck, "LnkCheck")
        Me.LnkCheck.Name = "LnkCheck"
        Me.LnkCheck.TabStop = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.FormattingEnabled = True
        resources.ApplyResources(Me.CmbCurrency, "CmbCurrency")
        Me.CmbCurrency.Name = "CmbCurrency"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'CmbAccount
        '
        Me.CmbAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAccount.FormattingEnabled = True
        resources.ApplyResources(Me.CmbAccount, "CmbAccount")
        Me.CmbAccount.Name = "CmbAccount"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbMethod
        '
        Me.CmbMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMethod.FormattingEnabled = True
        resources.ApplyResources(Me.CmbMethod, "CmbMethod")
        Me.CmbMethod.Name = "CmbMethod"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'LblNetWrite
        '
        resources.ApplyResources(Me.LblNetWrite, "LblNetWrite")
        Me.LblNetWrite.BackColor = System.Drawing.Color.Red
        Me.LblNetWrite.ForeColor = System.Drawing.Color.White
        Me.LblNetWrite.Name = "LblNetWrite"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnLock
        '
        resources.ApplyResources(Me.BtnLock, "BtnLock")
        Me.BtnLock.Name = "BtnLock"
        Me.BtnLock.UseVisualStyleBackColor = True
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
        'CMnuAccount
        '
        Me.CMnuAccount.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CMnuAccount.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMnuCard, Me.CMnuLedger, Me.ToolStripSeparator1, Me.CMnuBalance})
        Me.CMnuAccount.Name = "CMnuGrid"
        resources.ApplyResources(Me.CMnuAccount, "CMnuAccount")
        '
        'CMnuCard
        '
        resources.ApplyResources(Me.CMnuCard, "CMnuCard")
        Me.CMnuCard.Name = "CMnuCard"
        '
        'CMnuLedger
        '
        resources.ApplyResources(Me.CMnuLedger, "CMnuLedger")
        Me.CMnuLedger.Name = "CMnuLedger"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'CMnuBalance
        '
        resources.ApplyResources(Me.CMnuBalance, "CMnuBalance")
        Me.CMnuBalance.Name = "CMnuBalance"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'TxtTotal
        '
        resources.ApplyResources(Me.TxtTotal, "TxtTotal")
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.ReadOnly = True
        Me.TxtTotal.TabStop = False
        '
        'DgvDetails
        '
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColType, Me.ColCar, Me.ColAmount, Me.ColNote, Me.ColCostCenter, Me.ColProperties})
        Me.DgvDetails.Name = "DgvDetails"
        Me.DgvDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DgvDetails.StandardTab = True
        Me.DgvDetails.Tag = "0"
        '
        'ColType
        '
        Me.ColType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColType, "ColType")
        Me.ColType.Name = "ColType"
        '
        'ColCar
        '
        Me.ColCar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColCar.FillWeight = 23.04148!
        resources.ApplyResources(Me.ColCar, "ColCar")
        Me.ColCar.Name = "ColCar"
        Me.ColCar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColAmount
        '
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        Me.ColAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColNote
        '
        resources.ApplyResources(Me.ColNote, "ColNote")
        Me.ColNote.Name = "ColNote"
        '
        'ColCostCenter
        '
        resources.ApplyResources(Me.ColCostCenter, "ColCostCenter")
        Me.ColCostCenter.Name = "ColCostCenter"
        Me.ColCostCenter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColProperties
        '
        resources.ApplyResources(Me.ColProperties, "ColProperties")
        Me.ColProperties.Name = "ColProperties"
        '
        'FrmCarsExpense
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.TxtTotal)
        Me.Controls.Add(Me.TxtRecordNum)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnLock)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblNetWrite)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DgvDetails)
        Me.Controls.Add(Me.LnkCheck)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbAccount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbMethod)
        Me.Controls.Add(Me.DtpDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtSearch)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.LblRecordCount)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.Label11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmCarsExpense"
        Me.CMnuAccount.ResumeLayout(False)
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblTitle As Label
    Friend WithEvents TxtSearch As TextBox
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents TxtRecordNum As TextBox
    Friend WithEvents LblRecordCount As Label
    Friend WithEvents BtnNext As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DtpDate As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents LnkCheck As LinkLabel
    Friend WithEvents Label4 As Label
    Friend WithEvents CmbCurrency As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CmbAccount As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CmbMethod As ComboBox
    Friend WithEvents DgvDetails As exDataGridView
    Friend WithEvents Label5 As Label
    Friend WithEvents LblNetWrite As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnLock As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnNew As Button
    Friend WithEvents BtnSave As Button
    Friend WithEvents CMnuAccount As ContextMenuStrip
    Friend WithEvents CMnuCard As ToolStripMenuItem
    Friend WithEvents CMnuLedger As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents CMnuBalance As ToolStripMenuItem
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtTotal As TextBox
    Friend WithEvents ColType As DataGridViewComboBoxColumn
    Friend WithEvents ColCar As DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As DataGridViewTextBoxColumn
    Friend WithEvents ColNote As DataGridViewTextBoxColumn
    Friend WithEvents ColCostCenter As DataGridViewTextBoxColumn
    Friend WithEvents ColProperties As DataGridViewButtonColumn
End Class
