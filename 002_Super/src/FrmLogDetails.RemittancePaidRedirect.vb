' Fills the before and after list views of the log-details form with label/value rows describing a
' paid remittance, read from the shared DataSet DSet. Each row of the first table goes to one of
' the two lists according to its Aftr_Bfor flag. A second table, if present, always goes to the
' after list. Labels come from getLanguage. Operation_Kind, Move_Kind and LogDate only decide
' which optional rows are added.
Imports System.Data.SqlClient
Partial Public Class FrmLogDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Items are only appended here, never cleared, so each data row adds its whole block under any
    ''' earlier rows in the same list.
    ''' </summary>
    Private Sub Load_Remittance_Paid_Redirect()
        For Each r As DataRow In DSet.Tables(0).Rows
            ' Aftr_Bfor = 1 selects LstInfoAfter and any other value selects LstInfoBefore. IIf
            ' evaluates both list arguments, which is harmless here because both are plain
            ' controls.
            Dim Lst = IIf(r("Aftr_Bfor") = 1, LstInfoAfter, LstInfoBefore)
            Lst.Items.Add("ID").SubItems.Add(r("ID"))
            Lst.Items.Add(getLanguage(52)).SubItems.Add(r("Paid_Date"))
            ' In the first table the log date is shown only when Operation_Kind is 3, under label
            ' 844. The second table uses Operation_Kind 2 and label 845 instead.
            If Operation_Kind = 3 Then
                Lst.Items.Add(getLanguage(844)).SubItems.Add(LogDate)
            End If
            Lst.Items.Add(getLanguage(707)).SubItems.Add(r("R_UID"))
            Lst.Items.Add(getLanguage(766)).SubItems.Add(r("Amount_Owed"))
            If Move_Kind = 6507 Then
                ' Maps Type_Move to a label: 0 gives getLanguage(143), 1 gives getLanguage(331),
                ' and any other value gives getLanguage(144). Both nested IIf calls evaluate every
                ' getLanguage argument before choosing.
                Lst.Items.Add(getLanguage(132)).SubItems.Add(IIf(r("Type_Move") = 0, getLanguage(143), IIf(r("Type_Move") = 1, getLanguage(331), getLanguage(144))))

            End If
            Lst.Items.Add(getLanguage(321)).SubItems.Add(r("Paid_currency_name"))
            Lst.Items.Add(getLanguage(47)).SubItems.Add(r("Acc_Name"))
            Lst.Items.Add(getLanguage(672)).SubItems.Add(r("Agent_Name"))
            Lst.Items.Add(getLanguage(562)).SubItems.Add(r("ExchangePrice_Out"))
            Lst.Items.Add(getLanguage(79)).SubItems.Add(r("Amount_Paid"))
            ' The four commission rows appear only for a positive commission. A zero or negative
            ' value skips the whole block.
            If r("Commission_Of_Amount_out") > 0 Then
                ' The value is shown as description and amount joined by a colon, e.g. a
                ' description "Fixed" with 5 shows "Fixed:5".
                Lst.Items.Add(getLanguage(410)).SubItems.Add(r("CommisionDesc") & ":" & r("Commission_Of_Amount_out"))

                Lst.Items.Add(getLanguage(722)).SubItems.Add(r("Comm_currency_name"))

                ' Label 562 is reused here, so the exchange price of the commission appears under
                ' the same caption as the paid amount's exchange price.
                Lst.Items.Add(getLanguage(562)).SubItems.Add(r("ExchangePriceComm_Out"))
                Lst.Items.Add(getLanguage(723)).SubItems.Add(r("Comm_Exch_Value_Out"))
            End If
            Lst.Items.Add(getLanguage(715)).SubItems.Add(r("FullSender"))
            Lst.Items.Add(getLanguage(339)).SubItems.Add(r("FullBeneficary"))
            Lst.Items.Add(getLanguage(718)).SubItems.Add(r("Beneficiary_Address"))
            Lst.Items.Add(getLanguage(797)).SubItems.Add(r("Beneficiary_Phones"))
            Lst.Items.Add(getLanguage(719)).SubItems.Add(r("FullNameBy"))
            ' The seven check rows are added only when Check_Value is positive.
            If r("Check_Value") > 0 Then
                Lst.Items.Add(getLanguage(333)).SubItems.Add(r("Check_No"))
                Lst.Items.Add(getLanguage(334)).SubItems.Add(r("Check_Date"))
                Lst.Items.Add(getLanguage(335)).SubItems.Add(r("Maturity_Date"))
                Lst.Items.Add(getLanguage(336)).SubItems.Add(r("Bank_Name"))
                Lst.Items.Add(getLanguage(337)).SubItems.Add(r("Bank_Branch_Name"))
                Lst.Items.Add(getLanguage(338)).SubItems.Add(r("Bank_Address"))
                ' Label 339 is also used for FullBeneficary above, so the list can show two rows
                ' with the same caption.
                Lst.Items.Add(getLanguage(339)).SubItems.Add(r("Beneficiary_Name"))
            End If
        Next

        ' The second table is read only when there are exactly two tables. With one table, or with
        ' three or more, this block is skipped entirely.
        If DSet.Tables.Count = 2 Then

            For Each r As DataRow In DSet.Tables(1).Rows
                With LstInfoAfter

                    .Items.Add("ID").SubItems.Add(r("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(r("Paid_Date"))
                    ' This block mirrors the first loop, except that it always writes to
                    ' LstInfoAfter and the log-date row depends on Operation_Kind 2.
                    If Operation_Kind = 2 Then
                        .Items.Add(getLanguage(845)).SubItems.Add(LogDate)
                    End If
                    .Items.Add(getLanguage(707)).SubItems.Add(r("R_UID"))
                    .Items.Add(getLanguage(766)).SubItems.Add(r("Amount_Owed"))
                    If Move_Kind = 6507 Then
                        .Items.Add(getLanguage(132)).SubItems.Add(IIf(r("Type_Move") = 0, getLanguage(143), IIf(r("Type_Move") = 1, getLanguage(331), getLanguage(144))))

                    End If
                    .Items.Add(getLanguage(321)).SubItems.Add(r("Paid_currency_name"))
                    .Items.Add(getLanguage(47)).SubItems.Add(r("Acc_Name"))
                    .Items.Add(getLanguage(672)).SubItems.Add(r("Agent_Name"))
                    .Items.Add(getLanguage(562)).SubItems.Add(r("ExchangePrice_Out"))
                    .Items.Add(getLanguage(79)).SubItems.Add(r("Amount_Paid"))
                    If r("Commission_Of_Amount_out") > 0 Then
                        .Items.Add(getLanguage(410)).SubItems.Add(r("CommisionDesc") & ":" & r("Commission_Of_Amount_out"))

                        .Items.Add(getLanguage(722)).SubItems.Add(r("Comm_currency_name"))

                        .Items.Add(getLanguage(562)).SubItems.Add(r("ExchangePriceComm_Out"))
                        .Items.Add(getLanguage(723)).SubItems.Add(r("Comm_Exch_Value_Out"))
                    End If

                    .Items.Add(getLanguage(715)).SubItems.Add(r("FullSender"))
                    .Items.Add(getLanguage(339)).SubItems.Add(r("FullBeneficary"))
                    .Items.Add(getLanguage(718)).SubItems.Add(r("Beneficiary_Address"))
                    .Items.Add(getLanguage(797)).SubItems.Add(r("Beneficiary_Phones"))
                    .Items.Add(getLanguage(719)).SubItems.Add(r("FullNameBy"))
                    If r("Check_Value") > 0 Then

                        .Items.Add(getLanguage(333)).SubItems.Add(r("Check_No"))
                        .Items.Add(getLanguage(334)).SubItems.Add(r("Check_Date"))
                        .Items.Add(getLanguage(335)).SubItems.Add(r("Maturity_Date"))
                        .Items.Add(getLanguage(336)).SubItems.Add(r("Bank_Name"))
                        .Items.Add(getLanguage(337)).SubItems.Add(r("Bank_Branch_Name"))
                        .Items.Add(getLanguage(338)).SubItems.Add(r("Bank_Address"))
                        .Items.Add(getLanguage(339)).SubItems.Add(r("Beneficiary_Name"))
                    End If



                End With
            Next

        End If


    End Sub
End Class
