' Loads gold invoices into the form and moves between them. ReadData reads one invoice header,
' with its account-chart rows and check info, into the controls. It then refills the detail grid
' from the invoice lines and finishes with SumRecords and EnabledState. The First/Back/Next/Last
' buttons and Enter in the record box only change TxtRecordNum and then call ReadData.
' TxtRecordNum is a 1-based position into Identities, and the record count is the text of
' LblRecordCount after its first character. ReadMoveId can force a load by Id instead of by
' position. BtnSave.Tag holds the loaded Id, with 0 meaning not saved, and BtnLock.Tag holds the
' lock flag.
Partial Public Class FrmGoldInvoice
    Inherits System.Windows.Forms.Form

    '1:::::::::::::::::::::::::: Variables ::::::::::::::::::::::::::::::::::::
    Dim dateTime As DateTime

    '2::::::::::::::::::::::::: MoveRecord ::::::::::::::::::::::::::::::::::::
    Private Sub ReadData()
        ' DR stays Nothing when neither a valid position nor a preset ReadMoveId is given, which
        ' sends control to the not-found branch below.
        Dim DR As SqlClient.SqlDataReader = Nothing
        ' A load is attempted when the position lies in 1..Identities.Count or ReadMoveId is
        ' already set. For example, "3" with five identities passes and "6" does not.
        If (Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <= Identities.Count) Or ReadMoveId > 0 Then
            ' A preset ReadMoveId wins; otherwise the 1-based position is mapped to the 0-based
            ' Identities list, so position 3 reads Identities(2).
            If ReadMoveId = 0 Then ReadMoveId = Identities.Item(Val(TxtRecordNum.Text) - 1)
            ' The main account uses an INNER JOIN, so an invoice whose AccountId has no chart row
            ' is not found. The four optional accounts and the check row use LEFT JOINs, so they
            ' may come back as nulls.
            DR = ClsDb.GetRecords("Tb_Gold_Invoice AS Inv INNER JOIN Tb_AccountsChart AS Acc ON
Inv.AccountId = Acc.ID LEFT JOIN Tb_AccountsChart AS PurDisAcc ON
Inv.PurchaseDiscountAccountId = PurDisAcc.ID LEFT JOIN Tb_AccountsChart AS PurAddAcc ON
Inv.PurchaseAddedAccountId = PurAddAcc.ID LEFT JOIN Tb_AccountsChart AS SalDisAcc ON
Inv.SaleDiscountAccountId = SalDisAcc.ID LEFT JOIN Tb_AccountsChart AS SalAddAcc ON
Inv.SaleAddedAccountId = SalAddAcc.ID LEFT JOIN Tb_Checks_Info ON 
Inv.Id = Tb_Checks_Info.Move_ID


", "Inv.*, 
Acc.Acc_No AS AccountNo, Acc.Acc_Serial_No AS AccountSerial, Acc.Acc_Name AS AccountName,
PurDisAcc.Acc_No AS PurDisAccNo, PurDisAcc.Acc_Serial_No AS PurDisAccSerial, PurDisAcc.Acc_Name AS PurDisAccName,
PurAddAcc.Acc_No AS PurAddAccNo, PurAddAcc.Acc_Serial_No AS PurAddAccSerial, PurAddAcc.Acc_Name AS PurAddAccName,
SalDisAcc.Acc_No AS SalDisAccNo, SalDisAcc.Acc_Serial_No AS SalDisAccSerial, SalDisAcc.Acc_Name AS SalDisAccName,
SalAddAcc.Acc_No AS SalAddAccNo, SalAddAcc.Acc_Serial_No AS SalAddAccSerial, SalAddAcc.Acc_Name AS SalAddAccName,
Check_No, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name


", "Inv.Id = " & ReadMoveId, "")
        End If
        If DR IsNot Nothing AndAlso DR.HasRows Then
            DR.Read()
            ' Cleared once a row is found so the next call goes by position again.
            ReadMoveId = 0
            BtnSave.Tag = DR.Item("Id")
            ' The position is recomputed from the Id, so a load by ReadMoveId keeps the box in
            ' step. An Id missing from Identities gives IndexOf -1, and the box then shows 0.
            TxtRecordNum.Text = Identities.IndexOf(DR.Item("Id")) + 1
            LblTitle.Text = Me.Text & " (" & getLanguage(65).ToString & ":" & DR.Item("No").ToString & ")"
            LblTitle.Tag = DR.Item("No").ToString
            DtpDate.Value = DR.Item("Date")
            dateTime = DtpDate.Value
            ' Method is stored as the combo index. Its handler is run for the loaded value before
            ' the account fields below are filled.
            CmbMethod.SelectedIndex = DR.Item("Method")
            Me.CmbMethod_SelectedIndexChanged(Me.CmbMethod, Nothing)

            ' A null IsLocked counts as unlocked; EnabledState reads this tag to gate Delete and
            ' label the lock button.
            BtnLock.Tag = IIf(IsDBNull(DR.Item("IsLocked")), False, DR.Item("IsLocked"))

            ' A fresh object on every load, so an earlier invoice's check details never carry
            ' over; it is filled only when the method index is 2.
            CheckData = New ClsCheckData()
            If CmbMethod.SelectedIndex = 2 Then
                With CheckData
                    .CheckNo = DR.Item("Check_No")
                    .DateCheck = DR.Item("Check_Date")
                    .DateMaturity = DR.Item("Maturity_Date")
                    .BankName = DR.Item("Bank_Name")
                    .BankBranch = DR.Item("Bank_Branch_Name")
                    .BankAddress = DR.Item("Bank_Address")
                    .BeneficiaryName = DR.Item("Beneficiary_Name")
                End With
            End If

            ' Currency is set before the account combos because the default account lists below
            ' pass CmbCurrency.SelectedValue.
            CmbCurrency.SelectedValue = DR.Item("CurrencyId")
            ' For method 3 the account combo is bound to a one-row table holding only the stored
            ' account, shown as "serial name". Tag is 1 only while the source is rebound. The
            ' colour and selection handlers are then run by hand, and payment value and cash
            ' account are read only in this case.
            If DR.Item("Method") = 3 Then
                Dim TableAccount As New DataTable("Table")
                TableAccount.Columns.Add("id")
                TableAccount.Columns.Add("value")
                TableAccount.Rows.Add(DR.Item("AccountId"), DR.Item("AccountSerial") & " " & DR.Item("AccountName"))
                CmbAccount.Tag = 1
                CmbAccount.DataSource = TableAccount.Copy
                CmbAccount.DisplayMember = "value"
                CmbAccount.ValueMember = "id"
                CmbAccount.Tag = 0
                Me.Control_LostFocus(Me.CmbAccount, Nothing)
                Me.CmbAccount_SelectedIndexChanged(Me.CmbAccount, Nothing)
                TxtPayment.Text = DR.Item("PaymentValue")
                CmbCashAccount.SelectedValue = DR.Item("PaymentAccountId")
            Else
                CmbAccount.SelectedValue = DR.Item("AccountId")
                ' Any method other than 3 shows a payment of 0.
                TxtPayment.Text = 0
            End If

            ' The same pattern holds for each of the four optional accounts. A stored account
            ' becomes a single-row list. A null one loads the default list from
            ' F_LoadAccountsDefault for that account code, the currency, and the login branch and
            ' user.
            If Not IsDBNull(DR.Item("PurchaseDiscountAccountId")) Then
                Dim PurDisAcc As New DataTable("Table")
                PurDisAcc.Columns.Add("id")
                PurDisAcc.Columns.Add("value")
                PurDisAcc.Rows.Add(DR.Item("PurchaseDiscountAccountId"), DR.Item("PurDisAccSerial") & " " & DR.Item("PurDisAccName"))
                CmbPurchaseDiscountAcc.DataSource = PurDisAcc.Copy
                CmbPurchaseDiscountAcc.DisplayMember = "value"
                CmbPurchaseDiscountAcc.ValueMember = "id"
            Else
                ClsDb.FillCombo(CmbPurchaseDiscountAcc, "F_LoadAccountsDefault('8', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")",
                                     "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "")
            End If
            ' Paints the combo green when the selected value is positive.
            Me.Control_LostFocus(Me.CmbPurchaseDiscountAcc, Nothing)

            If Not IsDBNull(DR.Item("PurchaseAddedAccountId")) Then
                Dim PurAddAcc As New DataTable("Table")
                PurAddAcc.Columns.Add("id")
                PurAddAcc.Columns.Add("value")
                PurAddAcc.Rows.Add(DR.Item("PurchaseAddedAccountId"), DR.Item("PurAddAccSerial") & " " & DR.Item("PurAddAccName"))
                CmbPurchaseAddedAcc.DataSource = PurAddAcc.Copy
                CmbPurchaseAddedAcc.DisplayMember = "value"
                CmbPurchaseAddedAcc.ValueMember = "id"
            Else
                ClsDb.FillCombo(CmbPurchaseAddedAcc, "F_LoadAccountsDefault('30', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")",
                                     "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "")
            End If
            Me.Control_LostFocus(Me.CmbPurchaseAddedAcc, Nothing)

            If Not IsDBNull(DR.Item("SaleDiscountAccountId")) Then
                Dim SalDisAcc As New DataTable("Table")
                SalDisAcc.Columns.Add("id")
                SalDisAcc.Columns.Add("value")
                SalDisAcc.Rows.Add(DR.Item("SaleDiscountAccountId"), DR.Item("SalDisAccSerial") & " " & DR.Item("SalDisAccName"))
                CmbSaleDiscountAcc.DataSource = SalDisAcc.Copy
                CmbSaleDiscountAcc.DisplayMember = "value"
                CmbSaleDiscountAcc.ValueMember = "id"
            Else
                ClsDb.FillCombo(CmbSaleDiscountAcc, "F_LoadAccountsDefault('7', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")",
                                     "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "")
            End If
            Me.Control_LostFocus(Me.CmbSaleDiscountAcc, Nothing)

            If Not IsDBNull(DR.Item("SaleAddedAccountId")) Then
                Dim SalAddAcc As New DataTable("Table")
                SalAddAcc.Columns.Add("id")
                SalAddAcc.Columns.Add("value")
                SalAddAcc.Rows.Add(DR.Item("SaleAddedAccountId"), DR.Item("SalAddAccSerial") & " " & DR.Item("SalAddAccName"))
                CmbSaleAddedAcc.DataSource = SalAddAcc.Copy
                CmbSaleAddedAcc.DisplayMember = "value"
                CmbSaleAddedAcc.ValueMember = "id"
            Else
                ClsDb.FillCombo(CmbSaleAddedAcc, "F_LoadAccountsDefault('29', " & CmbCurrency.SelectedValue & ", " & Val(currentLoginBranchId) & ", " & Val(currentLoginUserId) & ")",
                                     "Acc_Serial_No+' '+Acc_Name", "ID", "", 0, "", "")
            End If
            Me.Control_LostFocus(Me.CmbSaleAddedAcc, Nothing)

            TxtNote.Text = DR.Item("Note")
            ' The header reader is closed before DR is reused for the detail query.
            DR.Close()

            ' Cleared first so lines from the previously shown invoice do not pile up.
            DgvDetails.Rows.Clear()
            DR = ClsDb.GetRecords("Tb_Gold_Invoice_Det INNER JOIN Tb_Gold ON Tb_Gold_Invoice_Det.MaterialId = Tb_Gold.Id",
                                  "Tb_Gold_Invoice_Det.*, Tb_Gold.No AS MaterialNo, Tb_Gold.Name AS MaterialName ",
                                  "InvoiceId = " & Val(BtnSave.Tag), "")
            While DR.Read
                With DgvDetails
                    .Rows.Add()
                    ' With AllowUserToAddRows the placeholder new row stays last, so the added row
                    ' sits second from the end. Starting from only the placeholder (RowCount 1),
                    ' Add gives RowCount 2 and index 0.
                    Dim index As Integer = IIf(.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows.Item(index).Cells.Item(ColGallery.Name).Value = DR.Item("GalleryId")
                    ' The material Id is kept in the cell Tag while the cell shows "number name".
                    .Rows.Item(index).Cells.Item(ColMaterial.Name).Tag = Val(DR.Item("MaterialId"))
                    .Rows.Item(index).Cells.Item(ColMaterial.Name).Value = DR.Item("MaterialNo") & " " & DR.Item("MaterialName")
                    ' A line is an input when InputCount > 0 (kind index 0) and otherwise an
                    ' output (index 1). Count and weight come from the matching column pair, so
                    ' InputCount 0 and OutputCount 5 show kind 1 with count 5.
                    Dim InputIndex As Integer = IIf(DR.Item("InputCount") > 0, 0, 1)
                    Call setSelectedIndexComboBoxCell(.Rows.Item(index).Cells.Item(ColKind.Name), InputIndex)
                    .Rows.Item(index).Cells.Item(ColCount.Name).Value = Format(DR.Item(IIf(InputIndex = 0, "InputCount", "OutputCount")), getFormatNumber(False))
                    .Rows.Item(index).Cells.Item(ColWeight.Name).Value = Format(DR.Item(IIf(InputIndex = 0, "InputWeight", "OutputWeight")), getFormatNumber(False))
                    .Rows.Item(index).Cells.Item(ColPrice.Name).Value = Format(DR.Item("Price"), getFormatNumber(False))
                    .Rows.Item(index).Cells.Item(ColTotal.Name).Value = Format(DR.Item("Total"), getFormatNumber(False))

                    .Rows.Item(index).Cells.Item(ColDiscountValue.Name).Value = Format(DR.Item("DiscountValue"), getFormatNumber(False))
                    .Rows.Item(index).Cells.Item(ColDiscountWeight.Name).Value = Format(DR.Item("DiscountWeight"), getFormatNumber(False))
                    .Rows.Item(index).Cells.Item(ColAddedValue.Name).Value = Format(DR.Item("AddedValue"), getFormatNumber(False))
                    .Rows.Item(index).Cells.Item(ColAddedWeight.Name).Value = Format(DR.Item("AddedWeight"), getFormatNumber(False))
                    .Rows.Item(index).Cells.Item(ColNet.Name).Value = Format(DR.Item("Net"), getFormatNumber(False))
                End With
            End While
            DR.Close()

            ' Totals are recomputed from the freshly filled grid.
            Call SumRecords()
        Else
            ' Not found: after the message the form jumps to the last record. It retries only when
            ' that position is positive and differs from the one that failed, which stops the
            ' recursion. With count 5, a failed 7 reloads 5, while a failed 5 or an empty list
            ' starts a new invoice.
            If DR IsNot Nothing Then DR.Close()
            MsgBox(getLanguage(178), vbOKOnly + vbExclamation + msgBoxAlignment(), getLanguage(161))
            Dim RecordNum As Integer = Val(TxtRecordNum.Text)
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            If Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <> RecordNum Then
                ReadMoveId = 0
                ReadData()
            Else
                BtnNew_Click(Nothing, Nothing)
            End If
        End If
        ' Runs after both branches so buttons always match the position now shown.
        EnabledState()
        DtpDate.Focus()
    End Sub

    Private Sub Enter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DtpDate.KeyPress,
    CmbMethod.KeyPress, CmbAccount.KeyPress, CmbCurrency.KeyPress, TxtPurchaseTotal.KeyPress, TxtPurchaseDiscountValue.KeyPress,
    TxtPurchaseNet.KeyPress, TxtNote.KeyPress, TxtPayment.KeyPress, CmbCashAccount.KeyPress,
    CmbPurchaseDiscountAcc.KeyPress, CmbPurchaseAddedAcc.KeyPress, CmbSaleAddedAcc.KeyPress, CmbSaleDiscountAcc.KeyPress

        ' Enter acts like Tab to move to the next control; marking the key handled stops it from
        ' reaching the control itself.
        If (Asc(e.KeyChar) = 13) Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbAccount.LostFocus,
    CmbPurchaseDiscountAcc.LostFocus, CmbPurchaseAddedAcc.LostFocus, CmbSaleDiscountAcc.LostFocus, CmbSaleAddedAcc.LostFocus

        colorText(sender, False)
        ' CmbAccount is highlighted only in DropDown style, while the four optional account combos
        ' always are. DBNull selections are skipped, and only values above 0 turn green.
        If (sender Is CmbAccount And CmbAccount.DropDownStyle = ComboBoxStyle.DropDown) OrElse sender Is CmbPurchaseDiscountAcc OrElse sender Is CmbPurchaseAddedAcc OrElse sender Is CmbSaleDiscountAcc OrElse sender Is CmbSaleAddedAcc Then
            If Not IsDBNull(CType(sender, ComboBox).SelectedValue) Then
                If CType(sender, ComboBox).SelectedValue > 0 Then CType(sender, ComboBox).BackColor = Color.FromArgb(192, 233, 192)
            End If
        End If

    End Sub

    Private Sub EnabledState()
        ' The count is the label text after its first character.
        Dim RecordCount As Integer = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
        ' Back/First are disabled only on record 1 and Next/Last only on the last record; with a
        ' count of 0 all four stay enabled.
        BtnBack.Enabled = TxtRecordNum.Text <> "1" Or RecordCount = 0
        BtnFirst.Enabled = BtnBack.Enabled
        BtnNext.Enabled = Val(TxtRecordNum.Text) <> RecordCount Or RecordCount = 0
        BtnLast.Enabled = BtnNext.Enabled

        ' "+" marks a new unsaved entry. New, Print, Lock and Delete need an existing position
        ' within the count, and Delete also needs the invoice unlocked. The Save caption and the
        ' lock caption switch with these states.
        BtnNew.Enabled = TxtRecordNum.Text <> "+" AndAlso Val(TxtRecordNum.Text) <= RecordCount
        BtnPrint.Enabled = BtnNew.Enabled
        BtnDelete.Enabled = BtnNew.Enabled And Not CBool(BtnLock.Tag)
        BtnLock.Enabled = BtnNew.Enabled
        BtnSave.Text = IIf(BtnNew.Enabled, getLanguage(51), getLanguage(48))
        BtnLock.Text = IIf(CBool(BtnLock.Tag), getLanguage(348), getLanguage(347))

        ' Static, so the tooltip is created once and reused; hovering the record box shows the
        ' loaded invoice Id.
        Static ToolTipNumber As New ToolTip
        ToolTipNumber.RemoveAll()
        ToolTipNumber.SetToolTip(TxtRecordNum, BtnSave.Tag)
    End Sub

    ''' <summary>
    ''' Lays the navigation strip out right to left, starting from BtnNext with 6-pixel gaps and
    ''' wider gaps before settings and search. It is skipped until the form is visible.
    ''' </summary>
    Private Sub LblRecordCount_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblRecordCount.Resize
        If Me.Visible Then
            LblRecordCount.Left = BtnNext.Left - LblRecordCount.Width - 6
            TxtRecordNum.Left = LblRecordCount.Left - TxtRecordNum.Width - 6
            BtnBack.Left = TxtRecordNum.Left - BtnBack.Width - 6
            BtnFirst.Left = BtnBack.Left - BtnFirst.Width - 6
            BtnSetting.Left = BtnFirst.Left - BtnSetting.Width - 24
            TxtSearch.Left = BtnSetting.Left - TxtSearch.Width - 12
        End If
    End Sub

    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        ' From a new entry ("+") Back goes to the last record; otherwise it steps down, stopping
        ' at 1.
        If TxtRecordNum.Text = "+" Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        ElseIf Val(TxtRecordNum.Text) > 1 Then
            TxtRecordNum.Text = Val(TxtRecordNum.Text) - 1
            ReadData()
        End If
    End Sub
    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        ' Only acts when at least one record exists.
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = 1
            ReadData()
        End If
    End Sub
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        ' Steps forward only while below the count, so the last record is never passed.
        If Val(TxtRecordNum.Text) < Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) Then
            TxtRecordNum.Text = Val(TxtRecordNum.Text) + 1
            ReadData()
        End If
    End Sub
    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        ' Jumps to the count itself, the position of the last record.
        If Val(Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))) > 0 Then
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ReadData()
        End If
    End Sub
    Private Sub TxtRecordNum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtRecordNum.KeyPress
        ' Only digits are let through. Enter with a positive number loads it, and an out-of-range
        ' number lands in ReadData's not-found branch.
        filterNumberOnly(sender, e, False, "")
        If (Asc(e.KeyChar) = 13) AndAlso Val(TxtRecordNum.Text) > 0 Then ReadData()
    End Sub

    '4::::::::::::::::::::::::: Form Events ::::::::::::::::::::::::::::::::::::
    Private Sub FrmGoldInvoice_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each activation puts focus on column 1 of the grid's new row, ready for a new line.
        Call normalFormWindowState()

        DgvDetails.Focus()
        DgvDetails.CurrentCell = DgvDetails.Rows.Item(DgvDetails.NewRowIndex).Cells(1)
    End Sub

    Private Sub FrmGoldInvoice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An unsaved invoice (Tag 0) with at least one line besides the placeholder row asks for
        ' confirmation. No cancels the close, and otherwise the form is disposed.
        If Val(BtnSave.Tag) = 0 Then
            If DgvDetails.Rows.Count > 1 Then
                If MsgBox(getLanguage(936), vbYesNo + vbQuestion + msgBoxAlignment(), getLanguage(162)) = MsgBoxResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        Me.Dispose()
    End Sub

    Private Sub FrmGoldInvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape asks first, then calls the closing handler directly with fresh arguments,
            ' which disposes the form.
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then Call FrmGoldInvoice_FormClosing(Nothing, New FormClosingEventArgs(CloseReason.UserClosing, False))
        End If
    End Sub

End Class
