' Loads one stored material invoice into the form and checks whether the form still matches what
' is stored. ReadData picks the record from ReadMoveId if that is set, or else from the 1-based
' position typed in TxtRecordNum, which indexes Identities. It fills the header controls first,
' then the lines grid and the expenses grid, and finally recomputes totals. It stores the loaded
' id in BtnSave.Tag, and isChanged and the detail queries read it from there. isChanged queries
' the same record again and compares the header first, then the number of lines, then each line.
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports Telerik.WinControls.UI

Partial Public Class FrmMaterialsInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True at the first difference it finds. It returns False when nothing differs or when
    ''' no stored record matches the id.
    ''' </summary>
    Private Function isChanged() As Boolean
        Dim dt As DataTable
        ' ISNULL turns a missing payment or discount account into 0, so those columns compare as
        ' numbers rather than as DBNull.
        dt = ClsDb.GetDataTable("Tb_Material_Invoice INNER JOIN Tb_AccountsChart ON Tb_Material_Invoice.InvoiceAccountId = Tb_AccountsChart.ID LEFT JOIN Tb_Checks_Info ON Tb_Material_Invoice.Id = Tb_Checks_Info.Move_ID",
                                "Tb_Material_Invoice.InvoiceDate, Tb_Material_Invoice.InvoiceMethod, Tb_Material_Invoice.InvoiceCurrencyId, Tb_Material_Invoice.InvoiceAccountId, Tb_Material_Invoice.InvoicePaymentValue, ISNULL(Tb_Material_Invoice.InvoicePaymentAccountId, 0) InvoicePaymentAccountId, Tb_Material_Invoice.InvoiceDiscountValue, ISNULL(Tb_Material_Invoice.InvoiceDiscountAccountId, 0) InvoiceDiscountAccountId, " &
                                "Tb_AccountsChart.Acc_No AS InvoiceAccountNo, Tb_AccountsChart.Acc_Serial_No AS InvoiceAccountSerial, Tb_AccountsChart.Acc_Name AS InvoiceAccountName, " &
                                "Check_No, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name ",
                                "Tb_Material_Invoice.Id = " & Val(BtnSave.Tag), "")

        ' Val(BtnSave.Tag) is 0 when no record is loaded, so no row comes back and the form counts
        ' as unchanged.
        If dt.Rows.Count = 0 Then Return False

        ' Or evaluates every operand before deciding. CmbMethod's SelectedIndex is compared
        ' directly with the stored InvoiceMethod, so the combo's item order must match the stored
        ' method codes.
        If DtpDate.Value <> dt(0)("InvoiceDate") Or CmbMethod.SelectedIndex <> dt(0)("InvoiceMethod") Or
            CmbCurrency.SelectedValue <> dt(0)("InvoiceCurrencyId") Or CmbAccount.SelectedValue <> dt(0)("InvoiceAccountId") Or
            getNumber(TxtPayment.Text) <> dt(0)("InvoicePaymentValue") Or
            CmbCashAccount.SelectedValue <> dt(0)("InvoicePaymentAccountId") Or getNumber(TxtDiscountValue.Text) <> dt(0)("InvoiceDiscountValue") Then Return True


        Dim dt2 As DataTable
        dt2 = ClsDb.GetDataTable("Tb_Material_Invoice_Det INNER JOIN Tb_Material ON Tb_Material_Invoice_Det.InvoiceMaterialId = Tb_Material.Id",
                                        "Tb_Material_Invoice_Det.*, Tb_Material.MaterialNo, Tb_Material.MaterialName, Tb_Material.MaterialUnit1, Tb_Material.MaterialUnit2, Tb_Material.MaterialUnit3, Tb_Material.MaterialUnit2ToUnit1, Tb_Material.MaterialUnit3ToUnit1 ",
                                 "InvoiceId = " & Val(BtnSave.Tag), "")
        ' A different number of lines counts as a change. Otherwise the lines are compared in the same order.
        If IIf(DgvDetails.AllowUserToAddRows, DgvDetails.RowCount - 1, DgvDetails.RowCount) <> dt2.Rows.Count Then Return True
        ' Grid row i is compared with query row i. This holds only while the grid keeps the order
        ' in which ReadData filled it from this same query.
        For i = 0 To dt2.Rows.Count - 1
            With DgvDetails
                ' The unit cell's index is 0-based and the stored unit is 1-based, hence the +1.
                ' The quantity is read from InvoiceOutput for codes 102 and 106 and from
                ' InvoiceInput otherwise. Amounts are compared after formatting with
                ' getFormatNumber, so digits the format does not show are ignored.
                If .Rows(i).Cells("ColStore").Value <> dt2(i)("InvoiceStoreId") Or .Rows(i).Cells("ColMaterial").Tag <> dt2(i)("InvoiceMaterialId") Or
                     getSelectedIndexComboBoxCell(.Rows(i).Cells("ColUnit")) + 1 <> dt2(i)("InvoiceMaterialUnit") Or
                     Format(getNumber(.Rows(i).Cells("ColCount").Value), getFormatNumber) <> Format(dt2(i)(IIf(InvoiceCode = 102 Or InvoiceCode = 106, "InvoiceOutput", "InvoiceInput")), getFormatNumber) Or
                     Format(getNumber(.Rows(i).Cells("ColPrice").Value), getFormatNumber) <> Format(dt2(i)("InvoicePrice"), getFormatNumber) Or
                     Format(getNumber(.Rows(i).Cells("ColNet").Value), getFormatNumber) <> Format(dt2(i)("InvoiceNet"), getFormatNumber) Then Return True
            End With
        Next


        Return False
    End Function

    ''' <summary>
    ''' Fills the form from the chosen invoice. If no record is found, it warns the user and starts
    ''' a new invoice.
    ''' </summary>
    Private Sub ReadData()
        Dim dr As SqlDataReader = Nothing
        ' AndAlso binds tighter than Or, so this reads as (a valid position) Or ReadMoveId > 0.
        ' For example, a position of 3 with 5 identities reads Identities(2).
        If Val(TxtRecordNum.Text) > 0 AndAlso Val(TxtRecordNum.Text) <= Identities.Count Or ReadMoveId > 0 Then
            If ReadMoveId = 0 Then ReadMoveId = Identities(Val(TxtRecordNum.Text) - 1)
            dr = ClsDb.GetRecords("Tb_Material_Invoice INNER JOIN Tb_AccountsChart ON Tb_Material_Invoice.InvoiceAccountId = Tb_AccountsChart.ID LEFT JOIN Tb_Checks_Info ON Tb_Material_Invoice.Id = Tb_Checks_Info.Move_ID",
                                    "Tb_Material_Invoice.*, Tb_AccountsChart.Acc_No AS InvoiceAccountNo, Tb_AccountsChart.Acc_Serial_No AS InvoiceAccountSerial, Tb_AccountsChart.Acc_Name AS InvoiceAccountName, " &
                                    "Check_No, Check_Date, Maturity_Date, Bank_Name, Bank_Branch_Name, Bank_Address, Beneficiary_Name ",
                                    "Tb_Material_Invoice.Id = " & ReadMoveId, "")
        End If
        ' dr stays Nothing when no query ran, and the Nothing result of dr?.HasRows sends control
        ' to the Else branch.
        If dr?.HasRows Then
            dr.Read()
            ' Cleared so the next read goes by record position unless an id is set again.
            ReadMoveId = 0
            BtnSave.Tag = dr("Id")
            ' IndexOf returns -1 for an id missing from Identities, which shows as 0.
            TxtRecordNum.Text = Identities.IndexOf(dr("Id")) + 1
            LblTitle.Text = Text & " (" & getLanguage(65).ToString & ":" & dr("InvoiceNo").ToString & ")"
            LblTitle.Tag = dr("InvoiceNo").ToString
            DtpDate.Value = dr("InvoiceDate")
            dateTime = DtpDate.Value
            CmbMethod.SelectedIndex = dr("InvoiceMethod")
            ' The method handler is called directly, so controls that depend on the method are set
            ' before the currency and account values below.
            CmbMethod_SelectedIndexChanged(CmbMethod, Nothing)
            ' A NULL lock flag is treated as not locked.
            BtnLock.Tag = IIf(IsDBNull(dr("InvoiceIsLocked")), False, dr("InvoiceIsLocked"))
            ' A fresh object on every load keeps an earlier invoice's check details from carrying
            ' over. It is filled only for method index 2, from the LEFT JOINed check columns.
            CheckData = New ClsCheckData
            If CmbMethod.SelectedIndex = 2 Then
                With CheckData
                    .CheckNo = dr("Check_No")
                    .DateCheck = dr("Check_Date")
                    .DateMaturity = dr("Maturity_Date")
                    .BankName = dr("Bank_Name")
                    .BankBranch = dr("Bank_Branch_Name")
                    .BankAddress = dr("Bank_Address")
                    .BeneficiaryName = dr("Beneficiary_Name")
                End With
            End If
            CmbCurrency.SelectedValue = dr("InvoiceCurrencyId")
            ' For method 3, the account combo gets a one-row source holding only this invoice's
            ' account, formatted as number-serial name. Payment and cash account are loaded only
            ' here; every other method shows a payment of 0.
            If dr("InvoiceMethod") = 3 Then
                Dim dt1 As New DataTable("Table")
                dt1.Columns.Add("id")
                dt1.Columns.Add("value")
                dt1.Rows.Add(dr("InvoiceAccountId"), dr("InvoiceAccountNo") & "-" & dr("InvoiceAccountSerial") & " " & dr("InvoiceAccountName"))
                CmbAccount.Tag = 1
                CmbAccount.DataSource = dt1.Copy
                CmbAccount.DisplayMember = "value"
                CmbAccount.ValueMember = "id"
                CmbAccount.Tag = 0
                Control_LostFocus(CmbAccount, Nothing)
                CmbAccount_SelectedIndexChanged(CmbAccount, Nothing)
                TxtPayment.Text = dr("InvoicePaymentValue")
                CmbCashAccount.SelectedValue = dr("InvoicePaymentAccountId")
            Else
                CmbAccount.SelectedValue = dr("InvoiceAccountId")
                TxtPayment.Text = 0
            End If
            TxtNote.Text = dr("InvoiceNote")
            ' DocumentNo may be NULL, so it shows as empty text.
            If Not dr("DocumentNo") Is DBNull.Value Then
                TxtDocumentNo.Text = dr("DocumentNo")
            Else
                TxtDocumentNo.Text = ""
            End If
            ' The reader is closed before dr is reused for the next query.
            dr.Close()
            DgvDetails.Rows.Clear()
            dr = ClsDb.GetRecords("Tb_Material_Invoice_Det INNER JOIN Tb_Material ON Tb_Material_Invoice_Det.InvoiceMaterialId = Tb_Material.Id",
                                        "Tb_Material_Invoice_Det.*, Tb_Material.MaterialNo, Tb_Material.MaterialName, Tb_Material.MaterialUnit1, Tb_Material.MaterialUnit2, Tb_Material.MaterialUnit3, Tb_Material.MaterialUnit2ToUnit1, Tb_Material.MaterialUnit3ToUnit1 ",
                                 "InvoiceId = " & Val(BtnSave.Tag), "")
            While dr.Read
                With DgvDetails
                    .Rows.Add()
                    ' When the grid shows its new-row placeholder, the row just added is second to
                    ' last. For example, RowCount 4 gives r = 2.
                    Dim r As Integer = IIf(.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(r).Cells("ColStore").Value = dr("InvoiceStoreId")
                    .Rows(r).Cells("ColMaterial").Tag = Val(dr("InvoiceMaterialId"))
                    .Rows(r).Cells("ColMaterial").Value = dr("MaterialNo") & " " & dr("MaterialName")
                    Dim cb As New DataGridViewComboBoxCell
                    ' Each row gets its own unit list holding only the material's non-blank unit
                    ' names. No selection is made when the material has no units.
                    If dr("MaterialUnit1") IsNot DBNull.Value AndAlso dr("MaterialUnit1").ToString.Trim.Length > 0 Then cb.Items.Add(dr("MaterialUnit1"))
                    If dr("MaterialUnit2") IsNot DBNull.Value AndAlso dr("MaterialUnit2").ToString.Trim.Length > 0 Then cb.Items.Add(dr("MaterialUnit2"))
                    If dr("MaterialUnit3") IsNot DBNull.Value AndAlso dr("MaterialUnit3").ToString.Trim.Length > 0 Then cb.Items.Add(dr("MaterialUnit3"))
                    cb.FlatStyle = FlatStyle.Flat
                    ' The stored unit is 1-based and the cell index is 0-based.
                    If cb.Items.Count > 0 Then setSelectedIndexComboBoxCell(cb, dr("InvoiceMaterialUnit") - 1)
                    .Rows(r).Cells("ColUnit") = cb
                    ' The quantity uses getFormatNumber(True), while the amounts below use the
                    ' default format.
                    .Rows(r).Cells("ColCount").Value = Format(dr(IIf(InvoiceCode = 102 Or InvoiceCode = 106, "InvoiceOutput", "InvoiceInput")), getFormatNumber(True))
                    .Rows(r).Cells("ColPrice").Value = Format(dr("InvoicePrice"), getFormatNumber)
                    .Rows(r).Cells("ColTotal").Value = Format(dr("InvoiceTotal"), getFormatNumber)
                    ' The tag is 0 when price × (output + input) equals the stored total and 1
                    ' otherwise. For example, price 5 with input 4 gives 20, so a total of 20 tags
                    ' 0 and a total of 18 tags 1.
                    .Rows(r).Cells("ColTotal").Tag = IIf(dr("InvoicePrice") * (dr("InvoiceOutput") + dr("InvoiceInput")) = dr("InvoiceTotal"), 0, 1)
                    .Rows(r).Cells("ColDiscount").Value = Val(dr("InvoiceDiscountPercent"))
                    .Rows(r).Cells("ColNet").Value = Format(dr("InvoiceNet"), getFormatNumber)
                    .Rows(r).Cells("ColNote").Value = dr("InvoiceNote")
                    .Rows(r).Cells("ColUnit2ToUnit1").Value = dr("MaterialUnit2ToUnit1")
                    .Rows(r).Cells("ColUnit3ToUnit1").Value = dr("MaterialUnit3ToUnit1")
                End With
            End While
            dr.Close()
            DgvExpenses.Rows.Clear()
            dr = ClsDb.GetRecords("Tb_Material_Invoice_Expenses INNER JOIN Tb_AccountsChart ON Tb_Material_Invoice_Expenses.AccountId = Tb_AccountsChart.Id INNER JOIN Tb_AccountsChart AS Acc ON Tb_Material_Invoice_Expenses.ContraAccountId = Acc.Id",
                            "DiscountValue, AddedValue, CurrencyId, ExchangePrice, ExchangeValue, AccountId, Tb_AccountsChart.Acc_Serial_No+' '+Tb_AccountsChart.Acc_Name AS AccountName, ContraAccountId, Acc.Acc_Serial_No+' '+Acc.Acc_Name AS ContraAccountName, Note ",
                            "InvoiceId = " & Val(BtnSave.Tag), "")
            While dr.Read
                With DgvExpenses
                    .Rows.Add()
                    Dim r As Integer = IIf(.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(r).Cells("ColExDiscount").Value = Format(dr("DiscountValue"), getFormatNumber)
                    .Rows(r).Cells("ColExAdded").Value = Format(dr("AddedValue"), getFormatNumber)
                    .Rows(r).Cells("ColExCurrency").Value = dr("CurrencyId")
                    .Rows(r).Cells("ColExPrice").Value = dr("ExchangePrice")
                    .Rows(r).Cells("ColExValue").Value = dr("ExchangeValue")
                    .Rows(r).Cells("ColExAccount").Tag = Val(dr("AccountId"))
                    .Rows(r).Cells("ColExAccount").Value = dr("AccountName")
                    ' The contra account is shown only when it differs from the invoice account.
                    ' Otherwise that cell is left empty.
                    If Val(dr("ContraAccountId")) <> CmbAccount.SelectedValue Then
                        .Rows(r).Cells("ColExContraAccount").Tag = Val(dr("ContraAccountId"))
                        .Rows(r).Cells("ColExContraAccount").Value = dr("ContraAccountName")
                    End If
                    .Rows(r).Cells("ColExNote").Value = dr("Note")
                End With
            End While
            dr.Close()
            ' Totals are recomputed once both grids are filled. oldNet keeps the loaded net as a
            ' baseline, and the expenses handler is then run with no sender.
            SumRecords()
            oldNet = getNumber(TxtNet.Text)
            DgvExpenses_CellEndEdit(Nothing, Nothing)
        Else
            ' Reached when no query ran or nothing matched. dr is closed only if it was opened.
            dr?.Close()
            MsgBox(getLanguage(178), 48 + msgBoxAlignment, getLanguage(161))
            Dim oRece As Integer = Val(TxtRecordNum.Text)
            ' Drops the first character of LblRecordCount. For example, "/12" gives "12".
            TxtRecordNum.Text = Mid(LblRecordCount.Text, 2, Len(LblRecordCount.Text))
            ' ReadMoveId is cleared only when the new position is positive and differs from the
            ' one that failed.
            If Val(TxtRecordNum.Text) > 0 And Val(TxtRecordNum.Text) <> oRece Then ReadMoveId = 0
            BtnNew_Click(Nothing, Nothing)
        End If
        ' Runs on both paths so control states follow the loaded or new invoice.
        EnabledState()
        DtpDate.Focus()
    End Sub
End Class
