<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLogDetails))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DgvBefore = New System.Windows.Forms.DataGridView()
        Me.LstInfoBefore = New System.Windows.Forms.ListView()
        Me.ColLstDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColLstValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DgvAfter = New System.Windows.Forms.DataGridView()
        Me.LstInfoAfter = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1.SuspendLayout()
        CType(Me.DgvBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DgvAfter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DgvBefore)
        Me.GroupBox1.Controls.Add(Me.LstInfoBefore)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'DgvBefore
        '
        Me.DgvBefore.BackgroundColor = System.Drawing.Color.White
        Me.DgvBefore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DgvBefore, "DgvBefore")
        Me.DgvBefore.Name = "DgvBefore"
        '
        'LstInfoBefore
        '
        Me.LstInfoBefore.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColLstDescription, Me.ColLstValue})
        resources.ApplyResources(Me.LstInfoBefore, "LstInfoBefore")
        Me.LstInfoBefore.FullRowSelect = True
        Me.LstInfoBefore.Name = "LstInfoBefore"
        Me.LstInfoBefore.UseCompatibleStateImageBehavior = False
        Me.LstInfoBefore.View = System.Windows.Forms.View.Details
        '
        'ColLstDescription
        '
        resources.ApplyResources(Me.ColLstDescription, "ColLstDescription")
        '
        'ColLstValue
        '
        resources.ApplyResources(Me.ColLstValue, "ColLstValue")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DgvAfter)
        Me.GroupBox2.Controls.Add(Me.LstInfoAfter)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DgvAfter
        '
        Me.DgvAfter.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.DgvAfter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DgvAfter, "DgvAfter")
        Me.DgvAfter.Name = "DgvAfter"
        '
        'LstInfoAfter
        '
        Me.LstInfoAfter.BackColor = System.Drawing.Color.LemonChiffon
        Me.LstInfoAfter.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        resources.ApplyResources(Me.LstInfoAfter, "LstInfoAfter")
        Me.LstInfoAfter.FullRowSelect = True
        Me.LstInfoAfter.Name = "LstInfoAfter"
        Me.LstInfoAfter.UseCompatibleStateImageBehavior = False
        Me.LstInfoAfter.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'FrmLogDetails
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmLogDetails"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DgvBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DgvAfter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DgvBefore As DataGridView
    Friend WithEvents LstInfoBefore As ListView
    Friend WithEvents ColLstDescription As ColumnHeader
    Friend WithEvents ColLstValue As ColumnHeader
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents DgvAfter As DataGridView
    Friend WithEvents LstInfoAfter As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
End Class
