<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMatching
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMatching))
        Me.PnlButton = New System.Windows.Forms.Panel()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.ImgLstButton = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.CmbKind = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlButton
        '
        resources.ApplyResources(Me.PnlButton, "PnlButton")
        Me.PnlButton.Controls.Add(Me.BtnDelete)
        Me.PnlButton.Controls.Add(Me.BtnSave)
        Me.PnlButton.Controls.Add(Me.ShapeContainer1)
        Me.PnlButton.Name = "PnlButton"
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.ImageList = Me.ImgLstButton
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'ImgLstButton
        '
        Me.ImgLstButton.ImageStream = CType(resources.GetObject("ImgLstButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgLstButton.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgLstButton.Images.SetKeyName(0, "Save.PNG")
        Me.ImgLstButton.Images.SetKeyName(1, "Delete.PNG")
        Me.ImgLstButton.Images.SetKeyName(2, "Add.PNG")
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.ImageList = Me.ImgLstButton
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.Name = "TxtNote"
        '
        'CmbKind
        '
        resources.ApplyResources(Me.CmbKind, "CmbKind")
        Me.CmbKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKind.FormattingEnabled = True
        Me.CmbKind.Items.AddRange(New Object() {resources.GetString("CmbKind.Items"), resources.GetString("CmbKind.Items1"), resources.GetString("CmbKind.Items2")})
        Me.CmbKind.Name = "CmbKind"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FrmMatching
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbKind)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.PnlButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMatching"
        Me.ShowInTaskbar = False
        Me.PnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PnlButton As Panel
    Friend WithEvents BtnSave As Button
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents CmbKind As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ImgLstButton As ImageList
    Friend WithEvents BtnDelete As Button
End Class
