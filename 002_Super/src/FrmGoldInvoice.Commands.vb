' Saves, deletes and prints a gold invoice, and keeps its payment and balance boxes in step.
' Saving checks the date, permissions and entries, turns each valid grid row into a row of a
' details table, then sends 33 parameters to an insert or update procedure. BtnSave.Tag carries
' the invoice id: 0 means a new invoice, and any other value is the loaded invoice that update,
' delete and print act on. A change in TxtNet recomputes the payment side, which derives the
' remaining amount from the balance CmbAccount_SelectedIndexChanged stored in
' TxtAccountBalance.Tag. The account context menu opens card, ledger or balance views for
' whichever ComboBox opened it.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class FrmGoldInvoice
    Inherits Form

#Region "Code"


    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If Not CheckActiveAndCountEntries() Then Exit Sub

        ' When the option is 0, a save whose picker date differs from the form's dateTime field is
        ' first passed to CheckLastTimeEntryOfDay; its result is not used here.
        If ClsOption.GetOptionScalar(OptionField.Allow_Change_Datime_Of_The_Payment_Entry) = 0 Then
            If dateTime <> DtpDate.Value Then
                ClsDb.CheckLastTimeEntryOfDay(DtpDate.Value)
            End If
        End If

        'check 
        If Not Permission.GetPermissionExceedDateDaily(DtpDate.Value) Then Exit Sub

        ' Method index 2 is the one that needs a check number, entered through LnkCheck; a blank
        ' or all-space number stops the save.
        If CmbMethod.SelectedIndex = 2 AndAlso CheckData.CheckNo.Trim.Length = 0 Then
            MsgBox(getLanguage(357), msgboxAlignment + MsgBoxStyle.Exclamation, getLanguage(161))
            Exit Sub
        ElseIf Val(CmbCurrency.SelectedValue) = 0 Or Val(CmbAccount.SelectedValue) = 0 Then
            MsgBox(getLanguage(180), msgboxAlignment + MsgBoxStyle.Exclamation, getLanguage(161)) : CmbAccount.Focus() : Exit Sub
        End If

        'Tb 
        Dim dt As DataTable = New DataTable
        With dt

            ' Every column in this table is named, so the details can be passed below as the
            ' single @Details parameter.
            .Columns.Add("GalleryId")
            .Columns.Add("MaterialId")

            .Columns.Add("InputCount", GetType(Double))
            .Columns.Add("OutputCount", GetType(Double))

            .Columns.Add("InputWeight", GetType(Double))
            .Columns.Add("OutputWeight", GetType(Double))

            .Columns.Add("Price")

            .Columns.Add("Total")

            .Columns.Add("DiscountValue")
            .Columns.Add("DiscountWeight")

            .Columns.Add("AddedValue")
            .Columns.Add("AddedWeight")

            .Columns.Add("Net")

            .Columns.Add("Note")

        End With

        ' Rows without a gallery value and a material Tag above 0 are skipped silently, so blank
        ' and half-filled grid lines are left out.
        For I As Integer = 0 To DgvDetails.RowCount - 1

            If Val(DgvDetails.Rows(I).Cells(ColGallery.Name).Value) > 0 And Val(DgvDetails.Rows(I).Cells(ColMaterial.Name).Tag) > 0 Then

                ' One counted row with a zero count or zero price stops the whole save, even if
                ' other rows are valid.
                If getNumber(DgvDetails.Rows(I).Cells(ColCount.Name).Value) = 0 Or getNumber(DgvDetails.Rows(I).Cells(ColPrice.Name).Value) = 0 Then
                    MsgBox(getLanguage(955))
                    Exit Sub
                End If

                ' The kind cell decides the direction. Index 0 fills the input columns and index 1
                ' the output columns, each leaving the other pair at 0. Example: kind 0, count 2,
                ' weight 5.5 gives InputCount 2, OutputCount 0, InputWeight 5.5, OutputWeight 0.
                ' Any other index leaves all four at 0.
                Dim index As Integer = getSelectedIndexComboBoxCell(DgvDetails.Rows(I).Cells(ColKind.Name))
                dt.Rows.Add(Val(DgvDetails.Rows(I).Cells(ColGallery.Name).Value),
                            Val(DgvDetails.Rows(I).Cells(ColMaterial.Name).Tag),
                            IIf(index = 0, getNumber(DgvDetails.Rows(I).Cells(ColCount.Name).Value), 0),
                            IIf(index = 1, getNumber(DgvDetails.Rows(I).Cells(ColCount.Name).Value), 0),
                            IIf(index = 0, getNumber(DgvDetails.Rows(I).Cells(ColWeight.Name).Value), 0),
                            IIf(index = 1, getNumber(DgvDetails.Rows(I).Cells(ColWeight.Name).Value), 0),
                            getNumber(DgvDetails.Rows(I).Cells(ColPrice.Name).Value),
                            getNumber(DgvDetails.Rows(I).Cells(ColTotal.Name).Value),
                            getNumber(DgvDetails.Rows(I).Cells(ColDiscountValue.Name).Value),
                            getNumber(DgvDetails.Rows(I).Cells(ColDiscountWeight.Name).Value),
                            getNumber(DgvDetails.Rows(I).Cells(ColAddedValue.Name).Value),
                            getNumber(DgvDetails.Rows(I).Cells(ColAddedWeight.Name).Value),
                            getNumber(DgvDetails.Rows(I).Cells(ColNet.Name).Value), "")
            End If
        Next
        ' Reached when no grid row passed the gallery and material test, so nothing was added to
        ' the details table.
        If dt.Rows.Count = 0 Then
            MsgBox(getLanguage(192), MsgBoxStyle.Exclamation + msgboxAlignment, getLanguage(161))
            DgvDetails.Focus()
            Exit Sub
        End If

        ' The save stops only when both totals are below zero; one negative total alone passes.
        If getNumber(TxtPurchaseTotal.Text) < 0 AndAlso getNumber(TxtSaleTotal.Text) < 0 Then
            MsgBox(getLanguage(185), MsgBoxStyle.Exclamation + msgboxAlignment, getLanguage(161)) : Exit Sub
        End If

        ' Slots 0 to 32 hold 33 parameters. Slot 0 is @Id and slot 1 is @Code, which the update
        ' branch handles on its own.
        Dim sqlParam(0 To 32) As SqlParameter
        sqlParam(0) = New SqlParameter("@Id", SqlDbType.Int)
        sqlParam(1) = New SqlParameter("@Code", InvoiceCode)
        sqlParam(2) = New SqlParameter("@Date", DtpDate.Value)

        sqlParam(3) = New SqlParameter("@Method", CmbMethod.SelectedIndex)


        sqlParam(4) = New SqlParameter("@AccountId", CmbAccount.SelectedValue)
        sqlParam(5) = New SqlParameter("@CurrencyId", CmbCurrency.SelectedValue)

        sqlParam(6) = New SqlParameter("@Check_No", CheckData.CheckNo)
        ' The check value is always sent as 0, whatever the payment method.
        sqlParam(7) = New SqlParameter("@Check_Value", 0)
        sqlParam(8) = New SqlParameter("@Check_Date", CheckData.DateCheck)
        sqlParam(9) = New SqlParameter("@Maturity_Date", CheckData.DateMaturity)
        sqlParam(10) = New SqlParameter("@Bank_Name", CheckData.BankName)
        sqlParam(11) = New SqlParameter("@Bank_Branch_Name", CheckData.BankBranch)
        sqlParam(12) = New SqlParameter("@Bank_Address", CheckData.BankAddress)
        sqlParam(13) = New SqlParameter("@Beneficiary_Name", CheckData.BeneficiaryName)
        'Purchase
        sqlParam(14) = New SqlParameter("@PurchaseTotal", getNumber(TxtPurchaseTotal.Text))
        sqlParam(15) = New SqlParameter("@PurchaseDiscountValue", getNumber(TxtPurchaseDiscountValue.Text))
        sqlParam(16) = New SqlParameter("@PurchaseDiscountAccountId", Val(CmbPurchaseDiscountAcc.SelectedValue))
        sqlParam(17) = New SqlParameter("@PurchaseAddedValue", getNumber(TxtPurchaseAddedValue.Text))
        sqlParam(18) = New SqlParameter("@PurchaseAddedAccountId", Val(CmbPurchaseAddedAcc.SelectedValue))
        sqlParam(19) = New SqlParameter("@PurchaseNet", getNumber(TxtPurchaseNet.Text))
        'Sale
        sqlParam(20) = New SqlParameter("@SaleTotal", getNumber(TxtSaleTotal.Text))
        sqlParam(21) = New SqlParameter("@SaleDiscountValue", getNumber(TxtSaleDiscountValue.Text))
        sqlParam(22) = New SqlParameter("@SaleDiscountAccountId", Val(CmbSaleDiscountAcc.SelectedValue))
        sqlParam(23) = New SqlParameter("@SaleAddedValue", getNumber(TxtSaleAddedValue.Text))
        sqlParam(24) = New SqlParameter("@SaleAddedAccountId", Val(CmbSaleAddedAcc.SelectedValue))
        sqlParam(25) = New SqlParameter("@SaleNet", getNumber(TxtSaleNet.Text))

        sqlParam(26) = New SqlParameter("@Net", getNumber(TxtNet.Text))
        sqlParam(27) = New SqlParameter("@PaymentValue", getNumber(TxtPayment.Text))
        sqlParam(28) = New SqlParameter("@PaymentAccountId", Val(CmbCashAccount.SelectedValue))

        sqlParam(29) = New SqlParameter("@Note", TxtNote.Text.Trim)
        sqlParam(30) = New SqlParameter("@UserId", Val(currentLoginUserId))
        sqlParam(31) = New SqlParameter("@BranchId", Val(currentLoginBranchId))
        sqlParam(32) = New SqlParameter("@Details", dt)

        ' Tag 0 means a new invoice, which needs Insert permission; any other Tag is an existing
        ' id, which needs Edit permission.
        If Val(BtnSave.Tag) = 0 Then

            If Not Permission.Insert Then
                MsgBox(getLanguage(365), msgboxAlignment + MsgBoxStyle.Exclamation, getLanguage(161)) : Exit Sub
            End If

            If MessageQuestionSave() = MsgBoxResult.Yes Then

                ' Making @Id an output lets the insert procedure return the new id, which is then
                ' printed from sqlParam(0).Value.
                sqlParam(0).Direction = ParameterDirection.Output

                If executeProcedure("P_Tb_Gold_Invoice_Ins", sqlParam) Then
                    MsgBox(getLanguage(170), MsgBoxStyle.Information + msgboxAlignment, getLanguage(114))

                    ' Printing after insert needs Print permission and the direct-print option; a
                    ' second option decides whether the user is asked first.
                    If Permission.Print Then
                        If ClsOption.GetOptionScalar(OptionField.Print_Direct_After_Save) Then
                            If ClsOption.GetOptionScalar(OptionField.Question_Message_If_Print_Direct) Then
                                If MsgBox(getLanguage(660), MsgBoxStyle.Question + msgboxAlignment + MsgBoxStyle.YesNo, getLanguage(162)) = MsgBoxResult.Yes Then
                                    Print(sqlParam(0).Value)
                                End If
                            Else
                                Print(sqlParam(0).Value)
                            End If
                        End If
                    End If

                    'New
                    BtnNew_Click(Nothing, Nothing)
                Else
                    MsgBox(getLanguage(172), MsgBoxStyle.Exclamation + msgboxAlignment, getLanguage(161))
                    DtpDate.Focus()
                End If
            End If
        Else
            If Not Permission.Edit Then
                MsgBox(getLanguage(366), msgboxAlignment + MsgBoxStyle.Exclamation, getLanguage(161)) : Exit Sub
            End If
            If MessageQuestionUpdate() = MsgBoxResult.Yes Then
                ' The @Code parameter at index 1 is handed to removeItemSqlParameter before
                ' updating, and @Id then gets the loaded id from the Tag.
                removeItemSqlParameter(sqlParam, 1)
                sqlParam(0).Value = Val(BtnSave.Tag)
                ' After a successful update the form stays on the same invoice instead of being
                ' reset.
                If executeProcedure("P_Tb_Gold_Invoice_Upd", sqlParam) Then
                    MsgBox(getLanguage(170), MsgBoxStyle.Information + msgboxAlignment, getLanguage(114))
                Else
                    MsgBox(getLanguage(174), MsgBoxStyle.Exclamation + msgboxAlignment, getLanguage(161))
                    DtpDate.Focus()
                End If
            Else

            End If
        End If

    End Sub
    ''' <summary>
    ''' The dialog starts from the form's current check data; fields are copied back one by one only
    ''' on OK, so Cancel keeps the earlier values.
    ''' </summary>
    Private Sub LnkCheck_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCheck.LinkClicked
        FrmCheckData.CheckData = CheckData
        Dim Dr As DialogResult = FrmCheckData.ShowDialog()
        If Dr = Windows.Forms.DialogResult.OK Then
            With FrmCheckData.CheckData
                Me.CheckData.CheckNo = .CheckNo
                Me.CheckData.DateCheck = .DateCheck
                Me.CheckData.DateMaturity = .DateMaturity
                Me.CheckData.BankName = .BankName
                Me.CheckData.BankBranch = .BankBranch
                Me.CheckData.BankAddress = .BankAddress
                Me.CheckData.BeneficiaryName = .BeneficiaryName
            End With
        End If

    End Sub

    ''' <summary>
    ''' Deletion is keyed only on the id in BtnSave.Tag, then the form is reset on success.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), MsgBoxStyle.Exclamation + msgboxAlignment, getLanguage(161)) : Exit Sub
        End If
        If MessageQuestionDelete() = MsgBoxResult.Yes Then
            Dim sqlParam(0) As SqlParameter
            sqlParam(0) = New SqlParameter("@Id", Val(BtnSave.Tag))
            If executeProcedure("P_Tb_Gold_Invoice_Del", sqlParam) Then
                MsgBox(getLanguage(170), MsgBoxStyle.Information + msgboxAlignment, getLanguage(114))
                BtnNew_Click(Nothing, Nothing)
            Else
                MsgBox(getLanguage(177), MsgBoxStyle.Exclamation + msgboxAlignment, getLanguage(161))
                DtpDate.Focus()
            End If
        Else

        End If
    End Sub

    'CMnuAccount-------------
    Private Sub CMnuCard_Click(sender As Object, e As EventArgs) Handles CMnuCard.Click
        ' Access to the account card needs Read permission on the To_Clients form type for the
        ' current user and branch.
        Dim objPermission As ClsPermission = New ClsPermission(Val(currentLoginUserId), FormTypeValue.To_Clients, Val(currentLoginBranchId))
        If Not objPermission.Read Then
            MsgBox(getLanguage(364), msgboxAlignment + MsgBoxStyle.Exclamation, getLanguage(161)) : Exit Sub
        End If
        With FrmAccountsCard
            ' The menu is read through SourceControl cast to ComboBox, so it has to be attached to
            ' ComboBoxes only, or the cast throws.
            .AccountId = Val(CType(CMnuAccount.SourceControl, ComboBox).SelectedValue)
            .ShowDialog()
        End With
    End Sub

    Private Sub CMnuLedger_Click(sender As Object, e As EventArgs) Handles CMnuLedger.Click
        Dim objPermission As ClsPermission = New ClsPermission(Val(currentLoginUserId), FormTypeValue.Ledger_Clients, Val(currentLoginBranchId))
        If Not objPermission.Read Then
            MsgBox(getLanguage(364), msgboxAlignment + MsgBoxStyle.Exclamation, getLanguage(161)) : Exit Sub
        End If
        ' The ledger opens as a non-modal MDI child whose account list is a one-row table holding
        ' just the chosen account's id and text.
        With New FrmLedgerAccount(objPermission)
            Dim dt As DataTable = New DataTable
            dt.Columns.Add("id")
            dt.Columns.Add("value")
            dt.Rows.Add(Val(CType(CMnuAccount.SourceControl, ComboBox).SelectedValue), CType(CMnuAccount.SourceControl, ComboBox).Text)

            .CmbAccount.DataSource = dt
            .CmbAccount.DisplayMember = "value"
            .CmbAccount.ValueMember = "id"
            .MdiParent = FrmMain
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The balance dialog gets the account id and shown name straight from the combo that opened
    ''' the menu, with no permission check here.
    ''' </summary>
    Private Sub CMnuBalance_Click(sender As Object, e As EventArgs) Handles CMnuBalance.Click
        With FrmBalance
            .AccountId = Val(CType(CMnuAccount.SourceControl, ComboBox).SelectedValue)
            .TxtAccount.Text = CType(CMnuAccount.SourceControl, ComboBox).Text
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' All three items share one state: they are enabled only when the source combo's selected
    ''' value is above 0.
    ''' </summary>
    Private Sub CMnuAccount_Opening(sender As Object, e As CancelEventArgs) Handles CMnuAccount.Opening
        CMnuCard.Enabled = Val(CType(CMnuAccount.SourceControl, ComboBox).SelectedValue) > 0
        CMnuLedger.Enabled = CMnuCard.Enabled
        CMnuBalance.Enabled = CMnuCard.Enabled
    End Sub

    ''' <summary>
    ''' Remaining = stored account balance + net + payment, where the payment counts only if the
    ''' cash account differs from the invoice account. Example: balance Tag -100, net 300, payment
    ''' 50 from another cash account gives 250, shown as 250 with text 55. With the same account the
    ''' payment is ignored, giving 200.
    ''' </summary>
    Private Sub TxtPayment_TextChanged(sender As Object, e As EventArgs) Handles TxtPayment.TextChanged
        ModFunction.setFormatNumber(sender, False)
        Dim NET As Double = getNumber(TxtNet.Text)
        TxtRemaining.Tag = Val(TxtAccountBalance.Tag) + (NET + IIf(CmbAccount.SelectedValue <> CmbCashAccount.SelectedValue, getNumber(TxtPayment.Text), 0))
        ' The box shows the size only; the sign stays in the Tag and picks the label text below.
        TxtRemaining.Text = Format(Math.Abs(Val(TxtRemaining.Tag)), getFormatNumber(False))
        If Val(TxtRemaining.Tag) <= 0 Then
            Label12.Text = Label12.Tag & " (" & getLanguage(54) & ")"
        Else
            Label12.Text = Label12.Tag & " (" & getLanguage(55) & ")"
        End If
    End Sub

    ''' <summary>
    ''' TxtNet is refreshed here on every change, so the words, the side and the remaining amount
    ''' stay current.
    ''' </summary>
    Private Sub TxtNet_TextChanged(sender As Object, e As EventArgs) Handles TxtNet.TextChanged
        ' The net is purchases less sales: written out in words, its side shown as in the
        ' balance boxes (0 or less text 54, above 0 text 55), and the remaining amount follows it.
        LblNetWrite.Text = ClsNumber.getWords(Math.Abs(getNumber(TxtNet.Text)), CmbCurrency.Text)
        lblNetStatus.Text = IIf(getNumber(TxtNet.Text) <= 0, getLanguage(54), getLanguage(55))
        TxtPayment_TextChanged(Nothing, Nothing)
    End Sub

    Private Sub CmbAccount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAccount.SelectedIndexChanged
        ' The balance is looked up only for method index 3 and only while CmbAccount.Tag is 0;
        ' otherwise TxtAccountBalance.Tag keeps its last value.
        If CmbMethod.SelectedIndex = 3 Then
            If CmbAccount.SelectedValue IsNot Nothing AndAlso CmbAccount.Tag = 0 Then
                If Val(CmbAccount.SelectedValue) > 0 AndAlso CmbCurrency.SelectedValue IsNot Nothing Then
                    ' A scalar database function returns the balance for the account, currency,
                    ' user and branch, read from the first cell of the result.
                    Dim dt As DataTable = ClsDb.ExecuteQueryResultTable("SELECT dbo.F_Get_Balance_Account(" & Val(CmbAccount.SelectedValue) & ", " & Val(CmbCurrency.SelectedValue) & ", " & Val(currentLoginUserId) & ", " & Val(currentLoginBranchId) & ")")
                    Dim balance As Double = dt(0)(0)
                    TxtAccountBalance.Tag = 0
                    If balance <= 0 Then
                        Label14.Text = Label14.Tag & " (" & getLanguage(54) & ")"
                    Else
                        Label14.Text = Label14.Tag & " (" & getLanguage(55) & ")"
                    End If
                    ' The size is rounded up and the sign kept. Example: balance -12.3 gives Tag
                    ' -13 and text 13, with text 54 on the label.
                    TxtAccountBalance.Tag = Math.Sign(balance) * Math.Ceiling(Math.Abs(balance))
                    TxtAccountBalance.Text = Format(Math.Ceiling(Math.Abs(balance)), getFormatNumber(False))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Printing uses the id in BtnSave.Tag, so a form that was never saved or loaded prints with id
    ''' 0.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

        If Not CheckActiveAndCountEntries() Then Exit Sub

        If Not Permission.Print Then
            MsgBox(getLanguage(364), msgboxAlignment + MsgBoxStyle.Exclamation, getLanguage(161)) : Exit Sub
        End If

        Print(Val(BtnSave.Tag))


    End Sub
#End Region

#Region "Function"

    ''' <summary>
    ''' The report file, its view name and a title text are passed with the invoice id, and
    ''' PreviewOrPrint picks preview or print.
    ''' </summary>
    Private Sub Print(ByVal IdMove As Integer)
        ClsReport.PreviewOrPrint("RptGoldInvoice.rdlc", "Viw_Gold_Invoice", getLanguage(1038), IdMove)
    End Sub

#End Region


End Class
