<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAccountsBulletins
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAccountsBulletins))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DgvData = New Super.exDataGridView()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ColAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBulletinNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvData
        '
        Me.DgvData.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DgvData, "DgvData")
        Me.DgvData.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DgvData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColAccount, Me.ColBulletinNo})
        Me.DgvData.Name = "DgvData"
        Me.DgvData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DgvData.RowTemplate.Height = 25
        Me.DgvData.StandardTab = True
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'ColAccount
        '
        Me.ColAccount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAccount.FillWeight = 110.7748!
        resources.ApplyResources(Me.ColAccount, "ColAccount")
        Me.ColAccount.Name = "ColAccount"
        '
        'ColBulletinNo
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ColBulletinNo.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.ColBulletinNo, "ColBulletinNo")
        Me.ColBulletinNo.Name = "ColBulletinNo"
        '
        'FrmAccountsBulletins
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.DgvData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmAccountsBulletins"
        CType(Me.DgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvData As Super.exDataGridView
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents ColAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBulletinNo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
