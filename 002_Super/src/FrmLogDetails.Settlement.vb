' Shows a logged settlement in the form's two list views, each field as a label/value row with the
' label from getLanguage. Operation_Kind decides the layout: an add shows only the new state in
' LstInfoAfter, a change shows the old state in LstInfoBefore beside the new one in LstInfoAfter,
' and a delete shows only the old state. In each case DSet holds one or two pairs of tables, a
' header table followed by a detail table. Load_Settelemnt expects DSet, Operation_Kind and
' LogDate to be set before it runs.
Partial Public Class FrmLogDetails
    Inherits Form

    ''' <summary>
    ''' Items are appended without clearing either list, so a second call repeats every row. Any
    ''' Operation_Kind other than 1, 2 or 3 adds nothing.
    ''' </summary>
    Private Sub Load_Settelemnt()

        ' For an add, Tables(0) holds the header rows and Tables(1) the detail rows, and both go
        ' to LstInfoAfter.
        If Operation_Kind = 1 Then 'Add
            For Each DR As DataRow In DSet.Tables(0).Rows
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(DR("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(DR("DateMove"))
                End With
            Next
            ' Each detail row adds eight items below the header items, so two detail rows add
            ' sixteen.
            For Each DR As DataRow In DSet.Tables(1).Rows
                With LstInfoAfter
                    .Items.Add(getLanguage(408)).SubItems.Add(DR("Acc_No") & " " & DR("Acc_Name"))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("Value_1") & " " & DR("currency_name"))
                    ' The description comes before the first commission amount here, but after the
                    ' second amount further down.
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("CommisionDesc") & " " & DR("Commission_of_Amount_1"))
                    .Items.Add(getLanguage(411)).SubItems.Add(DR("Acc_No1") & " " & DR("Acc_Name1"))
                    ' IIf evaluates both getLanguage calls and then picks 271 when Currency_Method
                    ' is True and 270 otherwise.
                    .Items.Add(getLanguage(562)).SubItems.Add(DR("ExchangePrice") & " " & IIf(DR("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("ExchangeValue") & " " & DR("Currency_To"))
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("Commission_of_Amount_2") & " " & DR("CommisionDesc"))
                    .Items.Add(getLanguage(328)).SubItems.Add(DR("Net_Adjust_Amount"))
                End With
            Next
        ElseIf Operation_Kind = 2 Then 'Change
            ' For a change, Tables(0) and Tables(1) hold the state before the edit and go to
            ' LstInfoBefore.
            For Each DR As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(DR("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(DR("DateMove"))
                End With
            Next
            For Each DR As DataRow In DSet.Tables(1).Rows
                With LstInfoBefore
                    .Items.Add(getLanguage(408)).SubItems.Add(DR("Acc_No") & " " & DR("Acc_Name"))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("Value_1") & " " & DR("currency_name"))
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("CommisionDesc") & " " & DR("Commission_of_Amount_1"))
                    .Items.Add(getLanguage(411)).SubItems.Add(DR("Acc_No1") & " " & DR("Acc_Name1"))
                    .Items.Add(getLanguage(562)).SubItems.Add(DR("ExchangePrice") & " " & IIf(DR("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("ExchangeValue") & " " & DR("Currency_To"))
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("Commission_of_Amount_2") & " " & DR("CommisionDesc"))
                    .Items.Add(getLanguage(328)).SubItems.Add(DR("Net_Adjust_Amount"))
                End With
            Next
            ' Tables(2) and Tables(3) hold the state after the edit and go to LstInfoAfter, in the
            ' same layout as the before side.
            For Each DR As DataRow In DSet.Tables(2).Rows
                With LstInfoAfter
                    .Items.Add("ID").SubItems.Add(DR("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(DR("DateMove"))
                    ' LogDate is added once for each header row, only on the after side, under
                    ' label 845.
                    .Items.Add(getLanguage(845)).SubItems.Add(LogDate)
                End With
            Next
            For Each DR As DataRow In DSet.Tables(3).Rows
                With LstInfoAfter
                    .Items.Add(getLanguage(408)).SubItems.Add(DR("Acc_No") & " " & DR("Acc_Name"))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("Value_1") & " " & DR("currency_name"))
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("CommisionDesc") & " " & DR("Commission_of_Amount_1"))
                    .Items.Add(getLanguage(411)).SubItems.Add(DR("Acc_No1") & " " & DR("Acc_Name1"))
                    .Items.Add(getLanguage(562)).SubItems.Add(DR("ExchangePrice") & " " & IIf(DR("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("ExchangeValue") & " " & DR("Currency_To"))
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("Commission_of_Amount_2") & " " & DR("CommisionDesc"))
                    .Items.Add(getLanguage(328)).SubItems.Add(DR("Net_Adjust_Amount"))
                End With
            Next
        ElseIf Operation_Kind = 3 Then 'Delete
            ' For a delete only LstInfoBefore is filled, and LogDate appears there under label 844
            ' rather than 845.
            For Each DR As DataRow In DSet.Tables(0).Rows
                With LstInfoBefore
                    .Items.Add("ID").SubItems.Add(DR("ID"))
                    .Items.Add(getLanguage(52)).SubItems.Add(DR("DateMove"))
                    .Items.Add(getLanguage(844)).SubItems.Add(LogDate)
                End With
            Next
            ' These detail rows use the same eight-field layout as the add and change branches, so
            ' a change to one branch's fields should be copied to the others.
            For Each DR As DataRow In DSet.Tables(1).Rows
                With LstInfoBefore
                    .Items.Add(getLanguage(408)).SubItems.Add(DR("Acc_No") & " " & DR("Acc_Name"))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("Value_1") & " " & DR("currency_name"))
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("CommisionDesc") & " " & DR("Commission_of_Amount_1"))
                    .Items.Add(getLanguage(411)).SubItems.Add(DR("Acc_No1") & " " & DR("Acc_Name1"))
                    .Items.Add(getLanguage(562)).SubItems.Add(DR("ExchangePrice") & " " & IIf(DR("Currency_Method") = True, getLanguage(271), getLanguage(270)))
                    .Items.Add(getLanguage(79)).SubItems.Add(DR("ExchangeValue") & " " & DR("Currency_To"))
                    .Items.Add(getLanguage(410)).SubItems.Add(DR("Commission_of_Amount_2") & " " & DR("CommisionDesc"))
                    .Items.Add(getLanguage(328)).SubItems.Add(DR("Net_Adjust_Amount"))
                End With
            Next
        End If
    End Sub

End Class
