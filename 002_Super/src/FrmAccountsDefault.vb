''' <summary>
''' Shows each default posting slot with its assigned account and lets the user change and save them
''' all at once. Loading reads the rows from a database view into the grid. Each row's default ID
''' sits in the description cell's Tag and its account number in the account cell's Tag. The visible
''' text is for display only. Editing an account cell opens the account search and writes its pick
''' into both Value and Tag. Saving reads only the Tags.
''' </summary>
Public Class FrmAccountsDefault
    ''' <summary>
    ''' Created once per form instance from the logged-in user and branch. Only its Edit flag is
    ''' used, and only at save time.
    ''' </summary>
    Dim Permission As New ClsPermission(Val(currentLoginUserId), 4, Val(currentLoginBranchId))

    Private Sub FrmAccountsDefault_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        normalFormWindowState()
    End Sub

    Private Sub FrmAccountsDefault_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub FrmAccountsDefault_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape asks for confirmation first, so a No answer keeps the form open.
        If e.KeyCode = Keys.Escape Then If (MessageQuestionCloseWindows() = MsgBoxResult.Yes) Then Dispose()
    End Sub

    Private Sub FrmAccountsDefault_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With Me
            .Icon = FrmMain.Icon
            .Text = getLanguage(27)
            ColDescription.HeaderText = getLanguage(113)
            ColAccount.HeaderText = getLanguage(47)
            BtnSave.Text = getLanguage(51)
            DgvAccounts.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
            ' Reuses the refresh handler for the first fill. It ignores both arguments, so passing
            ' Nothing is fine.
            BtnRefresh_Click(Nothing, Nothing)
        End With
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        Dim dt As DataTable = GetDataTable("Viw_AccountsDefault", "Default_ID, D_Acc_Name, Default_Acc_No, Acc_No, Acc_Name", "", "D_Acc_Name")

        With DgvAccounts
            ' Clearing first stops repeated refreshes from duplicating rows, but any unsaved edits
            ' are discarded.
            .Rows.Clear()
            For I As Integer = 0 To dt.Rows.Count - 1
                .Rows.Add()
                .Rows(.RowCount - 1).Cells("ColDescription").Tag = dt(I).Item("Default_ID")
                .Rows(.RowCount - 1).Cells("ColDescription").Value = dt(I).Item("D_Acc_Name")

                .Rows(.RowCount - 1).Cells("ColAccount").Tag = dt(I).Item("Default_Acc_No")
                .Rows(.RowCount - 1).Cells("ColAccount").Value = dt(I).Item("Acc_No") & " " & dt(I).Item("Acc_Name")
            Next
        End With
    End Sub

    Private Sub DgvAccounts_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvAccounts.CellEndEdit
        ' Only the account column starts a search. The typed text becomes the search term, and the
        ' results are limited to accounts flagged as defaults.
        If DgvAccounts.Columns(e.ColumnIndex) Is ColAccount Then

            With FrmAccountSearch
                .TextSearch = DgvAccounts.CurrentCell.Value
                .Level = 3
                .WhereSearch = "Acc_ISDefault = 1"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    DgvAccounts.CurrentCell.Value = .LstResult.Text
                    DgvAccounts.CurrentCell.Tag = .LstResult.SelectedValue
                Else
                    ' A cancelled search blanks the cell and sets its Tag to 0, so saving sends
                    ' account 0 for that default.
                    DgvAccounts.CurrentCell.Value = ""
                    DgvAccounts.CurrentCell.Tag = 0
                End If
            End With

        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If Not CheckActiveAndCountEntries() Then Exit Sub

        Dim DtAccount As New DataTable("Accounts")
        DtAccount.Columns.Add("ID")
        DtAccount.Columns.Add("Default_Acc_No")

        For I As Integer = 0 To DgvAccounts.RowCount - 1
            ' Rows without a positive default ID are skipped. Val turns a missing Tag into 0.
            If Val(DgvAccounts.Rows(I).Cells("ColDescription").Tag) > 0 Then
                DtAccount.Rows.Add(Val(DgvAccounts.Rows(I).Cells("ColDescription").Tag), Val(DgvAccounts.Rows(I).Cells("ColAccount").Tag))
            End If
        Next

        ' The whole table goes in as a single parameter, so the procedure receives every
        ' assignment in one call.
        Dim ArParameter = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@AccDefault", DtAccount)}

        ' Permission is checked only after the table is built. Without Edit rights the user sees a
        ' warning and nothing is sent.
        If Not Permission.Edit Then
            MsgBox(getLanguage(366), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If

        If (MessageQuestionUpdate() = MsgBoxResult.Yes) Then
            If (executeProcedure("p_Tb_AccountsDefault_Upd", ArParameter)) Then
                MsgBox(getLanguage(170), vbInformation + msgBoxAlignment, getLanguage(114))
            Else
                MsgBox(getLanguage(174), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            End If
        Else

        End If
    End Sub

End Class
