<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateFileMoveNewDb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateFileMoveNewDb))
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.RadWizardCycle = New Telerik.WinControls.UI.RadWizard()
        Me.WizardCompletionPage1 = New Telerik.WinControls.UI.WizardCompletionPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PrgBarNew = New System.Windows.Forms.ProgressBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtFileName = New System.Windows.Forms.TextBox()
        Me.BtnLocate = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtFilePath = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtBackupPath = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GrpRemitt = New System.Windows.Forms.GroupBox()
        Me.DGRemittNonApprove = New System.Windows.Forms.DataGridView()
        Me.Col1Branch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col1Count = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GrpEntriesOn2Steps = New System.Windows.Forms.GroupBox()
        Me.DGEntitiesON2 = New System.Windows.Forms.DataGridView()
        Me.ColKindOpt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WizardWelcomePage1 = New Telerik.WinControls.UI.WizardWelcomePage()
        Me.WizardPage2 = New Telerik.WinControls.UI.WizardPage()
        Me.WizardPage1 = New Telerik.WinControls.UI.WizardPage()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.RadWizardCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadWizardCycle.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GrpRemitt.SuspendLayout()
        CType(Me.DGRemittNonApprove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpEntriesOn2Steps.SuspendLayout()
        CType(Me.DGEntitiesON2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "Cancel.png")
        Me.ImgLstButton.Images.SetKeyName(1, "Save.PNG")
        '
        'RadWizardCycle
        '
        Me.RadWizardCycle.CompletionPage = Me.WizardCompletionPage1
        Me.RadWizardCycle.Controls.Add(Me.Panel1)
        Me.RadWizardCycle.Controls.Add(Me.Panel2)
        Me.RadWizardCycle.Controls.Add(Me.Panel3)
        Me.RadWizardCycle.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.RadWizardCycle, "RadWizardCycle")
        Me.RadWizardCycle.Name = "RadWizardCycle"
        Me.RadWizardCycle.PageHeaderIcon = CType(resources.GetObject("RadWizardCycle.PageHeaderIcon"), System.Drawing.Image)
        Me.RadWizardCycle.Pages.Add(Me.WizardWelcomePage1)
        Me.RadWizardCycle.Pages.Add(Me.WizardPage2)
        Me.RadWizardCycle.Pages.Add(Me.WizardPage1)
        Me.RadWizardCycle.Pages.Add(Me.WizardCompletionPage1)
        Me.RadWizardCycle.RootElement.AccessibleDescription = resources.GetString("RadWizardCycle.RootElement.AccessibleDescription")
        Me.RadWizardCycle.RootElement.AccessibleName = resources.GetString("RadWizardCycle.RootElement.AccessibleName")
        Me.RadWizardCycle.RootElement.Alignment = CType(resources.GetObject("RadWizardCycle.RootElement.Alignment"), System.Drawing.ContentAlignment)
        Me.RadWizardCycle.RootElement.AngleTransform = CType(resources.GetObject("RadWizardCycle.RootElement.AngleTransform"), Single)
        Me.RadWizardCycle.RootElement.FlipText = CType(resources.GetObject("RadWizardCycle.RootElement.FlipText"), Boolean)
        Me.RadWizardCycle.RootElement.Margin = CType(resources.GetObject("RadWizardCycle.RootElement.Margin"), System.Windows.Forms.Padding)
        Me.RadWizardCycle.RootElement.Text = resources.GetString("RadWizardCycle.RootElement.Text")
        Me.RadWizardCycle.RootElement.TextOrientation = CType(resources.GetObject("RadWizardCycle.RootElement.TextOrientation"), System.Windows.Forms.Orientation)
        Me.RadWizardCycle.WelcomePage = Me.WizardWelcomePage1
        '
        'WizardCompletionPage1
        '
        Me.WizardCompletionPage1.ContentArea = Me.Panel3
        Me.WizardCompletionPage1.Header = "Page header"
        Me.WizardCompletionPage1.Name = "WizardCompletionPage1"
        Me.WizardCompletionPage1.Title = "اقفال الدورة المحاسبية"
        Me.WizardCompletionPage1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.TxtNote)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.PrgBarNew)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.DtpDate)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.TxtFileName)
        Me.Panel3.Controls.Add(Me.BtnLocate)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.TxtFilePath)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.Name = "TxtNote"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'PrgBarNew
        '
        resources.ApplyResources(Me.PrgBarNew, "PrgBarNew")
        Me.PrgBarNew.Name = "PrgBarNew"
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
        'DtpDate
        '
        resources.ApplyResources(Me.DtpDate, "DtpDate")
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Name = "DtpDate"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'TxtFileName
        '
        resources.ApplyResources(Me.TxtFileName, "TxtFileName")
        Me.TxtFileName.Name = "TxtFileName"
        '
        'BtnLocate
        '
        resources.ApplyResources(Me.BtnLocate, "BtnLocate")
        Me.BtnLocate.Name = "BtnLocate"
        Me.BtnLocate.TabStop = False
        Me.BtnLocate.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TxtFilePath
        '
        resources.ApplyResources(Me.TxtFilePath, "TxtFilePath")
        Me.TxtFilePath.Name = "TxtFilePath"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.btnAdd)
        Me.Panel2.Controls.Add(Me.txtBackupPath)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtBackupPath
        '
        resources.ApplyResources(Me.txtBackupPath, "txtBackupPath")
        Me.txtBackupPath.Name = "txtBackupPath"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.GrpRemitt)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.GrpEntriesOn2Steps)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'GrpRemitt
        '
        Me.GrpRemitt.Controls.Add(Me.DGRemittNonApprove)
        resources.ApplyResources(Me.GrpRemitt, "GrpRemitt")
        Me.GrpRemitt.Name = "GrpRemitt"
        Me.GrpRemitt.TabStop = False
        '
        'DGRemittNonApprove
        '
        Me.DGRemittNonApprove.AllowUserToAddRows = False
        Me.DGRemittNonApprove.AllowUserToDeleteRows = False
        Me.DGRemittNonApprove.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRemittNonApprove.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1Branch, Me.Col1Count})
        resources.ApplyResources(Me.DGRemittNonApprove, "DGRemittNonApprove")
        Me.DGRemittNonApprove.Name = "DGRemittNonApprove"
        Me.DGRemittNonApprove.ReadOnly = True
        '
        'Col1Branch
        '
        Me.Col1Branch.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col1Branch.DataPropertyName = "Branch_Name"
        resources.ApplyResources(Me.Col1Branch, "Col1Branch")
        Me.Col1Branch.Name = "Col1Branch"
        Me.Col1Branch.ReadOnly = True
        '
        'Col1Count
        '
        Me.Col1Count.DataPropertyName = "Cnt"
        resources.ApplyResources(Me.Col1Count, "Col1Count")
        Me.Col1Count.Name = "Col1Count"
        Me.Col1Count.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'GrpEntriesOn2Steps
        '
        Me.GrpEntriesOn2Steps.Controls.Add(Me.DGEntitiesON2)
        resources.ApplyResources(Me.GrpEntriesOn2Steps, "GrpEntriesOn2Steps")
        Me.GrpEntriesOn2Steps.Name = "GrpEntriesOn2Steps"
        Me.GrpEntriesOn2Steps.TabStop = False
        '
        'DGEntitiesON2
        '
        Me.DGEntitiesON2.AllowUserToAddRows = False
        Me.DGEntitiesON2.AllowUserToDeleteRows = False
        Me.DGEntitiesON2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGEntitiesON2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColKindOpt, Me.ColBranch, Me.ColCount})
        resources.ApplyResources(Me.DGEntitiesON2, "DGEntitiesON2")
        Me.DGEntitiesON2.Name = "DGEntitiesON2"
        Me.DGEntitiesON2.ReadOnly = True
        '
        'ColKindOpt
        '
        Me.ColKindOpt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColKindOpt.DataPropertyName = "Operate_Title"
        resources.ApplyResources(Me.ColKindOpt, "ColKindOpt")
        Me.ColKindOpt.Name = "ColKindOpt"
        Me.ColKindOpt.ReadOnly = True
        '
        'ColBranch
        '
        Me.ColBranch.DataPropertyName = "Branch_Name"
        resources.ApplyResources(Me.ColBranch, "ColBranch")
        Me.ColBranch.Name = "ColBranch"
        Me.ColBranch.ReadOnly = True
        '
        'ColCount
        '
        Me.ColCount.DataPropertyName = "Cnt"
        resources.ApplyResources(Me.ColCount, "ColCount")
        Me.ColCount.Name = "ColCount"
        Me.ColCount.ReadOnly = True
        '
        'WizardWelcomePage1
        '
        Me.WizardWelcomePage1.ContentArea = Me.Panel1
        Me.WizardWelcomePage1.Header = ""
        Me.WizardWelcomePage1.Name = "WizardWelcomePage1"
        Me.WizardWelcomePage1.Title = "اقفال الدورة المحاسبية"
        Me.WizardWelcomePage1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'WizardPage2
        '
        Me.WizardPage2.ContentArea = Me.Panel4
        Me.WizardPage2.Header = "اقفال الدور المحاسبية"
        Me.WizardPage2.Name = "WizardPage2"
        Me.WizardPage2.Title = "التحققات  قبل اجراء عملية التدوير"
        Me.WizardPage2.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'WizardPage1
        '
        Me.WizardPage1.ContentArea = Me.Panel2
        Me.WizardPage1.Header = "اقفال الدور المحاسبية"
        Me.WizardPage1.Name = "WizardPage1"
        Me.WizardPage1.Title = "اخذ نسخة احتياطية للقاعدة الحالية"
        Me.WizardPage1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'FrmCreateFileMoveNewDb
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.RadWizardCycle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCreateFileMoveNewDb"
        Me.ShowInTaskbar = False
        CType(Me.RadWizardCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadWizardCycle.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GrpRemitt.ResumeLayout(False)
        CType(Me.DGRemittNonApprove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpEntriesOn2Steps.ResumeLayout(False)
        CType(Me.DGEntitiesON2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgLstButton As System.Windows.Forms.ImageList
    Friend WithEvents RadWizardCycle As Telerik.WinControls.UI.RadWizard
    Friend WithEvents WizardCompletionPage1 As Telerik.WinControls.UI.WizardCompletionPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents WizardWelcomePage1 As Telerik.WinControls.UI.WizardWelcomePage
    Friend WithEvents WizardPage1 As Telerik.WinControls.UI.WizardPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnLocate As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PrgBarNew As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBackupPath As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GrpEntriesOn2Steps As System.Windows.Forms.GroupBox
    Friend WithEvents DGEntitiesON2 As System.Windows.Forms.DataGridView
    Friend WithEvents WizardPage2 As Telerik.WinControls.UI.WizardPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GrpRemitt As System.Windows.Forms.GroupBox
    Friend WithEvents DGRemittNonApprove As System.Windows.Forms.DataGridView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Col1Branch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col1Count As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKindOpt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
