''' <summary>
''' The profit of a remittance in its currency: what the receipt side brings in (its amount and the
''' commission taken, or less the one paid) less what the sending side costs (its amount less the
''' commission taken, or with the one paid), each side's values taken back to the remittance
''' currency through its price, used as the currency pair's method says. The commissions are counted
''' in their side's currency.
''' </summary>
Public Class FrmRemitProfitCalc
    Inherits Form

    Private LstProfit As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}
    Private RemitCurrencyId As Integer

    Public Sub New(ByVal RemitCurrencyId As Object, ByVal RemitCurrencyText As String, ByVal RemitAmount As Double, ByVal RemitCommValue As Double,
                   ByVal RecCurrencyId As Object, ByVal RecCurrencyText As String, ByVal RecAmount As Double, ByVal RecPrice As Double, ByVal RecCommValue As Double, ByVal RecComm As Object,
                   ByVal SenCurrencyId As Object, ByVal SenCurrencyText As String, ByVal SenAmount As Double, ByVal SenPrice As Double, ByVal SenCommValue As Double, ByVal SenComm As Object)
        Text = getLanguage(1082)
        Icon = FrmMain.Icon
        StartPosition = FormStartPosition.CenterParent
        KeyPreview = True
        ClientSize = New Size(560, 260)
        LstProfit.Columns.Add(getLanguage(113), 200)
        LstProfit.Columns.Add(getLanguage(286), 120, HorizontalAlignment.Right)
        LstProfit.Columns.Add(getLanguage(134), 100, HorizontalAlignment.Right)
        LstProfit.Columns.Add(RemitCurrencyText, 120, HorizontalAlignment.Right)
        Controls.Add(LstProfit)
        Me.RemitCurrencyId = Val(RemitCurrencyId)
        AddRow(getLanguage(710), RemitAmount, RemitCurrencyText, 1, RemitAmount)
        AddRow(getLanguage(410), RemitCommValue, RemitCurrencyText, 1, RemitCommValue)
        Dim RecIn As Double = ToRemit(RecAmount, RecCurrencyId, RecPrice)
        Dim RecCommIn As Double = ClsRemitScreen.CommSign(RecComm) * ToRemit(RecCommValue, RecCurrencyId, RecPrice)
        Dim SenOut As Double = ToRemit(SenAmount, SenCurrencyId, SenPrice)
        Dim SenCommOut As Double = -ClsRemitScreen.CommSign(SenComm) * ToRemit(SenCommValue, SenCurrencyId, SenPrice)
        AddRow(getLanguage(741), RecAmount, RecCurrencyText, RecPrice, RecIn)
        AddRow(getLanguage(410), RecCommValue, RecCurrencyText, RecPrice, RecCommIn)
        AddRow(getLanguage(742), SenAmount, SenCurrencyText, SenPrice, -SenOut)
        AddRow(getLanguage(410), SenCommValue, SenCurrencyText, SenPrice, -SenCommOut)
        Dim Profit As Double = RecIn + RecCommIn - SenOut - SenCommOut
        AddRow(getLanguage(554), Profit, RemitCurrencyText, 1, Profit).Font = New Font(LstProfit.Font, FontStyle.Bold)
    End Sub

    ' A value of a side back in the remittance currency: the side's price turned the remittance currency into it.
    Private Function ToRemit(ByVal Value As Double, ByVal CurrencyId As Object, ByVal Price As Double) As Double
        If Price = 0 Then Return 0
        Dim Method As MethodPrice = MethodPrice.Mul
        getExchangeRate(RemitCurrencyId, Val(CurrencyId), Method, KindPrice.Breakeven, Val(currentLoginBranchId), 0, Val(currentLoginUserId))
        Return IIf(Method = MethodPrice.Div, Value * Price, Value / Price)
    End Function

    Private Function AddRow(ByVal Title As String, ByVal Value As Double, ByVal CurrencyText As String, ByVal Price As Double, ByVal RemitValue As Double) As ListViewItem
        Dim Item As ListViewItem = LstProfit.Items.Add(Title)
        Item.SubItems.Add(Format(Value, getFormatNumber(False)) & " " & CurrencyText)
        Item.SubItems.Add(Format(Price, getFormatNumber(True)))
        Item.SubItems.Add(Format(RemitValue, getFormatNumber(False)))
        Return Item
    End Function

    Private Sub FrmRemitProfitCalc_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
End Class
