''' <summary>
''' Finds the remittance to pay: the remittances ready to pay for the general number, amount,
''' beneficiary phone or address typed (all of them when nothing is typed). OK hands back the row
''' chosen in SelectedRow (its Tag is the remittance; the currency, account, branch, sender and
''' beneficiary cells carry their ids).
''' </summary>
Public Class FrmSearchRemitToPaid
    Public RemitGeneralNo As Long
    Public SelectedRow As DataGridViewRow

    Private Sub FrmSearchRemitToPaid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = getLanguage(46)
        LblGeneralNo.Text = getLanguage(707)
        LblAmount.Text = getLanguage(79)
        LblPhone.Text = getLanguage(797)
        LblAddress.Text = getLanguage(718)
        BtnPreview.Text = getLanguage(46)
        BtnOk.Text = getLanguage(10)
        BtnCancel.Text = getLanguage(12)
        Dim Headers() As Integer = {707, 52, 321, 79, 410, 325, 785, 715, 339, 797, 718, 90, 529}
        For Each Col As DataGridViewColumn In DgvResult.Columns
            Col.HeaderText = getLanguage(Headers(Col.Index))
        Next
        If RemitGeneralNo > 0 Then TxtSearchGeneralNo.Text = RemitGeneralNo
        BtnPreview_Click(BtnPreview, Nothing)
    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        ClsRemitPay.FillReadyToPay(DgvResult, TxtSearchGeneralNo.Text, TxtSearchAmount.Text, TxtSearchPhone.Text, TxtSearchAddress.Text)
    End Sub

    ' Enter searches; the number and the amount take digits only.
    Private Sub Search_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearchGeneralNo.KeyPress, TxtSearchAmount.KeyPress,
        TxtSearchPhone.KeyPress, TxtSearchAddress.KeyPress
        If sender Is TxtSearchGeneralNo Or sender Is TxtSearchAmount Then filterNumberOnly(sender, e, sender Is TxtSearchAmount, "")
        If Asc(e.KeyChar) = 13 Then BtnPreview_Click(BtnPreview, Nothing) : e.Handled = True
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click, DgvResult.CellDoubleClick
        If DgvResult.CurrentRow Is Nothing Then Exit Sub
        SelectedRow = DgvResult.CurrentRow
        DialogResult = DialogResult.OK
    End Sub
End Class
