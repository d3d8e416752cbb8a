' Fills the before and after lists of the log details form with label and value rows describing
' remittance receipt records. Rows of the first table in DSet go to one list or the other by their
' Aftr_Bfor column; rows of an optional second table always go to the after list. Each label is
' text fetched by number from ModValues.getLanguage, and each value is read straight from the row.
' The method reads form state (DSet, Operation_Kind, LogDate, Move_Kind), which must already be
' set when it runs.
Imports System.Data.SqlClient
Partial Public Class FrmLogDetails
    Inherits Form

    ''' <summary>
    ''' Adds rows to the lists without clearing them first, so calling it twice duplicates every
    ''' row. Each record gets a fixed block of rows plus optional blocks for incoming commission,
    ''' outgoing commission, cheque details and, when Move_Kind is 6510, bank transfer details.
    ''' </summary>
    Private Sub Load_Remittance_Receipt_Bank()

        ' An empty first table adds nothing, and the second table is still checked below.
        For Each RowItem As DataRow In DSet.Tables(0).Rows

            ' Aftr_Bfor equal to 1 sends the record to LstInfoAfter, and any other value sends it
            ' to LstInfoBefore; for example, 0 gives the before list. IIf returns Object, so LIST
            ' is used late-bound here.
            Dim LIST = IIf(RowItem("Aftr_Bfor") = 1, LstInfoAfter, LstInfoBefore)


            ' The "ID" label is a literal, so unlike the other labels it is never translated.
            LIST.Items.Add("ID").SubItems.Add(RowItem("ID"))

            LIST.Items.Add(ModValues.getLanguage(52)).SubItems.Add(RowItem("DateMove"))
            ' Only when Operation_Kind is 3 does the first table's record get an extra row holding
            ' the form's LogDate. The second loop does the same for Operation_Kind 2 under a
            ' different label.
            If Operation_Kind = 3 Then LIST.Items.Add(ModValues.getLanguage(844)).SubItems.Add(LogDate)

            LIST.Items.Add(ModValues.getLanguage(707)).SubItems.Add(RowItem("R_UID"))
            ' R_Method 0 shows text 683, and every other value shows text 684. Delivery_option on
            ' the next line follows the same two-way rule.
            LIST.Items.Add(ModValues.getLanguage(679)).SubItems.Add(IIf(RowItem("R_Method") = 0, ModValues.getLanguage(683), ModValues.getLanguage(684)))
            LIST.Items.Add(ModValues.getLanguage(712)).SubItems.Add(IIf(RowItem("Delivery_option") = 0, ModValues.getLanguage(725), ModValues.getLanguage(726)))

            LIST.Items.Add(ModValues.getLanguage(709)).SubItems.Add(RowItem("R_currency_name"))
            LIST.Items.Add(ModValues.getLanguage(710)).SubItems.Add(RowItem("R_Amount"))

            ' The sent commission row appears only for a positive value, so a record with a
            ' commission of 0 simply has one row fewer.
            Dim Bol = RowItem("R_Commission_V") > 0
            If Bol Then LIST.Items.Add(ModValues.getLanguage(410)).SubItems.Add(RowItem("R_Commission_V"))

            LIST.Items.Add(ModValues.getLanguage(715)).SubItems.Add(RowItem("FullSender"))
            LIST.Items.Add(ModValues.getLanguage(716)).SubItems.Add(RowItem("Sender_Address"))

            LIST.Items.Add(ModValues.getLanguage(339)).SubItems.Add(RowItem("FullBeneficiary"))
            LIST.Items.Add(ModValues.getLanguage(718)).SubItems.Add(RowItem("Beneficiary_Address"))
            LIST.Items.Add(ModValues.getLanguage(797)).SubItems.Add(RowItem("Beneficiary_Phones"))
            LIST.Items.Add(ModValues.getLanguage(717)).SubItems.Add(RowItem("RelationShip"))
            LIST.Items.Add(ModValues.getLanguage(719)).SubItems.Add(RowItem("FullAlterName"))

            LIST.Items.Add(ModValues.getLanguage(512)).SubItems.Add(RowItem("Reason_Desc"))

            LIST.Items.Add(ModValues.getLanguage(798)).SubItems.Add(RowItem("In_currency_name"))
            ' Nested IIf maps Type_Move 0 to text 143 and 1 to text 331, and any other value falls
            ' through to text 144. For example, Type_Move 2 shows text 144.
            LIST.Items.Add(ModValues.getLanguage(132)).SubItems.Add(IIf(RowItem("Type_Move") = 0, ModValues.getLanguage(143), IIf(RowItem("Type_Move") = 1, ModValues.getLanguage(331), ModValues.getLanguage(144))))

            LIST.Items.Add(ModValues.getLanguage(737)).SubItems.Add(RowItem("In_Acc_Name"))
            LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_In"))
            LIST.Items.Add(ModValues.getLanguage(741)).SubItems.Add(RowItem("Amount_In"))

            ' The four incoming commission rows appear only when Commission_OF_Amount is positive.
            ' The first joins description and amount with a colon, so a description "Fee" with
            ' amount 5 shows as "Fee:5". Label 562 is reused for every exchange price, so the list
            ' can show it several times.
            If RowItem("Commission_OF_Amount") > 0 Then
                LIST.Items.Add(ModValues.getLanguage(410)).SubItems.Add(RowItem("In_CommisionDesc") & ":" & RowItem("Commission_OF_Amount"))
                LIST.Items.Add(ModValues.getLanguage(722)).SubItems.Add(RowItem("In_Comm_currency_name"))
                LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_In_Comm"))
                LIST.Items.Add(ModValues.getLanguage(723)).SubItems.Add(RowItem("Comm_Exch_Value_In"))
            End If

            LIST.Items.Add(ModValues.getLanguage(799)).SubItems.Add(RowItem("Out_currency_name"))
            LIST.Items.Add(ModValues.getLanguage(738)).SubItems.Add(RowItem("Out_Acc_Name"))
            LIST.Items.Add(ModValues.getLanguage(672)).SubItems.Add(RowItem("Agent_Name"))
            LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_Out"))
            LIST.Items.Add(ModValues.getLanguage(742)).SubItems.Add(RowItem("Amount_Out"))

            ' Mirrors the incoming commission block using the outgoing columns, again only for a
            ' positive amount.
            If RowItem("Commission_OF_Amount_Out") > 0 Then
                LIST.Items.Add(ModValues.getLanguage(410)).SubItems.Add(RowItem("Out_CommisionDesc") & ":" & RowItem("Commission_OF_Amount_Out"))
                LIST.Items.Add(ModValues.getLanguage(722)).SubItems.Add(RowItem("Out_Comm_currency_name"))
                LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_Out_Comm"))
                LIST.Items.Add(ModValues.getLanguage(723)).SubItems.Add(RowItem("Comm_Exch_Value_Out"))
            End If

            ' Cheque rows appear only when Check_Value is positive. Label 339 is also used for
            ' FullBeneficiary above, so a cheque record shows that label twice with possibly
            ' different values.
            If RowItem("Check_Value") > 0 Then
                LIST.Items.Add(ModValues.getLanguage(333)).SubItems.Add(RowItem("Check_No"))
                LIST.Items.Add(ModValues.getLanguage(334)).SubItems.Add(RowItem("Check_Date"))
                LIST.Items.Add(ModValues.getLanguage(335)).SubItems.Add(RowItem("Maturity_Date"))
                LIST.Items.Add(ModValues.getLanguage(336)).SubItems.Add(RowItem("Bank_Name"))
                LIST.Items.Add(ModValues.getLanguage(337)).SubItems.Add(RowItem("Bank_Branch_Name"))
                LIST.Items.Add(ModValues.getLanguage(338)).SubItems.Add(RowItem("Bank_Address"))

                LIST.Items.Add(ModValues.getLanguage(339)).SubItems.Add(RowItem("Beneficiary_Name"))

            End If
            ' Move_Kind is a form value, not a row column, so the condition is the same for every
            ' record. The six columns read in this block must exist in the result whenever
            ' Move_Kind is 6510.
            If Move_Kind = 6510 Then
                LIST.Items.Add(ModValues.getLanguage(806)).SubItems.Add(RowItem("Full_BankName"))
                LIST.Items.Add(ModValues.getLanguage(805)).SubItems.Add(RowItem("IBANCode"))
                LIST.Items.Add(ModValues.getLanguage(40)).SubItems.Add(RowItem("Beneficiary_AccNo"))
                LIST.Items.Add(ModValues.getLanguage(808)).SubItems.Add(RowItem("GoodInfo"))

                LIST.Items.Add(ModValues.getLanguage(540)).SubItems.Add(RowItem("Invoice_No"))
                LIST.Items.Add(ModValues.getLanguage(809)).SubItems.Add(RowItem("Shipping_No"))
            End If

        Next

        ' The second table is read only when there are exactly two tables; with one table, or with
        ' three or more, this block is skipped.
        If (DSet.Tables.Count = 2) Then
            For Each RowItem As DataRow In DSet.Tables(1).Rows

                ' Ignores Aftr_Bfor and always targets the after list, so these rows follow any
                ' after-list rows added by the first loop.
                Dim LIST = LstInfoAfter

                LIST.Items.Add("ID").SubItems.Add(RowItem("ID"))

                LIST.Items.Add(ModValues.getLanguage(52)).SubItems.Add(RowItem("DateMove"))
                ' Uses Operation_Kind 2 and label 845, where the first loop uses 3 and 844. Apart
                ' from this row and the fixed target list, the block repeats the first loop, so
                ' any change to the rows shown must be made in both places.
                If Operation_Kind = 2 Then LIST.Items.Add(ModValues.getLanguage(845)).SubItems.Add(LogDate)

                LIST.Items.Add(ModValues.getLanguage(707)).SubItems.Add(RowItem("R_UID"))
                LIST.Items.Add(ModValues.getLanguage(679)).SubItems.Add(IIf(RowItem("R_Method") = 0, ModValues.getLanguage(683), ModValues.getLanguage(684)))
                LIST.Items.Add(ModValues.getLanguage(712)).SubItems.Add(IIf(RowItem("Delivery_option") = 0, ModValues.getLanguage(725), ModValues.getLanguage(726)))

                LIST.Items.Add(ModValues.getLanguage(709)).SubItems.Add(RowItem("R_currency_name"))
                LIST.Items.Add(ModValues.getLanguage(710)).SubItems.Add(RowItem("R_Amount"))

                ' Same rule as the first loop: no commission row unless the value is positive.
                Dim Bol = RowItem("R_Commission_V") > 0
                If Bol Then LIST.Items.Add(ModValues.getLanguage(410)).SubItems.Add(RowItem("R_Commission_V"))

                LIST.Items.Add(ModValues.getLanguage(715)).SubItems.Add(RowItem("FullSender"))
                LIST.Items.Add(ModValues.getLanguage(716)).SubItems.Add(RowItem("Sender_Address"))

                LIST.Items.Add(ModValues.getLanguage(339)).SubItems.Add(RowItem("FullBeneficiary"))
                LIST.Items.Add(ModValues.getLanguage(718)).SubItems.Add(RowItem("Beneficiary_Address"))
                LIST.Items.Add(ModValues.getLanguage(797)).SubItems.Add(RowItem("Beneficiary_Phones"))
                LIST.Items.Add(ModValues.getLanguage(717)).SubItems.Add(RowItem("RelationShip"))
                LIST.Items.Add(ModValues.getLanguage(719)).SubItems.Add(RowItem("FullAlterName"))

                LIST.Items.Add(ModValues.getLanguage(512)).SubItems.Add(RowItem("Reason_Desc"))

                LIST.Items.Add(ModValues.getLanguage(798)).SubItems.Add(RowItem("In_currency_name"))
                ' Same three-way Type_Move mapping as the first loop.
                LIST.Items.Add(ModValues.getLanguage(132)).SubItems.Add(IIf(RowItem("Type_Move") = 0, ModValues.getLanguage(143), IIf(RowItem("Type_Move") = 1, ModValues.getLanguage(331), ModValues.getLanguage(144))))

                LIST.Items.Add(ModValues.getLanguage(737)).SubItems.Add(RowItem("In_Acc_Name"))
                LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_In"))
                LIST.Items.Add(ModValues.getLanguage(741)).SubItems.Add(RowItem("Amount_In"))

                ' Same incoming commission block as the first loop, shown only when the amount is
                ' positive.
                If RowItem("Commission_OF_Amount") > 0 Then
                    LIST.Items.Add(ModValues.getLanguage(410)).SubItems.Add(RowItem("In_CommisionDesc") & ":" & RowItem("Commission_OF_Amount"))
                    LIST.Items.Add(ModValues.getLanguage(722)).SubItems.Add(RowItem("In_Comm_currency_name"))
                    LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_In_Comm"))

                    LIST.Items.Add(ModValues.getLanguage(723)).SubItems.Add(RowItem("Comm_Exch_Value_In"))
                End If

                LIST.Items.Add(ModValues.getLanguage(799)).SubItems.Add(RowItem("Out_currency_name"))
                LIST.Items.Add(ModValues.getLanguage(738)).SubItems.Add(RowItem("Out_Acc_Name"))
                LIST.Items.Add(ModValues.getLanguage(672)).SubItems.Add(RowItem("Agent_Name"))
                LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_Out"))

                LIST.Items.Add(ModValues.getLanguage(742)).SubItems.Add(RowItem("Amount_Out"))

                ' Same outgoing commission block as the first loop.
                If RowItem("Commission_OF_Amount_Out") > 0 Then
                    LIST.Items.Add(ModValues.getLanguage(410)).SubItems.Add(RowItem("Out_CommisionDesc") & ":" & RowItem("Commission_OF_Amount_Out"))
                    LIST.Items.Add(ModValues.getLanguage(722)).SubItems.Add(RowItem("Out_Comm_currency_name"))
                    LIST.Items.Add(ModValues.getLanguage(562)).SubItems.Add(RowItem("ExchangePrice_Out_Comm"))
                    LIST.Items.Add(ModValues.getLanguage(723)).SubItems.Add(RowItem("Comm_Exch_Value_Out"))
                End If

                ' Same cheque block, including the repeated label 339 for Beneficiary_Name.
                If RowItem("Check_Value") > 0 Then
                    LIST.Items.Add(ModValues.getLanguage(333)).SubItems.Add(RowItem("Check_No"))
                    LIST.Items.Add(ModValues.getLanguage(334)).SubItems.Add(RowItem("Check_Date"))
                    LIST.Items.Add(ModValues.getLanguage(335)).SubItems.Add(RowItem("Maturity_Date"))

                    LIST.Items.Add(ModValues.getLanguage(336)).SubItems.Add(RowItem("Bank_Name"))
                    LIST.Items.Add(ModValues.getLanguage(337)).SubItems.Add(RowItem("Bank_Branch_Name"))
                    LIST.Items.Add(ModValues.getLanguage(338)).SubItems.Add(RowItem("Bank_Address"))

                    LIST.Items.Add(ModValues.getLanguage(339)).SubItems.Add(RowItem("Beneficiary_Name"))
                End If

                ' Same Move_Kind 6510 bank transfer rows, which need the same six columns in the
                ' second table.
                If Move_Kind = 6510 Then
                    LIST.Items.Add(ModValues.getLanguage(806)).SubItems.Add(RowItem("Full_BankName"))
                    LIST.Items.Add(ModValues.getLanguage(805)).SubItems.Add(RowItem("IBANCode"))
                    LIST.Items.Add(ModValues.getLanguage(40)).SubItems.Add(RowItem("Beneficiary_AccNo"))

                    LIST.Items.Add(ModValues.getLanguage(808)).SubItems.Add(RowItem("GoodInfo"))

                    LIST.Items.Add(ModValues.getLanguage(540)).SubItems.Add(RowItem("Invoice_No"))
                    LIST.Items.Add(ModValues.getLanguage(809)).SubItems.Add(RowItem("Shipping_No"))
                End If
            Next
        End If


    End Sub
End Class
