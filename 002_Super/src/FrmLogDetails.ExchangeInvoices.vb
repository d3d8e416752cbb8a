' Fills the log-details form with one exchange invoice record. Operation_Kind decides which
' ListViews and DataGridViews get filled, and each one reads a fixed table of the shared DSet.
' Each header row becomes label/value pairs in a ListView, and each detail row becomes a row in a
' DataGridView whose columns are built here first. An add fills only the After side from tables 0
' and 1, an edit fills Before from tables 0 and 1 and After from tables 2 and 3, and a delete
' fills only Before from tables 0 and 1. DSet, Operation_Kind, Move_Kind and LogDate must be set
' before the call.
Imports System.Data.SqlClient
Partial Public Class FrmLogDetails
    Inherits System.Windows.Forms.Form

#Region "Log"


    ''' <summary>
    ''' An Operation_Kind other than 1, 2 or 3 matches no branch and leaves all four controls
    ''' untouched. Labels come from getLanguage by number, and the same numbers repeat in every
    ''' branch, so a change to one label has to be made in each copy.
    ''' </summary>
    Private Sub Load_ExchangeInvoices()
        If Operation_Kind = 1 Then 'اضافة
            ' Each row of table 0 adds its own block of label/value pairs, so two header rows show
            ' as two blocks one after the other with no separator.
            For Each row As DataRow In DSet.Tables(0).Rows
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    ' Type_Deal picks one of three labels: 1 gives label 507, 2 gives 508, and any
                    ' other value, such as 0 or 3, gives 509.
                    .Items.Add(getLanguage(511)).SubItems.Add(IIf(row("Type_Deal") = 1, getLanguage(507), IIf(row("Type_Deal") = 2, getLanguage(508), getLanguage(509))))
                    .Items.Add(getLanguage(457)).SubItems.Add(row("Teller_Desc"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(47)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    ' When Move_Kind is 6001, the three lines for the adjusting currency, the
                    ' exchange price and the commission are left out, so the list is three items
                    ' shorter than for any other Move_Kind.
                    If Not (Move_Kind = 6001) Then
                        .Items.Add(getLanguage(312)).SubItems.Add(row("Adjust_currency_name"))
                        ' The price is followed by a method label: with ExchangePrice 3.75 and
                        ' Currency_Method True the cell reads 3.75, a space and label 271, while
                        ' any other Currency_Method gives label 270.
                        .Items.Add(getLanguage(562)).SubItems.Add(row("ExchangePrice") & " " & IIf(row("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                        .Items.Add(getLanguage(410)).SubItems.Add(row("CommisionDesc") & " " & row("Comission_Value"))
                    End If
                    .Items.Add(getLanguage(129)).SubItems.Add(row("CardInfo_ID"))
                End With
            Next
            ' The columns are created here, before any row is filled, because every cell below is
            ' found by these column names; renaming a column means renaming it in the matching
            ' Cells lookups too.
            With DgvAfter
                .Columns.Add("ColSaleBuy_currency_name", getLanguage(321))
                .Columns.Add("ColSaleBuy_Type", getLanguage(119))
                .Columns.Add("ColSaleBuy_Value", getLanguage(79))
                .Columns.Add("ColSaleBuy_Currency_Method", getLanguage(132))
                .Columns.Add("ColExchangePrice", getLanguage(562))
                .Columns.Add("ColNet_Amount", getLanguage(137))
                .Columns.Add("ColNotes", getLanguage(45))
            End With
            For Each row As DataRow In DSet.Tables(1).Rows
                With DgvAfter
                    .Rows.Add()
                    ' Finds the row just added. With AllowUserToAddRows on, the empty placeholder
                    ' row stays last, so adding to two data rows gives RowCount 4 and index 2.
                    ' With it off, RowCount is 3 and the index is again 2.
                    Dim n As Integer = IIf(DgvAfter.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(n).Cells("ColSaleBuy_currency_name").Value = row("SaleBuy_currency_name")
                    ' A True SaleBuy_Type shows label 895 and anything else shows 896. The method
                    ' column below uses the same True test with labels 271 and 270, as the header
                    ' list does.
                    .Rows(n).Cells("ColSaleBuy_Type").Value = IIf(row("SaleBuy_Type") = True, getLanguage(895), getLanguage(896))
                    .Rows(n).Cells("ColSaleBuy_Value").Value = row("SaleBuy_Value")
                    .Rows(n).Cells("ColSaleBuy_Currency_Method").Value = IIf(row("SaleBuy_Currency_Method") = True, getLanguage(271), getLanguage(270))
                    .Rows(n).Cells("ColExchangePrice").Value = row("ExchangePrice")
                    .Rows(n).Cells("ColNet_Amount").Value = row("Net_Amount")
                    .Rows(n).Cells("ColNotes").Value = row("Notes")
                End With
            Next
        ElseIf Operation_Kind = 2 Then 'تعديل
            ' In an edit, tables 0 and 1 hold the record before the change and fill the Before
            ' controls, while tables 2 and 3 hold it after the change; the table order in DSet has
            ' to follow this pairing.
            For Each row As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    .Items.Add(getLanguage(511)).SubItems.Add(IIf(row("Type_Deal") = 1, getLanguage(507), IIf(row("Type_Deal") = 2, getLanguage(508), getLanguage(509))))
                    .Items.Add(getLanguage(457)).SubItems.Add(row("Teller_Desc"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(47)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    If Not (Move_Kind = 6001) Then
                        .Items.Add(getLanguage(312)).SubItems.Add(row("Adjust_currency_name"))
                        .Items.Add(getLanguage(562)).SubItems.Add(row("ExchangePrice") & " " & IIf(row("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                        .Items.Add(getLanguage(410)).SubItems.Add(row("CommisionDesc") & " " & row("Comission_Value"))
                    End If
                    .Items.Add(getLanguage(129)).SubItems.Add(row("CardInfo_ID"))
                End With
            Next
            ' Same column names as the After grid, so both sides line up column by column.
            With DgvBefore
                .Columns.Add("ColSaleBuy_currency_name", getLanguage(321))
                .Columns.Add("ColSaleBuy_Type", getLanguage(119))
                .Columns.Add("ColSaleBuy_Value", getLanguage(79))
                .Columns.Add("ColSaleBuy_Currency_Method", getLanguage(132))
                .Columns.Add("ColExchangePrice", getLanguage(562))
                .Columns.Add("ColNet_Amount", getLanguage(137))
                .Columns.Add("ColNotes", getLanguage(45))
            End With
            For Each row As DataRow In DSet.Tables(1).Rows
                With DgvBefore
                    .Rows.Add()
                    Dim n As Integer = IIf(DgvBefore.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(n).Cells("ColSaleBuy_currency_name").Value = row("SaleBuy_currency_name")
                    .Rows(n).Cells("ColSaleBuy_Type").Value = IIf(row("SaleBuy_Type") = True, getLanguage(895), getLanguage(896))
                    .Rows(n).Cells("ColSaleBuy_Value").Value = row("SaleBuy_Value")
                    .Rows(n).Cells("ColSaleBuy_Currency_Method").Value = IIf(row("SaleBuy_Currency_Method") = True, getLanguage(271), getLanguage(270))
                    .Rows(n).Cells("ColExchangePrice").Value = row("ExchangePrice")
                    .Rows(n).Cells("ColNet_Amount").Value = row("Net_Amount")
                    .Rows(n).Cells("ColNotes").Value = row("Notes")
                End With
            Next
            ' The After block repeats the Before block field for field but puts the log date third
            ' under label 845, so from that line on each item sits one place lower than its Before
            ' match.
            For Each row As DataRow In DSet.Tables(2).Rows
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    .Items.Add(getLanguage(845)).SubItems.Add(LogDate)
                    .Items.Add(getLanguage(511)).SubItems.Add(IIf(row("Type_Deal") = 1, getLanguage(507), IIf(row("Type_Deal") = 2, getLanguage(508), getLanguage(509))))
                    .Items.Add(getLanguage(457)).SubItems.Add(row("Teller_Desc"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(47)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    If Not (Move_Kind = 6001) Then
                        .Items.Add(getLanguage(312)).SubItems.Add(row("Adjust_currency_name"))
                        .Items.Add(getLanguage(562)).SubItems.Add(row("ExchangePrice") & " " & IIf(row("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                        .Items.Add(getLanguage(410)).SubItems.Add(row("CommisionDesc") & " " & row("Comission_Value"))
                    End If
                    .Items.Add(getLanguage(129)).SubItems.Add(row("CardInfo_ID"))
                End With
            Next
            ' DgvAfter gets its own copy of the columns, with the same names as DgvBefore, so the
            ' fill loop below differs only in its source table.
            With DgvAfter
                .Columns.Add("ColSaleBuy_currency_name", getLanguage(321))
                .Columns.Add("ColSaleBuy_Type", getLanguage(119))
                .Columns.Add("ColSaleBuy_Value", getLanguage(79))
                .Columns.Add("ColSaleBuy_Currency_Method", getLanguage(132))
                .Columns.Add("ColExchangePrice", getLanguage(562))
                .Columns.Add("ColNet_Amount", getLanguage(137))
                .Columns.Add("ColNotes", getLanguage(45))
            End With
            ' Detail rows after the edit come from table 3, the fourth table in DSet.
            For Each row As DataRow In DSet.Tables(3).Rows
                With DgvAfter
                    .Rows.Add()
                    Dim n As Integer = IIf(DgvAfter.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(n).Cells("ColSaleBuy_currency_name").Value = row("SaleBuy_currency_name")
                    .Rows(n).Cells("ColSaleBuy_Type").Value = IIf(row("SaleBuy_Type") = True, getLanguage(895), getLanguage(896))
                    .Rows(n).Cells("ColSaleBuy_Value").Value = row("SaleBuy_Value")
                    .Rows(n).Cells("ColSaleBuy_Currency_Method").Value = IIf(row("SaleBuy_Currency_Method") = True, getLanguage(271), getLanguage(270))
                    .Rows(n).Cells("ColExchangePrice").Value = row("ExchangePrice")
                    .Rows(n).Cells("ColNet_Amount").Value = row("Net_Amount")
                    .Rows(n).Cells("ColNotes").Value = row("Notes")
                End With
            Next
        ElseIf Operation_Kind = 3 Then 'حذف
            ' A delete has only the record as it was, so only the Before controls are filled and
            ' the After list and grid stay empty.
            For Each row As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(row("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(row("DateMove"))
                    ' Here the log date is third under label 844, not the 845 used by an edit's
                    ' After list; an add shows no log date line at all.
                    .Items.Add(getLanguage(844)).SubItems.Add(LogDate)
                    .Items.Add(getLanguage(511)).SubItems.Add(IIf(row("Type_Deal") = 1, getLanguage(507), IIf(row("Type_Deal") = 2, getLanguage(508), getLanguage(509))))
                    .Items.Add(getLanguage(457)).SubItems.Add(row("Teller_Desc"))
                    .Items.Add(getLanguage(321)).SubItems.Add(row("currency_name"))
                    .Items.Add(getLanguage(47)).SubItems.Add(row("Acc_No") & " " & row("Acc_Name"))
                    If Not (Move_Kind = 6001) Then
                        .Items.Add(getLanguage(312)).SubItems.Add(row("Adjust_currency_name"))
                        .Items.Add(getLanguage(562)).SubItems.Add(row("ExchangePrice") & " " & IIf(row("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                        .Items.Add(getLanguage(410)).SubItems.Add(row("CommisionDesc") & " " & row("Comission_Value"))
                    End If
                    .Items.Add(getLanguage(129)).SubItems.Add(row("CardInfo_ID"))
                End With
            Next
            With DgvBefore
                .Columns.Add("ColSaleBuy_currency_name", getLanguage(321))
                .Columns.Add("ColSaleBuy_Type", getLanguage(119))
                .Columns.Add("ColSaleBuy_Value", getLanguage(79))
                .Columns.Add("ColSaleBuy_Currency_Method", getLanguage(132))
                .Columns.Add("ColExchangePrice", getLanguage(562))
                .Columns.Add("ColNet_Amount", getLanguage(137))
                .Columns.Add("ColNotes", getLanguage(45))
            End With
            For Each row As DataRow In DSet.Tables(1).Rows
                With DgvBefore
                    .Rows.Add()
                    ' Same row-index rule as in the other grids: minus 2 when the placeholder row
                    ' is present, minus 1 when it is not.
                    Dim n As Integer = IIf(DgvBefore.AllowUserToAddRows, .RowCount - 2, .RowCount - 1)
                    .Rows(n).Cells("ColSaleBuy_currency_name").Value = row("SaleBuy_currency_name")
                    .Rows(n).Cells("ColSaleBuy_Type").Value = IIf(row("SaleBuy_Type") = True, getLanguage(895), getLanguage(896))
                    .Rows(n).Cells("ColSaleBuy_Value").Value = row("SaleBuy_Value")
                    .Rows(n).Cells("ColSaleBuy_Currency_Method").Value = IIf(row("SaleBuy_Currency_Method") = True, getLanguage(271), getLanguage(270))
                    .Rows(n).Cells("ColExchangePrice").Value = row("ExchangePrice")
                    .Rows(n).Cells("ColNet_Amount").Value = row("Net_Amount")
                    .Rows(n).Cells("ColNotes").Value = row("Notes")
                End With
            Next
        End If
    End Sub
#End Region

End Class
