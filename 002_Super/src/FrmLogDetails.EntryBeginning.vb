' Fills the form's header lists and detail grids from the tables in DSet, choosing the target
' controls by Operation_Kind. Tables come in pairs: the even-numbered table gives label/value
' items for a list view, and the next table gives line rows for a grid. Kind 1 fills only the
' After controls from tables 0 and 1. Kind 2 fills the Before side from tables 0 and 1 and the
' After side from tables 2 and 3. Kind 3 fills only the Before side from tables 0 and 1. Any other
' value leaves every control untouched.
Partial Public Class FrmLogDetails
    Inherits System.Windows.Forms.Form

    Private Sub Load_Entry_Beginign()
        If Operation_Kind = 1 Then
            '   Table[0]
            For Each Row As DataRow In DSet.Tables(0).Rows
                ' Each row of the table appends its own group of label/value items, so several
                ' rows give repeated groups and an empty table adds none. Labels come from
                ' getLanguage; values are taken straight from the row's columns.
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(Row!ID)
                    .Items.Add(getLanguage(52)).SubItems.Add(Row!DateMove)
                    .Items.Add(getLanguage(321)).SubItems.Add(Row!currency_name)
                    .Items.Add(getLanguage(322)).SubItems.Add(Row!Auditor_name)
                End With
            Next
            ' The columns must exist before the following loop. DataGridView refuses to add rows
            ' while it has no columns, and the cells below are looked up by these column names.
            With DgvAfter
                .Columns.Add("ColReceipt", getLanguage(54))
                .Columns.Add("ColCredit", getLanguage(55))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
                .Columns.Add("ColContraAcc", getLanguage(56))
            End With
            '   Table[1]
            For Each Row As DataRow In DSet.Tables(1).Rows
                With DgvAfter
                    .Rows.Add()
                    ' With AllowUserToAddRows on, Rows.Add inserts above the placeholder new row.
                    ' For example, after the first add RowCount is 2, so Pos is 0. Without the
                    ' placeholder RowCount is 1, and Pos is again 0.
                    Dim Pos As Integer = IIf(DgvAfter.AllowUserToAddRows = True, .RowCount - 2, .RowCount - 1)
                    .Rows(Pos).Cells("ColReceipt").Value = Row!Debit
                    .Rows(Pos).Cells("ColCredit").Value = Row!Credit
                    ' The account cell joins the number and name with a hyphen; for example, 101
                    ' and Cash give "101-Cash". The contra account two lines below follows the
                    ' same pattern.
                    .Rows(Pos).Cells("ColAccount").Value = Row!Acc_No & "-" & Row!Acc_Name
                    .Rows(Pos).Cells("ColNote").Value = Row!Notes
                    .Rows(Pos).Cells("ColContraAcc").Value = Row!Contr_Acc_No & "-" & Row!Contr_Acc_Name
                End With
            Next
        ElseIf Operation_Kind = 2 Then
            '   Table[0]
            For Each Row As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(Row!ID)
                    .Items.Add(getLanguage(52)).SubItems.Add(Row!DateMove)
                    .Items.Add(getLanguage(321)).SubItems.Add(Row!currency_name)
                    .Items.Add(getLanguage(322)).SubItems.Add(Row!Auditor_name)
                End With
            Next
            With DgvBefore
                .Columns.Add("ColReceipt", getLanguage(54))
                .Columns.Add("ColCredit", getLanguage(55))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
                .Columns.Add("ColContraAcc", getLanguage(56))
            End With
            '   Table[1]
            For Each Row As DataRow In DSet.Tables(1).Rows
                With DgvBefore
                    .Rows.Add()
                    ' This is the same position rule as in the After grid, applied to DgvBefore's
                    ' own AllowUserToAddRows setting.
                    Dim Pos As Integer = IIf(DgvBefore.AllowUserToAddRows = True, .RowCount - 2, .RowCount - 1)
                    .Rows(Pos).Cells("ColReceipt").Value = Row!Debit
                    .Rows(Pos).Cells("ColCredit").Value = Row!Credit
                    .Rows(Pos).Cells("ColAccount").Value = Row!Acc_No & "-" & Row!Acc_Name
                    .Rows(Pos).Cells("ColNote").Value = Row!Notes
                    .Rows(Pos).Cells("ColContraAcc").Value = Row!Contr_Acc_No & "-" & Row!Contr_Acc_Name
                End With
            Next
            '   Table[2]
            For Each Row As DataRow In DSet.Tables(2).Rows
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(Row!ID)
                    .Items.Add(getLanguage(52)).SubItems.Add(Row!DateMove)
                    ' Only the After list in kind 2 gets this extra item with LogDate, placed
                    ' between the date and currency items.
                    .Items.Add(getLanguage(845)).SubItems.Add(LogDate)
                    .Items.Add(getLanguage(321)).SubItems.Add(Row!currency_name)
                    .Items.Add(getLanguage(322)).SubItems.Add(Row!Auditor_name)
                End With
            Next
            With DgvAfter
                .Columns.Add("ColReceipt", getLanguage(54))
                .Columns.Add("ColCredit", getLanguage(55))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
                .Columns.Add("ColContraAcc", getLanguage(56))
            End With
            '   Table[3]
            For Each Row As DataRow In DSet.Tables(3).Rows
                ' Rows from table 3 fill the After grid with the same five columns that table 1
                ' fills in the Before grid, so the two sides line up column by column.
                With DgvAfter
                    .Rows.Add()
                    Dim Pos As Integer = IIf(DgvAfter.AllowUserToAddRows = True, .RowCount - 2, .RowCount - 1)
                    .Rows(Pos).Cells("ColReceipt").Value = Row!Debit
                    .Rows(Pos).Cells("ColCredit").Value = Row!Credit
                    .Rows(Pos).Cells("ColAccount").Value = Row!Acc_No & "-" & Row!Acc_Name
                    .Rows(Pos).Cells("ColNote").Value = Row!Notes
                    .Rows(Pos).Cells("ColContraAcc").Value = Row!Contr_Acc_No & "-" & Row!Contr_Acc_Name
                End With
            Next
        ElseIf Operation_Kind = 3 Then
            '   Table[0]
            For Each Row As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(Row!ID)
                    .Items.Add(getLanguage(52)).SubItems.Add(Row!DateMove)
                    ' Kind 3 shows LogDate on the Before list under a different label from kind 2.
                    ' The After controls are never filled in this branch.
                    .Items.Add(getLanguage(844)).SubItems.Add(LogDate)
                    .Items.Add(getLanguage(321)).SubItems.Add(Row!currency_name)
                    .Items.Add(getLanguage(322)).SubItems.Add(Row!Auditor_name)
                End With
            Next
            With DgvBefore
                .Columns.Add("ColReceipt", getLanguage(54))
                .Columns.Add("ColCredit", getLanguage(55))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
                .Columns.Add("ColContraAcc", getLanguage(56))
            End With
            '   Table[1]
            For Each Row As DataRow In DSet.Tables(1).Rows
                With DgvBefore
                    .Rows.Add()
                    Dim Pos As Integer = IIf(DgvBefore.AllowUserToAddRows = True, .RowCount - 2, .RowCount - 1)
                    .Rows(Pos).Cells("ColReceipt").Value = Row!Debit
                    .Rows(Pos).Cells("ColCredit").Value = Row!Credit
                    .Rows(Pos).Cells("ColAccount").Value = Row!Acc_No & "-" & Row!Acc_Name
                    .Rows(Pos).Cells("ColNote").Value = Row!Notes
                    .Rows(Pos).Cells("ColContraAcc").Value = Row!Contr_Acc_No & "-" & Row!Contr_Acc_Name
                End With
            Next
        End If
    End Sub

End Class
