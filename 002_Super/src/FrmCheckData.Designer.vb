<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCheckData
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblCheckNo = New System.Windows.Forms.Label()
        Me.LblDateCheck = New System.Windows.Forms.Label()
        Me.LblDateMaturity = New System.Windows.Forms.Label()
        Me.LblBankName = New System.Windows.Forms.Label()
        Me.LblBankBranch = New System.Windows.Forms.Label()
        Me.LblBankAddress = New System.Windows.Forms.Label()
        Me.LblBeneficiaryName = New System.Windows.Forms.Label()
        Me.TxtCheckNo = New System.Windows.Forms.TextBox()
        Me.DtpDateCheck = New System.Windows.Forms.DateTimePicker()
        Me.DtpDateMaturity = New System.Windows.Forms.DateTimePicker()
        Me.TxtBankName = New System.Windows.Forms.TextBox()
        Me.TxtBankBranch = New System.Windows.Forms.TextBox()
        Me.TxtBankAddress = New System.Windows.Forms.TextBox()
        Me.TxtBeneficiaryName = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Labels
        '
        Me.LblCheckNo.Name = "LblCheckNo"
        Me.LblCheckNo.Location = New System.Drawing.Point(12, 15)
        Me.LblCheckNo.Size = New System.Drawing.Size(130, 20)
        Me.LblDateCheck.Name = "LblDateCheck"
        Me.LblDateCheck.Location = New System.Drawing.Point(12, 45)
        Me.LblDateCheck.Size = New System.Drawing.Size(130, 20)
        Me.LblDateMaturity.Name = "LblDateMaturity"
        Me.LblDateMaturity.Location = New System.Drawing.Point(12, 75)
        Me.LblDateMaturity.Size = New System.Drawing.Size(130, 20)
        Me.LblBankName.Name = "LblBankName"
        Me.LblBankName.Location = New System.Drawing.Point(12, 105)
        Me.LblBankName.Size = New System.Drawing.Size(130, 20)
        Me.LblBankBranch.Name = "LblBankBranch"
        Me.LblBankBranch.Location = New System.Drawing.Point(12, 135)
        Me.LblBankBranch.Size = New System.Drawing.Size(130, 20)
        Me.LblBankAddress.Name = "LblBankAddress"
        Me.LblBankAddress.Location = New System.Drawing.Point(12, 165)
        Me.LblBankAddress.Size = New System.Drawing.Size(130, 20)
        Me.LblBeneficiaryName.Name = "LblBeneficiaryName"
        Me.LblBeneficiaryName.Location = New System.Drawing.Point(12, 195)
        Me.LblBeneficiaryName.Size = New System.Drawing.Size(130, 20)
        '
        'Inputs
        '
        Me.TxtCheckNo.Name = "TxtCheckNo"
        Me.TxtCheckNo.Location = New System.Drawing.Point(150, 12)
        Me.TxtCheckNo.Size = New System.Drawing.Size(220, 20)
        Me.TxtCheckNo.TabIndex = 0
        Me.DtpDateCheck.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDateCheck.Name = "DtpDateCheck"
        Me.DtpDateCheck.Location = New System.Drawing.Point(150, 42)
        Me.DtpDateCheck.Size = New System.Drawing.Size(220, 20)
        Me.DtpDateCheck.TabIndex = 1
        Me.DtpDateMaturity.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDateMaturity.Name = "DtpDateMaturity"
        Me.DtpDateMaturity.Location = New System.Drawing.Point(150, 72)
        Me.DtpDateMaturity.Size = New System.Drawing.Size(220, 20)
        Me.DtpDateMaturity.TabIndex = 2
        Me.TxtBankName.Name = "TxtBankName"
        Me.TxtBankName.Location = New System.Drawing.Point(150, 102)
        Me.TxtBankName.Size = New System.Drawing.Size(220, 20)
        Me.TxtBankName.TabIndex = 3
        Me.TxtBankBranch.Name = "TxtBankBranch"
        Me.TxtBankBranch.Location = New System.Drawing.Point(150, 132)
        Me.TxtBankBranch.Size = New System.Drawing.Size(220, 20)
        Me.TxtBankBranch.TabIndex = 4
        Me.TxtBankAddress.Name = "TxtBankAddress"
        Me.TxtBankAddress.Location = New System.Drawing.Point(150, 162)
        Me.TxtBankAddress.Size = New System.Drawing.Size(220, 20)
        Me.TxtBankAddress.TabIndex = 5
        Me.TxtBeneficiaryName.Name = "TxtBeneficiaryName"
        Me.TxtBeneficiaryName.Location = New System.Drawing.Point(150, 192)
        Me.TxtBeneficiaryName.Size = New System.Drawing.Size(220, 20)
        Me.TxtBeneficiaryName.TabIndex = 6
        '
        'BtnOk
        '
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Location = New System.Drawing.Point(214, 230)
        Me.BtnOk.Size = New System.Drawing.Size(75, 25)
        Me.BtnOk.TabIndex = 7
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Location = New System.Drawing.Point(295, 230)
        Me.BtnCancel.Size = New System.Drawing.Size(75, 25)
        Me.BtnCancel.TabIndex = 8
        '
        'FrmCheckData
        '
        Me.AcceptButton = Me.BtnOk
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(384, 267)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LblCheckNo, Me.LblDateCheck, Me.LblDateMaturity, Me.LblBankName, Me.LblBankBranch, Me.LblBankAddress, Me.LblBeneficiaryName, Me.TxtCheckNo, Me.DtpDateCheck, Me.DtpDateMaturity, Me.TxtBankName, Me.TxtBankBranch, Me.TxtBankAddress, Me.TxtBeneficiaryName, Me.BtnOk, Me.BtnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCheckData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblCheckNo As System.Windows.Forms.Label
    Friend WithEvents LblDateCheck As System.Windows.Forms.Label
    Friend WithEvents LblDateMaturity As System.Windows.Forms.Label
    Friend WithEvents LblBankName As System.Windows.Forms.Label
    Friend WithEvents LblBankBranch As System.Windows.Forms.Label
    Friend WithEvents LblBankAddress As System.Windows.Forms.Label
    Friend WithEvents LblBeneficiaryName As System.Windows.Forms.Label
    Friend WithEvents TxtCheckNo As System.Windows.Forms.TextBox
    Friend WithEvents DtpDateCheck As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpDateMaturity As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtBankName As System.Windows.Forms.TextBox
    Friend WithEvents TxtBankBranch As System.Windows.Forms.TextBox
    Friend WithEvents TxtBankAddress As System.Windows.Forms.TextBox
    Friend WithEvents TxtBeneficiaryName As System.Windows.Forms.TextBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
