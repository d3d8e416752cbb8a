Imports System.Data.SqlClient

''' <summary>
''' Signs a user of the open company file in to one of the user's branches.
''' </summary>
Public Class FrmLogin
    ''' <summary>
    ''' The icon is copied from FrmMain, and the title and the Login button share language entry
    ''' 253.
    ''' </summary>
    Private Sub FrmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(253)
        Label1.Text = getLanguage(8) & ":"
        Label2.Text = getLanguage(9) & ":"
        Label3.Text = getLanguage(225) & ":"
        BtnLogin.Text = getLanguage(253)
        BtnCancel.Text = getLanguage(12)
    End Sub

    ''' <summary>
    ''' The active branches of the user with this login name, the main branch first.
    ''' </summary>
    Private Sub FillBranches()
        ' The name is trimmed and lowercased at every use, so the user lookup, the Tag check and
        ' the stored session name agree.
        Dim Cmd As New SqlCommand("SELECT ID FROM Tb_Users WHERE Login_Name = @Login_Name", ClsDb.Connect)
        Cmd.Parameters.AddWithValue("@Login_Name", TxtLoginName.Text.Trim.ToLower)
        ' When no user has this name, ExecuteScalar yields Nothing, appending an empty string
        ' turns that into "", and Val turns that into user id 0.
        ClsDb.FillCombo(CmbBranch, "F_LoadUser_Branches(@0, 0)", "Branch_Name", "Branch_ID", Values:={Val(Cmd.ExecuteScalar & "")})
        ' Tag records which name the list was loaded for, so BtnLogin_Click reloads only when the
        ' name has changed since then.
        CmbBranch.Tag = TxtLoginName.Text.Trim.ToLower
    End Sub

    Private Sub TxtLoginName_Leave(sender As Object, e As EventArgs) Handles TxtLoginName.Leave
        If TxtLoginName.Text.Trim.Length > 0 Then FillBranches()
    End Sub

    Private Sub BtnLogin_Click(sender As Object, e As EventArgs) Handles BtnLogin.Click
        If TxtLoginName.Text.Trim.Length = 0 Then TxtLoginName.Focus() : Exit Sub
        ' Reloads when the name changed without a Leave event, so the branch list matches the name
        ' being signed in.
        If CmbBranch.Tag <> TxtLoginName.Text.Trim.ToLower Then FillBranches()

        Dim Cmd As New SqlCommand("P_UserLoginDetect", ClsDb.Connect)
        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.Parameters.AddWithValue("@Login_Name", TxtLoginName.Text.Trim.ToLower)
        Cmd.Parameters.AddWithValue("@Login_Password", TxtLoginPassword.Text)
        Cmd.Parameters.Add("@User_ID", SqlDbType.Int).Direction = ParameterDirection.Output
        Cmd.Parameters.Add("@Error_No", SqlDbType.TinyInt).Direction = ParameterDirection.Output
        Cmd.ExecuteNonQuery()

        ' Only codes 0, 1 and 2 are handled; any other code shows no message and leaves the form
        ' open.
        Select Case Val(Cmd.Parameters("@Error_No").Value)
            Case 0
                ' Correct credentials still stop here when no branch is chosen, and no session
                ' value is set.
                If CmbBranch.SelectedIndex = -1 Then
                    MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                    Exit Sub
                End If
                ' FrmMain_Load cleared these shared values before it showed this form.
                currentLoginUserId = Cmd.Parameters("@User_ID").Value
                currentLoginBranchId = CmbBranch.SelectedValue
                currentLoginUserName = TxtLoginName.Text.Trim.ToLower
                Me.Close()
                MyBase.Dispose()

            Case 1 'Password is wrong.
                MsgBox(getLanguage(277), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                TxtLoginPassword.Focus()

            Case 2 ' Login name is wrong.
                MsgBox(getLanguage(278), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
                TxtLoginName.Focus()
        End Select
    End Sub
End Class
