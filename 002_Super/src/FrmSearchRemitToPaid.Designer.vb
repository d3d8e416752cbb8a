<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSearchRemitToPaid
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblGeneralNo = New System.Windows.Forms.Label()
        Me.LblAmount = New System.Windows.Forms.Label()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.LblAddress = New System.Windows.Forms.Label()
        Me.TxtSearchGeneralNo = New System.Windows.Forms.TextBox()
        Me.TxtSearchAmount = New System.Windows.Forms.TextBox()
        Me.TxtSearchPhone = New System.Windows.Forms.TextBox()
        Me.TxtSearchAddress = New System.Windows.Forms.TextBox()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.DgvResult = New System.Windows.Forms.DataGridView()
        Me.ColGeneralNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCommission = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDeserve = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBeneficiary = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBeneficiaryPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBeneficiaryAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReceiptAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFromBranch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        CType(Me.DgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Search boxes, each under its label
        '
        Me.LblGeneralNo.Location = New System.Drawing.Point(12, 9)
        Me.LblGeneralNo.Size = New System.Drawing.Size(150, 18)
        Me.LblAmount.Location = New System.Drawing.Point(172, 9)
        Me.LblAmount.Size = New System.Drawing.Size(150, 18)
        Me.LblPhone.Location = New System.Drawing.Point(332, 9)
        Me.LblPhone.Size = New System.Drawing.Size(150, 18)
        Me.LblAddress.Location = New System.Drawing.Point(492, 9)
        Me.LblAddress.Size = New System.Drawing.Size(250, 18)
        Me.TxtSearchGeneralNo.Name = "TxtSearchGeneralNo"
        Me.TxtSearchGeneralNo.Location = New System.Drawing.Point(12, 30)
        Me.TxtSearchGeneralNo.Size = New System.Drawing.Size(150, 20)
        Me.TxtSearchGeneralNo.TabIndex = 0
        Me.TxtSearchAmount.Name = "TxtSearchAmount"
        Me.TxtSearchAmount.Location = New System.Drawing.Point(172, 30)
        Me.TxtSearchAmount.Size = New System.Drawing.Size(150, 20)
        Me.TxtSearchAmount.TabIndex = 1
        Me.TxtSearchPhone.Name = "TxtSearchPhone"
        Me.TxtSearchPhone.Location = New System.Drawing.Point(332, 30)
        Me.TxtSearchPhone.Size = New System.Drawing.Size(150, 20)
        Me.TxtSearchPhone.TabIndex = 2
        Me.TxtSearchAddress.Name = "TxtSearchAddress"
        Me.TxtSearchAddress.Location = New System.Drawing.Point(492, 30)
        Me.TxtSearchAddress.Size = New System.Drawing.Size(250, 20)
        Me.TxtSearchAddress.TabIndex = 3
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Location = New System.Drawing.Point(752, 28)
        Me.BtnPreview.Size = New System.Drawing.Size(100, 25)
        Me.BtnPreview.TabIndex = 4
        '
        'DgvResult: the remittances ready to pay
        '
        Me.DgvResult.AllowUserToAddRows = False
        Me.DgvResult.AllowUserToDeleteRows = False
        Me.DgvResult.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColGeneralNo, Me.ColDate, Me.ColCurrency, Me.ColAmount, Me.ColCommission, Me.ColPaid, Me.ColDeserve, Me.ColSender, Me.ColBeneficiary, Me.ColBeneficiaryPhone, Me.ColBeneficiaryAddress, Me.ColReceiptAccount, Me.ColFromBranch})
        Me.DgvResult.Location = New System.Drawing.Point(12, 62)
        Me.DgvResult.MultiSelect = False
        Me.DgvResult.Name = "DgvResult"
        Me.DgvResult.ReadOnly = True
        Me.DgvResult.RowHeadersVisible = False
        Me.DgvResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvResult.Size = New System.Drawing.Size(976, 360)
        Me.DgvResult.TabIndex = 5
        Me.ColGeneralNo.DataPropertyName = "R_UID"
        Me.ColGeneralNo.Name = "ColGeneralNo"
        Me.ColDate.DataPropertyName = "R_Date"
        Me.ColDate.Name = "ColDate"
        Me.ColCurrency.DataPropertyName = "R_currency_name"
        Me.ColCurrency.Name = "ColCurrency"
        Me.ColAmount.DataPropertyName = "R_Amount"
        Me.ColAmount.Name = "ColAmount"
        Me.ColCommission.DataPropertyName = "R_Commission_V"
        Me.ColCommission.Name = "ColCommission"
        Me.ColPaid.DataPropertyName = "Total_Paid"
        Me.ColPaid.Name = "ColPaid"
        Me.ColDeserve.DataPropertyName = "DeserveAmount"
        Me.ColDeserve.Name = "ColDeserve"
        Me.ColSender.DataPropertyName = "SenderName"
        Me.ColSender.Name = "ColSender"
        Me.ColBeneficiary.DataPropertyName = "BeneficiaryName"
        Me.ColBeneficiary.Name = "ColBeneficiary"
        Me.ColBeneficiaryPhone.DataPropertyName = "Beneficiary_Phones"
        Me.ColBeneficiaryPhone.Name = "ColBeneficiaryPhone"
        Me.ColBeneficiaryAddress.DataPropertyName = "Beneficiary_Address"
        Me.ColBeneficiaryAddress.Name = "ColBeneficiaryAddress"
        Me.ColReceiptAccount.Name = "ColReceiptAccount"
        Me.ColFromBranch.Name = "ColFromBranch"
        '
        'BtnOk, BtnCancel
        '
        Me.BtnOk.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Location = New System.Drawing.Point(807, 432)
        Me.BtnOk.Size = New System.Drawing.Size(88, 27)
        Me.BtnOk.TabIndex = 6
        Me.BtnCancel.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Location = New System.Drawing.Point(900, 432)
        Me.BtnCancel.Size = New System.Drawing.Size(88, 27)
        Me.BtnCancel.TabIndex = 7
        '
        'FrmSearchRemitToPaid
        '
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(1000, 471)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblGeneralNo, Me.LblAmount, Me.LblPhone, Me.LblAddress, Me.TxtSearchGeneralNo, Me.TxtSearchAmount, Me.TxtSearchPhone, Me.TxtSearchAddress, Me.BtnPreview, Me.DgvResult, Me.BtnOk, Me.BtnCancel})
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSearchRemitToPaid"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.DgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblGeneralNo As System.Windows.Forms.Label
    Friend WithEvents LblAmount As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblAddress As System.Windows.Forms.Label
    Friend WithEvents TxtSearchGeneralNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtSearchAmount As System.Windows.Forms.TextBox
    Friend WithEvents TxtSearchPhone As System.Windows.Forms.TextBox
    Friend WithEvents TxtSearchAddress As System.Windows.Forms.TextBox
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents DgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents ColGeneralNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCommission As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDeserve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBeneficiary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBeneficiaryPhone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBeneficiaryAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReceiptAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFromBranch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
