<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPaidMovements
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaidMovements))
        Me.GrpRemitInformation = New System.Windows.Forms.GroupBox()
        Me.LblRemitCurrency = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LblRemitRemainder = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblRemitTotalPaid = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LblRemitAmount = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblRemitFromBranch = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblRemitReceiptAccount = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblRemitDate = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblRemitGeneralNo = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.DgvPaids = New Super.exDataGridView()
        Me.ColId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColKind = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOperate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrencyId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAccountId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranchId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpRemitInformation.SuspendLayout()
        CType(Me.DgvPaids, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpRemitInformation
        '
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitCurrency)
        Me.GrpRemitInformation.Controls.Add(Me.Label36)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitRemainder)
        Me.GrpRemitInformation.Controls.Add(Me.Label1)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitTotalPaid)
        Me.GrpRemitInformation.Controls.Add(Me.Label42)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitAmount)
        Me.GrpRemitInformation.Controls.Add(Me.Label38)
        Me.GrpRemitInformation.Controls.Add(Me.GroupBox3)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitFromBranch)
        Me.GrpRemitInformation.Controls.Add(Me.Label34)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitReceiptAccount)
        Me.GrpRemitInformation.Controls.Add(Me.Label32)
        Me.GrpRemitInformation.Controls.Add(Me.GroupBox2)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitDate)
        Me.GrpRemitInformation.Controls.Add(Me.Label30)
        Me.GrpRemitInformation.Controls.Add(Me.LblRemitGeneralNo)
        Me.GrpRemitInformation.Controls.Add(Me.Label28)
        resources.ApplyResources(Me.GrpRemitInformation, "GrpRemitInformation")
        Me.GrpRemitInformation.Name = "GrpRemitInformation"
        Me.GrpRemitInformation.TabStop = False
        '
        'LblRemitCurrency
        '
        resources.ApplyResources(Me.LblRemitCurrency, "LblRemitCurrency")
        Me.LblRemitCurrency.Name = "LblRemitCurrency"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.Gray
        Me.Label36.Name = "Label36"
        '
        'LblRemitRemainder
        '
        resources.ApplyResources(Me.LblRemitRemainder, "LblRemitRemainder")
        Me.LblRemitRemainder.Name = "LblRemitRemainder"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Name = "Label1"
        '
        'LblRemitTotalPaid
        '
        resources.ApplyResources(Me.LblRemitTotalPaid, "LblRemitTotalPaid")
        Me.LblRemitTotalPaid.Name = "LblRemitTotalPaid"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.Gray
        Me.Label42.Name = "Label42"
        '
        'LblRemitAmount
        '
        resources.ApplyResources(Me.LblRemitAmount, "LblRemitAmount")
        Me.LblRemitAmount.Name = "LblRemitAmount"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.Gray
        Me.Label38.Name = "Label38"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'LblRemitFromBranch
        '
        resources.ApplyResources(Me.LblRemitFromBranch, "LblRemitFromBranch")
        Me.LblRemitFromBranch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRemitFromBranch.Name = "LblRemitFromBranch"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.Gray
        Me.Label34.Name = "Label34"
        '
        'LblRemitReceiptAccount
        '
        resources.ApplyResources(Me.LblRemitReceiptAccount, "LblRemitReceiptAccount")
        Me.LblRemitReceiptAccount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblRemitReceiptAccount.Name = "LblRemitReceiptAccount"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Name = "Label32"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'LblRemitDate
        '
        resources.ApplyResources(Me.LblRemitDate, "LblRemitDate")
        Me.LblRemitDate.Name = "LblRemitDate"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Gray
        Me.Label30.Name = "Label30"
        '
        'LblRemitGeneralNo
        '
        resources.ApplyResources(Me.LblRemitGeneralNo, "LblRemitGeneralNo")
        Me.LblRemitGeneralNo.Name = "LblRemitGeneralNo"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Gray
        Me.Label28.Name = "Label28"
        '
        'DgvPaids
        '
        Me.DgvPaids.AllowUserToAddRows = False
        Me.DgvPaids.AllowUserToDeleteRows = False
        Me.DgvPaids.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DgvPaids, "DgvPaids")
        Me.DgvPaids.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvPaids.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId, Me.ColKind, Me.ColDate, Me.ColOperate, Me.ColCurrencyId, Me.ColCurrency, Me.ColAmount, Me.ColAccountId, Me.ColAccount, Me.ColBranchId, Me.ColBranch, Me.ColUser})
        Me.DgvPaids.MultiSelect = False
        Me.DgvPaids.Name = "DgvPaids"
        Me.DgvPaids.ReadOnly = True
        Me.DgvPaids.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvPaids.StandardTab = True
        Me.DgvPaids.TabStop = False
        '
        'ColId
        '
        Me.ColId.DataPropertyName = "ID"
        resources.ApplyResources(Me.ColId, "ColId")
        Me.ColId.Name = "ColId"
        Me.ColId.ReadOnly = True
        '
        'ColKind
        '
        Me.ColKind.DataPropertyName = "P_Kind"
        resources.ApplyResources(Me.ColKind, "ColKind")
        Me.ColKind.Name = "ColKind"
        Me.ColKind.ReadOnly = True
        '
        'ColDate
        '
        Me.ColDate.DataPropertyName = "Paid_Date"
        resources.ApplyResources(Me.ColDate, "ColDate")
        Me.ColDate.Name = "ColDate"
        Me.ColDate.ReadOnly = True
        '
        'ColOperate
        '
        Me.ColOperate.DataPropertyName = "Operate_Title"
        resources.ApplyResources(Me.ColOperate, "ColOperate")
        Me.ColOperate.Name = "ColOperate"
        Me.ColOperate.ReadOnly = True
        '
        'ColCurrencyId
        '
        Me.ColCurrencyId.DataPropertyName = "Paid_Currency_ID"
        resources.ApplyResources(Me.ColCurrencyId, "ColCurrencyId")
        Me.ColCurrencyId.Name = "ColCurrencyId"
        Me.ColCurrencyId.ReadOnly = True
        '
        'ColCurrency
        '
        Me.ColCurrency.DataPropertyName = "Paid_currency_name"
        resources.ApplyResources(Me.ColCurrency, "ColCurrency")
        Me.ColCurrency.Name = "ColCurrency"
        Me.ColCurrency.ReadOnly = True
        '
        'ColAmount
        '
        Me.ColAmount.DataPropertyName = "Total_Paid_Amount"
        resources.ApplyResources(Me.ColAmount, "ColAmount")
        Me.ColAmount.Name = "ColAmount"
        Me.ColAmount.ReadOnly = True
        '
        'ColAccountId
        '
        Me.ColAccountId.DataPropertyName = "Paid_Account_ID"
        resources.ApplyResources(Me.ColAccountId, "ColAccountId")
        Me.ColAccountId.Name = "ColAccountId"
        Me.ColAccountId.ReadOnly = True
        '
        'ColAccount
        '
        Me.ColAccount.DataPropertyName = "Paid_Account"
        resources.ApplyResources(Me.ColAccount, "ColAccount")
        Me.ColAccount.Name = "ColAccount"
        Me.ColAccount.ReadOnly = True
        '
        'ColBranchId
        '
        Me.ColBranchId.DataPropertyName = "Branch_ID"
        resources.ApplyResources(Me.ColBranchId, "ColBranchId")
        Me.ColBranchId.Name = "ColBranchId"
        Me.ColBranchId.ReadOnly = True
        '
        'ColBranch
        '
        Me.ColBranch.DataPropertyName = "Branch_Name"
        resources.ApplyResources(Me.ColBranch, "ColBranch")
        Me.ColBranch.Name = "ColBranch"
        Me.ColBranch.ReadOnly = True
        '
        'ColUser
        '
        Me.ColUser.DataPropertyName = "Login_Name"
        resources.ApplyResources(Me.ColUser, "ColUser")
        Me.ColUser.Name = "ColUser"
        Me.ColUser.ReadOnly = True
        '
        'FrmPaidMovements
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DgvPaids)
        Me.Controls.Add(Me.GrpRemitInformation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmPaidMovements"
        Me.GrpRemitInformation.ResumeLayout(False)
        Me.GrpRemitInformation.PerformLayout()
        CType(Me.DgvPaids, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpRemitInformation As System.Windows.Forms.GroupBox
    Friend WithEvents LblRemitTotalPaid As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LblRemitAmount As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblRemitFromBranch As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LblRemitReceiptAccount As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblRemitDate As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LblRemitGeneralNo As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents DgvPaids As exDataGridView
    Friend WithEvents LblRemitRemainder As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblRemitCurrency As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ColId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKind As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOperate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrencyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAccountId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranchId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUser As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
