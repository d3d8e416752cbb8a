<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTransactions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTransactions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.ChkShowConfirmTransaction = New System.Windows.Forms.CheckBox()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbToTeller = New System.Windows.Forms.ComboBox()
        Me.CmbFromBranch = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbToBranch = New System.Windows.Forms.ComboBox()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.CmbFromTeller = New System.Windows.Forms.ComboBox()
        Me.DgvTransactions = New System.Windows.Forms.DataGridView()
        Me.ColId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranchFromId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranchFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTellerFromId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTellerFrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranchToId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranchTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTellerToId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTellerTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConfirm = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColUserId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DgvTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnNew)
        Me.GroupBox1.Controls.Add(Me.ChkShowConfirmTransaction)
        Me.GroupBox1.Controls.Add(Me.BtnPreview)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CmbToTeller)
        Me.GroupBox1.Controls.Add(Me.CmbFromBranch)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.CmbToBranch)
        Me.GroupBox1.Controls.Add(Me.DtpToDate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DtpFromDate)
        Me.GroupBox1.Controls.Add(Me.CmbFromTeller)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'BtnNew
        '
        resources.ApplyResources(Me.BtnNew, "BtnNew")
        Me.BtnNew.ImageList = Me.ImgLstButton
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.UseVisualStyleBackColor = True
        '
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "New.PNG")
        '
        'ChkShowConfirmTransaction
        '
        resources.ApplyResources(Me.ChkShowConfirmTransaction, "ChkShowConfirmTransaction")
        Me.ChkShowConfirmTransaction.BackColor = System.Drawing.SystemColors.Control
        Me.ChkShowConfirmTransaction.Name = "ChkShowConfirmTransaction"
        Me.ChkShowConfirmTransaction.UseVisualStyleBackColor = False
        '
        'BtnPreview
        '
        resources.ApplyResources(Me.BtnPreview, "BtnPreview")
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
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
        'CmbToTeller
        '
        Me.CmbToTeller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbToTeller.FormattingEnabled = True
        resources.ApplyResources(Me.CmbToTeller, "CmbToTeller")
        Me.CmbToTeller.Name = "CmbToTeller"
        '
        'CmbFromBranch
        '
        Me.CmbFromBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFromBranch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbFromBranch, "CmbFromBranch")
        Me.CmbFromBranch.Name = "CmbFromBranch"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'CmbToBranch
        '
        Me.CmbToBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbToBranch.FormattingEnabled = True
        resources.ApplyResources(Me.CmbToBranch, "CmbToBranch")
        Me.CmbToBranch.Name = "CmbToBranch"
        '
        'DtpToDate
        '
        Me.DtpToDate.Checked = False
        resources.ApplyResources(Me.DtpToDate, "DtpToDate")
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.ShowCheckBox = True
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
        'CmbFromTeller
        '
        Me.CmbFromTeller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFromTeller.FormattingEnabled = True
        resources.ApplyResources(Me.CmbFromTeller, "CmbFromTeller")
        Me.CmbFromTeller.Name = "CmbFromTeller"
        '
        'DgvTransactions
        '
        Me.DgvTransactions.AllowUserToAddRows = False
        Me.DgvTransactions.AllowUserToDeleteRows = False
        Me.DgvTransactions.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DgvTransactions, "DgvTransactions")
        Me.DgvTransactions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvTransactions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColId, Me.ColDate, Me.ColNo, Me.ColBranchFromId, Me.ColBranchFrom, Me.ColTellerFromId, Me.ColTellerFrom, Me.ColBranchToId, Me.ColBranchTo, Me.ColTellerToId, Me.ColTellerTo, Me.ColNote, Me.ColConfirm, Me.ColUserId})
        Me.DgvTransactions.Name = "DgvTransactions"
        Me.DgvTransactions.ReadOnly = True
        Me.DgvTransactions.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        '
        'ColId
        '
        Me.ColId.DataPropertyName = "ID"
        resources.ApplyResources(Me.ColId, "ColId")
        Me.ColId.Name = "ColId"
        Me.ColId.ReadOnly = True
        '
        'ColDate
        '
        Me.ColDate.DataPropertyName = "Tran_Date"
        resources.ApplyResources(Me.ColDate, "ColDate")
        Me.ColDate.Name = "ColDate"
        Me.ColDate.ReadOnly = True
        '
        'ColNo
        '
        Me.ColNo.DataPropertyName = "Tran_No"
        resources.ApplyResources(Me.ColNo, "ColNo")
        Me.ColNo.Name = "ColNo"
        Me.ColNo.ReadOnly = True
        '
        'ColBranchFromId
        '
        Me.ColBranchFromId.DataPropertyName = "Branch_ID_F"
        resources.ApplyResources(Me.ColBranchFromId, "ColBranchFromId")
        Me.ColBranchFromId.Name = "ColBranchFromId"
        Me.ColBranchFromId.ReadOnly = True
        '
        'ColBranchFrom
        '
        Me.ColBranchFrom.DataPropertyName = "BranchFrom"
        resources.ApplyResources(Me.ColBranchFrom, "ColBranchFrom")
        Me.ColBranchFrom.Name = "ColBranchFrom"
        Me.ColBranchFrom.ReadOnly = True
        '
        'ColTellerFromId
        '
        Me.ColTellerFromId.DataPropertyName = "Teller_ID_F"
        resources.ApplyResources(Me.ColTellerFromId, "ColTellerFromId")
        Me.ColTellerFromId.Name = "ColTellerFromId"
        Me.ColTellerFromId.ReadOnly = True
        '
        'ColTellerFrom
        '
        Me.ColTellerFrom.DataPropertyName = "TellerFrom"
        resources.ApplyResources(Me.ColTellerFrom, "ColTellerFrom")
        Me.ColTellerFrom.Name = "ColTellerFrom"
        Me.ColTellerFrom.ReadOnly = True
        '
        'ColBranchToId
        '
        Me.ColBranchToId.DataPropertyName = "Branch_ID_To"
        resources.ApplyResources(Me.ColBranchToId, "ColBranchToId")
        Me.ColBranchToId.Name = "ColBranchToId"
        Me.ColBranchToId.ReadOnly = True
        '
        'ColBranchTo
        '
        Me.ColBranchTo.DataPropertyName = "BranchTo"
        resources.ApplyResources(Me.ColBranchTo, "ColBranchTo")
        Me.ColBranchTo.Name = "ColBranchTo"
        Me.ColBranchTo.ReadOnly = True
        '
        'ColTellerToId
        '
        Me.ColTellerToId.DataPropertyName = "Teller_ID_To"
        resources.ApplyResources(Me.ColTellerToId, "ColTellerToId")
        Me.ColTellerToId.Name = "ColTellerToId"
        Me.ColTellerToId.ReadOnly = True
        '
        'ColTellerTo
        '
        Me.ColTellerTo.DataPropertyName = "TellerTo"
        resources.ApplyResources(Me.ColTellerTo, "ColTellerTo")
        Me.ColTellerTo.Name = "ColTellerTo"
        Me.ColTellerTo.ReadOnly = True
        '
        'ColNote
        '
        Me.ColNote.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColNote.DataPropertyName = "Notes"
        resources.ApplyResources(Me.ColNote, "ColNote")
        Me.ColNote.Name = "ColNote"
        Me.ColNote.ReadOnly = True
        '
        'ColConfirm
        '
        Me.ColConfirm.DataPropertyName = "Confirm_Status"
        resources.ApplyResources(Me.ColConfirm, "ColConfirm")
        Me.ColConfirm.Name = "ColConfirm"
        Me.ColConfirm.ReadOnly = True
        Me.ColConfirm.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColConfirm.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColUserId
        '
        Me.ColUserId.DataPropertyName = "User_ID"
        resources.ApplyResources(Me.ColUserId, "ColUserId")
        Me.ColUserId.Name = "ColUserId"
        Me.ColUserId.ReadOnly = True
        '
        'FrmTransactions
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DgvTransactions)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "FrmTransactions"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DgvTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbFromBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbToTeller As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbToBranch As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbFromTeller As System.Windows.Forms.ComboBox
    Friend WithEvents ChkShowConfirmTransaction As System.Windows.Forms.CheckBox
    Friend WithEvents DgvTransactions As System.Windows.Forms.DataGridView
    Friend WithEvents ImgLstButton As System.Windows.Forms.ImageList
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents ColId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranchFromId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranchFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTellerFromId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTellerFrom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranchToId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranchTo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTellerToId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTellerTo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConfirm As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColUserId As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
