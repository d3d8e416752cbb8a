<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBalance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBalance))
        Me.LstBalance = New System.Windows.Forms.ListView()
        Me.ColLstCurrency = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColLstBalance = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtAccount = New System.Windows.Forms.TextBox()
        Me.LnkCopyImage = New System.Windows.Forms.LinkLabel()
        Me.LnkCopyText = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'LstBalance
        '
        resources.ApplyResources(Me.LstBalance, "LstBalance")
        Me.LstBalance.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColLstCurrency, Me.ColLstBalance})
        Me.LstBalance.FullRowSelect = True
        Me.LstBalance.HideSelection = False
        Me.LstBalance.Name = "LstBalance"
        Me.LstBalance.UseCompatibleStateImageBehavior = False
        Me.LstBalance.View = System.Windows.Forms.View.Details
        '
        'ColLstCurrency
        '
        resources.ApplyResources(Me.ColLstCurrency, "ColLstCurrency")
        '
        'ColLstBalance
        '
        resources.ApplyResources(Me.ColLstBalance, "ColLstBalance")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TxtAccount
        '
        resources.ApplyResources(Me.TxtAccount, "TxtAccount")
        Me.TxtAccount.Name = "TxtAccount"
        Me.TxtAccount.ReadOnly = True
        '
        'LnkCopyImage
        '
        resources.ApplyResources(Me.LnkCopyImage, "LnkCopyImage")
        Me.LnkCopyImage.BackColor = System.Drawing.Color.Transparent
        Me.LnkCopyImage.Name = "LnkCopyImage"
        Me.LnkCopyImage.TabStop = True
        '
        'LnkCopyText
        '
        resources.ApplyResources(Me.LnkCopyText, "LnkCopyText")
        Me.LnkCopyText.Name = "LnkCopyText"
        Me.LnkCopyText.TabStop = True
        '
        'FrmBalance
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LnkCopyText)
        Me.Controls.Add(Me.LnkCopyImage)
        Me.Controls.Add(Me.TxtAccount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LstBalance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBalance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LstBalance As ListView
    Friend WithEvents ColLstCurrency As ColumnHeader
    Friend WithEvents ColLstBalance As ColumnHeader
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtAccount As TextBox
    Friend WithEvents LnkCopyImage As LinkLabel
    Friend WithEvents LnkCopyText As LinkLabel
End Class
