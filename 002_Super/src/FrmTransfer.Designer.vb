<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTransfer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTransfer))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbFromAccount = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbToAccount = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.LnkSelectMove = New System.Windows.Forms.LinkLabel()
        Me.LstMoveKind = New System.Windows.Forms.ListView()
        Me.LstColMoveKind = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ChkMatching = New System.Windows.Forms.CheckBox()
        Me.BtnTransfer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CmbFromAccount
        '
        resources.ApplyResources(Me.CmbFromAccount, "CmbFromAccount")
        Me.CmbFromAccount.FormattingEnabled = True
        Me.CmbFromAccount.Name = "CmbFromAccount"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CmbToAccount
        '
        resources.ApplyResources(Me.CmbToAccount, "CmbToAccount")
        Me.CmbToAccount.FormattingEnabled = True
        Me.CmbToAccount.Name = "CmbToAccount"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'DtpToDate
        '
        resources.ApplyResources(Me.DtpToDate, "DtpToDate")
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpToDate.Name = "DtpToDate"
        '
        'DtpFromDate
        '
        Me.DtpFromDate.Checked = False
        resources.ApplyResources(Me.DtpFromDate, "DtpFromDate")
        Me.DtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpFromDate.Name = "DtpFromDate"
        '
        'LnkSelectMove
        '
        resources.ApplyResources(Me.LnkSelectMove, "LnkSelectMove")
        Me.LnkSelectMove.Name = "LnkSelectMove"
        Me.LnkSelectMove.TabStop = True
        Me.LnkSelectMove.Tag = "1"
        '
        'LstMoveKind
        '
        resources.ApplyResources(Me.LstMoveKind, "LstMoveKind")
        Me.LstMoveKind.CheckBoxes = True
        Me.LstMoveKind.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.LstColMoveKind})
        Me.LstMoveKind.Name = "LstMoveKind"
        Me.LstMoveKind.UseCompatibleStateImageBehavior = False
        Me.LstMoveKind.View = System.Windows.Forms.View.Details
        '
        'LstColMoveKind
        '
        resources.ApplyResources(Me.LstColMoveKind, "LstColMoveKind")
        '
        'ChkMatching
        '
        resources.ApplyResources(Me.ChkMatching, "ChkMatching")
        Me.ChkMatching.Name = "ChkMatching"
        Me.ChkMatching.UseVisualStyleBackColor = True
        '
        'BtnTransfer
        '
        resources.ApplyResources(Me.BtnTransfer, "BtnTransfer")
        Me.BtnTransfer.Name = "BtnTransfer"
        Me.BtnTransfer.UseVisualStyleBackColor = True
        '
        'FrmTransfer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnTransfer)
        Me.Controls.Add(Me.ChkMatching)
        Me.Controls.Add(Me.LnkSelectMove)
        Me.Controls.Add(Me.LstMoveKind)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.DtpFromDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbToAccount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbFromAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmTransfer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbFromAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbToAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents LnkSelectMove As System.Windows.Forms.LinkLabel
    Friend WithEvents LstMoveKind As System.Windows.Forms.ListView
    Friend WithEvents LstColMoveKind As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChkMatching As System.Windows.Forms.CheckBox
    Friend WithEvents BtnTransfer As System.Windows.Forms.Button
End Class
