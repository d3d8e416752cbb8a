<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBackup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBackup))
        Me.GrpDistination = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAdd_2 = New System.Windows.Forms.Button()
        Me.txtFileName_2 = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.BtnBackup = New System.Windows.Forms.Button()
        Me.GrpDistination.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpDistination
        '
        Me.GrpDistination.Controls.Add(Me.Label4)
        Me.GrpDistination.Controls.Add(Me.Label1)
        Me.GrpDistination.Controls.Add(Me.btnAdd_2)
        Me.GrpDistination.Controls.Add(Me.txtFileName_2)
        Me.GrpDistination.Controls.Add(Me.btnAdd)
        Me.GrpDistination.Controls.Add(Me.txtFileName)
        resources.ApplyResources(Me.GrpDistination, "GrpDistination")
        Me.GrpDistination.Name = "GrpDistination"
        Me.GrpDistination.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'btnAdd_2
        '
        resources.ApplyResources(Me.btnAdd_2, "btnAdd_2")
        Me.btnAdd_2.Name = "btnAdd_2"
        Me.btnAdd_2.UseVisualStyleBackColor = True
        '
        'txtFileName_2
        '
        Me.txtFileName_2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtFileName_2, "txtFileName_2")
        Me.txtFileName_2.Name = "txtFileName_2"
        '
        'btnAdd
        '
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        resources.ApplyResources(Me.txtFileName, "txtFileName")
        Me.txtFileName.Name = "txtFileName"
        '
        'BtnBackup
        '
        resources.ApplyResources(Me.BtnBackup, "BtnBackup")
        Me.BtnBackup.Name = "BtnBackup"
        Me.BtnBackup.UseVisualStyleBackColor = True
        '
        'FrmBackup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnBackup)
        Me.Controls.Add(Me.GrpDistination)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBackup"
        Me.GrpDistination.ResumeLayout(False)
        Me.GrpDistination.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GrpDistination As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents BtnBackup As System.Windows.Forms.Button
    Friend WithEvents btnAdd_2 As System.Windows.Forms.Button
    Friend WithEvents txtFileName_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
