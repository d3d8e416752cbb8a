Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' What the paying screens share: FrmPaidRemit (kind 76) pays a remittance at the counter,
''' FrmDepositRemit (77) deposits it into an account, FrmRedirectRemit (78) sends it on to another
''' agent. Each settles part or all of what the remittance owes (in its own currency): that amount
''' at its price in the pay currency is the amount, which with the commission (taken by us,
''' deducted; paid by us, added) is the net. The screen's controls are taken as ClsRemitScreen does;
''' on the redirect screen Red stands for Pay (TxtRedDeserve is TxtPayDeserve) and its commission,
''' in a currency of its own, is not taken.
''' </summary>
Friend Class ClsRemitPay
    Inherits ClsRemitScreen

    ''' <summary>
    ''' The form's private instance field named CheckData, found by reflection on the form's own
    ''' type. It is Nothing when the form has no such field. The CheckData property reads it, and
    ''' the cheque dialog, ReadData and BtnNew_Click write into it.
    ''' </summary>
    Private CheckField As FieldInfo
    ' Set while the controls are filled by the code, so their change handlers do not work again.
    Private Reading As Boolean
    ''' <summary>
    ''' Set while Calculate, SetPrice or Number_TextChanged write into the boxes and lists. The
    ''' change handlers see it and do not start Calculate again from inside itself.
    ''' </summary>
    Private Calculating As Boolean

    ''' <summary>
    ''' Raised only when BtnNew is clicked by the user (sender not Nothing). It is not raised when
    ''' Start, BtnPaid_Click or NewRecord call BtnNew_Click from code.
    ''' </summary>
    Public Event SearchRequest()

    ''' <summary>
    ''' Any control in these lists may be Nothing on a screen that lacks it, which is why so much of
    ''' the code tests controls or uses ?. before touching them.
    ''' </summary>
    Friend WithEvents BtnNew, BtnInformation, BtnNotice, BtnPaidMovements, BtnPrint, BtnReceiver, BtnBeneficiary, BtnBeneficiaryAlternative, BtnPaid, BtnPreview, BtnSearchSender,
        BtnSearchBeneficiary As Button
    ''' <summary>
    ''' The pay boxes are read with getNumber and written back formatted. Calculate owns Amount, Net
    ''' and Remainder, and the commission percent and value follow each other.
    ''' </summary>
    Friend WithEvents TxtNote, TxtRelationship, TxtReceiverPhone, TxtReceiverAddress, TxtBeneficiaryPhone, TxtBeneficiaryAddress,
        TxtPayDeserve, TxtPayPrice, TxtPayAmount, TxtPayCommPercent, TxtPayCommValue, TxtPayNet, TxtPayRemainder, TxtSearchGeneralNo,
        TxtSearchAmount, TxtSearchPhone, TxtSearchAddress As TextBox
    ''' <summary>
    ''' Besides their text, the remittance labels keep ids in Tag: the remittance ID on
    ''' LblRemitGeneralNo, the currency, receipt account, branch and sender ids on the others.
    ''' ShowRemit sets them and BtnNew_Click puts them back to 0.
    ''' </summary>
    Friend WithEvents LblTitle, LblRemitGeneralNo, LblRemitDate, LblRemitCurrency, LblRemitAmount, LblRemitTotalPaid,
        LblRemitReceiptAccount, LblRemitFromBranch, LblSender, LblPayNet As Label
    Friend WithEvents DtpPayDate As DateTimePicker
    Friend WithEvents CmbReceiver, CmbBeneficiary, CmbBeneficiaryAlternative, CmbReason, CmbPayMethod, CmbPayCurrency, CmbPayAccount,
        CmbPayPriceMethod, CmbPayComm, CmbPayAgent, CmbSearchCurrency, CmbSearchSender, CmbSearchBeneficiary As ComboBox
    ''' <summary>
    ''' The payment and cheque options only show when the bank method (index 1) is chosen.
    ''' </summary>
    Friend WithEvents OptPayment, OptCheck As RadioButton
    Friend WithEvents LnkCheck, LnkPayWages As LinkLabel
    ''' <summary>
    ''' Only screens with a search tab have TabPaid, so the code checks it for Nothing before
    ''' switching tabs.
    ''' </summary>
    Friend WithEvents TabPaid As TabControl
    Friend WithEvents TabPagePaid, TabPageSearch As TabPage
    Friend WithEvents DgvResult As DataGridView
    Friend WithEvents ChkShowShowRemittancesPaid As CheckBox

    ''' <summary>
    ''' The table name Tb_Rem_Paid and the names of controls to leave without events go to the base.
    ''' Handlers that only some kinds need are attached here by hand rather than with Handles.
    ''' </summary>
    Public Sub New(ByVal Screen As Form, ByVal PayKind As Integer, ByVal Id As Long, ByVal Perm As ClsPermission, ByVal ParamArray WithoutEvents() As String)
        MyBase.New(Screen, PayKind, Id, Perm, "Tb_Rem_Paid", WithoutEvents)
        ' For some of the screens only: the account typed in and looked up with
        ' Enter on the deposit and redirect screens (the paying screen has its own Enter), the agents
        ' of the account chosen and the beneficiary typed in on the redirect screen.
        If Kind <> 76 Then
            ' CmbPayAccount is not in the Handles lists of the focus handlers, so only the deposit
            ' and redirect screens colour it on focus. Only these screens look a typed account up
            ' with Enter.
            AddHandler CmbPayAccount.GotFocus, AddressOf Control_GotFocus
            AddHandler CmbPayAccount.LostFocus, AddressOf Control_LostFocus
            AddHandler CmbPayAccount.KeyDown, AddressOf CmbPayAccount_KeyDown
        End If
        If Kind = 78 Then
            ' On the redirect screen a new account reloads the agents and the price.
            ' CmbBeneficiary gets focus colouring, Enter moves on, and the customer lookup runs on
            ' leaving (Control_LostFocus accepts CmbBeneficiary only when Kind is 78).
            AddHandler CmbPayAccount.SelectedIndexChanged, AddressOf CmbPayAccount_SelectedIndexChanged
            AddHandler CmbBeneficiary.GotFocus, AddressOf Control_GotFocus
            AddHandler CmbBeneficiary.LostFocus, AddressOf Control_LostFocus
            AddHandler CmbBeneficiary.KeyPress, AddressOf Enter_KeyPress
        End If
        ' NonPublic Instance binding finds a private field of the form. If there is none the
        ' result is Nothing and CheckData falls back to an empty ClsCheckData.
        CheckField = Screen.GetType.GetField("CheckData", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' Reading stays set while the lists are filled. A selection change then reaches Calculate
        ' or SetPrice, both of which return at once.
        Reading = True
        If CmbPayMethod IsNot Nothing Then SetItems(CmbPayMethod, 143, 331)
        SetItems(CmbPayPriceMethod, 270, 271)
        Reading = False
    End Sub

    ''' <summary>
    ''' Maps a control name to the one used on this kind of screen. On the redirect screen
    ''' "TxtPayDeserve" becomes "TxtRedDeserve", while any name containing PayComm (such as
    ''' "TxtPayCommValue") becomes "", so those commission controls stay Nothing there.
    ''' </summary>
    Protected Overrides Function ScreenName(ByVal Name As String) As String
        If Kind <> 78 Then Return Name
        Return IIf(Name Like "*PayComm*", "", Name.Replace("Pay", "Red"))
    End Function

    ''' <summary>
    ''' Fills the lists the screen has not filled, starts a new payment and, when the screen was
    ''' opened for one, reads it.
    ''' </summary>
    Public Sub Start()
        ' Must run after construction. The pay currency, reason and commission lists are filled
        ' only if the currency list has no data source yet, so lists the screen filled itself are
        ' kept. The search currency list is cleared and filled every time.
        Frm.Icon = FrmMain.Icon
        BtnNew.Text = getLanguage(49)
        BtnDelete.Text = getLanguage(50)
        If BtnConfirm IsNot Nothing Then BtnConfirm.Text = getLanguage(162)
        setFormatDateTimePicker(DtpPayDate, False)
        If CmbPayCurrency.DataSource Is Nothing Then
            ClsDb.FillCombo(CmbPayCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", "", 0, "Branch_ID = @0", "Currecny_Order", {currentLoginBranchId})
            If CmbReason IsNot Nothing Then ClsDb.FillCombo(CmbReason, "Tb_ExcReasons", "Reason_Desc", "ID", "(" & getLanguage(100) & ")", 0,
                                                            "IS_Active = 1 AND Display_Type IN (0, 1) AND Branch_id IN (0, @0)", "Reason_Desc", {currentLoginBranchId})
            If CmbPayComm IsNot Nothing Then ClsDb.FillCombo(CmbPayComm, "Tb_CommissionsDefined", "CommisionDesc", "ID", "(" & getLanguage(100) & ")", 0, "CommisionDesc_Visible = 1 AND ID = 1", "")
        End If
        If CmbSearchCurrency IsNot Nothing Then
            CmbSearchCurrency.Items.Clear()
            ClsDb.FillCombo(CmbSearchCurrency, "Viw_Branch_Currencies", "currency_name", "Currecny_ID", getLanguage(547), 0, "Branch_ID = @0", "Currecny_Order", {currentLoginBranchId})
            ' These three items are the status names. FillReadyToPay uses a row's status value as
            ' an index into them, so a status of 0, 1 or 2 shows the first, second or third.
            CType(DgvResult.Columns("ColStatus"), DataGridViewComboBoxColumn).Items.AddRange(getLanguage(766), getLanguage(785), getLanguage(325))
        End If
        ' Called with a Nothing sender, so no SearchRequest is raised. A record asked for at
        ' opening is read only after the screen has been reset.
        BtnNew_Click(Nothing, Nothing)
        If ReadMoveId > 0 Then ReadData()
    End Sub

    ' The net: a box on the paying screens, a label on the redirect one.
    Private ReadOnly Property Net As Control
        Get
            ' TxtPayNet when the screen has that box, otherwise the label, so Calculate and the
            ' save checks can treat both screens alike.
            Return If(TxtPayNet, CType(LblPayNet, Control))
        End Get
    End Property

    ''' <summary>
    ''' Read from the form on each use, so it always reflects the latest cheque dialog or record
    ''' read. Without the field each read gives a new empty object.
    ''' </summary>
    Private ReadOnly Property CheckData As ClsCheckData
        Get
            Return If(CheckField Is Nothing, New ClsCheckData, CheckField.GetValue(Frm))
        End Get
    End Property

#Region "Amounts"

    ''' <summary>
    ''' Works out the amount, the commission from its percent (or the percent from the commission
    ''' typed in Source), the net and what the remittance will still owe.
    ''' </summary>
    Friend Sub Calculate(ByVal Source As Object)
        ' Nothing is worked out while a record is being read or reset. The amount is the deserve
        ' times the price, or divided by it when the price method index is 1; a zero price gives
        ' 0. For example, deserve 1000 at price 3.75 gives 3750 by multiplying and 266.67 by
        ' dividing. IIf evaluates every argument, so the divisor is guarded as well.
        If Reading Then Exit Sub
        ' Writing the boxes below raises their TextChanged. The flag makes Number_TextChanged skip
        ' them instead of calling Calculate again.
        Calculating = True
        Dim Deserve As Double = getNumber(TxtPayDeserve.Text)
        Dim Price As Double = getNumber(TxtPayPrice.Text)
        Dim Amount As Double = IIf(Price = 0, 0, IIf(CmbPayPriceMethod.SelectedIndex = 1, Deserve / IIf(Price = 0, 1, Price), Deserve * Price))
        ' Only screens with commission boxes. When the user typed the value, the percent follows
        ' it: 75 on an amount of 3750 gives 2. Otherwise a nonzero percent sets the value: 2% of
        ' 3750 gives 75. A zero percent leaves the typed value as it is.
        If TxtPayCommValue IsNot Nothing Then
            If Source Is TxtPayCommValue Then
                TxtPayCommPercent.Text = Format(IIf(Amount = 0, 0, getNumber(TxtPayCommValue.Text) / IIf(Amount = 0, 1, Amount) * 100), getFormatNumber(False))
            ElseIf getNumber(TxtPayCommPercent.Text) <> 0 Then
                TxtPayCommValue.Text = Format(Amount * getNumber(TxtPayCommPercent.Text) / 100, getFormatNumber(False))
            End If
        End If
        TxtPayAmount.Text = Format(Amount, getFormatNumber(False))
        ' The commission counts with the sign CommSign gives for the commission chosen. On the
        ' redirect screen the commission controls are Nothing, so ?. passes Nothing for both.
        Net.Text = Format(Amount - CommSign(CmbPayComm?.SelectedValue) * getNumber(TxtPayCommValue?.Text), getFormatNumber(False))
        ' What the remittance still owes, in its own currency, after this payment. For example,
        ' with an amount of 5000, 3000 paid and 1000 deserved, the remainder is 1000. Deserving
        ' 2500 instead gives -500, which turns red and stops the save.
        TxtPayRemainder.Text = Format(getNumber(LblRemitAmount.Text) - getNumber(LblRemitTotalPaid.Text) - Deserve, getFormatNumber(False))
        TxtPayRemainder.ForeColor = IIf(getNumber(TxtPayRemainder.Text) < 0, Color.Red, SystemColors.WindowText)
        Tip.SetToolTip(Net, ClsNumber.getWords(getNumber(Net.Text), CmbPayCurrency.Text))
        Calculating = False
    End Sub

    ''' <summary>
    ''' The price of the remittance currency in the pay currency (what we buy of it) for the account.
    ''' </summary>
    Private Sub SetPrice()
        ' Needs both the remittance currency (from ShowRemit) and a pay currency. The rate is
        ' asked for as a purchase for this branch, account and user, so changing the account can
        ' change the price.
        If Reading OrElse Val(LblRemitCurrency.Tag) = 0 OrElse Val(CmbPayCurrency.SelectedValue) = 0 Then Exit Sub
        ' Starts as Mul and is passed to the lookup. Whatever it holds afterwards is shown as the
        ' index of the price-method list.
        Dim Method As MethodPrice = MethodPrice.Mul
        Dim Value As Double = getExchangeRate(Val(LblRemitCurrency.Tag), Val(CmbPayCurrency.SelectedValue), Method, KindPrice.Purchase,
                                              Val(currentLoginBranchId), Val(CmbPayAccount.SelectedValue), Val(currentLoginUserId))
        ' Both the method index and the price box would otherwise each run Calculate. With the
        ' flag set they are written quietly and the single Calculate at the end works everything
        ' out once.
        Calculating = True
        CmbPayPriceMethod.SelectedIndex = Method
        TxtPayPrice.Text = Format(Value, getFormatNumber(True))
        Calculating = False
        Calculate(Nothing)
    End Sub

    ''' <summary>
    ''' A change of the price method works the amounts out again; the currency (or the account, with
    ''' Enter) takes its price first.
    ''' </summary>
    Friend Sub CmbPayPriceMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPayPriceMethod.SelectedIndexChanged
        ' Raised by the list itself, it only recalculates, and not while SetPrice or Calculate are
        ' writing the list. Called with any other sender, it looks the price up again first.
        If sender Is CmbPayPriceMethod Then
            If Not Calculating Then Calculate(Nothing)
        Else
            SetPrice()
        End If
    End Sub

    Private Sub Number_TextChanged(sender As Object, e As EventArgs) Handles TxtPayDeserve.TextChanged, TxtPayPrice.TextChanged,
        TxtPayCommPercent.TextChanged, TxtPayCommValue.TextChanged, TxtPayAmount.TextChanged, TxtPayNet.TextChanged, TxtPayRemainder.TextChanged,
        TxtSearchAmount.TextChanged
        ' The box is reformatted with Calculating set, so the TextChanged that the reformat itself
        ' raises is ignored. The price box takes the price format (True). Passing sender on lets a
        ' typed commission value drive its percent, while the search amount is only formatted.
        If Calculating Then Exit Sub
        Calculating = True
        setFormatNumber(sender, sender Is TxtPayPrice)
        Calculating = False
        If sender IsNot TxtSearchAmount Then Calculate(sender)
    End Sub

    ''' <summary>
    ''' The commission chosen decides the sign of the commission in the net, so the net is worked
    ''' out again.
    ''' </summary>
    Private Sub CmbPayComm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPayComm.SelectedIndexChanged
        If Not Calculating Then Calculate(Nothing)
    End Sub

    ' The cash or bank accounts of the currency; a bank payment may be a cheque.
    Friend Sub CmbPayMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPayMethod.SelectedIndexChanged
        ' Index -1 comes when the list is emptied. The bank method (index 1) shows the payment and
        ' cheque options. The accounts are reloaded for the pay currency, branch and user, with
        ' the kind filter picked by the method. The price is then looked up again because the
        ' account may have changed.
        If CmbPayMethod.SelectedIndex < 0 Then Exit Sub
        OptPayment.Visible = CmbPayMethod.SelectedIndex = 1
        OptCheck.Visible = OptPayment.Visible
        LnkCheck.Visible = OptPayment.Visible And OptCheck.Checked
        ClsDb.FillCombo(CmbPayAccount, "F_LoadAccountsDefault(@0, @1, @2, @3)", "Acc_No+'-'+Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "Branch_ID = @2", "",
                        {IIf(CmbPayMethod.SelectedIndex = 0, "1, 2", "3, 4"), Val(CmbPayCurrency.SelectedValue), currentLoginBranchId, currentLoginUserId})
        SetPrice()
    End Sub

    ' The accounts follow the currency: listed by the method on the paying screen, typed and looked up on the others.
    Private Sub CmbPayCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPayCurrency.SelectedIndexChanged
        ' The paying screen lists accounts through its method list. The other screens drop the
        ' account so the user types a new one for this currency and looks it up with Enter.
        If CmbPayMethod IsNot Nothing Then
            CmbPayMethod_SelectedIndexChanged(CmbPayMethod, Nothing)
        Else
            CmbPayAccount.DataSource = Nothing
            CmbPayAccount.Text = ""
            SetPrice()
        End If
    End Sub

    ' On the redirect screen the agent's offices of the account.
    Private Sub CmbPayAccount_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Lists the agents whose Account_ID is the account chosen, then prices again, since the
        ' rate lookup takes the account.
        If CmbPayAgent IsNot Nothing Then ClsDb.FillCombo(CmbPayAgent, "Tb_Agents", "Agent_Name", "ID", "(" & getLanguage(100) & ")", 0,
                                                          "Account_ID = @0", "Agent_Name", {Val(CmbPayAccount.SelectedValue)})
        SetPrice()
    End Sub

    ' Enter on a typed account looks it up: any account to deposit into, an agent's account to redirect to.
    Private Sub CmbPayAccount_KeyDown(sender As Object, e As KeyEventArgs)
        ' Only Enter on an editable box with text. A DropDownList box is left alone.
        If e.KeyCode <> Keys.Enter OrElse CmbPayAccount.DropDownStyle = ComboBoxStyle.DropDownList OrElse CmbPayAccount.Text.Trim.Length = 0 Then Exit Sub
        ' On the redirect screen the account must belong to some row of Tb_Agents. The change
        ' handler is then run by hand so the agents and the price follow the account found.
        ' Enter's KeyPress then reaches Enter_KeyPress, which moves on only if an account was
        ' found.
        ClsDb.FillAccount(CmbPayAccount, "F_LoadAccountSearchBy(4, @0, @1, @2)", "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name",
                          "Acc_Kind = 0 AND Branch_ID = @1" & IIf(Kind = 78, " AND ID IN (SELECT Account_ID FROM Tb_Agents)", ""),
                          {Val(CmbPayCurrency.SelectedValue), currentLoginBranchId, currentLoginUserId})
        CmbPayAccount_SelectedIndexChanged(CmbPayAccount, Nothing)
        e.Handled = True
    End Sub

#End Region

#Region "Controls"

    Private Sub Enter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DtpPayDate.KeyPress, CmbReason.KeyPress, CmbPayMethod.KeyPress,
        CmbPayCurrency.KeyPress, CmbPayPriceMethod.KeyPress, CmbPayComm.KeyPress, OptCheck.KeyPress, TxtNote.KeyPress, TxtRelationship.KeyPress,
        TxtReceiverPhone.KeyPress, TxtReceiverAddress.KeyPress, TxtBeneficiaryPhone.KeyPress, TxtBeneficiaryAddress.KeyPress, CmbReceiver.KeyPress,
        CmbBeneficiaryAlternative.KeyPress, CmbPayAccount.KeyPress, CmbSearchCurrency.KeyPress, CmbSearchSender.KeyPress,
        CmbSearchBeneficiary.KeyPress
        ' Enter (13) moves to the next control, like Tab. On the account box Enter stays while
        ' nothing is found or the list is open, so the user can search again or pick.
        If Asc(e.KeyChar) <> 13 Then Exit Sub
        If sender Is CmbPayAccount AndAlso (Val(CmbPayAccount.SelectedValue) = 0 Or CmbPayAccount.DroppedDown) Then Exit Sub
        SendKeys.Send("{TAB}")
        e.Handled = True
    End Sub

    Private Sub Number_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPayDeserve.KeyPress, TxtPayPrice.KeyPress, TxtPayAmount.KeyPress,
        TxtPayCommPercent.KeyPress, TxtPayCommValue.KeyPress, TxtPayNet.KeyPress, TxtPayRemainder.KeyPress
        ' Digits are filtered first, then Enter moves on as in the other boxes.
        filterNumberOnly(sender, e, True, "")
        Enter_KeyPress(sender, e)
    End Sub

    ' Enter in a search box searches.
    Private Sub Search_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearchGeneralNo.KeyPress, TxtSearchAmount.KeyPress,
        TxtSearchPhone.KeyPress, TxtSearchAddress.KeyPress
        ' The general number and amount boxes take numbers only, the amount with the same flag as
        ' the pay boxes. Enter in any search box runs the search through BtnPreview.
        If sender Is TxtSearchGeneralNo Or sender Is TxtSearchAmount Then filterNumberOnly(sender, e, sender Is TxtSearchAmount, "")
        If Asc(e.KeyChar) = 13 Then BtnPreview.PerformClick() : e.Handled = True
    End Sub

    ' Enter on a customer moves on; leaving the box looks the name up.
    Private Sub Customer_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbReceiver.KeyDown, CmbBeneficiary.KeyDown,
        CmbBeneficiaryAlternative.KeyDown, CmbSearchSender.KeyDown, CmbSearchBeneficiary.KeyDown
        ' Only Enter is handled: it is turned into Tab so the box is left and Control_LostFocus
        ' can look the name up.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        SendKeys.Send("{TAB}")
        e.Handled = True
    End Sub

    Private Sub Control_GotFocus(sender As Object, e As EventArgs) Handles CmbReceiver.GotFocus, CmbBeneficiaryAlternative.GotFocus,
        CmbSearchSender.GotFocus, CmbSearchBeneficiary.GotFocus, TxtNote.GotFocus, TxtRelationship.GotFocus,
        TxtReceiverPhone.GotFocus, TxtReceiverAddress.GotFocus, TxtBeneficiaryPhone.GotFocus, TxtBeneficiaryAddress.GotFocus, TxtPayDeserve.GotFocus,
        TxtPayPrice.GotFocus, TxtPayCommPercent.GotFocus, TxtPayCommValue.GotFocus, TxtSearchGeneralNo.GotFocus, TxtSearchAmount.GotFocus,
        TxtSearchPhone.GotFocus, TxtSearchAddress.GotFocus
        ' colorText marks the box with focus, and Control_LostFocus unmarks it.
        colorText(sender, True)
    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles CmbReceiver.LostFocus, CmbBeneficiaryAlternative.LostFocus,
        CmbSearchSender.LostFocus, CmbSearchBeneficiary.LostFocus, TxtNote.LostFocus, TxtRelationship.LostFocus,
        TxtReceiverPhone.LostFocus, TxtReceiverAddress.LostFocus, TxtBeneficiaryPhone.LostFocus, TxtBeneficiaryAddress.LostFocus, TxtPayDeserve.LostFocus,
        TxtPayPrice.LostFocus, TxtPayCommPercent.LostFocus, TxtPayCommValue.LostFocus, TxtSearchGeneralNo.LostFocus, TxtSearchAmount.LostFocus,
        TxtSearchPhone.LostFocus, TxtSearchAddress.LostFocus
        colorText(sender, False)
        ' And binds tighter than Or, so CmbBeneficiary is looked up only on the redirect screen,
        ' while the receiver boxes are looked up on every screen. When a receiver is found, its
        ' phone and address come from the card row selected.
        If sender Is CmbReceiver Or sender Is CmbBeneficiaryAlternative Or sender Is CmbBeneficiary And Kind = 78 Then
            ClsCustomer.SetCustomerInComboBox(sender)
            If Val(sender.SelectedValue) > 0 Then
                Dim Card As DataRowView = sender.SelectedItem
                If sender Is CmbReceiver Then
                    TxtReceiverPhone.Text = Card("Card_Mob1").ToString
                    TxtReceiverAddress.Text = Card("Card_Address").ToString
                End If
            End If
        End If
        ' A typed account or customer that was found is shown green.
        If TypeOf sender Is ComboBox AndAlso sender.DropDownStyle = ComboBoxStyle.DropDown AndAlso Val(sender.SelectedValue) > 0 Then
            sender.BackColor = Color.FromArgb(192, 233, 192)
        End If
    End Sub

    Private Sub OptCheck_CheckedChanged(sender As Object, e As EventArgs) Handles OptCheck.CheckedChanged
        ' The cheque link needs both a bank payment and the cheque option.
        LnkCheck.Visible = OptCheck.Checked And CmbPayMethod.SelectedIndex = 1
    End Sub

    Private Sub LnkCheck_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCheck.LinkClicked
        ' The dialog starts from the form's current cheque data. Only OK writes the edited data
        ' back into the form's field.
        FrmCheckData.CheckData = CheckData
        If FrmCheckData.ShowDialog() = DialogResult.OK Then CheckField.SetValue(Frm, FrmCheckData.CheckData)
    End Sub

    ' The wages of remittances, which the commission follows.
    Private Sub LnkPayWages_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkPayWages.LinkClicked
        ShowWages()
    End Sub

    Private Sub BtnCustomer_Click(sender As Object, e As EventArgs) Handles BtnReceiver.Click, BtnBeneficiary.Click, BtnBeneficiaryAlternative.Click,
        BtnSearchSender.Click, BtnSearchBeneficiary.Click
        ' After the customers dialog closes, focus goes to the combo that matches the button, so
        ' leaving it runs the lookup. Any sender not named falls to CmbSearchBeneficiary.
        Dim Customers As New FrmCustomers
        Customers.ShowDialog()
        CType(IIf(sender Is BtnReceiver, CmbReceiver, IIf(sender Is BtnBeneficiary, CmbBeneficiary, IIf(sender Is BtnBeneficiaryAlternative, CmbBeneficiaryAlternative,
              IIf(sender Is BtnSearchSender, CmbSearchSender, CmbSearchBeneficiary)))), ComboBox).Focus()
    End Sub

    ' The payments of the remittance shown.
    Private Sub BtnPaidMovements_Click(sender As Object, e As EventArgs) Handles BtnPaidMovements.Click
        ' Uses the general number shown, not the id in Tag, so nothing opens before a remittance
        ' is shown.
        If Val(LblRemitGeneralNo.Text) = 0 Then Exit Sub
        Dim Movements As New FrmPaidMovements(Val(LblRemitGeneralNo.Text))
        Movements.MdiParent = FrmMain
        Movements.Show()
    End Sub

    ' The notice of the remittance shown: the remittance as it was received.
    Private Sub BtnNotice_Click(sender As Object, e As EventArgs) Handles BtnNotice.Click
        ' The notice is reported from Viw_Rem_Storage by the remittance id kept in Tag.
        If Val(LblRemitGeneralNo.Tag) = 0 OrElse Not CheckActiveAndCountEntries() Then Exit Sub
        ClsReport.PreviewOrPrint("RptReceiptRemit.rdlc", "Viw_Rem_Storage", getLanguage(708), Val(LblRemitGeneralNo.Tag))
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        ' Prints the saved payment whose id is kept in BtnSave.Tag, which is 0 for a new one.
        If CheckActiveAndCountEntries() Then Print(Val(BtnSave.Tag))
    End Sub

    Private Sub Print(ByVal Id As Integer)
        ClsReport.PreviewOrPrint("RptPaidRemit.rdlc", "Viw_Rem_Paid", Frm.Text, Id)
    End Sub

#End Region

#Region "Search"

    ''' <summary>
    ''' Lists in Dgv the remittances ready to pay (with WithPaid those paid in full too) that match
    ''' what is typed: the general number, the amount, part of the beneficiary's phones or address,
    ''' of the sender's or beneficiary's name, the currency. A row's Tag is the remittance; the
    ''' currency, receipt account, branch, sender and beneficiary cells carry their ids.
    ''' </summary>
    Friend Shared Sub FillReadyToPay(ByVal Dgv As DataGridView, ByVal GeneralNo As String, ByVal Amount As String, ByVal Phone As String, ByVal Address As String,
                                     Optional ByVal Sender As String = "", Optional ByVal Beneficiary As String = "", Optional ByVal CurrencyId As Integer = 0,
                                     Optional ByVal WithPaid As Boolean = False)
        ' Shared so other screens can fill a grid of their own with it.
        Dim Cmd As New SqlCommand("", ClsDb.Connect)
        ' Without WithPaid, only remittances that still owe something are listed.
        Dim Where As String = IIf(WithPaid, "true", "DeserveAmount > 0")
        ' Numeric filters apply only when the number is above 0. The amount matches either the
        ' remittance amount or Total_NoneDelivery.
        For Each Filter As String() In {New String() {"@GeneralNo", GeneralNo, "R_UID = @GeneralNo"}, New String() {"@Amount", Amount, "@Amount IN (R_Amount, Total_NoneDelivery)"},
                                         New String() {"@Currency", CurrencyId, "Currency_ID_Out = @Currency"}}
            If getNumber(Filter(1)) > 0 Then Where &= " AND " & Filter(2) : Cmd.Parameters.AddWithValue(Filter(0), getNumber(Filter(1)))
        Next
        ' Text filters apply only when not blank. They are wrapped in % for a contains match, and
        ' COALESCE makes a null column compare as empty text. For example, general number "1200"
        ' with phone "55" gives "DeserveAmount > 0 AND R_UID = @GeneralNo AND
        ' COALESCE(Beneficiary_Phones, '') ILIKE @Phone" with @Phone = "%55%". Every value goes in
        ' as a parameter, not into the text.
        For Each Filter As String() In {New String() {"@Phone", Phone, "Beneficiary_Phones"}, New String() {"@Address", Address, "Beneficiary_Address"},
                                         New String() {"@Sender", Sender, "SenderName"}, New String() {"@Beneficiary", Beneficiary, "BeneficiaryName"}}
            If Filter(1).Trim.Length > 0 Then Where &= " AND COALESCE(" & Filter(2) & ", '') ILIKE " & Filter(0) : Cmd.Parameters.AddWithValue(Filter(0), "%" & Filter(1).Trim & "%")
        Next
        Cmd.CommandText = "SELECT * FROM Viw_Rem_ReadyToPay WHERE " & Where & " ORDER BY R_Date, R_UID"
        ' The old rows go first. The date and amount columns take the current formats on every
        ' search.
        Dgv.Rows.Clear()
        Dgv.Columns("ColDate").DefaultCellStyle.Format = ClsSetting.DateFormat
        For Each Amounts As String In {"ColAmount", "ColCommission", "ColPaid", "ColDeserve"}
            Dgv.Columns(Amounts).DefaultCellStyle.Format = getFormatNumber(False)
        Next
        ' Each cell whose column has a DataPropertyName takes the field of that name, with DBNull
        ' shown as "". A combo cell takes the item at the index the field holds. The cells listed
        ' after the loop get their ids in Tag for whoever reads the row.
        For Each R As DataRow In ClsDb.FillTable(Cmd).Rows
            Dim Row As DataGridViewRow = Dgv.Rows(Dgv.Rows.Add())
            Row.Tag = R("ID")
            For Each Cell As DataGridViewCell In Row.Cells
                Dim Field As String = Cell.OwningColumn.DataPropertyName
                If Field.Length = 0 Then Continue For
                If TypeOf Cell Is DataGridViewComboBoxCell Then Cell.Value = CType(Cell.OwningColumn, DataGridViewComboBoxColumn).Items(R(Field)) Else Cell.Value = IIf(IsDBNull(R(Field)), "", R(Field))
            Next
            Row.Cells("ColCurrency").Tag = R("Currency_ID_Out")
            Row.Cells("ColReceiptAccount").Value = R("In_Acc_No") & " " & R("In_Acc_Name")
            Row.Cells("ColReceiptAccount").Tag = R("Account_ID_IN")
            Row.Cells("ColFromBranch").Value = R("Branch_Name")
            Row.Cells("ColFromBranch").Tag = R("Branch_ID")
            Row.Cells("ColSender").Tag = R("Sender_ID")
            Row.Cells("ColBeneficiary").Tag = R("Beneficiary_ID")
        Next
    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        ' Sender and beneficiary are matched by the text typed in their combos, not by the
        ' customer chosen.
        FillReadyToPay(DgvResult, TxtSearchGeneralNo.Text, TxtSearchAmount.Text, TxtSearchPhone.Text, TxtSearchAddress.Text, CmbSearchSender.Text,
                       CmbSearchBeneficiary.Text, Val(CmbSearchCurrency.SelectedValue), ChkShowShowRemittancesPaid.Checked)
    End Sub

    ' The remittance chosen, unless paid in full, is deposited in a new deposit.
    Private Sub BtnPaid_Click(sender As Object, e As EventArgs) Handles BtnPaid.Click, DgvResult.CellDoubleClick
        ' Handles both the button and a double click. A double click on the header (RowIndex -1)
        ' is ignored, and a remittance that owes nothing cannot be taken.
        If DgvResult.CurrentRow Is Nothing OrElse TypeOf e Is DataGridViewCellEventArgs AndAlso CType(e, DataGridViewCellEventArgs).RowIndex < 0 Then Exit Sub
        If getNumber(DgvResult.CurrentRow.Cells("ColDeserve").Value) <= 0 Then Exit Sub
        ' The id is read before BtnNew_Click. That call may run the search again, which clears the
        ' grid and its current row.
        Dim RemitId As Integer = DgvResult.CurrentRow.Tag
        BtnNew_Click(Nothing, Nothing)
        ShowRemit(RemitId)
        ' The pay tab can be selected now that ShowRemit has set the remittance id, which
        ' TabPaid_Selecting requires.
        TabPaid.SelectedTab = TabPagePaid
        EnabledState()
        TxtPayDeserve.Focus()
    End Sub

    ' The status of a remittance paid in part or in full opens its payments.
    Private Sub DgvResult_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvResult.CellContentClick
        ' Only a click on the status cell of a row with something paid opens the payments, found
        ' by the row's general number.
        If e.RowIndex < 0 OrElse DgvResult.Columns(e.ColumnIndex).Name <> "ColStatus" OrElse Val(DgvResult.Rows(e.RowIndex).Cells("ColPaid").Value) = 0 Then Exit Sub
        Dim Movements As New FrmPaidMovements(Val(DgvResult.Rows(e.RowIndex).Cells("ColGeneralNo").Value))
        Movements.MdiParent = FrmMain
        Movements.Show()
    End Sub

    ' The deposit tab is for a remittance chosen.
    Private Sub TabPaid_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabPaid.Selecting
        ' The pay tab cannot be opened until a remittance is shown, so the pay boxes never work
        ' without one.
        If e.TabPage Is TabPagePaid AndAlso Val(LblRemitGeneralNo.Tag) = 0 Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Shows the remittance RemitId; a payment of it being read (PaidByThis, what that payment settled) is
    ''' left out of what was paid, a new one settles all that is left, in the remittance currency.
    ''' </summary>
    Friend Sub ShowRemit(ByVal RemitId As Integer, Optional ByVal PaidByThis As Double = 0)
        ' An id missing from Viw_Rem_ReadyToPay changes nothing on the screen.
        Dim DT As DataTable = ClsDb.GetDataTable("Viw_Rem_ReadyToPay", "*", "ID = @0", "", {RemitId})
        If DT.Rows.Count = 0 Then Exit Sub
        Dim R As DataRow = DT.Rows(0)
        LblRemitGeneralNo.Tag = R("ID")
        LblRemitGeneralNo.Text = R("R_UID")
        LblRemitDate.Text = Format(R("R_Date"), ClsSetting.DateFormat)
        LblRemitCurrency.Tag = R("Currency_ID_Out")
        LblRemitCurrency.Text = R("Out_currency_name")
        LblRemitAmount.Text = Format(R("Total_NoneDelivery"), getFormatNumber(False))
        ' Reading a saved payment takes out what it settled. For example, with 1000 paid in all,
        ' 400 of it by this payment, 600 is shown here. The remainder, 5000 - 600 - 400, then
        ' matches the remittance as that payment left it.
        LblRemitTotalPaid.Text = Format(R("Total_Paid") - PaidByThis, getFormatNumber(False))
        LblRemitReceiptAccount.Tag = R("Account_ID_IN")
        LblRemitReceiptAccount.Text = R("In_Acc_No") & " " & R("In_Acc_Name")
        LblRemitFromBranch.Tag = R("Branch_ID")
        LblRemitFromBranch.Text = R("Branch_Name")
        LblSender.Tag = R("Sender_ID")
        LblSender.Text = R("SenderName").ToString
        OneRow(CmbBeneficiary, R("Beneficiary_ID"), R("BeneficiaryName").ToString)
        If TxtBeneficiaryPhone IsNot Nothing Then TxtBeneficiaryPhone.Text = R("Beneficiary_Phones").ToString
        If TxtBeneficiaryAddress IsNot Nothing Then TxtBeneficiaryAddress.Text = R("Beneficiary_Address").ToString
        ' Only a new payment is filled in: everything still owed, paid in the remittance currency.
        ' The currency change reloads the accounts, and the price is looked up for the currency
        ' and account.
        If PaidByThis = 0 Then
            TxtPayDeserve.Text = Format(R("DeserveAmount"), getFormatNumber(False))
            CmbPayCurrency.SelectedValue = R("Currency_ID_Out")
            SetPrice()
        End If
    End Sub

#End Region

#Region "Record"

    ''' <summary>
    ''' The record is found from its 1-based number in Identities, or from ReadMoveId when the
    ''' screen was opened for one. Cheque, receiver name and account name come from the LEFT JOINs.
    ''' P_Kind must match, so another screen's payment is not found.
    ''' </summary>
    Protected Overrides Sub ReadData()
        Dim DT As DataTable = Nothing
        ' And binds tighter than Or: a number within range, or any ReadMoveId set.
        If Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <= Identities.Count Or ReadMoveId > 0 Then
            If ReadMoveId = 0 Then ReadMoveId = Identities(Val(TxtRecordNum.Text) - 1)
            DT = ClsDb.GetDataTable("Tb_Rem_Paid p LEFT JOIN Tb_Checks_Info c ON c.Move_ID = p.ID LEFT JOIN Tb_CardInfo rv ON rv.ID = p.Receiver_ID " &
                                    "LEFT JOIN Tb_AccountsChart a ON a.ID = p.Paid_Account_ID",
                                    "p.*, rv.F_Name + ' ' + rv.L_Name AS ReceiverName, a.Acc_No + '-' + a.Acc_Serial_No + ' ' + a.Acc_Name AS AccountName, " &
                                    "c.Check_No, c.Check_Date, c.Maturity_Date, c.Bank_Name, c.Bank_Branch_Name, c.Bank_Address, c.Beneficiary_Name",
                                    "p.ID = @0 AND p.P_Kind = @1", "", {ReadMoveId, Kind})
        End If
        If DT Is Nothing OrElse DT.Rows.Count = 0 Then
            NotFound()
            Exit Sub
        End If
        Dim R As DataRow = DT.Rows(0)
        ' Cleared so later reads go by the record number.
        ReadMoveId = 0
        BtnSave.Tag = R("ID")
        ' An id missing from Identities gives IndexOf -1, so the box shows 0.
        TxtRecordNum.Text = Identities.IndexOf(R("ID")) + 1
        LblTitle.Text = Frm.Text & " (" & getLanguage(65) & ":" & R("Paid_No").ToString & ")"
        LblTitle.Tag = R("Paid_No")
        DtpPayDate.Value = R("Paid_Date")
        dateTime = DtpPayDate.Value
        BtnLock.Tag = R("Lock_Status")
        If BtnConfirm IsNot Nothing Then BtnConfirm.Tag = R("Confirm_Status")
        ' Shown before the pay boxes, with what this payment settled, so the paid total leaves it
        ' out.
        ShowRemit(R("Rem_ID"), R("Amount_Owed"))
        ' The receiver is CmbReceiver where the screen has one, otherwise the alternative
        ' beneficiary.
        Dim Receiver As ComboBox = If(CmbReceiver, CmbBeneficiaryAlternative)
        If Receiver IsNot Nothing Then OneRow(Receiver, R("Receiver_ID"), R("ReceiverName").ToString)
        For Each Box As KeyValuePair(Of TextBox, String) In {New KeyValuePair(Of TextBox, String)(TxtReceiverPhone, "Receiver_Phones"),
            New KeyValuePair(Of TextBox, String)(TxtReceiverAddress, "Receiver_Address"), New KeyValuePair(Of TextBox, String)(TxtRelationship, "RelationShip"),
            New KeyValuePair(Of TextBox, String)(TxtBeneficiaryPhone, "Beneficiary_Phones"), New KeyValuePair(Of TextBox, String)(TxtBeneficiaryAddress, "Beneficiary_Address")}
            If Box.Key IsNot Nothing Then Box.Key.Text = R(Box.Value).ToString
        Next
        ' Val of the text turns a null reason into 0.
        If CmbReason IsNot Nothing Then CmbReason.SelectedValue = CInt(Val(R("Reason_ID").ToString))
        TxtNote.Text = R("Notes").ToString
        If CmbPayMethod IsNot Nothing Then
            OptCheck.Checked = R("Bank_Type") = 1
            OptPayment.Checked = Not OptCheck.Checked
            CmbPayMethod.SelectedIndex = R("Type_Move")
            ' Cheque details go into the form's field only for a bank payment by cheque.
            If R("Type_Move") = 1 And R("Bank_Type") = 1 Then
                CheckField.SetValue(Frm, New ClsCheckData With {.CheckNo = R("Check_No"), .DateCheck = R("Check_Date"), .DateMaturity = R("Maturity_Date"),
                                    .BankName = R("Bank_Name"), .BankBranch = R("Bank_Branch_Name"), .BankAddress = R("Bank_Address"), .BeneficiaryName = R("Beneficiary_Name")})
            End If
        End If
        ' Under Reading the currency change still reloads the accounts, but SetPrice returns and
        ' the price is not looked up.
        Reading = True
        CmbPayCurrency.SelectedValue = R("Paid_Currency_ID")
        Reading = False
        ' Screens without a method list show the one stored account and run the account change by
        ' hand. This loads the agents, and its SetPrice writes a current price that the stored one
        ' below replaces.
        If CmbPayMethod Is Nothing Then
            OneRow(CmbPayAccount, R("Paid_Account_ID"), R("AccountName").ToString)
            CmbPayAccount_SelectedIndexChanged(CmbPayAccount, Nothing)
        Else
            CmbPayAccount.SelectedValue = R("Paid_Account_ID")
        End If
        If CmbPayAgent IsNot Nothing Then CmbPayAgent.SelectedValue = CInt(Val(R("Agent_ID").ToString))
        ' The stored method, price, deserve and commission are written last and under Reading, so
        ' no handler overwrites them with fresh rates.
        Reading = True
        CmbPayPriceMethod.SelectedIndex = R("Currency_Method_Out")
        TxtPayPrice.Text = Format(R("ExchangePrice_Out"), getFormatNumber(True))
        TxtPayDeserve.Text = Format(R("Amount_Owed"), getFormatNumber(False))
        If CmbPayComm IsNot Nothing Then
            CmbPayComm.SelectedValue = R("Comm_ID")
            TxtPayCommPercent.Text = Format(R("Commission_P"), getFormatNumber(False))
            TxtPayCommValue.Text = Format(R("Commission_Of_Amount_out"), getFormatNumber(False))
        End If
        Reading = False
        ' The commission as stored: its percent follows it, not the other way round.
        Calculate(TxtPayCommValue)
        ' Print and the remittance buttons follow the record just read.
        EnabledState()
        If TabPaid IsNot Nothing Then TabPaid.SelectedTab = TabPagePaid
        DtpPayDate.Focus()
    End Sub

    ''' <summary>
    ''' The payments and notice buttons work only with a remittance shown. The print button follows
    ''' RecordState.
    ''' </summary>
    Friend Sub EnabledState()
        BtnPrint.Enabled = RecordState()
        For Each Btn As Button In {BtnPaidMovements, BtnNotice}
            If Btn IsNot Nothing Then Btn.Enabled = Val(LblRemitGeneralNo.Tag) > 0
        Next
    End Sub

    ''' <summary>
    ''' A new payment: no remittance yet. Clicked, it asks for the remittance to pay (the deposit
    ''' screen chooses it on its search tab).
    ''' </summary>
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        ' Everything is reset under Reading so no handler calculates on half-cleared boxes. The
        ' cheque option starts checked.
        CountRecords("P_Kind")
        Reading = True
        BtnLock.Tag = False
        If BtnConfirm IsNot Nothing Then BtnConfirm.Tag = False
        BtnSave.Tag = 0
        If CheckField IsNot Nothing Then CheckField.SetValue(Frm, New ClsCheckData)
        TxtRecordNum.Text = "+"
        LblTitle.Text = Frm.Text & " (" & getLanguage(49) & ")"
        LblTitle.Tag = 0
        DtpPayDate.Value = Date.Now
        dateTime = DtpPayDate.Value
        ' With the remittance currency Tag at 0, SetPrice returns, so the price box keeps its last
        ' text until a remittance is shown.
        For Each Lbl As Label In {LblRemitGeneralNo, LblRemitDate, LblRemitCurrency, LblRemitAmount, LblRemitTotalPaid, LblRemitReceiptAccount, LblRemitFromBranch, LblSender}
            Lbl.Tag = 0
            Lbl.Text = ""
        Next
        For Each Txt As TextBox In {TxtNote, TxtRelationship, TxtReceiverPhone, TxtReceiverAddress, TxtBeneficiaryPhone, TxtBeneficiaryAddress, TxtPayDeserve,
                                    TxtPayCommPercent, TxtPayCommValue}
            If Txt IsNot Nothing Then Txt.Text = ""
        Next
        For Each Cmb As ComboBox In {CmbReceiver, CmbBeneficiary, CmbBeneficiaryAlternative}
            If Cmb IsNot Nothing Then Cmb.DataSource = Nothing : Cmb.Text = ""
        Next
        If CmbReason IsNot Nothing Then CmbReason.SelectedIndex = 0
        If CmbPayComm IsNot Nothing Then CmbPayComm.SelectedIndex = 0
        If OptCheck IsNot Nothing Then
            OptCheck.Checked = True
            OptPayment.Checked = False
        End If
        Reading = False
        ' Run by hand after Reading is cleared, so the accounts are reloaded for the currency
        ' already selected. Calculate then zeroes the amounts for the empty deserve.
        CmbPayCurrency_SelectedIndexChanged(CmbPayCurrency, Nothing)
        Calculate(Nothing)
        EnabledState()
        ' The search tab again, its list as it is now.
        If TabPaid IsNot Nothing Then
            TabPaid.SelectedTab = TabPageSearch
            ' The grid is refreshed only if it held rows, using the criteria still in the search
            ' boxes.
            If DgvResult.Rows.Count > 0 Then BtnPreview_Click(BtnPreview, Nothing)
        End If
        If sender IsNot Nothing Then RaiseEvent SearchRequest()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The checks run in this order and each stops the save: date allowed; a remittance and,
        ' where the screen has one, a receiver; a cheque number for a bank cheque; a currency and
        ' an account; a positive deserve and net; a remainder not below 0.
        If Not DateAllowed() Then Exit Sub
        Dim Cheque As ClsCheckData = CheckData
        ' AndAlso binds tighter than OrElse, so the receiver is required only on screens that have
        ' CmbReceiver.
        If Val(LblRemitGeneralNo.Tag) = 0 OrElse CmbReceiver IsNot Nothing AndAlso CmbReceiver.Text.Trim.Length = 0 Then
            MsgBox(getLanguage(955), vbExclamation + msgBoxAlignment(), getLanguage(161))
            If CmbReceiver IsNot Nothing Then CmbReceiver.Focus()
            Exit Sub
        End If
        If CmbPayMethod IsNot Nothing AndAlso CmbPayMethod.SelectedIndex = 1 AndAlso OptCheck.Checked AndAlso Cheque.CheckNo.Trim.Length = 0 Then
            MsgBox(getLanguage(357), vbExclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        If Val(CmbPayCurrency.SelectedValue) = 0 Or Val(CmbPayAccount.SelectedValue) = 0 Then
            MsgBox(getLanguage(180), vbExclamation + msgBoxAlignment(), getLanguage(161))
            CmbPayAccount.Focus()
            Exit Sub
        End If
        ' A commission that eats the whole amount, such as 100 on an amount of 100 when it is
        ' deducted, leaves a net of 0 and is refused.
        If getNumber(TxtPayDeserve.Text) <= 0 Or getNumber(Net.Text) <= 0 Then
            MsgBox(getLanguage(185), vbExclamation + msgBoxAlignment(), getLanguage(161))
            TxtPayDeserve.Focus()
            Exit Sub
        End If
        ' No more than the remittance still owes.
        If getNumber(TxtPayRemainder.Text) < 0 Then
            MsgBox(getLanguage(371), vbExclamation + msgBoxAlignment(), getLanguage(161))
            TxtPayDeserve.Focus()
            Exit Sub
        End If

        Dim Receiver As ComboBox = If(CmbReceiver, CmbBeneficiaryAlternative)
        Dim P As New List(Of SqlParameter)
        P.Add(New SqlParameter("@Id", SqlDbType.Int))
        P.Add(New SqlParameter("@Paid_Date", DtpPayDate.Value))
        P.Add(New SqlParameter("@Rem_ID", Val(LblRemitGeneralNo.Tag)))
        P.Add(New SqlParameter("@Receiver_ID", Val(Receiver?.SelectedValue)))
        ' If(x?.Text, "") gives "" for a box the screen lacks, so Trim never runs on Nothing.
        P.Add(New SqlParameter("@Receiver_Name", If(Receiver?.Text, "").Trim))
        P.Add(New SqlParameter("@Receiver_Phones", If(TxtReceiverPhone?.Text, "").Trim))
        P.Add(New SqlParameter("@Receiver_Address", If(TxtReceiverAddress?.Text, "").Trim))
        P.Add(New SqlParameter("@RelationShip", If(TxtRelationship?.Text, "").Trim))
        P.Add(New SqlParameter("@Beneficiary_ID", Val(CmbBeneficiary.SelectedValue)))
        P.Add(New SqlParameter("@Beneficiary_Phones", If(TxtBeneficiaryPhone?.Text, "").Trim))
        P.Add(New SqlParameter("@Beneficiary_Address", If(TxtBeneficiaryAddress?.Text, "").Trim))
        P.Add(New SqlParameter("@Reason_ID", Val(CmbReason?.SelectedValue)))
        P.Add(New SqlParameter("@Notes", TxtNote.Text.Trim))
        ' Math.Max turns no selection (-1), or no method list, into 0.
        P.Add(New SqlParameter("@Type_Move", Math.Max(0, If(CmbPayMethod?.SelectedIndex, 0))))
        ' Saved as 1 only when a cheque option exists and is checked.
        P.Add(New SqlParameter("@Bank_Type", IIf(OptCheck IsNot Nothing AndAlso OptCheck.Checked, 1, 0)))
        P.Add(New SqlParameter("@Paid_Account_ID", Val(CmbPayAccount.SelectedValue)))
        P.Add(New SqlParameter("@Agent_ID", Val(CmbPayAgent?.SelectedValue)))
        P.Add(New SqlParameter("@Paid_Currency_ID", Val(CmbPayCurrency.SelectedValue)))
        P.Add(New SqlParameter("@Currency_Method_Out", CmbPayPriceMethod.SelectedIndex))
        P.Add(New SqlParameter("@ExchangePrice_Out", getNumber(TxtPayPrice.Text)))
        P.Add(New SqlParameter("@Amount_Owed", getNumber(TxtPayDeserve.Text)))
        P.Add(New SqlParameter("@Amount_Paid", getNumber(TxtPayAmount.Text)))
        P.Add(New SqlParameter("@Comm_ID", Val(CmbPayComm?.SelectedValue)))
        P.Add(New SqlParameter("@Commission_P", getNumber(TxtPayCommPercent?.Text)))
        P.Add(New SqlParameter("@Commission_Of_Amount_out", getNumber(TxtPayCommValue?.Text)))
        ' The net, from the box or the label, is saved as the total paid amount.
        P.Add(New SqlParameter("@Total_Paid_Amount", getNumber(Net.Text)))
        ' Cheque fields come from the form's current cheque data whatever the method.
        P.Add(New SqlParameter("@Check_No", Cheque.CheckNo))
        P.Add(New SqlParameter("@Check_Date", Cheque.DateCheck))
        P.Add(New SqlParameter("@Maturity_Date", Cheque.DateMaturity))
        P.Add(New SqlParameter("@Bank_Name", Cheque.BankName))
        P.Add(New SqlParameter("@Bank_Branch_Name", Cheque.BankBranch))
        P.Add(New SqlParameter("@Bank_Address", Cheque.BankAddress))
        P.Add(New SqlParameter("@Beneficiary_Name_Check", Cheque.BeneficiaryName))
        P.Add(New SqlParameter("@UserId", Val(currentLoginUserId)))
        P.Add(New SqlParameter("@BranchId", Val(currentLoginBranchId)))

        SaveDocument(P, "@P_Kind")
    End Sub

    Private Sub BtnInformation_Click(sender As Object, e As EventArgs) Handles BtnInformation.Click
        ' The payments are joined to their remittance so its general number can be shown with
        ' them.
        ShowInformation("(SELECT p.*, s.R_UID FROM Tb_Rem_Paid p JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID) d", "Paid_Date", "Paid_No", "P_Kind")
    End Sub

    Protected Overrides Sub PrintDocument(ByVal Id As Integer)
        Print(Id)
    End Sub

    Protected Overrides Sub NewRecord()
        BtnNew_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' True whenever a remittance is on the screen, whether or not the payment has been saved.
    ''' </summary>
    Protected Overrides Function Unsaved() As Boolean
        Return Val(LblRemitGeneralNo.Tag) > 0
    End Function

    ''' <summary>
    ''' The pay date is the date the document is checked by.
    ''' </summary>
    Protected Overrides ReadOnly Property DateBox As DateTimePicker
        Get
            Return DtpPayDate
        End Get
    End Property

#End Region

End Class
