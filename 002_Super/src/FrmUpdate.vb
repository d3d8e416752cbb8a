''' <summary>
''' Brings the database up to the application's build number by running numbered SQL script folders
''' shipped beside the program. On load, the form compares the application build with the highest
''' build stored in Tb_ReleaseHistory and opens the login group only when the database is behind. A
''' login through P_UserLoginDetect by a user of type 2 unlocks the update button. The update then
''' walks each missing build in ascending order, runs the scripts listed for it, and records that
''' build in Tb_ReleaseHistory. Each script's result is shown in LstFiles.
''' </summary>
Public Class FrmUpdate
    Private Sub FrmUpdate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the form's resources as soon as it closes instead of leaving that to the
        ' caller.
        MyBase.Dispose()
    End Sub
    Private Sub FrmUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = ModValues.getLanguage(821)

        Me.BtnUpdate.Text = getLanguage(820)
        Me.BtnLogin.Text = ModValues.getLanguage(253)

        Me.GrpLoginInformation.Text = ModValues.getLanguage(7)
        Me.GrpBuildInformation.Text = ModValues.getLanguage(822)

        Me.Label1.Text = getLanguage(823)
        Me.Label2.Text = getLanguage(824)
        Me.Label4.Text = ModValues.getLanguage(8)
        Me.Label3.Text = ModValues.getLanguage(9)

        Me.LblBuildApplication.Text = My.Application.Info.Version.Build
        ' ISNULL(MAX(V_Build), 0) yields 0 for an empty history table, so a fresh database counts
        ' as build 0 and every build from 1 upward is applied; the value is taken from the first
        ' row and column.
        Me.LblBuildDatabase.Text = ClsDb.GetDataTable("Tb_ReleaseHistory", "ISNULL(MAX(V_Build), 0)", "", "")(0)(0)
        ' Val compares the builds as numbers. For example, application 15 against database 12
        ' enables login, while equal builds or a database that is ahead leave every button
        ' disabled.
        Me.GrpLoginInformation.Enabled = Val(Me.LblBuildApplication.Text) > Val(Me.LblBuildDatabase.Text)
        Me.BtnLogin.Enabled = Me.GrpLoginInformation.Enabled
        ' Updating stays locked until a login succeeds.
        Me.BtnUpdate.Enabled = False
    End Sub

    Private Sub BtnLogin_Click(sender As System.Object, e As System.EventArgs) Handles BtnLogin.Click
        If Me.TxtLoginName.Text.Trim.Length = 0 Then Me.TxtLoginName.Focus() : Exit Sub

        Dim Cmd As New SqlClient.SqlCommand("P_UserLoginDetect", ClsDb.Connect)
        Cmd.CommandType = CommandType.StoredProcedure

        ' The name is trimmed and lowercased before lookup, while the password is sent exactly as
        ' typed.
        Cmd.Parameters.AddWithValue("@Login_Name", Me.TxtLoginName.Text.Trim.ToLower)
        Cmd.Parameters.AddWithValue("@Login_Password", Me.TxtLoginPassword.Text)
        Cmd.Parameters.Add("@User_ID", SqlDbType.Int).Direction = ParameterDirection.Output
        Cmd.Parameters.Add("@User_Type", SqlDbType.TinyInt).Direction = ParameterDirection.Output
        Cmd.Parameters.Add("@User_Picture", SqlDbType.VarBinary, 8000).Direction = ParameterDirection.Output
        Cmd.Parameters.Add("@Error_No", SqlDbType.TinyInt).Direction = ParameterDirection.Output

        Dim Ds As New DataSet
        Dim Cmd_ADP As New SqlClient.SqlDataAdapter(Cmd)
        ' Filling through the adapter executes the procedure, and only after that are the output
        ' parameters populated and read below.
        Cmd_ADP.Fill(Ds)

        Select Case Val(Cmd.Parameters("@Error_No").Value)
            Case 0
                ' Only user type 2 unlocks updating, and the login controls are then locked. For
                ' any other type, the update button stays disabled and the login controls stay
                ' open, so a different user can try.
                Me.BtnUpdate.Enabled = Val(Cmd.Parameters("@User_Type").Value) = 2
                Me.GrpLoginInformation.Enabled = Not Me.BtnUpdate.Enabled
                Me.BtnLogin.Enabled = Not Me.BtnUpdate.Enabled

            Case 1 'Password is wrong.
                MsgBox(ModValues.getLanguage(277), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
                Me.TxtLoginPassword.Focus()
                Exit Sub

            Case 2 ' Login name is wrong.
                MsgBox(ModValues.getLanguage(278), MsgBoxStyle.Exclamation + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
                Me.TxtLoginName.Focus()

            Case Else
        End Select
    End Sub

    Private Sub BtnUpdate_Click(sender As Object, e As System.EventArgs) Handles BtnUpdate.Click
        Dim IsSuccess As Boolean = True
        ' The button is disabled for the whole run so it cannot start twice. It is enabled again
        ' once every build has been processed.
        Me.BtnUpdate.Enabled = False

        ' For example, database 12 and application 15 process builds 13, 14 and 15 in that order.
        ' When the database is not behind, the loop body never runs.
        For i As Integer = Val(Me.LblBuildDatabase.Text) + 1 To Val(Me.LblBuildApplication.Text)
            Dim LocalSuccess As Boolean = False
            Dim Cmd As SqlClient.SqlCommand = Nothing
            Dim FilesList As String() = Nothing

            If IO.Directory.Exists(Application.StartupPath & "\db\update\" & i) Then
                If IO.File.Exists(Application.StartupPath & "\db\update\" & i & "\@FilesList.txt") Then
                    Dim Reader As New IO.StreamReader(Application.StartupPath & "\db\update\" & i & "\@FilesList.txt")

                    While Reader.Peek <> -1
                        If FilesList Is Nothing Then
                            ' The array grows by one slot for each line read.
                            ReDim Preserve FilesList(0)

                        Else
                            ReDim Preserve FilesList(FilesList.Length)
                        End If

                        FilesList(FilesList.Length - 1) = Reader.ReadLine()
                    End While
                    Reader.Close()
                    ' An empty list file becomes an empty array, so the loops below run zero
                    ' times.
                    If FilesList Is Nothing Then FilesList = New String() {}

                    Me.Progress.Minimum = 0
                    Me.Progress.Maximum = FilesList.Length
                    Me.Progress.Value = 0

                    ' One flag per listed line; each starts False and becomes True only when that
                    ' script executes without an exception.
                    Dim arrayItemSuccess(FilesList.Length - 1) As Boolean
                    For j As Integer = 0 To FilesList.Length - 1
                        Application.DoEvents()
                        Me.Progress.Value += 1

                        ' Blank lines are skipped without a list entry, and the success check
                        ' below ignores them as well.
                        If FilesList(j).Trim.Length > 0 Then
                            Me.LstFiles.Items.Add(i & "- " & FilesList(j))
                        Else
                            Continue For
                        End If

                        If IO.File.Exists(Application.StartupPath & "\db\update\" & i & "\" & FilesList(j) & ".sql") Then
                            Try
                                Cmd = New SqlClient.SqlCommand(ClsCreateFile.ReadTextFile(Application.StartupPath & "\db\update\" & i & "\" & FilesList(j) & ".sql"), ClsDb.Connect)
                                Cmd.ExecuteNonQuery()


                                arrayItemSuccess(j) = True

                                Me.LstFiles.Items(Me.LstFiles.Items.Count - 1).ForeColor = Color.Green
                            Catch ex As Exception
                                Me.LstFiles.Items(Me.LstFiles.Items.Count - 1).Text &= " (Execute error)."
                                Me.LstFiles.Items(Me.LstFiles.Items.Count - 1).ForeColor = Color.Red
                                ' On failure, the item is not selected or scrolled into view.
                                Continue For
                            End Try
                        Else
                            Me.LstFiles.Items(Me.LstFiles.Items.Count - 1).Text &= " (File not found)."
                            Me.LstFiles.Items(Me.LstFiles.Items.Count - 1).ForeColor = Color.Red
                        End If

                        Me.LstFiles.Items(Me.LstFiles.Items.Count - 1).Selected = True
                        Me.LstFiles.EnsureVisible(Me.LstFiles.Items.Count - 1)
                        Me.LstFiles.Update()
                    Next

                    ' A build succeeds only if every non-blank line's script ran. A missing script
                    ' file leaves its flag False.
                    LocalSuccess = True
                    For j As Integer = 0 To arrayItemSuccess.Length - 1
                        If FilesList(j).Trim.Length > 0 Then
                            LocalSuccess = LocalSuccess And arrayItemSuccess(j)
                        End If
                    Next

                Else
                    LocalSuccess = True
                End If
            Else
                LocalSuccess = True
            End If

            ' The build is recorded whether or not its scripts succeeded, so MAX(V_Build) and the
            ' next run's starting point move past it either way.
            Cmd = New SqlClient.SqlCommand("INSERT INTO Tb_ReleaseHistory(V_Build, V_Date) VALUES(@V_Build, GETDATE())", ClsDb.Connect)
            Cmd.Parameters.AddWithValue("@V_Build", i)
            ' The insert counts as success only when it reports an affected row.
            LocalSuccess = LocalSuccess And Cmd.ExecuteNonQuery <> 0

            IsSuccess = IsSuccess And LocalSuccess
        Next

        ' The recorded build is reloaded so the label shows the database's new state.
        Me.LblBuildDatabase.Text = ClsDb.GetDataTable("Tb_ReleaseHistory", "ISNULL(MAX(V_Build), 0)", "", "")(0)(0)

        Me.BtnUpdate.Enabled = True

        ' Any failed build shows a fixed message and keeps the form open. Otherwise, setting
        ' DialogResult to OK closes a form shown with ShowDialog.
        If Not IsSuccess Then
            MsgBox("حدث خطأ في عملية التحديث.", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + ModValues.msgBoxAlignment, ModValues.getLanguage(161))
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
End Class
