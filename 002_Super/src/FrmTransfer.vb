' Collects two accounts, a date range and a set of checked operation kinds, then runs the stored
' procedure P_TransferAccount with them. Load localizes the captions, fills the operation-kind
' list and checks every item through the select link's handler. Each account combo loads matching
' accounts from the database only when Enter is pressed on non-empty text. The transfer button
' checks the inputs, joins the checked kinds' tags into one comma-separated string, asks for
' confirmation and then runs the procedure. On success it clears both combos.
Imports System.Data.SqlClient

Public Class FrmTransfer
    '********************************************** انتقال مؤشر التحكم إلى المربع التالي ******************************************************************
    Private Sub Enter_KeyPress( _
ByVal sender As Object, ByVal e As _
System.Windows.Forms.KeyPressEventArgs) _
Handles CmbFromAccount.KeyPress, LnkSelectMove.KeyPress, CmbToAccount.KeyPress, DtpFromDate.KeyPress, DtpToDate.KeyPress, LstMoveKind.KeyPress, ChkMatching.KeyPress
        ' Enter becomes a Tab so focus moves through the inputs in tab order. Marking the key
        ' handled stops the control from also processing Enter. The account combos are also
        ' handled by CmbFromAccount_KeyPress, so there Enter both loads accounts and moves on.
        If Asc(e.KeyChar) = 13 Then ' 13 رمز مفتاح الإدخال 
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    Private Sub FrmTransfer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        normalFormWindowState()
        CmbFromAccount.Focus()
    End Sub

    Private Sub FrmTransfer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed on close, so any later use needs a new instance.
        Me.Dispose()
    End Sub

    Private Sub FrmTransfer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub FrmTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(416)
        Label1.Text = getLanguage(408)
        Label2.Text = getLanguage(411)
        Label3.Text = getLanguage(73)
        Label4.Text = getLanguage(74)
        LstColMoveKind.Text = getLanguage(80)
        ChkMatching.Text = getLanguage(418)
        BtnTransfer.Text = getLanguage(417)
        setFormatDateTimePicker(DtpFromDate, False)
        setFormatDateTimePicker(DtpToDate, False)
        LstMoveKind.Items.Clear()
        ClsDb.FillOperationsType(LstMoveKind)
        ' Called with Nothing arguments because the handler ignores them. It sets every item's
        ' Checked to the link's Tag, then flips the Tag and the link text.
        LnkSelectMove_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LnkSelectMove_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkSelectMove.LinkClicked
        For I = 0 To LstMoveKind.Items.Count - 1
            ' Tag acts as a toggle. With Tag 1, all items are checked, Tag becomes 0 and the text
            ' becomes getLanguage(85). The next click unchecks them all.
            LstMoveKind.Items(I).Checked = LnkSelectMove.Tag
        Next I
        LnkSelectMove.Tag = IIf(LnkSelectMove.Tag = 1, 0, 1)
        LnkSelectMove.Text = IIf(LnkSelectMove.Tag = 1, getLanguage(84), getLanguage(85))
    End Sub

    Private Sub CmbFromAccount_KeyPress( _
ByVal sender As Object, ByVal e As _
System.Windows.Forms.KeyPressEventArgs) _
Handles CmbFromAccount.KeyPress, CmbToAccount.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' sender is late-bound, so this works for either combo. Blank text skips the database
            ' query.
            If sender.Text.Trim.Length > 0 Then
                ' Only accounts with Acc_Kind 0 in the login branch are listed. Display text is
                ' number-serial plus name.
                ClsDb.FillAccount(sender, "F_LoadAccountSearchBy(4, 0, " & currentLoginBranchId & ", " & currentLoginUserId & ")", "Acc_No +'-'+ Acc_Serial_No +' '+Acc_Name", "Acc_Kind=0 AND Branch_ID = " & currentLoginBranchId)
            End If
        End If
    End Sub

    Private Sub BtnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTransfer.Click
        If CheckActiveAndCountEntries() = False Then Exit Sub
        ' A SelectedValue of 0 is treated as no account chosen.
        If CmbFromAccount.SelectedValue = 0 Then
            MsgBox(getLanguage(180), 48 + msgBoxAlignment(), getLanguage(161))
            CmbFromAccount.Focus()
            Exit Sub
        End If
        If CmbToAccount.SelectedValue = 0 Then
            MsgBox(getLanguage(180), 48 + msgBoxAlignment(), getLanguage(161))
            CmbToAccount.Focus()
            Exit Sub
        End If
        ' Source and target must differ.
        If CmbFromAccount.SelectedValue = CmbToAccount.SelectedValue Then
            MsgBox(getLanguage(184), 48 + msgBoxAlignment(), getLanguage(161))
            CmbFromAccount.Focus()
            Exit Sub
        End If
        Dim OpeType As String = ""
        ' Example: tags 3 and 7 checked give ", 3, 7". Trim(","c) then gives " 3, 7", and the Trim
        ' below gives "3, 7".
        For I = 0 To LstMoveKind.Items.Count - 1
            If LstMoveKind.Items(I).Checked Then
                OpeType += ", " & LstMoveKind.Items(I).Tag
            End If
        Next I
        If OpeType.Trim.Length > 0 Then
            OpeType = OpeType.Trim(","c)
        Else
            MsgBox(getLanguage(181), 48 + msgBoxAlignment(), getLanguage(161))
            LstMoveKind.Focus()
            Exit Sub
        End If

        ' Array bound 7 means eight parameters, indices 0 to 7.
        Dim spParams(7) As SqlParameter
        spParams(0) = New SqlParameter("@Source_Account", CmbFromAccount.SelectedValue)
        spParams(1) = New SqlParameter("@Target_Account", CmbToAccount.SelectedValue)
        spParams(2) = New SqlParameter("@From_Date", DtpFromDate.Value)
        spParams(3) = New SqlParameter("@To_Date", DtpToDate.Value)
        spParams(4) = New SqlParameter("@Operate_No", OpeType.Trim)
        spParams(5) = New SqlParameter("@Branch_ID", currentLoginBranchId)
        spParams(6) = New SqlParameter("@User_ID", currentLoginUserId)
        ' The checkbox is sent as 1 or 0.
        spParams(7) = New SqlParameter("@KeepMatching", IIf(ChkMatching.Checked, 1, 0))


        ' Nothing runs unless the user answers Yes; any other answer leaves without executing.
        Dim Message As MsgBoxResult = MessageQuestionSave()
        Dim result As Boolean = False
        If Message = MsgBoxResult.Yes Then
            result = executeProcedure("P_TransferAccount", spParams)
        Else
            Exit Sub
        End If
        If result Then
            MsgBox(getLanguage(170), 64 + msgBoxAlignment(), getLanguage(114))
            ' Clearing the sources forces a fresh search before another transfer.
            CmbFromAccount.DataSource = Nothing
            CmbToAccount.DataSource = Nothing
        Else
            MsgBox(getLanguage(172), 48 + msgBoxAlignment(), getLanguage(161))
        End If
    End Sub
End Class
