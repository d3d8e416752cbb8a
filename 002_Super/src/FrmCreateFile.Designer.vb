<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateFile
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFileName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFilePath = New System.Windows.Forms.TextBox()
        Me.BtnLocate = New System.Windows.Forms.Button()
        Me.LnkServerSetting = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.LnkCountries = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.LnkCurrencies = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtBranch = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtBranchLatin = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtUserName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtUserPassword = New System.Windows.Forms.TextBox()
        Me.Progress = New System.Windows.Forms.ProgressBar()
        Me.LstFiles = New System.Windows.Forms.ListView()
        Me.BtnCreate = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ColFile = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 0
        '
        'TxtFileName
        '
        Me.TxtFileName.Location = New System.Drawing.Point(130, 12)
        Me.TxtFileName.Name = "TxtFileName"
        Me.TxtFileName.Size = New System.Drawing.Size(320, 20)
        Me.TxtFileName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 2
        '
        'TxtFilePath
        '
        Me.TxtFilePath.Location = New System.Drawing.Point(130, 39)
        Me.TxtFilePath.Name = "TxtFilePath"
        Me.TxtFilePath.Size = New System.Drawing.Size(285, 20)
        Me.TxtFilePath.TabIndex = 3
        '
        'BtnLocate
        '
        Me.BtnLocate.Text = "..."
        Me.BtnLocate.UseVisualStyleBackColor = True
        Me.BtnLocate.Location = New System.Drawing.Point(421, 37)
        Me.BtnLocate.Name = "BtnLocate"
        Me.BtnLocate.Size = New System.Drawing.Size(29, 23)
        Me.BtnLocate.TabIndex = 4
        '
        'LnkServerSetting
        '
        Me.LnkServerSetting.AutoSize = True
        Me.LnkServerSetting.TabStop = True
        Me.LnkServerSetting.Location = New System.Drawing.Point(130, 66)
        Me.LnkServerSetting.Name = "LnkServerSetting"
        Me.LnkServerSetting.Size = New System.Drawing.Size(200, 13)
        Me.LnkServerSetting.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 13)
        Me.Label3.TabIndex = 6
        '
        'CmbCountry
        '
        Me.CmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCountry.Location = New System.Drawing.Point(130, 92)
        Me.CmbCountry.Name = "CmbCountry"
        Me.CmbCountry.Size = New System.Drawing.Size(230, 21)
        Me.CmbCountry.TabIndex = 7
        '
        'LnkCountries
        '
        Me.LnkCountries.TabStop = True
        Me.LnkCountries.Location = New System.Drawing.Point(366, 95)
        Me.LnkCountries.Name = "LnkCountries"
        Me.LnkCountries.Size = New System.Drawing.Size(84, 13)
        Me.LnkCountries.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 9
        '
        'CmbCurrency
        '
        Me.CmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCurrency.Location = New System.Drawing.Point(130, 119)
        Me.CmbCurrency.Name = "CmbCurrency"
        Me.CmbCurrency.Size = New System.Drawing.Size(230, 21)
        Me.CmbCurrency.TabIndex = 10
        '
        'LnkCurrencies
        '
        Me.LnkCurrencies.TabStop = True
        Me.LnkCurrencies.Location = New System.Drawing.Point(366, 122)
        Me.LnkCurrencies.Name = "LnkCurrencies"
        Me.LnkCurrencies.Size = New System.Drawing.Size(84, 13)
        Me.LnkCurrencies.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 12
        '
        'TxtBranch
        '
        Me.TxtBranch.Location = New System.Drawing.Point(130, 146)
        Me.TxtBranch.Name = "TxtBranch"
        Me.TxtBranch.Size = New System.Drawing.Size(320, 20)
        Me.TxtBranch.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 14
        '
        'TxtBranchLatin
        '
        Me.TxtBranchLatin.Location = New System.Drawing.Point(130, 173)
        Me.TxtBranchLatin.Name = "TxtBranchLatin"
        Me.TxtBranchLatin.Size = New System.Drawing.Size(320, 20)
        Me.TxtBranchLatin.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 203)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 13)
        Me.Label7.TabIndex = 16
        '
        'TxtUserName
        '
        Me.TxtUserName.Location = New System.Drawing.Point(130, 200)
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Size = New System.Drawing.Size(320, 20)
        Me.TxtUserName.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 13)
        Me.Label8.TabIndex = 18
        '
        'TxtUserPassword
        '
        Me.TxtUserPassword.UseSystemPasswordChar = True
        Me.TxtUserPassword.Location = New System.Drawing.Point(130, 227)
        Me.TxtUserPassword.Name = "TxtUserPassword"
        Me.TxtUserPassword.Size = New System.Drawing.Size(320, 20)
        Me.TxtUserPassword.TabIndex = 19
        '
        'Progress
        '
        Me.Progress.Location = New System.Drawing.Point(12, 258)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(438, 16)
        Me.Progress.TabIndex = 20
        '
        'LstFiles
        '
        Me.LstFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColFile})
        Me.LstFiles.FullRowSelect = True
        Me.LstFiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.LstFiles.HideSelection = False
        Me.LstFiles.MultiSelect = False
        Me.LstFiles.UseCompatibleStateImageBehavior = False
        Me.LstFiles.View = System.Windows.Forms.View.Details
        Me.LstFiles.Location = New System.Drawing.Point(12, 280)
        Me.LstFiles.Name = "LstFiles"
        Me.LstFiles.Size = New System.Drawing.Size(438, 200)
        Me.LstFiles.TabIndex = 21
        '
        'BtnCreate
        '
        Me.BtnCreate.UseVisualStyleBackColor = True
        Me.BtnCreate.Location = New System.Drawing.Point(294, 490)
        Me.BtnCreate.Name = "BtnCreate"
        Me.BtnCreate.Size = New System.Drawing.Size(75, 25)
        Me.BtnCreate.TabIndex = 22
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.Location = New System.Drawing.Point(375, 490)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 25)
        Me.BtnCancel.TabIndex = 23
        '
        'ColFile
        '
        Me.ColFile.Width = 410
        '
        'FrmCreateFile
        '
        Me.AcceptButton = Me.BtnCreate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(462, 527)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtFileName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtFilePath)
        Me.Controls.Add(Me.BtnLocate)
        Me.Controls.Add(Me.LnkServerSetting)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbCountry)
        Me.Controls.Add(Me.LnkCountries)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(Me.LnkCurrencies)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtBranch)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtBranchLatin)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtUserName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtUserPassword)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.LstFiles)
        Me.Controls.Add(Me.BtnCreate)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCreateFile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents BtnLocate As System.Windows.Forms.Button
    Friend WithEvents LnkServerSetting As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents LnkCountries As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents LnkCurrencies As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtBranch As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtBranchLatin As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtUserPassword As System.Windows.Forms.TextBox
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents LstFiles As System.Windows.Forms.ListView
    Friend WithEvents BtnCreate As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ColFile As System.Windows.Forms.ColumnHeader
End Class
