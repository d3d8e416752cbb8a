<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTellers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTellers))
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.LstTellers = New System.Windows.Forms.ListView()
        Me.CmbBranch = New System.Windows.Forms.ComboBox()
        Me.TabTeller = New System.Windows.Forms.TabControl()
        Me.TabPageInformation = New System.Windows.Forms.TabPage()
        Me.LblLastUpdate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OptCash = New System.Windows.Forms.RadioButton()
        Me.OptExchange = New System.Windows.Forms.RadioButton()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtMaximum = New System.Windows.Forms.TextBox()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.ChkActivate = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.TxtNameLatin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbAccount = New System.Windows.Forms.ComboBox()
        Me.TabPageCurrencies = New System.Windows.Forms.TabPage()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.LstTellerCurrencies = New System.Windows.Forms.ListView()
        Me.LstCurrencies = New System.Windows.Forms.ListView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnMoveAll = New System.Windows.Forms.Button()
        Me.BtnMove = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnBackAll = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabTeller.SuspendLayout()
        Me.TabPageInformation.SuspendLayout()
        Me.TabPageCurrencies.SuspendLayout()
        Me.SuspendLayout()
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
        'LstTellers
        '
        resources.ApplyResources(Me.LstTellers, "LstTellers")
        Me.LstTellers.FullRowSelect = True
        Me.LstTellers.HideSelection = False
        Me.LstTellers.MultiSelect = False
        Me.LstTellers.Name = "LstTellers"
        Me.LstTellers.TabStop = False
        Me.LstTellers.UseCompatibleStateImageBehavior = False
        Me.LstTellers.View = System.Windows.Forms.View.List
        '
        'CmbBranch
        '
        resources.ApplyResources(Me.CmbBranch, "CmbBranch")
        Me.CmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBranch.FormattingEnabled = True
        Me.CmbBranch.Name = "CmbBranch"
        '
        'TabTeller
        '
        resources.ApplyResources(Me.TabTeller, "TabTeller")
        Me.TabTeller.Controls.Add(Me.TabPageInformation)
        Me.TabTeller.Controls.Add(Me.TabPageCurrencies)
        Me.TabTeller.Name = "TabTeller"
        Me.TabTeller.SelectedIndex = 0
        '
        'TabPageInformation
        '
        resources.ApplyResources(Me.TabPageInformation, "TabPageInformation")
        Me.TabPageInformation.Controls.Add(Me.LblLastUpdate)
        Me.TabPageInformation.Controls.Add(Me.Label5)
        Me.TabPageInformation.Controls.Add(Me.OptCash)
        Me.TabPageInformation.Controls.Add(Me.OptExchange)
        Me.TabPageInformation.Controls.Add(Me.TxtNote)
        Me.TabPageInformation.Controls.Add(Me.Label4)
        Me.TabPageInformation.Controls.Add(Me.Label10)
        Me.TabPageInformation.Controls.Add(Me.Label9)
        Me.TabPageInformation.Controls.Add(Me.TxtMaximum)
        Me.TabPageInformation.Controls.Add(Me.CmbCurrency)
        Me.TabPageInformation.Controls.Add(Me.ChkActivate)
        Me.TabPageInformation.Controls.Add(Me.Label1)
        Me.TabPageInformation.Controls.Add(Me.TxtName)
        Me.TabPageInformation.Controls.Add(Me.TxtNameLatin)
        Me.TabPageInformation.Controls.Add(Me.Label3)
        Me.TabPageInformation.Controls.Add(Me.Label2)
        Me.TabPageInformation.Controls.Add(Me.CmbAccount)
        Me.TabPageInformation.Name = "TabPageInformation"
        Me.TabPageInformation.UseVisualStyleBackColor = True
        '
        'LblLastUpdate
        '
        resources.ApplyResources(Me.LblLastUpdate, "LblLastUpdate")
        Me.LblLastUpdate.Name = "LblLastUpdate"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'OptCash
        '
        resources.ApplyResources(Me.OptCash, "OptCash")
        Me.OptCash.Name = "OptCash"
        Me.OptCash.UseVisualStyleBackColor = True
        '
        'OptExchange
        '
        resources.ApplyResources(Me.OptExchange, "OptExchange")
        Me.OptExchange.Checked = True
        Me.OptExchange.Name = "OptExchange"
        Me.OptExchange.TabStop = True
        Me.OptExchange.UseVisualStyleBackColor = True
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.Name = "TxtNote"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'TxtMaximum
        '
        resources.ApplyResources(Me.TxtMaximum, "TxtMaximum")
        Me.TxtMaximum.Name = "TxtMaximum"
        '
        'CmbCurrency
        '
        resources.ApplyResources(Me.CmbCurrency, "CmbCurrency")
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.FormattingEnabled = True
        Me.CmbCurrency.Name = "CmbCurrency"
        '
        'ChkActivate
        '
        resources.ApplyResources(Me.ChkActivate, "ChkActivate")
        Me.ChkActivate.Checked = True
        Me.ChkActivate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActivate.Name = "ChkActivate"
        Me.ChkActivate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TxtName
        '
        resources.ApplyResources(Me.TxtName, "TxtName")
        Me.TxtName.Name = "TxtName"
        '
        'TxtNameLatin
        '
        resources.ApplyResources(Me.TxtNameLatin, "TxtNameLatin")
        Me.TxtNameLatin.Name = "TxtNameLatin"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbAccount
        '
        resources.ApplyResources(Me.CmbAccount, "CmbAccount")
        Me.CmbAccount.FormattingEnabled = True
        Me.CmbAccount.Name = "CmbAccount"
        '
        'TabPageCurrencies
        '
        resources.ApplyResources(Me.TabPageCurrencies, "TabPageCurrencies")
        Me.TabPageCurrencies.Controls.Add(Me.BtnUp)
        Me.TabPageCurrencies.Controls.Add(Me.BtnDown)
        Me.TabPageCurrencies.Controls.Add(Me.LstTellerCurrencies)
        Me.TabPageCurrencies.Controls.Add(Me.LstCurrencies)
        Me.TabPageCurrencies.Controls.Add(Me.Label14)
        Me.TabPageCurrencies.Controls.Add(Me.Label13)
        Me.TabPageCurrencies.Controls.Add(Me.BtnMoveAll)
        Me.TabPageCurrencies.Controls.Add(Me.BtnMove)
        Me.TabPageCurrencies.Controls.Add(Me.BtnBack)
        Me.TabPageCurrencies.Controls.Add(Me.BtnBackAll)
        Me.TabPageCurrencies.Name = "TabPageCurrencies"
        Me.TabPageCurrencies.UseVisualStyleBackColor = True
        '
        'BtnUp
        '
        resources.ApplyResources(Me.BtnUp, "BtnUp")
        Me.BtnUp.BackColor = System.Drawing.SystemColors.Control
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.UseVisualStyleBackColor = False
        '
        'BtnDown
        '
        resources.ApplyResources(Me.BtnDown, "BtnDown")
        Me.BtnDown.BackColor = System.Drawing.SystemColors.Control
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.UseVisualStyleBackColor = False
        '
        'LstTellerCurrencies
        '
        resources.ApplyResources(Me.LstTellerCurrencies, "LstTellerCurrencies")
        Me.LstTellerCurrencies.FullRowSelect = True
        Me.LstTellerCurrencies.HideSelection = False
        Me.LstTellerCurrencies.MultiSelect = False
        Me.LstTellerCurrencies.Name = "LstTellerCurrencies"
        Me.LstTellerCurrencies.TabStop = False
        Me.LstTellerCurrencies.UseCompatibleStateImageBehavior = False
        Me.LstTellerCurrencies.View = System.Windows.Forms.View.List
        '
        'LstCurrencies
        '
        resources.ApplyResources(Me.LstCurrencies, "LstCurrencies")
        Me.LstCurrencies.FullRowSelect = True
        Me.LstCurrencies.HideSelection = False
        Me.LstCurrencies.MultiSelect = False
        Me.LstCurrencies.Name = "LstCurrencies"
        Me.LstCurrencies.TabStop = False
        Me.LstCurrencies.UseCompatibleStateImageBehavior = False
        Me.LstCurrencies.View = System.Windows.Forms.View.List
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'BtnMoveAll
        '
        resources.ApplyResources(Me.BtnMoveAll, "BtnMoveAll")
        Me.BtnMoveAll.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMoveAll.Name = "BtnMoveAll"
        Me.BtnMoveAll.UseVisualStyleBackColor = False
        '
        'BtnMove
        '
        resources.ApplyResources(Me.BtnMove, "BtnMove")
        Me.BtnMove.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMove.Name = "BtnMove"
        Me.BtnMove.UseVisualStyleBackColor = False
        '
        'BtnBack
        '
        resources.ApplyResources(Me.BtnBack, "BtnBack")
        Me.BtnBack.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.UseVisualStyleBackColor = False
        '
        'BtnBackAll
        '
        resources.ApplyResources(Me.BtnBackAll, "BtnBackAll")
        Me.BtnBackAll.BackColor = System.Drawing.SystemColors.Control
        Me.BtnBackAll.Name = "BtnBackAll"
        Me.BtnBackAll.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'FrmTellers
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.LstTellers)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.TabTeller)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.CmbBranch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmTellers"
        Me.TabTeller.ResumeLayout(False)
        Me.TabPageInformation.ResumeLayout(False)
        Me.TabPageInformation.PerformLayout()
        Me.TabPageCurrencies.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents ChkActivate As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNameLatin As System.Windows.Forms.TextBox
    Friend WithEvents CmbAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabTeller As System.Windows.Forms.TabControl
    Friend WithEvents TabPageInformation As System.Windows.Forms.TabPage
    Friend WithEvents TabPageCurrencies As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtMaximum As System.Windows.Forms.TextBox
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents BtnMoveAll As System.Windows.Forms.Button
    Friend WithEvents BtnMove As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents BtnBackAll As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LstCurrencies As System.Windows.Forms.ListView
    Friend WithEvents LstTellerCurrencies As System.Windows.Forms.ListView
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents CmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents LstTellers As System.Windows.Forms.ListView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblLastUpdate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OptCash As System.Windows.Forms.RadioButton
    Friend WithEvents OptExchange As System.Windows.Forms.RadioButton
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
