Imports System.Data.SqlClient

''' <summary>
''' What the remittance screens FrmReceiptRemit (kind 71) and FrmRemitBank (kind 74) share: their
''' controls of the same names are taken from the screen (those it lacks stay Nothing, see
''' ClsRemitScreen), so one handler serves both. The remittance amount less its commission is what the beneficiary is owed. The
''' receipt side (Rec) is the amount at its price in what the sender pays, the sending side (Sen) the
''' amount less the commission at its price in what the agent is owed; each side has a commission in
''' its own currency at its price to the side's currency, taken by us (Commision_Type 0: added on
''' receipt, deducted on sending) or paid by us (1: the other way round). A price multiplies (method
''' 0) or divides (1).
''' </summary>
Friend Class ClsRemit
    Inherits ClsRemitScreen

    ''' <summary>
    ''' The cheque details edited through LnkCheck. Each new record and each read replaces it with a
    ''' fresh instance, and a read fills it only for a bank receipt by cheque. Its fields are saved
    ''' with every document, whatever the receipt method.
    ''' </summary>
    Private CheckData As New ClsCheckData
    ' Set while the controls are filled by the code, so their change handlers do not work again.
    Private Reading As Boolean
    ''' <summary>
    ''' Set while code writes into the number and method boxes, in Calculate, SetPrice and the
    ''' reformat in Number_TextChanged. Their TextChanged and SelectedIndexChanged handlers then
    ''' return, so they do not start a second calculation.
    ''' </summary>
    Private Calculating As Boolean

    ''' <summary>
    ''' Raised with the document's id by the print button and by PrintDocument. The screen that
    ''' listens to it does the printing.
    ''' </summary>
    Public Event PrintRequest(ByVal Id As Integer)
    ''' <summary>
    ''' Raised at the end of every new record and every read, including a read that found nothing.
    ''' </summary>
    Public Event RecordChanged()

    ''' <summary>
    ''' These fields are WithEvents, so the Handles clauses below attach as soon as a field is
    ''' assigned. A field left Nothing because the screen lacks that control gets no handlers. That
    ''' is why the optional ones are checked against Nothing before use.
    ''' </summary>
    Friend WithEvents BtnNew, BtnInformation, BtnSender, BtnBeneficiary, BtnPrint As Button
    Friend WithEvents TxtUID, TxtUIDIn, TxtNote, TxtRemitAmount, TxtRemitCommPercent, TxtRemitCommValue, TxtSenderAddress,
        TxtBeneficiaryAddress, TxtBeneficiaryPhone As TextBox
    Friend WithEvents LblTitle, LblRecNet, LblRecNetWrite, LblSenNet, LblSenNetWrite, LblCodeType As Label
    Friend WithEvents DtpDate, DtpMaturityDate As DateTimePicker
    Friend WithEvents CmbRemitType, CmbRemitCurrency, CmbCountry, CmbCity, CmbDeliveryType, CmbService, CmbSender, CmbBeneficiary, CmbReason,
        CmbKind As ComboBox
    Friend WithEvents CmbRecMethod, CmbRecCurrency, CmbRecAccount, CmbRecPriceMethod, CmbRecComm, CmbRecCommCurrency, CmbRecCommPriceMethod As ComboBox
    Friend WithEvents TxtRecPrice, TxtRecAmount, TxtRecCommPercent, TxtRecCommValue, TxtRecCommPrice, TxtRecCommResult As TextBox
    Friend WithEvents CmbSenAccount, CmbSenAgentBranch, CmbSenCurrency, CmbSenPriceMethod, CmbSenComm, CmbSenCommCurrency, CmbSenCommPriceMethod As ComboBox
    Friend WithEvents TxtSenPrice, TxtSenAmount, TxtSenCommPercent, TxtSenCommValue, TxtSenCommPrice, TxtSenCommResult As TextBox
    Friend WithEvents OptPayment, OptCheck As RadioButton
    Friend WithEvents LnkCheck, LnkRecWages, LnkSenWages As LinkLabel
    Friend WithEvents PnlBank As Panel
    Friend WithEvents CmbBank, CmbIntermediaryBank As ComboBox
    Friend WithEvents TxtBankAddress, TxtBankCode, TxtBankNote, TxtIBANCode, TxtAccountNo, TxtInvoiceNo, TxtCountryOrigin, TxtGoodsDescription,
        TxtShippingNo As TextBox

    ''' <summary>
    ''' The base gets Tb_Rem_Storage as the document table and Kind as the remittance kind. The
    ''' handlers below are attached by hand because they differ by kind, and they come on top of any
    ''' Handles clauses for the same controls.
    ''' </summary>
    Public Sub New(ByVal Screen As Form, ByVal RemitKind As Integer, ByVal Id As Long, ByVal Perm As ClsPermission)
        MyBase.New(Screen, RemitKind, Id, Perm, "Tb_Rem_Storage")
        ' For one of the two screens only: on the bank remittance Enter on an
        ' account takes its price again and the country list moves on with Enter; on the receipt the
        ' sending account chosen does, and the country and the incoming number show their focus.
        If Kind = 74 Then
            AddHandler CmbRecAccount.KeyDown, AddressOf Account_KeyDown
            ' CmbSenAccount.SelectedIndexChanged is wired only for the other kind. On the bank
            ' remittance, the sending account's price and agent list are therefore refreshed only
            ' by this Enter handler (and by ReadData).
            AddHandler CmbSenAccount.KeyDown, AddressOf Account_KeyDown
            AddHandler CmbCountry.KeyPress, AddressOf Enter_KeyPress
        Else
            AddHandler CmbSenAccount.SelectedIndexChanged, AddressOf CmbSenAccount_SelectedIndexChanged
            AddHandler TxtUIDIn.KeyPress, AddressOf Enter_KeyPress
            ' On this kind both controls must exist, because AddHandler on a Nothing control
            ' throws.
            For Each Box As Control In {CmbCountry, TxtUIDIn}
                AddHandler Box.GotFocus, AddressOf Control_Focus
                AddHandler Box.LostFocus, AddressOf Control_Focus
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the lists, starts a new remittance and, when the screen was opened for one, reads it.
    ''' </summary>
    Public Sub Start()
        ' Kept set while the lists are bound, so the selection handlers fired by binding neither
        ' look up prices nor reload accounts. BtnNew_Click clears it and then runs the currency
        ' handlers once itself.
        Reading = True
        Frm.Icon = FrmMain.Icon
        BtnNew.Text = getLanguage(49)
        BtnDelete.Text = getLanguage(50)
        BtnLock.Text = getLanguage(347)
        BtnConfirm.Text = getLanguage(162)
        BtnCancel.Text = getLanguage(12)
        CMnuCard.Text = getLanguage(307) & "..."
        CMnuLedger.Text = getLanguage(25) & "..."
        CMnuBalance.Text = getLanguage(82) & "..."
        setFormatDateTimePicker(DtpDate, False)
        If DtpMaturityDate IsNot Nothing Then setFormatDateTimePicker(DtpMaturityDate, False)
        ' The caption of the bank's code, shown again on a new remittance.
        If LblCodeType IsNot Nothing Then LblCodeType.Tag = LblCodeType.Text
        SetItems(CmbRemitType, 683, 684)
        ' The item order is the stored value. Type_Move is this index: 0 and 1 load accounts of
        ' roles 1, 2 and 3, 4, while 2 is typed and searched. Index 1 also shows the cheque
        ' options or the bank panel.
        SetItems(CmbRecMethod, 143, 331, 144)
        ' Index 0 multiplies and 1 divides in Exchange. SetPrice writes the MethodPrice from
        ' getExchangeRate straight into SelectedIndex, so the two items must stay in the enum's
        ' order.
        For Each Cmb As ComboBox In {CmbRecPriceMethod, CmbRecCommPriceMethod, CmbSenPriceMethod, CmbSenCommPriceMethod}
            SetItems(Cmb, 270, 271)
        Next
        If CmbDeliveryType IsNot Nothing Then SetItems(CmbDeliveryType, 725, 726)
        If CmbService IsNot Nothing Then SetItems(CmbService, 713, 714)
        If CmbKind IsNot Nothing Then SetItems(CmbKind, 804, 808)
        For Each Cmb As ComboBox In {CmbRecComm, CmbSenComm}
            ' Each commission list starts with an item of value 0 shown in brackets. A new record
            ' selects it, and it is saved as Comm_ID 0.
            ClsDb.FillCombo(Cmb, "Tb_CommissionsDefined", "CommisionDesc", "ID", "(" & getLanguage(100) & ")", 0, "CommisionDesc_Visible = 1", "ID")
        Next
        For Each Cmb As ComboBox In {CmbRemitCurrency, CmbRecCurrency, CmbRecCommCurrency, CmbSenCurrency, CmbSenCommCurrency}
            ' No first item is added here, so after binding each currency list has a real currency
            ' selected. The login branch is bound to @0 in the Where.
            ClsDb.FillCombo(Cmb, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID = @0", "Currecny_Order", {currentLoginBranchId})
        Next
        ' Active reasons of display types 0 and 1, both those with Branch_id 0 and those of the
        ' login branch, headed by a value-0 item.
        ClsDb.FillCombo(CmbReason, "Tb_ExcReasons", "Reason_Desc", "ID", "(" & getLanguage(100) & ")", 0,
                        "IS_Active = 1 AND Display_Type IN (0, 1) AND Branch_id IN (0, @0)", "Reason_Desc", {currentLoginBranchId})
        ' Clears the screen and loads accounts and prices for the default currencies. When the
        ' screen was opened for a given id, ReadData then reads that document over the new one.
        BtnNew_Click(BtnNew, Nothing)
        If ReadMoveId > 0 Then ReadData()
    End Sub

#Region "Amounts"

    ' A value in the currency the price leads to.
    Private Function Exchange(ByVal Value As Double, ByVal Price As TextBox, ByVal Method As ComboBox) As Double
        ' An empty or zero price gives 0 rather than a division by zero. For example, 100 at price
        ' 3.75 gives 375 with method 0, and about 26.67 with method 1.
        Dim P As Double = getNumber(Price.Text)
        If P = 0 Then Return 0
        Return IIf(Method.SelectedIndex = 1, Value / P, Value * P)
    End Function

    ' The other way: a value in the side's currency back in the currency the price starts from.
    Private Function ExchangeBack(ByVal Value As Double, ByVal Price As TextBox, ByVal Method As ComboBox) As Double
        ' The inverse of Exchange for the same price and method. For example, 375 at 3.75 with
        ' method 0 gives 100 again. It turns a side commission back into the commission currency.
        Dim P As Double = getNumber(Price.Text)
        If P = 0 Then Return 0
        Return IIf(Method.SelectedIndex = 1, Value * P, Value / P)
    End Function

    ''' <summary>
    ''' Works out the amounts of both sides, the commissions from their percents (or the percents
    ''' from the commission typed in Source, from all of them when Source is the screen) and the
    ''' nets. The box being typed in is not rewritten.
    ''' </summary>
    Friend Sub Calculate(ByVal Source As Object)
        ' Nothing is calculated while a record is being loaded or cleared. ReadData and
        ' BtnNew_Click call this once after Reading is lifted.
        If Reading Then Exit Sub
        ' Held for the whole run, so the boxes written below do not each trigger another Calculate
        ' through Number_TextChanged.
        Calculating = True
        Dim Amount As Double = getNumber(TxtRemitAmount.Text)
        If TxtRemitCommValue IsNot Nothing Then
            ' If the typed box is the remittance commission value, or the source is the whole
            ' form, the percent follows the value: 15 on 1000 gives 1.5. Otherwise a non-zero
            ' percent rewrites the value (2% of 1000 gives 20). A zero percent leaves a typed
            ' value as it is.
            If Source Is TxtRemitCommValue Or Source Is Frm Then
                TxtRemitCommPercent.Text = Format(IIf(Amount = 0, 0, getNumber(TxtRemitCommValue.Text) / Amount * 100), getFormatNumber(False))
            ElseIf getNumber(TxtRemitCommPercent.Text) <> 0 Then
                TxtRemitCommValue.Text = Format(Amount * getNumber(TxtRemitCommPercent.Text) / 100, getFormatNumber(False))
            End If
        End If
        ' The beneficiary is owed the amount less the remittance commission. For example, 1000
        ' less 20 is 980.
        Dim Owed As Double = Amount - getNumber(TxtRemitCommValue?.Text)
        ' The receipt side converts the whole amount and the sending side converts only what is
        ' owed. At a receipt price of 3.75 (multiply) and a sending price of 1, 1000 and 980
        ' become 3750 and 980.
        Dim RecAmount As Double = Exchange(Amount, TxtRecPrice, CmbRecPriceMethod)
        Dim SenAmount As Double = Exchange(Owed, TxtSenPrice, CmbSenPriceMethod)
        ' Both calls may rewrite a percent or a value box. Each returns the commission already in
        ' its side's currency.
        Dim RecComm As Double = SideCommission(Source, RecAmount, TxtRecCommPercent, TxtRecCommValue, TxtRecCommPrice, CmbRecCommPriceMethod)
        Dim SenComm As Double = SideCommission(Source, SenAmount, TxtSenCommPercent, TxtSenCommValue, TxtSenCommPrice, CmbSenCommPriceMethod)
        ' These writes fire Number_TextChanged, which returns at once because Calculating is set.
        TxtRecAmount.Text = Format(RecAmount, getFormatNumber(False))
        TxtSenAmount.Text = Format(SenAmount, getFormatNumber(False))
        TxtRecCommResult.Text = Format(RecComm, getFormatNumber(False))
        TxtSenCommResult.Text = Format(SenComm, getFormatNumber(False))
        ' The same commission sign is added on the receipt side and subtracted on the sending
        ' side. With a sign of 1, 3750 plus 37.5 gives 3787.5, and 980 less 9.8 gives 970.2.
        LblRecNet.Text = Format(RecAmount + CommSign(CmbRecComm.SelectedValue) * RecComm, getFormatNumber(False))
        LblSenNet.Text = Format(SenAmount - CommSign(CmbSenComm.SelectedValue) * SenComm, getFormatNumber(False))
        ' In words, in the sides' currencies also when only they have changed.
        NetInWords(LblRecNet)
        NetInWords(LblSenNet)
        Calculating = False
    End Sub

    ' The commission of a side in the side's currency; its percent is of the side's amount.
    Private Function SideCommission(ByVal Source As Object, ByVal SideAmount As Double, ByVal Percent As TextBox, ByVal Value As TextBox,
                                    ByVal Price As TextBox, ByVal Method As ComboBox) As Double
        ' If the side's commission value was typed, or the source is the form, the percent is
        ' derived. A value of 10 at price 3.75 is 37.5 in the side's currency, which is 1% of
        ' 3750. Otherwise a non-zero percent sets the value: 1% of 3750 is 37.5, which
        ' ExchangeBack turns into 10.
        If Source Is Value Or Source Is Frm Then
            Percent.Text = Format(IIf(SideAmount = 0, 0, Exchange(getNumber(Value.Text), Price, Method) / SideAmount * 100), getFormatNumber(False))
        ElseIf getNumber(Percent.Text) <> 0 Then
            Value.Text = Format(ExchangeBack(SideAmount * getNumber(Percent.Text) / 100, Price, Method), getFormatNumber(False))
        End If
        ' The return always comes from the value box, in whichever direction the box was filled.
        ' The side's percent is therefore only informative after this point.
        Return Exchange(getNumber(Value.Text), Price, Method)
    End Function

    ''' <summary>
    ''' The price of the remittance currency in the side's currency for its account (a sale to the
    ''' sender, a purchase from the agent), or of the commission currency in the side's currency.
    ''' </summary>
    Private Sub SetPrice(ByVal FromCurrency As ComboBox, ByVal ToCurrency As ComboBox, ByVal Account As ComboBox, ByVal Price As TextBox,
                         ByVal Method As ComboBox, ByVal Kind As KindPrice)
        ' Nothing is fetched while a record is loaded, or until both currencies are chosen. This
        ' is why BtnNew_Click and ReadData call the currency handlers only after lifting Reading.
        If Reading OrElse Val(FromCurrency.SelectedValue) = 0 OrElse Val(ToCurrency.SelectedValue) = 0 Then Exit Sub
        ' Starts as Mul. After the lookup, the method box is set to whatever this holds.
        Dim PriceMethod As MethodPrice = MethodPrice.Mul
        ' Commission prices pass no account (Nothing), so only the currencies, kind, branch and
        ' user take part in the lookup.
        Dim Value As Double = getExchangeRate(Val(FromCurrency.SelectedValue), Val(ToCurrency.SelectedValue), PriceMethod, Kind,
                                              Val(currentLoginBranchId), Val(Account?.SelectedValue), Val(currentLoginUserId))
        ' The price and method writes are guarded, so they do not each start a calculation with
        ' the price box as source. The single Calculate(Nothing) afterwards lets the percents
        ' drive the commission values at the new price.
        Calculating = True
        Method.SelectedIndex = PriceMethod
        Price.Text = Format(Value, getFormatNumber(True))
        Calculating = False
        Calculate(Nothing)
    End Sub

    ''' <summary>
    ''' Also handles the computed boxes (amounts and results), since those can be typed in too.
    ''' Under Calculating, writes made by code are ignored.
    ''' </summary>
    Private Sub Number_TextChanged(sender As Object, e As EventArgs) Handles TxtRemitAmount.TextChanged, TxtRemitCommPercent.TextChanged,
        TxtRemitCommValue.TextChanged, TxtRecPrice.TextChanged, TxtRecAmount.TextChanged, TxtRecCommPercent.TextChanged, TxtRecCommValue.TextChanged,
        TxtRecCommPrice.TextChanged, TxtRecCommResult.TextChanged, TxtSenPrice.TextChanged, TxtSenAmount.TextChanged, TxtSenCommPercent.TextChanged,
        TxtSenCommValue.TextChanged, TxtSenCommPrice.TextChanged, TxtSenCommResult.TextChanged
        If Calculating Then Exit Sub
        Calculating = True
        ' Prices use the price format (True) and every other box uses the number format. The guard
        ' stops the reformat's own TextChanged from running this handler again.
        setFormatNumber(sender, sender Is TxtRecPrice Or sender Is TxtSenPrice Or sender Is TxtRecCommPrice Or sender Is TxtSenCommPrice)
        Calculating = False
        ' The box itself is passed as the source, so a typed commission value drives its percent
        ' instead of being recomputed from it.
        Calculate(sender)
    End Sub

    Private Sub Method_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRecPriceMethod.SelectedIndexChanged,
        CmbRecCommPriceMethod.SelectedIndexChanged, CmbSenPriceMethod.SelectedIndexChanged, CmbSenCommPriceMethod.SelectedIndexChanged,
        CmbRecComm.SelectedIndexChanged, CmbSenComm.SelectedIndexChanged, CmbDeliveryType.SelectedIndexChanged, CmbService.SelectedIndexChanged
        ' A method set by SetPrice or ReadSide arrives while Calculating is set and is ignored. A
        ' user's choice recalculates with no source, so percents drive the values.
        If Not Calculating Then Calculate(Nothing)
    End Sub

    Private Sub CmbRemitCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRemitCurrency.SelectedIndexChanged
        ' A new remittance currency reprices both sides: the receipt as a sale for its account,
        ' and the sending side as a purchase for its account.
        SetPrice(CmbRemitCurrency, CmbRecCurrency, CmbRecAccount, TxtRecPrice, CmbRecPriceMethod, KindPrice.Sale)
        SetPrice(CmbRemitCurrency, CmbSenCurrency, CmbSenAccount, TxtSenPrice, CmbSenPriceMethod, KindPrice.Purchase)
    End Sub

    Private Sub CmbRecCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRecCurrency.SelectedIndexChanged, CmbRecMethod.SelectedIndexChanged
        ' Binding the method or currency lists fires this before a method or currency is chosen.
        ' Those calls, and all calls while reading, return here.
        If Reading OrElse Val(CmbRecCurrency.SelectedValue) = 0 OrElse CmbRecMethod.SelectedIndex < 0 Then Exit Sub
        LnkCheck.Visible = CmbRecMethod.SelectedIndex = 1 And OptCheck.Checked
        ' Under a single-line If, both statements after Else belong to it. On a screen without the
        ' bank panel, the cheque and payment options show together for the bank method only.
        If PnlBank IsNot Nothing Then PnlBank.Visible = CmbRecMethod.SelectedIndex = 1 Else OptCheck.Visible = CmbRecMethod.SelectedIndex = 1 : OptPayment.Visible = OptCheck.Visible
        ' Cash and bank take an account of their roles; on account it is typed and looked up with Enter.
        If CmbRecMethod.SelectedIndex = 2 Then
            ' On account, the list is emptied so the user can type. CmbRecAccount_KeyPress looks
            ' the text up when Enter is pressed.
            CmbRecAccount.DataSource = Nothing
            CmbRecAccount.Text = ""
            CmbRecAccount.DropDownStyle = ComboBoxStyle.DropDown
        Else
            ' @0 is the list of account roles given as text, @1 the currency, @2 the login branch
            ' (used again in the Where) and @3 the user. Binding fires
            ' CmbRecAccount_SelectedIndexChanged, which fetches the price for the first account.
            ClsDb.FillCombo(CmbRecAccount, "F_LoadAccountsDefault(@0, @1, @2, @3)", "Acc_No+'-'+Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "Branch_ID = @2", "",
                            {IIf(CmbRecMethod.SelectedIndex = 0, "1, 2", "3, 4"), Val(CmbRecCurrency.SelectedValue), currentLoginBranchId, currentLoginUserId})
            CmbRecAccount.DropDownStyle = ComboBoxStyle.DropDownList
        End If
        ' Only a change of currency makes the commission currency follow. ReadData passes
        ' CmbRecMethod as sender so that the stored commission currency is not overwritten.
        ' Setting it also fires Comm_SelectedIndexChanged.
        If sender Is CmbRecCurrency Then CmbRecCommCurrency.SelectedValue = CmbRecCurrency.SelectedValue
        SetPrice(CmbRemitCurrency, CmbRecCurrency, CmbRecAccount, TxtRecPrice, CmbRecPriceMethod, KindPrice.Sale)
        SetPrice(CmbRecCommCurrency, CmbRecCurrency, Nothing, TxtRecCommPrice, CmbRecCommPriceMethod, KindPrice.Breakeven)
    End Sub

    Private Sub CmbSenCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSenCurrency.SelectedIndexChanged
        ' Skipped while reading and before a sending currency is chosen.
        If Reading OrElse Val(CmbSenCurrency.SelectedValue) = 0 Then Exit Sub
        ' The agents' accounts and the accounts of the remittances our branches pay (role 24), banks too for a bank remittance.
        ClsDb.FillCombo(CmbSenAccount, "F_LoadAccountSearchBy(4, @0, @1, @2)", "Acc_No+'-'+Acc_Serial_No+' '+Acc_Name", "ID", "", 0,
                        "ID IN (SELECT Account_ID FROM Tb_Agents) OR ID IN (SELECT ID FROM F_LoadAccountsDefault(@3, 0, @1, @2))", "",
                        {Val(CmbSenCurrency.SelectedValue), currentLoginBranchId, currentLoginUserId, IIf(Kind = 74, "3, 4, 24", "24")})
        ' Unlike the receipt side, the commission currency follows on every call. ReadSide sets
        ' the stored one afterwards.
        CmbSenCommCurrency.SelectedValue = CmbSenCurrency.SelectedValue
        SetPrice(CmbRemitCurrency, CmbSenCurrency, CmbSenAccount, TxtSenPrice, CmbSenPriceMethod, KindPrice.Purchase)
        SetPrice(CmbSenCommCurrency, CmbSenCurrency, Nothing, TxtSenCommPrice, CmbSenCommPriceMethod, KindPrice.Breakeven)
    End Sub

    ''' <summary>
    ''' Tag is 1 while the list is rebound by a search or by OneRow, so the price is not fetched for
    ''' intermediate selections.
    ''' </summary>
    Private Sub CmbRecAccount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRecAccount.SelectedIndexChanged
        If CmbRecAccount.Tag = 1 Then Exit Sub
        SetPrice(CmbRemitCurrency, CmbRecCurrency, CmbRecAccount, TxtRecPrice, CmbRecPriceMethod, KindPrice.Sale)
    End Sub

    ''' <summary>
    ''' Wired only in the constructor for one kind. ReadData and Account_KeyDown call it directly.
    ''' The agent branches shown are those of the agents on the chosen account, headed by a value-0
    ''' item.
    ''' </summary>
    Private Sub CmbSenAccount_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Reading Then Exit Sub
        If CmbSenAgentBranch IsNot Nothing Then ClsDb.FillCombo(CmbSenAgentBranch, "Tb_Agents", "Agent_Name", "ID", "(" & getLanguage(100) & ")", 0,
                                                                "Account_ID = @0", "Agent_Name", {Val(CmbSenAccount.SelectedValue)})
        SetPrice(CmbRemitCurrency, CmbSenCurrency, CmbSenAccount, TxtSenPrice, CmbSenPriceMethod, KindPrice.Purchase)
    End Sub

    ' Enter on an account takes its price again.
    Private Sub Account_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Rerunning the selection handler fetches the price for the account as it now stands, and
        ' for the sending side also reloads the agent branches.
        If sender Is CmbRecAccount Then CmbRecAccount_SelectedIndexChanged(sender, Nothing) Else CmbSenAccount_SelectedIndexChanged(sender, Nothing)
    End Sub

    Private Sub CmbRecAccount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbRecAccount.KeyPress
        ' Only a non-empty text in the typed (on account) style is searched. The search covers
        ' accounts of kind 0 in the receipt currency and the login branch.
        If Asc(e.KeyChar) = 13 AndAlso CmbRecAccount.DropDownStyle = ComboBoxStyle.DropDown AndAlso CmbRecAccount.Text.Trim.Length > 0 Then
            ' Holds off the selection handler while FillAccount rebinds. The price is then taken
            ' once, by the direct call below.
            CmbRecAccount.Tag = 1
            ClsDb.FillAccount(CmbRecAccount, "F_LoadAccountSearchBy(4, @0, @1, @2)", "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "Acc_Kind=0 AND Branch_ID=@1",
                              {Val(CmbRecCurrency.SelectedValue), currentLoginBranchId, currentLoginUserId})
            CmbRecAccount.Tag = 0
            CmbRecAccount_SelectedIndexChanged(sender, Nothing)
        End If
        ' Every key goes on to Enter_KeyPress, which acts only on Enter and moves to the next
        ' control after the search.
        Enter_KeyPress(sender, e)
    End Sub

    Private Sub Comm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRecCommCurrency.SelectedIndexChanged, CmbSenCommCurrency.SelectedIndexChanged
        ' The commission price converts the commission currency into the side's currency, at the
        ' breakeven rate.
        If sender Is CmbRecCommCurrency Then
            SetPrice(CmbRecCommCurrency, CmbRecCurrency, Nothing, TxtRecCommPrice, CmbRecCommPriceMethod, KindPrice.Breakeven)
        Else
            SetPrice(CmbSenCommCurrency, CmbSenCurrency, Nothing, TxtSenCommPrice, CmbSenCommPriceMethod, KindPrice.Breakeven)
        End If
    End Sub

    Private Sub NetInWords(ByVal Net As Label)
        ' The net is written in words in the side's currency, using the name shown in that side's
        ' currency combo.
        Dim Words As String = ClsNumber.getWords(getNumber(Net.Text), IIf(Net Is LblRecNet, CmbRecCurrency.Text, CmbSenCurrency.Text))
        Dim Write As Label = IIf(Net Is LblRecNet, LblRecNetWrite, LblSenNetWrite)
        ' A screen without a label for the words shows them as the net label's tooltip.
        If Write IsNot Nothing Then Write.Text = Words Else Tip.SetToolTip(Net, Words)
    End Sub

#End Region

#Region "Controls"

    Private Sub Enter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DtpDate.KeyPress, CmbRemitType.KeyPress, CmbRemitCurrency.KeyPress,
        CmbCity.KeyPress, CmbDeliveryType.KeyPress, CmbService.KeyPress, CmbReason.KeyPress, CmbRecMethod.KeyPress, CmbRecCurrency.KeyPress,
        CmbRecPriceMethod.KeyPress, CmbRecComm.KeyPress, CmbRecCommCurrency.KeyPress, CmbRecCommPriceMethod.KeyPress, CmbSenAccount.KeyPress,
        CmbSenAgentBranch.KeyPress, CmbSenCurrency.KeyPress, CmbSenPriceMethod.KeyPress, CmbSenComm.KeyPress, CmbSenCommCurrency.KeyPress,
        CmbSenCommPriceMethod.KeyPress, OptCheck.KeyPress, OptPayment.KeyPress, TxtNote.KeyPress, TxtUID.KeyPress,
        TxtSenderAddress.KeyPress, TxtBeneficiaryAddress.KeyPress, TxtBeneficiaryPhone.KeyPress, CmbIntermediaryBank.KeyPress,
        DtpMaturityDate.KeyPress, CmbBank.KeyPress, TxtAccountNo.KeyPress, TxtIBANCode.KeyPress, TxtBankAddress.KeyPress, TxtBankCode.KeyPress,
        TxtBankNote.KeyPress, TxtCountryOrigin.KeyPress, TxtInvoiceNo.KeyPress
        ' Enter moves focus as Tab would. Handled keeps the Enter from reaching the control
        ' itself.
        If Asc(e.KeyChar) = 13 Then SendKeys.Send("{TAB}") : e.Handled = True
    End Sub

    Private Sub Number_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRemitAmount.KeyPress, TxtRemitCommPercent.KeyPress,
        TxtRemitCommValue.KeyPress, TxtRecPrice.KeyPress, TxtRecAmount.KeyPress, TxtRecCommPercent.KeyPress, TxtRecCommValue.KeyPress,
        TxtRecCommPrice.KeyPress, TxtRecCommResult.KeyPress, TxtSenPrice.KeyPress, TxtSenAmount.KeyPress, TxtSenCommPercent.KeyPress,
        TxtSenCommValue.KeyPress, TxtSenCommPrice.KeyPress, TxtSenCommResult.KeyPress
        ' Filtering first means only the characters filterNumberOnly lets through reach the box.
        filterNumberOnly(sender, e, True, "")
        Enter_KeyPress(sender, e)
    End Sub

    ' Enter on a sender or beneficiary moves on, and leaving the box looks the name up.
    Private Sub Customer_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbSender.KeyDown, CmbBeneficiary.KeyDown
        ' KeyDown is used here, not KeyPress.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        SendKeys.Send("{TAB}")
        e.Handled = True
    End Sub

    Private Sub Control_Focus(sender As Object, e As EventArgs) Handles CmbSender.GotFocus, CmbSender.LostFocus, CmbBeneficiary.GotFocus,
        CmbBeneficiary.LostFocus, CmbRecAccount.GotFocus, CmbRecAccount.LostFocus, CmbSenAccount.GotFocus, CmbSenAccount.LostFocus,
        TxtBeneficiaryAddress.GotFocus, TxtBeneficiaryAddress.LostFocus, TxtBeneficiaryPhone.GotFocus, TxtBeneficiaryPhone.LostFocus,
        TxtSenderAddress.GotFocus, TxtSenderAddress.LostFocus, TxtNote.GotFocus, TxtNote.LostFocus, TxtRemitAmount.GotFocus, TxtRemitAmount.LostFocus,
        TxtRemitCommPercent.GotFocus, TxtRemitCommPercent.LostFocus,
        TxtRemitCommValue.GotFocus, TxtRemitCommValue.LostFocus, TxtRecPrice.GotFocus, TxtRecPrice.LostFocus, TxtRecCommPercent.GotFocus,
        TxtRecCommPercent.LostFocus, TxtRecCommValue.GotFocus, TxtRecCommValue.LostFocus, TxtRecCommPrice.GotFocus, TxtRecCommPrice.LostFocus,
        TxtSenPrice.GotFocus, TxtSenPrice.LostFocus, TxtSenCommPercent.GotFocus, TxtSenCommPercent.LostFocus, TxtSenCommValue.GotFocus,
        TxtSenCommValue.LostFocus, TxtSenCommPrice.GotFocus, TxtSenCommPrice.LostFocus, CmbBank.GotFocus, CmbBank.LostFocus, TxtAccountNo.GotFocus,
        TxtAccountNo.LostFocus, TxtIBANCode.GotFocus, TxtIBANCode.LostFocus, TxtBankAddress.GotFocus, TxtBankAddress.LostFocus, TxtBankCode.GotFocus,
        TxtBankCode.LostFocus, TxtBankNote.GotFocus, TxtBankNote.LostFocus, TxtCountryOrigin.GotFocus, TxtCountryOrigin.LostFocus,
        TxtInvoiceNo.GotFocus, TxtInvoiceNo.LostFocus
        ' The focused box is coloured by colorText, and the colour is reset when focus leaves.
        colorText(sender, sender.Focused)
        ' A typed account, customer or bank that was found is shown green.
        If Not sender.Focused AndAlso TypeOf sender Is ComboBox AndAlso CType(sender, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
            If Val(CType(sender, ComboBox).SelectedValue) > 0 Then CType(sender, ComboBox).BackColor = Color.FromArgb(192, 233, 192)
        End If
    End Sub

    Private Sub OptCheck_CheckedChanged(sender As Object, e As EventArgs) Handles OptCheck.CheckedChanged, OptPayment.CheckedChanged
        ' The cheque link is shown only for a bank receipt with the cheque option chosen.
        LnkCheck.Visible = OptCheck.Checked And CmbRecMethod.SelectedIndex = 1
    End Sub

    Private Sub LnkCheck_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCheck.LinkClicked
        ' The current details go into the dialog. They are replaced only when it closes with OK,
        ' so a cancelled edit keeps the earlier ones.
        FrmCheckData.CheckData = CheckData
        If FrmCheckData.ShowDialog() = DialogResult.OK Then CheckData = FrmCheckData.CheckData
    End Sub

    ' The wages of remittances, which the commissions follow.
    Private Sub LnkWages_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkRecWages.LinkClicked, LnkSenWages.LinkClicked
        ShowWages()
    End Sub

    Private Sub BtnCustomer_Click(sender As Object, e As EventArgs) Handles BtnSender.Click, BtnBeneficiary.Click
        ' Afterwards focus returns to the combo of the button pressed, so leaving it later looks
        ' the name up.
        Dim Customers As New FrmCustomers
        Customers.ShowDialog()
        CType(IIf(sender Is BtnSender, CmbSender, CmbBeneficiary), ComboBox).Focus()
    End Sub

#End Region

#Region "Record"

    Protected Overrides Sub ReadData()
        Dim DR As SqlDataReader = Nothing
        ' And binds tighter than Or. A record is read either when the record number lies within
        ' Identities or when an id was asked for directly.
        If Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <= Identities.Count Or ReadMoveId > 0 Then
            ' The record number is 1-based, so number 3 reads the id at index 2.
            If ReadMoveId = 0 Then ReadMoveId = Identities(Val(TxtRecordNum.Text) - 1)
            ' The joins are all LEFT, so a remittance without a cheque, card, typed account,
            ' country or bank still reads. Filtering on R_Kind keeps the other screen's
            ' remittances out.
            DR = ClsDb.GetRecords("Tb_Rem_Storage s LEFT JOIN Tb_Checks_Info c ON c.Move_ID = s.ID LEFT JOIN Tb_CardInfo sn ON sn.ID = s.Sender_ID " &
                                  "LEFT JOIN Tb_CardInfo bn ON bn.ID = s.Beneficiary_ID LEFT JOIN Tb_AccountsChart ia ON ia.ID = s.Account_ID_IN " &
                                  "LEFT JOIN Tb_Countries co ON co.ID = s.Country_ID LEFT JOIN Tb_Banks bk ON bk.ID = s.Bank_ID",
                                  "s.*, sn.F_Name + ' ' + sn.L_Name AS SenderName, sn.Card_Address, bn.F_Name + ' ' + bn.L_Name AS BeneficiaryName, " &
                                  "bn.Card_Address AS BeneficiaryCardAddress, bn.Card_Mob1, ia.Acc_No + '-' + ia.Acc_Serial_No + ' ' + ia.Acc_Name AS InAccountName, " &
                                  "co.Country_name, bk.Bank_Address AS BankAddress, bk.Code_Type, bk.Code_No, " &
                                  "c.Check_No, c.Check_Date, c.Maturity_Date, c.Bank_Name, c.Bank_Branch_Name, c.Bank_Address, c.Beneficiary_Name",
                                  "s.ID = @0 AND s.R_Kind = @1", "", {ReadMoveId, Kind})
        End If
        If DR IsNot Nothing AndAlso DR.HasRows Then
            DR.Read()
            ' Cleared so that the next read goes by the record number again.
            ReadMoveId = 0
            Reading = True
            BtnSave.Tag = DR("ID")
            ' IndexOf gives -1 for an id that is not in Identities, which shows as record number
            ' 0.
            TxtRecordNum.Text = Identities.IndexOf(DR("ID")) + 1
            LblTitle.Text = Frm.Text & " (" & getLanguage(65) & ":" & DR("R_No").ToString & ")"
            LblTitle.Tag = DR("R_No").ToString
            DtpDate.Value = DR("R_Date")
            dateTime = DtpDate.Value
            BtnLock.Tag = DR("Lock_Status")
            BtnConfirm.Tag = DR("Confirm_Status")
            BtnCancel.Tag = DR("Cancel_Status")
            TxtUID.Text = DR("R_UID").ToString
            If TxtUIDIn IsNot Nothing Then TxtUIDIn.Text = DR("UID_In").ToString
            CmbRemitType.SelectedIndex = DR("R_Method")
            CmbRemitCurrency.SelectedValue = DR("R_Currency_ID")
            TxtRemitAmount.Text = Format(DR("R_Amount"), getFormatNumber(False))
            If CmbDeliveryType IsNot Nothing Then
                CmbDeliveryType.SelectedIndex = DR("Delivery_option")
                CmbService.SelectedIndex = DR("OptInMinute")
            End If
            If CmbKind IsNot Nothing Then CmbKind.SelectedIndex = Val(DR("BankMethod").ToString)
            ' A list-style country is selected by value. A typed country gets a single row, and
            ' its cities are loaded so the stored city can be selected.
            If CmbCountry.DropDownStyle = ComboBoxStyle.DropDownList Then
                CmbCountry.SelectedValue = CInt(Val(DR("Country_ID").ToString))
            Else
                OneRow(CmbCountry, DR("Country_ID"), DR("Country_name").ToString)
                If CmbCity IsNot Nothing Then
                    ClsDb.FillCombo(CmbCity, "Tb_Country_Cities", "City_Name", "ID", "", 0, "Parent_ID = @0", "", {Val(DR("Country_ID").ToString)})
                    CmbCity.SelectedValue = CInt(Val(DR("City_ID").ToString))
                End If
            End If
            OneRow(CmbSender, DR("Sender_ID"), DR("SenderName").ToString, DR("Card_Address").ToString, "")
            OneRow(CmbBeneficiary, DR("Beneficiary_ID"), DR("BeneficiaryName").ToString, DR("BeneficiaryCardAddress").ToString, DR("Card_Mob1").ToString)
            If TxtSenderAddress IsNot Nothing Then TxtSenderAddress.Text = DR("Sender_Address").ToString
            TxtBeneficiaryAddress.Text = DR("Beneficiary_Address").ToString
            If TxtBeneficiaryPhone IsNot Nothing Then TxtBeneficiaryPhone.Text = DR("Beneficiary_Phones").ToString
            CmbReason.SelectedValue = CInt(Val(DR("Reason_ID").ToString))
            TxtNote.Text = DR("Notes").ToString

            CmbRecMethod.SelectedIndex = DR("Type_Move")
            CmbRecCurrency.SelectedValue = DR("Currency_ID_IN")
            ' Reading is lifted only for this call, so the account list is bound for the stored
            ' method and currency before the stored account is selected. Passing CmbRecMethod as
            ' sender keeps the commission currency from being reset. The prices it fetches are
            ' overwritten by ReadSide.
            Reading = False
            CmbRecCurrency_SelectedIndexChanged(CmbRecMethod, Nothing)
            Reading = True
            ' On account, the combo holds just the stored account as one row. Tag 1 keeps this
            ' from fetching a price.
            If DR("Type_Move") = 2 Then
                CmbRecAccount.Tag = 1
                OneRow(CmbRecAccount, DR("Account_ID_IN"), DR("InAccountName").ToString)
                CmbRecAccount.Tag = 0
            Else
                CmbRecAccount.SelectedValue = DR("Account_ID_IN")
            End If
            OptCheck.Checked = DR("Bank_Type") = 1
            OptPayment.Checked = Not OptCheck.Checked
            ' The cheque columns come from the LEFT JOIN. They are read only for a bank receipt by
            ' cheque, and any other record keeps empty details.
            CheckData = New ClsCheckData
            If DR("Type_Move") = 1 And DR("Bank_Type") = 1 Then
                With CheckData
                    .CheckNo = DR("Check_No")
                    .DateCheck = DR("Check_Date")
                    .DateMaturity = DR("Maturity_Date")
                    .BankName = DR("Bank_Name")
                    .BankBranch = DR("Bank_Branch_Name")
                    .BankAddress = DR("Bank_Address")
                    .BeneficiaryName = DR("Beneficiary_Name")
                End With
            End If
            ' The stored price, methods and commission overwrite what the handlers just fetched,
            ' so a reopened remittance keeps its own rates.
            ReadSide(DR, "_In", CmbRecPriceMethod, TxtRecPrice, CmbRecComm, TxtRecCommPercent, CmbRecCommCurrency, CmbRecCommPriceMethod, TxtRecCommPrice)
            ' The receipt commission value is read here because its column has no _In suffix,
            ' matching the name AddSide gives it.
            TxtRecCommValue.Text = Format(DR("Commission_OF_Amount"), getFormatNumber(False))

            CmbSenCurrency.SelectedValue = DR("Currency_ID_Out")
            Reading = False
            ' Loads the sending accounts for the stored currency before the stored account is
            ' selected.
            CmbSenCurrency_SelectedIndexChanged(CmbSenCurrency, Nothing)
            Reading = True
            CmbSenAccount.SelectedValue = DR("Account_ID_Out")
            Reading = False
            ' Called directly because the selection handler is not wired on every kind. It loads
            ' the agent branches before Agent_ID is selected.
            CmbSenAccount_SelectedIndexChanged(CmbSenAccount, Nothing)
            Reading = True
            If CmbSenAgentBranch IsNot Nothing Then CmbSenAgentBranch.SelectedValue = CInt(Val(DR("Agent_ID").ToString))
            ReadSide(DR, "_Out", CmbSenPriceMethod, TxtSenPrice, CmbSenComm, TxtSenCommPercent, CmbSenCommCurrency, CmbSenCommPriceMethod, TxtSenCommPrice)
            TxtSenCommValue.Text = Format(DR("Commission_OF_Amount_Out"), getFormatNumber(False))

            ' The bank fields exist only on the screen that has CmbBank.
            If CmbBank IsNot Nothing Then
                OneRow(CmbBank, DR("Bank_ID"), DR("Full_BankName").ToString)
                TxtBankAddress.Text = DR("BankAddress").ToString
                TxtBankCode.Text = DR("Code_No").ToString
                CmbIntermediaryBank.SelectedValue = CInt(Val(DR("Intermediary_Bank_ID").ToString))
                TxtIBANCode.Text = DR("IBANCode").ToString
                TxtAccountNo.Text = DR("Beneficiary_AccNo").ToString
                If Not IsDBNull(DR("Value_Date")) Then DtpMaturityDate.Value = DR("Value_Date")
                TxtBankNote.Text = DR("BankNote").ToString
                TxtGoodsDescription.Text = DR("GoodInfo").ToString
                TxtShippingNo.Text = DR("Shipping_No").ToString
                TxtCountryOrigin.Text = DR("Origin_Country").ToString
                TxtInvoiceNo.Text = DR("Invoice_No").ToString
            End If
            If TxtRemitCommValue IsNot Nothing Then
                TxtRemitCommPercent.Text = Format(DR("R_Commission_P"), getFormatNumber(False))
                TxtRemitCommValue.Text = Format(DR("R_Commission_V"), getFormatNumber(False))
            End If
            ' The reader is closed before Calculate and the later commands run on the shared
            ' connection.
            DR.Close()
            Reading = False
            ' The commissions as stored (the remittance's read after the prices were set): their percents follow them.
            Calculate(Frm)
        Else
            NotFound()
        End If
        ' Runs whether or not a record was found.
        EnabledState()
        RaiseEvent RecordChanged()
        DtpDate.Focus()
    End Sub

    ' The price and commission of a side as stored, in the columns ending in Suffix.
    Private Sub ReadSide(ByVal DR As SqlDataReader, ByVal Suffix As String, ByVal PriceMethod As ComboBox, ByVal Price As TextBox,
                         ByVal Comm As ComboBox, ByVal Percent As TextBox, ByVal CommCurrency As ComboBox, ByVal CommMethod As ComboBox, ByVal CommPrice As TextBox)
        ' Column names are the field name plus the side's suffix, for example Currency_Method_In
        ' or ExchangePrice_Out_Comm.
        PriceMethod.SelectedIndex = DR("Currency_Method" & Suffix)
        Price.Text = Format(DR("ExchangePrice" & Suffix), getFormatNumber(True))
        Comm.SelectedValue = DR("Comm_ID" & Suffix)
        Percent.Text = Format(DR("Commission_P" & Suffix), getFormatNumber(False))
        ' A null commission currency leaves the one that the currency handler copied from the
        ' side's currency.
        If Not IsDBNull(DR("Comm_Currency_ID" & Suffix)) Then CommCurrency.SelectedValue = DR("Comm_Currency_ID" & Suffix)
        CommMethod.SelectedIndex = DR("Comm_Method" & Suffix)
        CommPrice.Text = Format(DR("ExchangePrice" & Suffix & "_Comm"), getFormatNumber(True))
    End Sub

    Private Sub EnabledState()
        ' The new and print buttons are enabled together, following RecordState.
        BtnNew.Enabled = RecordState()
        BtnPrint.Enabled = BtnNew.Enabled
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        CountRecords("R_Kind")
        Reading = True
        BtnLock.Tag = False
        BtnConfirm.Tag = False
        BtnCancel.Tag = False
        ' BtnSave.Tag 0 marks a document not yet saved, and LblTitle.Tag 0 means it has no number.
        BtnSave.Tag = 0
        CheckData = New ClsCheckData
        TxtRecordNum.Text = "+"
        LblTitle.Text = Frm.Text & " (" & getLanguage(49) & ")"
        LblTitle.Tag = 0
        DtpDate.Value = Date.Now
        dateTime = DtpDate.Value
        For Each Txt As TextBox In {TxtUID, TxtUIDIn, TxtNote, TxtRemitAmount, TxtRemitCommPercent, TxtRemitCommValue, TxtSenderAddress, TxtBeneficiaryAddress,
                                    TxtBeneficiaryPhone, TxtRecCommPercent, TxtRecCommValue, TxtSenCommPercent, TxtSenCommValue, TxtBankAddress, TxtBankCode,
                                    TxtBankNote, TxtIBANCode, TxtAccountNo, TxtInvoiceNo, TxtCountryOrigin, TxtGoodsDescription, TxtShippingNo}
            ' Boxes absent on this screen are Nothing and are skipped.
            If Txt IsNot Nothing Then Txt.Text = ""
        Next
        For Each Cmb As ComboBox In {CmbSender, CmbBeneficiary, CmbBank}
            ' Typed combos are unbound and cleared, so SelectedValue is Nothing until a name is
            ' looked up again.
            If Cmb IsNot Nothing Then Cmb.DataSource = Nothing : Cmb.Text = ""
        Next
        ' The intermediary bank combo stands for the bank screen. The maturity date and the code
        ' caption are used here without their own checks.
        If CmbIntermediaryBank IsNot Nothing Then
            CmbIntermediaryBank.SelectedIndex = 0
            DtpMaturityDate.Value = Date.Now
            ' Restores the caption kept in Tag by Start.
            LblCodeType.Text = LblCodeType.Tag
        End If
        ' A typed country is cleared together with its city list. A list-style country keeps its
        ' selection.
        If CmbCountry.DropDownStyle <> ComboBoxStyle.DropDownList Then
            CmbCountry.DataSource = Nothing
            CmbCountry.Text = ""
            CmbCity.DataSource = Nothing
        End If
        ' Selects the value-0 first items of the reason and commission lists.
        CmbReason.SelectedIndex = 0
        CmbRecComm.SelectedIndex = 0
        CmbSenComm.SelectedIndex = 0
        OptCheck.Checked = True
        ' Lifted before the handlers run, so they bind the accounts and fetch the prices for the
        ' currencies now selected.
        Reading = False
        CmbRecCurrency_SelectedIndexChanged(CmbRecCurrency, Nothing)
        CmbSenCurrency_SelectedIndexChanged(CmbSenCurrency, Nothing)
        Calculate(Nothing)
        EnabledState()
        RaiseEvent RecordChanged()
        DtpDate.Focus()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' DateAllowed decides first; if it refuses, nothing is checked or saved.
        If Not DateAllowed() Then Exit Sub
        ' A bank receipt by cheque needs a cheque number from the cheque dialog.
        If CmbRecMethod.SelectedIndex = 1 AndAlso OptCheck.Checked AndAlso CheckData.CheckNo.Trim.Length = 0 Then
            MsgBox(getLanguage(357), vbExclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        ' Only text is required. A name that was not resolved is saved with id 0 alongside its
        ' typed name.
        For Each Required As Control In {CmbSender, CmbBeneficiary, CmbBank}
            If Required IsNot Nothing AndAlso Required.Text.Trim.Length = 0 Then
                MsgBox(getLanguage(955), vbExclamation + msgBoxAlignment(), getLanguage(161))
                Required.Focus()
                Exit Sub
            End If
        Next
        ' Or evaluates every condition. Whichever one fails, focus goes to the receipt account.
        If Val(CmbRemitCurrency.SelectedValue) = 0 Or Val(CmbRecCurrency.SelectedValue) = 0 Or Val(CmbRecAccount.SelectedValue) = 0 Or
           Val(CmbSenCurrency.SelectedValue) = 0 Or Val(CmbSenAccount.SelectedValue) = 0 Then
            MsgBox(getLanguage(180), vbExclamation + msgBoxAlignment(), getLanguage(161))
            CmbRecAccount.Focus()
            Exit Sub
        End If
        ' For example, a sending commission deducted beyond the sending amount gives a negative
        ' sending net and stops the save.
        If getNumber(TxtRemitAmount.Text) <= 0 Or getNumber(LblRecNet.Text) <= 0 Or getNumber(LblSenNet.Text) <= 0 Then
            MsgBox(getLanguage(185), vbExclamation + msgBoxAlignment(), getLanguage(161))
            TxtRemitAmount.Focus()
            Exit Sub
        End If

        Dim P As New List(Of SqlParameter)
        P.Add(New SqlParameter("@Id", SqlDbType.Int))
        P.Add(New SqlParameter("@R_Date", DtpDate.Value))
        P.Add(New SqlParameter("@R_Method", CmbRemitType.SelectedIndex))
        ' An absent combo gives 0 through the null-conditional, and no selection (-1) is raised to
        ' 0 by Math.Max.
        P.Add(New SqlParameter("@Delivery_option", Math.Max(0, If(CmbDeliveryType?.SelectedIndex, 0))))
        P.Add(New SqlParameter("@OptInMinute", Math.Max(0, If(CmbService?.SelectedIndex, 0))))
        P.Add(New SqlParameter("@R_Currency_ID", Val(CmbRemitCurrency.SelectedValue)))
        P.Add(New SqlParameter("@R_Amount", getNumber(TxtRemitAmount.Text)))
        P.Add(New SqlParameter("@R_Commission_P", getNumber(TxtRemitCommPercent?.Text)))
        P.Add(New SqlParameter("@R_Commission_V", getNumber(TxtRemitCommValue?.Text)))
        P.Add(New SqlParameter("@Country_ID", Val(CmbCountry.SelectedValue)))
        P.Add(New SqlParameter("@City_ID", Val(CmbCity?.SelectedValue)))
        ' Val of an unresolved combo's SelectedValue gives id 0. The name is saved as well.
        P.Add(New SqlParameter("@Sender_ID", Val(CmbSender.SelectedValue)))
        P.Add(New SqlParameter("@Sender_Name", CmbSender.Text.Trim))
        P.Add(New SqlParameter("@Sender_Address", If(TxtSenderAddress?.Text, "").Trim))
        P.Add(New SqlParameter("@Beneficiary_ID", Val(CmbBeneficiary.SelectedValue)))
        P.Add(New SqlParameter("@Beneficiary_Name", CmbBeneficiary.Text.Trim))
        P.Add(New SqlParameter("@Beneficiary_Address", TxtBeneficiaryAddress.Text.Trim))
        P.Add(New SqlParameter("@Beneficiary_Phones", If(TxtBeneficiaryPhone?.Text, "").Trim))
        P.Add(New SqlParameter("@Reason_ID", Val(CmbReason.SelectedValue)))
        P.Add(New SqlParameter("@UID_In", If(TxtUIDIn?.Text, "").Trim))
        P.Add(New SqlParameter("@Notes", TxtNote.Text.Trim))
        P.Add(New SqlParameter("@Type_Move", CmbRecMethod.SelectedIndex))
        P.Add(New SqlParameter("@Bank_Type", IIf(OptCheck.Checked, 1, 0)))
        ' Adds the receipt side's account, currency, price, amount, commission and net as the _In
        ' parameters.
        AddSide(P, "_In", CmbRecAccount, CmbRecCurrency, CmbRecPriceMethod, TxtRecPrice, TxtRecAmount, CmbRecComm, TxtRecCommPercent, TxtRecCommValue,
                CmbRecCommCurrency, CmbRecCommPriceMethod, TxtRecCommPrice, TxtRecCommResult, LblRecNet)
        ' The cheque fields are always sent. Outside a cheque receipt they hold the defaults of a
        ' fresh ClsCheckData: empty texts and today's date.
        P.Add(New SqlParameter("@Check_No", CheckData.CheckNo))
        P.Add(New SqlParameter("@Check_Date", CheckData.DateCheck))
        P.Add(New SqlParameter("@Maturity_Date", CheckData.DateMaturity))
        P.Add(New SqlParameter("@Bank_Name", CheckData.BankName))
        P.Add(New SqlParameter("@Bank_Branch_Name", CheckData.BankBranch))
        P.Add(New SqlParameter("@Bank_Address", CheckData.BankAddress))
        P.Add(New SqlParameter("@Beneficiary_Name_Check", CheckData.BeneficiaryName))
        P.Add(New SqlParameter("@Agent_ID", Val(CmbSenAgentBranch?.SelectedValue)))
        AddSide(P, "_Out", CmbSenAccount, CmbSenCurrency, CmbSenPriceMethod, TxtSenPrice, TxtSenAmount, CmbSenComm, TxtSenCommPercent, TxtSenCommValue,
                CmbSenCommCurrency, CmbSenCommPriceMethod, TxtSenCommPrice, TxtSenCommResult, LblSenNet)
        ' Bank parameters are added only on the screen that has the bank combo.
        If CmbBank IsNot Nothing Then
            P.Add(New SqlParameter("@Bank_ID", Val(CmbBank.SelectedValue)))
            P.Add(New SqlParameter("@Full_BankName", CmbBank.Text.Trim))
            P.Add(New SqlParameter("@Intermediary_Bank_ID", Val(CmbIntermediaryBank.SelectedValue)))
            P.Add(New SqlParameter("@IBANCode", TxtIBANCode.Text.Trim))
            P.Add(New SqlParameter("@Beneficiary_AccNo", TxtAccountNo.Text.Trim))
            P.Add(New SqlParameter("@BankMethod", CmbKind.SelectedIndex))
            P.Add(New SqlParameter("@Value_Date", DtpMaturityDate.Value))
            P.Add(New SqlParameter("@BankNote", TxtBankNote.Text.Trim))
            P.Add(New SqlParameter("@GoodInfo", TxtGoodsDescription.Text.Trim))
            P.Add(New SqlParameter("@Shipping_No", TxtShippingNo.Text.Trim))
            P.Add(New SqlParameter("@Origin_Country", TxtCountryOrigin.Text.Trim))
            P.Add(New SqlParameter("@Invoice_No", TxtInvoiceNo.Text.Trim))
        End If
        P.Add(New SqlParameter("@UserId", Val(currentLoginUserId)))
        P.Add(New SqlParameter("@BranchId", Val(currentLoginBranchId)))

        ' SaveDocument receives the parameter list together with "@R_Kind" as the name of the kind
        ' parameter.
        SaveDocument(P, "@R_Kind")
    End Sub

    ' The parameters of a side, named after its columns ending in Suffix.
    Private Sub AddSide(ByVal P As List(Of SqlParameter), ByVal Suffix As String, ByVal Account As ComboBox, ByVal Currency As ComboBox,
                        ByVal PriceMethod As ComboBox, ByVal Price As TextBox, ByVal Amount As TextBox, ByVal Comm As ComboBox, ByVal Percent As TextBox,
                        ByVal Value As TextBox, ByVal CommCurrency As ComboBox, ByVal CommMethod As ComboBox, ByVal CommPrice As TextBox,
                        ByVal CommResult As TextBox, ByVal Net As Label)
        P.Add(New SqlParameter("@Account_ID" & Suffix, Val(Account.SelectedValue)))
        P.Add(New SqlParameter("@Currency_ID" & Suffix, Val(Currency.SelectedValue)))
        P.Add(New SqlParameter("@Currency_Method" & Suffix, PriceMethod.SelectedIndex))
        P.Add(New SqlParameter("@ExchangePrice" & Suffix, getNumber(Price.Text)))
        P.Add(New SqlParameter("@Amount" & Suffix, getNumber(Amount.Text)))
        P.Add(New SqlParameter("@Comm_ID" & Suffix, Val(Comm.SelectedValue)))
        P.Add(New SqlParameter("@Commission_P" & Suffix, getNumber(Percent.Text)))
        ' The receipt side's commission value has no suffix in its name, while the sending side's
        ' ends in _Out. ReadData reads the same two names.
        P.Add(New SqlParameter("@Commission_OF_Amount" & IIf(Suffix = "_In", "", Suffix), getNumber(Value.Text)))
        P.Add(New SqlParameter("@Comm_Currency_ID" & Suffix, Val(CommCurrency.SelectedValue)))
        P.Add(New SqlParameter("@Comm_Method" & Suffix, CommMethod.SelectedIndex))
        P.Add(New SqlParameter("@ExchangePrice" & Suffix & "_Comm", getNumber(CommPrice.Text)))
        ' The commission converted into the side's currency, as shown in the result box.
        P.Add(New SqlParameter("@Comm_Exch_Value" & Suffix, getNumber(CommResult.Text)))
        P.Add(New SqlParameter("@Net_Amount" & Suffix, getNumber(Net.Text)))
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        ' Printing also requires the Print permission; without it a message is shown and nothing
        ' is printed.
        If Not CheckActiveAndCountEntries() Then Exit Sub
        If Not Permission.Print Then
            MsgBox(getLanguage(364), vbExclamation + msgBoxAlignment(), getLanguage(161)) : Exit Sub
        End If
        ' The id of the record shown; for a new, unsaved document BtnSave.Tag is 0.
        RaiseEvent PrintRequest(Val(BtnSave.Tag))
    End Sub

    Private Sub BtnInformation_Click(sender As Object, e As EventArgs) Handles BtnInformation.Click
        ' ShowInformation is given the document table with its date, number and kind columns.
        ShowInformation("Tb_Rem_Storage d", "R_Date", "R_No", "R_Kind")
    End Sub

    Protected Overrides Sub PrintDocument(ByVal Id As Integer)
        ' Printing requested through the base uses the same event as the print button.
        RaiseEvent PrintRequest(Id)
    End Sub

    Protected Overrides Sub NewRecord()
        ' A new record requested through the base clears the screen just as the new button does.
        BtnNew_Click(Nothing, Nothing)
    End Sub

    Protected Overrides Function Unsaved() As Boolean
        ' True whenever the amount box holds a positive number, both for a document read from the
        ' table and for one being typed.
        Return getNumber(TxtRemitAmount.Text) > 0
    End Function

    Protected Overrides ReadOnly Property DateBox As DateTimePicker
        Get
            ' The base gets the remittance date picker from here.
            Return DtpDate
        End Get
    End Property

#End Region

End Class
