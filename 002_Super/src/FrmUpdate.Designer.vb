<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpdate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUpdate))
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.GrpBuildInformation = New System.Windows.Forms.GroupBox()
        Me.LblBuildDatabase = New System.Windows.Forms.Label()
        Me.LblBuildApplication = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GrpLoginInformation = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtLoginName = New System.Windows.Forms.TextBox()
        Me.TxtLoginPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnLogin = New System.Windows.Forms.Button()
        Me.LstFiles = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Progress = New System.Windows.Forms.ProgressBar()
        Me.GrpBuildInformation.SuspendLayout()
        Me.GrpLoginInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnUpdate
        '
        resources.ApplyResources(Me.BtnUpdate, "BtnUpdate")
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'GrpBuildInformation
        '
        Me.GrpBuildInformation.Controls.Add(Me.LblBuildDatabase)
        Me.GrpBuildInformation.Controls.Add(Me.LblBuildApplication)
        Me.GrpBuildInformation.Controls.Add(Me.Label2)
        Me.GrpBuildInformation.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GrpBuildInformation, "GrpBuildInformation")
        Me.GrpBuildInformation.Name = "GrpBuildInformation"
        Me.GrpBuildInformation.TabStop = False
        '
        'LblBuildDatabase
        '
        resources.ApplyResources(Me.LblBuildDatabase, "LblBuildDatabase")
        Me.LblBuildDatabase.ForeColor = System.Drawing.Color.Green
        Me.LblBuildDatabase.Name = "LblBuildDatabase"
        '
        'LblBuildApplication
        '
        resources.ApplyResources(Me.LblBuildApplication, "LblBuildApplication")
        Me.LblBuildApplication.ForeColor = System.Drawing.Color.Blue
        Me.LblBuildApplication.Name = "LblBuildApplication"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GrpLoginInformation
        '
        Me.GrpLoginInformation.Controls.Add(Me.Label4)
        Me.GrpLoginInformation.Controls.Add(Me.TxtLoginName)
        Me.GrpLoginInformation.Controls.Add(Me.TxtLoginPassword)
        Me.GrpLoginInformation.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.GrpLoginInformation, "GrpLoginInformation")
        Me.GrpLoginInformation.Name = "GrpLoginInformation"
        Me.GrpLoginInformation.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TxtLoginName
        '
        resources.ApplyResources(Me.TxtLoginName, "TxtLoginName")
        Me.TxtLoginName.Name = "TxtLoginName"
        '
        'TxtLoginPassword
        '
        resources.ApplyResources(Me.TxtLoginPassword, "TxtLoginPassword")
        Me.TxtLoginPassword.Name = "TxtLoginPassword"
        Me.TxtLoginPassword.UseSystemPasswordChar = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'BtnLogin
        '
        resources.ApplyResources(Me.BtnLogin, "BtnLogin")
        Me.BtnLogin.Name = "BtnLogin"
        Me.BtnLogin.UseVisualStyleBackColor = True
        '
        'LstFiles
        '
        Me.LstFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.LstFiles.FullRowSelect = True
        Me.LstFiles.HideSelection = False
        resources.ApplyResources(Me.LstFiles, "LstFiles")
        Me.LstFiles.MultiSelect = False
        Me.LstFiles.Name = "LstFiles"
        Me.LstFiles.TabStop = False
        Me.LstFiles.UseCompatibleStateImageBehavior = False
        Me.LstFiles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'Progress
        '
        resources.ApplyResources(Me.Progress, "Progress")
        Me.Progress.Name = "Progress"
        '
        'FrmUpdate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.LstFiles)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.BtnLogin)
        Me.Controls.Add(Me.GrpLoginInformation)
        Me.Controls.Add(Me.GrpBuildInformation)
        Me.Controls.Add(Me.BtnUpdate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUpdate"
        Me.ShowInTaskbar = False
        Me.GrpBuildInformation.ResumeLayout(False)
        Me.GrpLoginInformation.ResumeLayout(False)
        Me.GrpLoginInformation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnUpdate As System.Windows.Forms.Button
    Friend WithEvents GrpBuildInformation As System.Windows.Forms.GroupBox
    Friend WithEvents LblBuildDatabase As System.Windows.Forms.Label
    Friend WithEvents LblBuildApplication As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GrpLoginInformation As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtLoginName As System.Windows.Forms.TextBox
    Friend WithEvents TxtLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnLogin As System.Windows.Forms.Button
    Public WithEvents LstFiles As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Public WithEvents Progress As ProgressBar
End Class
