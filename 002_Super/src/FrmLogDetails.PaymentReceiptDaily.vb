' Fills the before and after panes of the log details form for one daily payment or receipt
' record, using tables that must already be loaded into DSet. Operation_Kind picks the layout.
' Kind 1 fills only the after side from tables 0 and 1. Kind 2 fills the before side from tables 0
' and 1 and the after side from tables 2 and 3. Kind 3 fills only the before side from tables 0
' and 1. Header rows become label and value pairs in a list view, and line rows go into a grid
' whose four columns are built here.
Imports System.Data.SqlClient
Partial Public Class FrmLogDetails
    Inherits Form
#Region "Load_Payment_Receipt_Daily"
    ''' <summary>
    ''' Any Operation_Kind other than 1, 2 or 3 leaves all four controls untouched. Labels come from
    ''' getLanguage, so the captions follow whatever language that lookup returns.
    ''' </summary>
    Private Sub Load_Payment_Receipt_Daily()
        'LstInfoAfter
        'LstInfoBefore
        'DgvBefore
        'DgvAfter
        If Operation_Kind = 1 Then
            ' Each header row adds its own block of label and value pairs, so two rows give two
            ' stacked blocks and an empty table leaves the list blank.
            For Each row As DataRow In DSet.Tables(0).Rows
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    ' A Type_Move of 0 shows one caption and any other value shows the other. A
                    ' value such as 2 therefore gets the second caption but none of the bank
                    ' fields below.
                    .Items.Add(getLanguage(132)).SubItems.Add(IIf(row("Type_Move") = 0, getLanguage(143), getLanguage(331)))
                    .Items.Add(getLanguage(41)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(322)).SubItems.Add(row("Auditor_name"))
                    ' The cheque and bank fields are added only when Type_Move is 1 and Bank_Type
                    ' is true. Any other case skips those six pairs, so the list length varies by
                    ' record.
                    If row("Type_Move") = 1 AndAlso row("Bank_Type") = True Then
                        .Items.Add(getLanguage(333)).SubItems.Add(row("Check_No"))
                        .Items.Add(getLanguage(334)).SubItems.Add(row("Check_Date"))
                        .Items.Add(getLanguage(335)).SubItems.Add(row("Maturity_Date"))
                        .Items.Add(getLanguage(336)).SubItems.Add(row("Bank_Name"))
                        .Items.Add(getLanguage(337)).SubItems.Add(row("Bank_Branch_Name"))
                        .Items.Add(getLanguage(339)).SubItems.Add(row("Beneficiary_Name"))
                    End If
                End With
            Next
            ' The columns are created by name on each call, and the cell assignments below look
            ' them up by these names. The grid is expected to have no columns with these names
            ' beforehand.
            With DgvAfter
                .Columns.Add("ColReceipt", getLanguage(324))
                .Columns.Add("ColCredit", getLanguage(325))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
            End With
            For Each row As DataRow In DSet.Tables(1).Rows
                With DgvAfter
                    .Rows.Add()
                    ' When AllowUserToAddRows is on, the grid keeps a blank new-row placeholder at
                    ' the end, so the row just added is second to last. For example, on an empty
                    ' grid with the placeholder, RowCount becomes 2 after Rows.Add and inx is 0.
                    ' Without the placeholder, RowCount is 1 and inx is still 0.
                    Dim inx As Integer = IIf(DgvAfter.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(inx).Cells("ColReceipt").Value = row("Debit")
                    .Rows(inx).Cells("ColCredit").Value = row("Credit")
                    ' The grid joins account number and name with a hyphen, for example 1001-Cash.
                    ' The header list above joins them with a space instead.
                    .Rows(inx).Cells("ColAccount").Value = row("Acc_No") & "-" & row("Acc_Name")
                    .Rows(inx).Cells("ColNote").Value = row("Notes")
                End With
            Next
        ElseIf Operation_Kind = 2 Then
            ' In this branch, tables 0 and 1 hold the before state, so they go to the before
            ' controls.
            For Each row As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    .Items.Add(getLanguage(132)).SubItems.Add(IIf(row("Type_Move") = 0, getLanguage(143), getLanguage(331)))
                    .Items.Add(getLanguage(41)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(322)).SubItems.Add(row("Auditor_name"))
                    If row("Type_Move") = 1 AndAlso row("Bank_Type") = True Then
                        .Items.Add(getLanguage(333)).SubItems.Add(row("Check_No"))
                        .Items.Add(getLanguage(334)).SubItems.Add(row("Check_Date"))
                        .Items.Add(getLanguage(335)).SubItems.Add(row("Maturity_Date"))
                        .Items.Add(getLanguage(336)).SubItems.Add(row("Bank_Name"))
                        .Items.Add(getLanguage(337)).SubItems.Add(row("Bank_Branch_Name"))
                        .Items.Add(getLanguage(339)).SubItems.Add(row("Beneficiary_Name"))
                    End If
                End With
            Next
            ' The column set matches the after grid exactly, so the two grids can be compared
            ' column by column.
            With DgvBefore
                .Columns.Add("ColReceipt", getLanguage(324))
                .Columns.Add("ColCredit", getLanguage(325))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
            End With
            For Each row As DataRow In DSet.Tables(1).Rows
                With DgvBefore
                    .Rows.Add()
                    Dim inx As Integer = IIf(DgvBefore.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(inx).Cells("ColReceipt").Value = row("Debit")
                    .Rows(inx).Cells("ColCredit").Value = row("Credit")
                    .Rows(inx).Cells("ColAccount").Value = row("Acc_No") & "-" & row("Acc_Name")
                    .Rows(inx).Cells("ColNote").Value = row("Notes")
                End With
            Next
            ' Only this branch reads tables 2 and 3, so DSet must hold four tables when
            ' Operation_Kind is 2.
            For Each row As DataRow In DSet.Tables(2).Rows
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    ' The log date is shown on the after side here, under its own caption. It
                    ' comes from the form's LogDate value, not from the data row.
                    .Items.Add(getLanguage(845)).SubItems.Add(LogDate)
                    .Items.Add(getLanguage(132)).SubItems.Add(IIf(row("Type_Move") = 0, getLanguage(143), getLanguage(331)))
                    .Items.Add(getLanguage(41)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(322)).SubItems.Add(row("Auditor_name"))
                    If row("Type_Move") = 1 AndAlso row("Bank_Type") = True Then
                        .Items.Add(getLanguage(333)).SubItems.Add(row("Check_No"))
                        .Items.Add(getLanguage(334)).SubItems.Add(row("Check_Date"))
                        .Items.Add(getLanguage(335)).SubItems.Add(row("Maturity_Date"))
                        .Items.Add(getLanguage(336)).SubItems.Add(row("Bank_Name"))
                        .Items.Add(getLanguage(337)).SubItems.Add(row("Bank_Branch_Name"))
                        .Items.Add(getLanguage(339)).SubItems.Add(row("Beneficiary_Name"))
                    End If
                End With
            Next
            ' Table 3 supplies the after lines. They fill DgvAfter through the same column names
            ' and row-index logic as the before grid.
            With DgvAfter
                .Columns.Add("ColReceipt", getLanguage(324))
                .Columns.Add("ColCredit", getLanguage(325))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
            End With
            For Each row As DataRow In DSet.Tables(3).Rows
                With DgvAfter
                    .Rows.Add()
                    Dim inx As Integer = IIf(DgvAfter.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(inx).Cells("ColReceipt").Value = row("Debit")
                    .Rows(inx).Cells("ColCredit").Value = row("Credit")
                    .Rows(inx).Cells("ColAccount").Value = row("Acc_No") & "-" & row("Acc_Name")
                    .Rows(inx).Cells("ColNote").Value = row("Notes")
                End With
            Next
        ElseIf Operation_Kind = 3 Then
            ' This branch fills only the before controls, so the after list and grid stay empty.
            For Each row As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    ' The log date appears on the before side under a different caption from the
                    ' one used when Operation_Kind is 2.
                    .Items.Add(getLanguage(844)).SubItems.Add(LogDate)
                    .Items.Add(getLanguage(132)).SubItems.Add(IIf(row("Type_Move") = 0, getLanguage(143), getLanguage(331)))
                    .Items.Add(getLanguage(41)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(322)).SubItems.Add(row("Auditor_name"))
                    If row("Type_Move") = 1 AndAlso row("Bank_Type") = True Then
                        .Items.Add(getLanguage(333)).SubItems.Add(row("Check_No"))
                        .Items.Add(getLanguage(334)).SubItems.Add(row("Check_Date"))
                        .Items.Add(getLanguage(335)).SubItems.Add(row("Maturity_Date"))
                        .Items.Add(getLanguage(336)).SubItems.Add(row("Bank_Name"))
                        .Items.Add(getLanguage(337)).SubItems.Add(row("Bank_Branch_Name"))
                        .Items.Add(getLanguage(339)).SubItems.Add(row("Beneficiary_Name"))
                    End If
                End With
            Next
            ' Table 1 supplies the before lines for this branch, in the same four-column layout as
            ' the other grids.
            With DgvBefore
                .Columns.Add("ColReceipt", getLanguage(324))
                .Columns.Add("ColCredit", getLanguage(325))
                .Columns.Add("ColAccount", getLanguage(47))
                .Columns.Add("ColNote", getLanguage(45))
            End With
            For Each row As DataRow In DSet.Tables(1).Rows
                With DgvBefore
                    .Rows.Add()
                    Dim inx As Integer = IIf(DgvBefore.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(inx).Cells("ColReceipt").Value = row("Debit")
                    .Rows(inx).Cells("ColCredit").Value = row("Credit")
                    .Rows(inx).Cells("ColAccount").Value = row("Acc_No") & "-" & row("Acc_Name")
                    .Rows(inx).Cells("ColNote").Value = row("Notes")
                End With
            Next
        End If
    End Sub
#End Region
End Class
