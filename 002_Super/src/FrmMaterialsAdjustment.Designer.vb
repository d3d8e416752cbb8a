<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMaterialsAdjustment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMaterialsAdjustment))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.TxtRecordNum = New System.Windows.Forms.TextBox()
        Me.LblRecordCount = New System.Windows.Forms.Label()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.DgvDetails = New Super.exDataGridView()
        Me.ColStore = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColMaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColRealBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCurrentBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCountIn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCountOut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit2ToUnit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColUnit3ToUnit1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'DtpDate
        '
        resources.ApplyResources(Me.DtpDate, "DtpDate")
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Name = "DtpDate"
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
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'LblTitle
        '
        resources.ApplyResources(Me.LblTitle, "LblTitle")
        Me.LblTitle.ForeColor = System.Drawing.Color.Black
        Me.LblTitle.Name = "LblTitle"
        '
        'DgvDetails
        '
        resources.ApplyResources(Me.DgvDetails, "DgvDetails")
        Me.DgvDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColStore, Me.ColMaterial, Me.ColUnit, Me.ColRealBalance, Me.ColCurrentBalance, Me.ColCountIn, Me.ColCountOut, Me.ColNote, Me.ColUnit2ToUnit1, Me.ColUnit3ToUnit1})
        Me.DgvDetails.Name = "DgvDetails"
        Me.DgvDetails.StandardTab = True
        '
        'ColStore
        '
        Me.ColStore.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColStore, "ColStore")
        Me.ColStore.Name = "ColStore"
        '
        'ColMaterial
        '
        Me.ColMaterial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.ColMaterial, "ColMaterial")
        Me.ColMaterial.Name = "ColMaterial"
        '
        'ColUnit
        '
        Me.ColUnit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.ColUnit, "ColUnit")
        Me.ColUnit.Name = "ColUnit"
        '
        'ColRealBalance
        '
        resources.ApplyResources(Me.ColRealBalance, "ColRealBalance")
        Me.ColRealBalance.Name = "ColRealBalance"
        '
        'ColCurrentBalance
        '
        resources.ApplyResources(Me.ColCurrentBalance, "ColCurrentBalance")
        Me.ColCurrentBalance.Name = "ColCurrentBalance"
        Me.ColCurrentBalance.ReadOnly = True
        '
        'ColCountIn
        '
        resources.ApplyResources(Me.ColCountIn, "ColCountIn")
        Me.ColCountIn.Name = "ColCountIn"
        Me.ColCountIn.ReadOnly = True
        '
        'ColCountOut
        '
        resources.ApplyResources(Me.ColCountOut, "ColCountOut")
        Me.ColCountOut.Name = "ColCountOut"
        Me.ColCountOut.ReadOnly = True
        '
        'ColNote
        '
        resources.ApplyResources(Me.ColNote, "ColNote")
        Me.ColNote.Name = "ColNote"
        '
        'ColUnit2ToUnit1
        '
        resources.ApplyResources(Me.ColUnit2ToUnit1, "ColUnit2ToUnit1")
        Me.ColUnit2ToUnit1.Name = "ColUnit2ToUnit1"
        '
        'ColUnit3ToUnit1
        '
        resources.ApplyResources(Me.ColUnit3ToUnit1, "ColUnit3ToUnit1")
        Me.ColUnit3ToUnit1.Name = "ColUnit3ToUnit1"
        '
        'FrmMaterialsAdjustment
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.DgvDetails)
        Me.Controls.Add(Me.DtpDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.TxtRecordNum)
        Me.Controls.Add(Me.LblRecordCount)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnLast)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmMaterialsAdjustment"
        CType(Me.DgvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnFirst As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents TxtRecordNum As System.Windows.Forms.TextBox
    Friend WithEvents LblRecordCount As System.Windows.Forms.Label
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnLast As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DgvDetails As Super.exDataGridView
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents ColStore As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColMaterial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColRealBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrentBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCountIn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCountOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit2ToUnit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit3ToUnit1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
