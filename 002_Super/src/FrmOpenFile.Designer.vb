<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpenFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpenFile))
        Me.BtnCreateFile = New System.Windows.Forms.Button()
        Me.BtnOpenFile = New System.Windows.Forms.Button()
        Me.LnkServerSetting = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LstFiles = New System.Windows.Forms.ListBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnCreateFile
        '
        resources.ApplyResources(Me.BtnCreateFile, "BtnCreateFile")
        Me.BtnCreateFile.Name = "BtnCreateFile"
        Me.BtnCreateFile.UseVisualStyleBackColor = True
        '
        'BtnOpenFile
        '
        resources.ApplyResources(Me.BtnOpenFile, "BtnOpenFile")
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        '
        'LnkServerSetting
        '
        resources.ApplyResources(Me.LnkServerSetting, "LnkServerSetting")
        Me.LnkServerSetting.BackColor = System.Drawing.SystemColors.Control
        Me.LnkServerSetting.Name = "LnkServerSetting"
        Me.LnkServerSetting.TabStop = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'LstFiles
        '
        resources.ApplyResources(Me.LstFiles, "LstFiles")
        Me.LstFiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LstFiles.FormattingEnabled = True
        Me.LstFiles.Name = "LstFiles"
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        resources.ApplyResources(Me.BtnClear, "BtnClear")
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'FrmOpenFile
        '
        Me.AcceptButton = Me.BtnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.BtnCreateFile)
        Me.Controls.Add(Me.BtnOpenFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LstFiles)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.LnkServerSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOpenFile"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCreateFile As System.Windows.Forms.Button
    Friend WithEvents BtnOpenFile As System.Windows.Forms.Button
    Friend WithEvents LnkServerSetting As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LstFiles As System.Windows.Forms.ListBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnClear As System.Windows.Forms.Button
End Class
