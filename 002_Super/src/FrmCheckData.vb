''' <summary>
''' Edits cheque details: setting CheckData shows them; OK hands the edited details back in a new
''' CheckData, Cancel leaves the one given untouched.
''' </summary>
Public Class FrmCheckData
    ''' <summary>
    ''' Starts as an empty ClsCheckData, so the getter never returns Nothing even if the setter was
    ''' never used.
    ''' </summary>
    Private _CheckData As New ClsCheckData

    Public Property CheckData As ClsCheckData
        Get
            Return _CheckData
        End Get
        Set(value As ClsCheckData)
            ' value must not be Nothing, because every following line reads one of its fields.
            _CheckData = value
            TxtCheckNo.Text = value.CheckNo
            ' DateTimePicker.Value throws if a date lies outside the picker's MinDate to MaxDate
            ' range, so out-of-range cheque dates fail here.
            DtpDateCheck.Value = value.DateCheck
            DtpDateMaturity.Value = value.DateMaturity
            TxtBankName.Text = value.BankName
            TxtBankBranch.Text = value.BankBranch
            TxtBankAddress.Text = value.BankAddress
            TxtBeneficiaryName.Text = value.BeneficiaryName
        End Set
    End Property

    Private Sub FrmCheckData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = getLanguage(216)
        LblCheckNo.Text = getLanguage(333)
        LblDateCheck.Text = getLanguage(334)
        LblDateMaturity.Text = getLanguage(335)
        LblBankName.Text = getLanguage(336)
        LblBankBranch.Text = getLanguage(337)
        LblBankAddress.Text = getLanguage(338)
        LblBeneficiaryName.Text = getLanguage(339)
        BtnOk.Text = getLanguage(10)
        BtnCancel.Text = getLanguage(12)
        ' Both pickers take the single date format held in ClsSetting.
        DtpDateCheck.CustomFormat = ClsSetting.DateFormat
        DtpDateMaturity.CustomFormat = ClsSetting.DateFormat
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' _CheckData is replaced here rather than edited, and that is what leaves the object
        ' passed to the setter unchanged. The getter returns this new object afterwards.
        _CheckData = New ClsCheckData
        With _CheckData
            ' Text fields are trimmed. Dates are taken as the pickers hold them, with the time of
            ' day included.
            .CheckNo = TxtCheckNo.Text.Trim
            .DateCheck = DtpDateCheck.Value
            .DateMaturity = DtpDateMaturity.Value
            .BankName = TxtBankName.Text.Trim
            .BankBranch = TxtBankBranch.Text.Trim
            .BankAddress = TxtBankAddress.Text.Trim
            .BeneficiaryName = TxtBeneficiaryName.Text.Trim
        End With
        ' Setting DialogResult closes a modal form and makes ShowDialog return OK.
        DialogResult = DialogResult.OK
    End Sub
End Class
