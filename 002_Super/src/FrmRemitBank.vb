<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRemitBank
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtGoodsDescription As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents TxtShippingNo As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents PnlGoods As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbKind As ComboBox
    Friend WithEvents TxtUIDIn As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents BtnSource As Button

    ''' <summary>
    ''' These four fields are private to FrmRemitBank. The constructor assigns Permission and
    ''' ReadMoveId; WhereReadLock and CheckData are not assigned (ClsRemit keeps the cheque data), so
    ''' they stay Nothing.
    ''' </summary>
    Private Permission As ClsPermission
    Private WhereReadLock As String
    Private CheckData As ClsCheckData
    Private ReadMoveId As Long

    Private WithEvents Remit As ClsRemit
    Private TipBank As New ToolTip

    ''' <summary>
    ''' Order matters: ReadMoveId and Permission are stored first because both are handed to
    ''' ClsRemit, and the country and intermediary-bank lists are filled before Remit is created and
    ''' started. The form's caption, getLanguage(804), is also used as the report title when
    ''' printing.
    ''' </summary>
    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        InitializeComponent()
        ReadMoveId = Id
        Permission = Perm
        Me.Text = getLanguage(804)
        BtnPrint.Text = getLanguage(250)
        ClsDb.FillCombo(CmbCountry, "Tb_Countries", "Country_name", "ID", "(" & getLanguage(100) & ")", 0, "", "Country_name")
        ClsDb.FillCombo(CmbIntermediaryBank, "Tb_Banks", "Bank_Name", "ID", "(" & getLanguage(100) & ")", 0, "", "Bank_Name")
        Remit = New ClsRemit(Me, 74, ReadMoveId, Permission)
        Remit.Start()
    End Sub

    ' The customer of the typed name; a beneficiary brings the address of the card.
    Private Sub CmbSender_Leave(sender As Object, e As EventArgs) Handles CmbSender.Leave, CmbBeneficiary.Leave
        ClsCustomer.SetCustomerInComboBox(sender)
        ' Val turns a missing selection into 0, so the address is copied only when a beneficiary
        ' with a positive ID is chosen. The cast to DataRowView needs the combo to be bound to
        ' rows that have a Card_Address column.
        If sender Is CmbBeneficiary AndAlso Val(CmbBeneficiary.SelectedValue) > 0 Then
            TxtBeneficiaryAddress.Text = CType(CmbBeneficiary.SelectedItem, DataRowView).Row("Card_Address").ToString
        End If
    End Sub

    ' Enter looks the typed bank up; the bank chosen brings its address and code.
    Private Sub CmbBank_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbBank.KeyDown
        If e.KeyCode = Keys.Enter AndAlso CmbBank.Text.Trim.Length > 0 Then ClsDb.FillAccount(CmbBank, "Tb_Banks", "Bank_Name", "")
    End Sub

    Private Sub CmbBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBank.SelectedIndexChanged, CmbIntermediaryBank.SelectedIndexChanged
        ' One handler serves both bank combos. Sender is late-bound, so SelectedValue is read from
        ' whichever combo fired, and Val turns no selection into ID 0.
        Dim DT As DataTable = ClsDb.GetDataTable("Tb_Banks", "Bank_Address, Code_Type, Code_No", "ID = @0", "", {Val(sender.SelectedValue)})
        If sender Is CmbIntermediaryBank Then
            ' The intermediary bank's details go only into a tooltip, for example the code type
            ' and number on one line and the address below. The tooltip is emptied when no row
            ' comes back. For the main bank, an empty result leaves the address, code and code
            ' type as they were.
            TipBank.SetToolTip(CmbIntermediaryBank, If(DT.Rows.Count > 0, DT(0)("Code_Type") & " " & DT(0)("Code_No") & vbCrLf & DT(0)("Bank_Address"), ""))
        ElseIf DT.Rows.Count > 0 Then
            TxtBankAddress.Text = DT(0)("Bank_Address").ToString
            TxtBankCode.Text = DT(0)("Code_No").ToString
            LblCodeType.Text = DT(0)("Code_Type").ToString
        End If
    End Sub

    Private Sub BtnBank_Click(sender As Object, e As EventArgs) Handles BtnBank.Click
        Dim Banks As New FrmRemittanceBanksAddresses
        Banks.ShowDialog()
        ' Focus returns to CmbBank after the modal dialog closes, but the combo's list is not
        ' reloaded here.
        CmbBank.Focus()
    End Sub

    ''' <summary>
    ''' ClsRemit raises PrintRequest with the record Id. The report is bound to Viw_Rem_Storage for
    ''' that Id.
    ''' </summary>
    Private Sub Remit_PrintRequest(ByVal Id As Integer) Handles Remit.PrintRequest
        ClsReport.PreviewOrPrint("RptRemitBank.rdlc", "Viw_Rem_Storage", getLanguage(804), Id)
    End Sub
End Class
