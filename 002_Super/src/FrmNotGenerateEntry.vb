' Lists entries for the chosen branch, date range and checked operation kinds by calling the
' stored procedure P_GenerateNonGenerateEntry, and shows the first result table in a grid with an
' added operation title column. Load translates the captions, fills the branch combo and the list
' of kinds, and checks every kind through the link handler while IsLoading is set. The grid's
' context menu opens the source document of the current row, picking the form and permission code
' from its KindEntry value. Pressing Enter in the number box searches the R_UID column and resumes
' after the previous match.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI
Public Class FrmNotGenerateEntry
    Dim Permission As New ClsPermission(Val(currentLoginUserId), 1002, Val(currentLoginBranchId))
    Dim IsLoading As Boolean = False

    Private Sub FrmNotGenerateEntry_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        DtpToDate.Focus()
    End Sub

    Private Sub FrmNotGenerateEntry_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub FrmNotGenerateEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form only after the user confirms the question box.
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub FrmNotGenerateEntry_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(851)
        Me.GroupBox1.Text = getLanguage(72)
        Me.Label1.Text = getLanguage(73)
        Me.Label2.Text = getLanguage(74)
        Me.Label8.Text = getLanguage(385)
        Me.LstColMoveKind.Text = getLanguage(80)
        Me.BtnDisplay.Text = getLanguage(67)
        Me.BtnPrint.Text = getLanguage(250)
        Me.CMnuSource.Text = getLanguage(375) & "..."

        setFormatDateTimePicker(Me.DtpFromDate, False)
        setFormatDateTimePicker(Me.DtpToDate, False)

        With Me.RadDVGEntry
            .Columns("ColOperate_Title").HeaderText = getLanguage(80)
            .Columns("ColDateEntry").HeaderText = getLanguage(52)
            .Columns("ColBranch_Name").HeaderText = getLanguage(385)
            .Columns("ColConfirm_Status").HeaderText = getLanguage(345)
            .Columns("ColNotes").HeaderText = getLanguage(45)
            .Columns("ColNo_move").HeaderText = getLanguage(83)
            .Columns("ColR_UID").HeaderText = getLanguage(707)
        End With

        IsLoading = True
        ' The branch list comes from the function F_LoadUser_Branches, called with the login user
        ' id and 1001 inside the query text; the login branch is then preselected.
        FillCombo(Me.CmbBranch, "F_LoadUser_Branches(" & currentLoginUserId & ", 1001)", "Branch_Name", "Branch_ID")
        Me.CmbBranch.SelectedValue = currentLoginBranchId
        FillOperationsType(Me.LstMoveKind)
        ' Calling the link handler with Nothing reuses its toggle: it sets every kind's check from
        ' the link's Tag and flips the Tag, so the user's first click does the opposite.
        LnkSelectMove_LinkClicked(Nothing, Nothing)
        IsLoading = False
    End Sub

    Private Sub CMnuGrid_Opening(sender As Object, e As CancelEventArgs) Handles CMnuGrid.Opening
        ' The "source" item is enabled only while at least one grid row is selected, because its
        ' click reads CurrentRow.
        Me.CMnuSource.Enabled = Me.RadDVGEntry.SelectedRows.Count > 0
    End Sub

    Private Sub CMnuSource_Click(sender As Object, e As EventArgs) Handles CMnuSource.Click
        ' This fresh ClsPermission is kept only when the kind matches no Case; its Read then
        ' decides whether the denial message appears, and FormSource stays Nothing so no form
        ' opens.
        Dim Permission As New ClsPermission
        Dim ID As Long = Val(Me.RadDVGEntry.CurrentRow.Cells("Col_ID").Value)
        Dim FormSource As Form = Nothing

        ' The row's KindEntry value picks both the permission code and the form; for example, kind
        ' 4 loads permission 5 and opens FrmReceiptVoucher with the row's Col_ID.
        Select Case Val(Me.RadDVGEntry.CurrentRow.Cells("ColKindEntry").Value)
            Case 3
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6, Val(currentLoginBranchId))
                FormSource = New FrmPaymentVoucher(ID, Permission)

            Case 4
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 5, Val(currentLoginBranchId))
                FormSource = New FrmReceiptVoucher(ID, Permission)

            Case 5
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 7, Val(currentLoginBranchId))
                FormSource = New FrmDailyVoucher(ID, Permission)

            Case 7
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 16, Val(currentLoginBranchId))
                ' This form receives only the ID, but the permission loaded here is still checked
                ' before it is shown.
                FormSource = New FrmCuttingValuation(ID)

            Case 8
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 10, Val(currentLoginBranchId))
                FormSource = New FrmAdjustment(ID, Permission)

            Case 11
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 11, Val(currentLoginBranchId))
                ' A check movement row opens its parent collection document: Parent_ID is read
                ' from the first row of the Tb_Checks_Move lookup on this ID, and indexing fails
                ' if no row comes back.
                Dim ParentID As Integer = GetDataTable("Tb_Checks_Move", "Parent_ID", "ID = " & ID)(0)(0)
                FormSource = New FrmCheckCollecting(ParentID)

            Case 51
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6002, Val(currentLoginBranchId))
                ' Option 1504 selects the advanced invoice form instead of the standard one, under
                ' the same permission.
                If GetOptionScalar(1504) Then
                    FormSource = New FrmInvoiceSalePurchaseAdv(ID, Permission)
                Else
                    FormSource = New FrmInvoiceSalePurchase(ID, Permission)
                End If

            Case 52
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6003, Val(currentLoginBranchId))
                FormSource = New FrmInvoiceSale(ID, Permission)

            Case 53
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6004, Val(currentLoginBranchId))
                FormSource = New FrmInvoicePurchase(ID, Permission)

            Case 54
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6005, Val(currentLoginBranchId))
                FormSource = New FrmTransaction(ID, Permission)

            Case 71
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6505, Val(currentLoginBranchId))
                FormSource = New FrmReceiptRemit(ID, Permission)

            Case 74
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6510, Val(currentLoginBranchId))
                FormSource = New FrmRemitBank(ID, Permission)

            Case 76
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6507, Val(currentLoginBranchId))
                FormSource = New FrmPaidRemit(ID, Permission)

            Case 77
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6508, Val(currentLoginBranchId))
                FormSource = New FrmDepositRemit(ID, Permission)

            Case 78
                Permission = ClsPermission.GetPermissionObject(Val(currentLoginUserId), 6509, Val(currentLoginBranchId))
                FormSource = New FrmRedirectRemit(ID, Permission)
        End Select
        ' The form is built before the rights check, so without Read it is disposed rather than
        ' shown; with Read it opens as an MDI child of FrmMain.
        If Permission.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            If FormSource IsNot Nothing Then FormSource.Dispose()
        Else
            If FormSource IsNot Nothing Then
                With FormSource
                    .MdiParent = FrmMain
                    .Show()
                End With
            End If
        End If
    End Sub

    Private Sub BtnDisplay_Click(sender As Object, e As EventArgs) Handles BtnDisplay.Click
        ' A one-column table named ID holds the Tag of each checked kind and is passed as the
        ' @Operate_No parameter.
        Dim DtSelect As New DataTable("Table1")
        DtSelect.Columns.Add("ID")

        For i As Integer = 0 To Me.LstMoveKind.Items.Count - 1
            If Me.LstMoveKind.Items(i).Checked Then
                DtSelect.Rows.Add(getNumber(Me.LstMoveKind.Items(i).Tag))
            End If
        Next

        ' With no kind checked, the user is warned and returns to the list before any query runs.
        If DtSelect.Rows.Count = 0 Then
            MsgBox(getLanguage(181), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Me.LstMoveKind.Focus()
            Exit Sub
        End If

        Dim Cmd As New SqlCommand("P_GenerateNonGenerateEntry", Connect)
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Branch_ID", Me.CmbBranch.SelectedValue)
        Cmd.Parameters.AddWithValue("@Operate_No", DtSelect)
        ' Date drops the time part, so both bounds are passed as midnight of the picked days.
        Cmd.Parameters.AddWithValue("@DateFrom", Me.DtpFromDate.Value.Date)
        Cmd.Parameters.AddWithValue("@DateTo", Me.DtpToDate.Value.Date)

        Dim DtSet As New DataSet
        Dim Adap As New SqlDataAdapter(Cmd)
        Adap.Fill(DtSet)

        ' The grid is detached while the first result table gets an OperateTitle column, filled
        ' for each row from its KindEntry through GetOperationName before the table is rebound.
        Me.RadDVGEntry.DataSource = Nothing
        DtSet.Tables(0).Columns.Add("OperateTitle")
        For i As Integer = 0 To DtSet.Tables(0).Rows.Count - 1
            DtSet.Tables(0)(i)("OperateTitle") = GetOperationName(DtSet.Tables(0)(i)("KindEntry"))
        Next
        Me.RadDVGEntry.DataSource = DtSet.Tables(0)
    End Sub

    Private Sub LnkSelectMove_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkSelectMove.LinkClicked
        For i As Integer = 0 To Me.LstMoveKind.Items.Count - 1
            ' Each item's Checked is set from the link's Tag, so a Tag of 1 checks all kinds and 0
            ' clears them all.
            Me.LstMoveKind.Items(i).Checked = Me.LnkSelectMove.Tag
        Next
        ' The Tag flips between 1 and 0 so the next click does the opposite, and the caption is
        ' switched to match the new Tag.
        Me.LnkSelectMove.Tag = IIf(Me.LnkSelectMove.Tag = 1, 0, 1)
        Me.LnkSelectMove.Text = IIf(Me.LnkSelectMove.Tag = 1, getLanguage(84), getLanguage(85))
    End Sub

    Private Sub TxtGeneralNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtGeneralNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' These Static locals keep their values between key presses: the search resumes after
            ' the selected row only if the previous Enter found a match, otherwise it starts again
            ' from row 0.
            Static LastIndex As Integer = -1
            Static IsFirstSearch As Boolean = False
            If IsFirstSearch AndAlso Me.RadDVGEntry.SelectedRows.Count > 0 Then
                LastIndex = Me.RadDVGEntry.SelectedRows(0).Index
            Else
                LastIndex = -1
            End If
            IsFirstSearch = False

            ' There is no wrap-around; for example, after a match at row 3 the next Enter scans
            ' from row 4, and if nothing matches after that, the following Enter starts again from
            ' the top.
            For I As Integer = LastIndex + 1 To Me.RadDVGEntry.RowCount - 1
                Dim Str As String = ""
                If Me.RadDVGEntry.Rows(I).Cells("ColR_UID").Value Is Nothing Then
                    Str = ""
                Else
                    Str = Me.RadDVGEntry.Rows(I).Cells("ColR_UID").Value.ToString.ToLower.Trim
                End If
                ' The match is a case-insensitive substring test on trimmed text, so an empty box
                ' matches the first row scanned.
                If Str.Contains(Me.TxtGeneralNo.Text.ToLower.Trim) Then
                    Me.RadDVGEntry.ClearSelection()
                    Me.RadDVGEntry.CurrentRow = Me.RadDVGEntry.Rows(I)
                    IsFirstSearch = True
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

    End Sub
End Class
