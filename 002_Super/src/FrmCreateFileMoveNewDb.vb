Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO

Public Class FrmCreateFileMoveNewDb
    ''' <summary>
    ''' Holds the folder created during Finish, so that DisposeNewFile can delete it along with
    ''' everything inside it if a later step fails.
    ''' </summary>
    Dim FolderFile As DirectoryInfo

    ''' <summary>
    ''' Highlights the control through colorText and selects its text. SelectAll is a late-bound
    ''' call on an Object, so it needs a sender that has that method at run time.
    ''' </summary>
    Private Sub Control_GotFocus(sender As Object, e As System.EventArgs)
        Call colorText(sender, True)
        sender.SelectAll()
    End Sub

    Private Sub Control_LostFocus(sender As Object, e As System.EventArgs)
        Call colorText(sender, False)
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can step through the fields. Setting Handled stops the
    ''' control from also processing the Enter key.
    ''' </summary>
    Private Sub Enter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    Private Sub FrmCreateFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    ''' <summary>
    ''' Labels the wizard buttons and the grid headers. It then runs one stored procedure whose
    ''' first two result sets fill the two check grids. Finish refuses to start while either grid
    ''' has rows.
    ''' </summary>
    Private Sub FrmCreateFile_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = FrmMain.Icon
        Me.RadWizardCycle.BackButton.Text = "رجوع"
        Me.RadWizardCycle.FinishButton.Text = "بدء التدوير"
        Me.RadWizardCycle.HelpButton.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        Me.RadWizardCycle.NextButton.Text = "التالي"
        Me.RadWizardCycle.CancelButton.Text = "الغاء الأمر"

        Dim adp As SqlDataAdapter
        Dim ds As DataSet

        With DGEntitiesON2
            .Columns("ColKindOpt").HeaderText = getLanguage(80)
            .Columns("ColBranch").HeaderText = getLanguage(385)
            .Columns("ColCount").HeaderText = getLanguage(294)
        End With

        With Me.DGRemittNonApprove
            .Columns("Col1Branch").HeaderText = getLanguage(385)
            .Columns("Col1Count").HeaderText = getLanguage(294)
        End With

        Dim sql As SqlCommand
        ' The procedure must return at least two result sets, because Tables(1) is read below and
        ' would throw otherwise.
        sql = New SqlCommand("P_GenerateConditsVerifiyForNewDB", ClsDb.Connect())
        sql.CommandType = CommandType.StoredProcedure
        ds = New DataSet
        adp = New SqlDataAdapter(sql)
        adp.Fill(ds)
        DGEntitiesON2.DataSource = Nothing
        Me.DGRemittNonApprove.DataSource = Nothing
        Me.DGEntitiesON2.DataSource = ds.Tables(0)
        Me.DGRemittNonApprove.DataSource = ds.Tables(1)
    End Sub

#Region "Wizard "
    Private Sub BtnLocate_Click(sender As Object, e As EventArgs) Handles BtnLocate.Click
        ' After the user confirms a folder, sending Tab moves focus on to the next field.
        With New FolderBrowserDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = getLanguage(572) & ":"

            If .ShowDialog() = DialogResult.OK Then
                TxtFilePath.Text = .SelectedPath
                SendKeys.Send("{TAB}")
            End If

        End With
    End Sub

    ''' <summary>
    ''' Checks every precondition in turn before anything is changed. Each failure shows a message,
    ''' focuses the field at fault and exits. After that it backs up the current database, creates
    ''' the target folder, copies the database and runs the year-opening procedure in the copy. It
    ''' writes a connection file and finally points ClsDb back at the original database.
    ''' </summary>
    Private Sub RadWizardCycle_Finish(sender As Object, e As EventArgs) Handles RadWizardCycle.Finish
        Dim sqlCmd As SqlCommand
        Dim adp As SqlDataAdapter
        Dim ds As DataSet

        sqlCmd = New SqlCommand()

        Dim ConnectionString As String = ""
        Dim NewFile As String = ""
        ' Any row left from the Load check blocks the operation. Only an empty result set lets it
        ' continue.
        If DGEntitiesON2.Rows.Count > 0 Then
            MsgBox("لا يمكن اجراء عملية التدوير , يوجد حركات مسجلة على مرحلتين", 48 + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If

        If DGRemittNonApprove.Rows.Count > 0 Then
            MsgBox("لا يمكن اجراء عملية التدوير, يوجد حوالات غير مصادق عليها", 48 + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If

        If txtBackupPath.Text.Trim.Length = 0 Then
            MsgBox("يجب تحديد مسار النسخ الاحتياطي", 48 + msgBoxAlignment(), getLanguage(161))
            txtBackupPath.Focus()
            Exit Sub
        End If
        If TxtFileName.Text.Trim.Length = 0 Then
            MsgBox(getLanguage(573), 48 + msgBoxAlignment(), getLanguage(161))
            TxtFileName.Focus()
            Exit Sub
        End If
        If TxtFilePath.Text.Trim.Length = 0 Then
            MsgBox(getLanguage(574), 48 + msgBoxAlignment(), getLanguage(161))
            TxtFilePath.Focus()
            Exit Sub
        End If
        If TxtNote.Text.Trim.Length = 0 Then
            MsgBox("يجب ادخال بيان للقيد الافتتاحي", 48 + msgBoxAlignment(), getLanguage(161))
            TxtNote.Focus()
            Exit Sub
        End If
        ' The target folder must not exist yet, so the new file never lands in a folder that is
        ' already in use.
        If IO.Directory.Exists(TxtFilePath.Text & "\" & TxtFileName.Text) Then
            MsgBox(getLanguage(601), 48 + msgBoxAlignment(), getLanguage(161))
            TxtFilePath.Focus()
            Exit Sub
        End If

        ' Accepts either an existing folder or a path whose parent folder exists. For example,
        ' "D:\Bak\x.bak" passes when D:\Bak exists.
        If Not IO.Directory.Exists(txtBackupPath.Text) AndAlso Not IO.Directory.Exists(System.IO.Path.GetDirectoryName(txtBackupPath.Text)) Then
            MsgBox("يجب تحديد مسار النسخ الاحتياطي", 48 + msgBoxAlignment(), getLanguage(161))
            txtBackupPath.Focus()
            Exit Sub
        End If

        PrgBarNew.Increment(20)
        ' Mid from position 1 for Len characters gives the entire current database name.
        ClsDbManagement.Dbname = Mid(currentDatabase, 1, Len(currentDatabase))
        ' The path sent below as @BackupFilePath is read from ClsDbManagement.DbBackupPathOutput
        ' after this backup call returns.
        If ClsDbManagement.Backup_DB_withoutSMO(ClsDbManagement.Dbname, txtBackupPath.Text) = False Then
            MsgBox(getLanguage(578), 48 + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If

        Try
            ' Create Folder
            FolderFile = New DirectoryInfo(TxtFilePath.Text & "\" & TxtFileName.Text)
            FolderFile.Create()
            ' From here TxtFilePath holds the full path of the created folder. For example, path
            ' "D:\Years" and name "Y2" give folder D:\Years\Y2, so the .spr file is written to
            ' D:\Years\Y2\Y2.spr.
            TxtFilePath.Text = FolderFile.FullName


            ' An upper bound of 2 gives three elements, indices 0 to 2.
            Dim arParms() As SqlParameter = New SqlParameter(2) {}
            arParms(0) = New SqlParameter("@BackupFilePath", ClsDbManagement.DbBackupPathOutput)
            arParms(1) = New SqlParameter("@NewFilePath", TxtFilePath.Text)
            ' Output parameter that receives the name of the newly created database.
            arParms(2) = New SqlParameter("@NewDataBase", SqlDbType.VarChar, 255)
            arParms(2).Direction = ParameterDirection.Output

            If executeProcedure("P_CopyDatabase", arParms) Then
                NewFile = arParms(2).Value
                ' Points ClsDb at the new database before the next procedure call. Every later
                ' exit path sets it back to Dbname.
                ClsDb.ConnectionData.Database = NewFile
                ClsDb.Connect()


                arParms = New SqlParameter(2) {}
                arParms(0) = New SqlParameter("@OldDatabaseName", ClsDbManagement.Dbname)
                arParms(1) = New SqlParameter("@DateEnrty", DtpDate.Value)
                arParms(2) = New SqlParameter("@User_ID", currentLoginUserId)
                If executeProcedure("P_NewYearFileDatabase", arParms) Then
                    PrgBarNew.Increment(100)
                    MsgBox(" تم نقل الحسابات والحركات والارصدةالى الملف الجديد بنجاح", MsgBoxStyle.Information)
                Else
                    ' Restores the original database before DisposeNewFile runs, so the connection
                    ' it uses is not tied to the database it drops.
                    ClsDb.ConnectionData.Database = ClsDbManagement.Dbname
                    ClsDb.Connect()
                    DisposeNewFile(NewFile, "P_NewYearFileDatabase")
                    Exit Sub
                End If


                ' Builds a one-row table and saves it as XML in the new folder with the .spr
                ' extension. The user name and password are stored as Base64 of their UTF-8 bytes.
                Dim Dt_Connection As New DataTable("Connection")

                Dt_Connection.Columns.Add("Database")
                Dt_Connection.Columns.Add("ServerName")
                Dt_Connection.Columns.Add("AuthentictionWindows")
                Dt_Connection.Columns.Add("UserName")
                Dt_Connection.Columns.Add("Password")

                Dt_Connection.Rows.Add(ClsDb.ConnectionData.Database, ClsDb.ConnectionData.ServerName, ClsDb.ConnectionData.AuthentictionWindows, Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ClsDb.ConnectionData.UserName)), Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ClsDb.ConnectionData.Password)))
                Dt_Connection.WriteXml(TxtFilePath.Text & "\" & TxtFileName.Text & ".spr")

                ClsDb.ConnectionData.Database = ClsDbManagement.Dbname
                ClsDb.Connect()
                ' On success the form closes itself.
                Dispose()

            Else

                ' Style 52 is 48 (exclamation) plus 4 (Yes/No buttons). Cleanup happens only on
                ' Yes. On No, the connection stays on the new database and nothing is removed.
                If MsgBox(getLanguage(578) & vbCrLf & getLanguage(579), 52 + msgBoxAlignment(), getLanguage(161)) = MsgBoxResult.Yes Then
                    ClsDb.ConnectionData.Database = ClsDbManagement.Dbname
                    ClsDb.Connect()
                    DisposeNewFile(NewFile, "Create Files Error")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' NewFile is still empty if the exception came before the copy returned a name.
            ClsDb.ConnectionData.Database = ClsDbManagement.Dbname
            ClsDb.Connect()
            DisposeNewFile(NewFile, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the error, then switches the globals to master with status 1 while it drops the
    ''' database and deletes the folder. Afterwards it clears both text boxes and restores the
    ''' previous globals.
    ''' </summary>
    Private Sub DisposeNewFile(ByVal DatabaseName As String, Optional ErrorMsg As String = "")
        MsgBox(getLanguage(578) & vbCrLf & getLanguage(581) & vbCrLf & ErrorMsg, 48 + msgBoxAlignment(), getLanguage(161))
        Dim PrevStatus = currentDatabaseStatus
        Dim PrevDatabase As String = currentDatabase
        ' With Resume Next, each cleanup step still runs when an earlier one fails. This covers an
        ' unset FolderFile or a database that was never created.
        On Error Resume Next
        currentDatabaseStatus = 1
        currentDatabase = "master"
        ' Doubling ] escapes the name inside brackets. For example, "a]b" becomes [a]]b].
        Dim SafeName As String = Replace(DatabaseName, "]", "]]")
        ' SINGLE_USER WITH ROLLBACK IMMEDIATE ends other sessions on that database so the DROP can
        ' proceed.
        Dim Cmd As New SqlCommand("ALTER DATABASE [" & SafeName & "]" & " SET SINGLE_USER WITH ROLLBACK IMMEDIATE " & vbCrLf & "DROP DATABASE [" & SafeName & "]", ClsDb.Connect())
        Cmd.ExecuteNonQuery()
        IO.File.Delete(TxtFilePath.Text)
        ' Deletes the folder recursively, including any .spr file already written.
        FolderFile.Delete(True)
        TxtFileName.Text = ""
        TxtFilePath.Text = ""
        currentDatabaseStatus = PrevStatus
        currentDatabase = PrevDatabase
    End Sub
#End Region

    ''' <summary>
    ''' Wired to the three text boxes and does the same work as Control_GotFocus.
    ''' </summary>
    Private Sub TxtFileName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFilePath.GotFocus, TxtFileName.GotFocus, TxtNote.GotFocus
        Call colorText(sender, True)
        sender.SelectAll()
    End Sub

    Private Sub TxtFileName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFilePath.LostFocus, TxtFileName.LostFocus, TxtNote.LostFocus
        Call colorText(sender, False)
    End Sub

    ''' <summary>
    ''' Sets the backup path to a chosen folder, which meets the folder-exists check in Finish.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object,
             e As EventArgs) Handles btnAdd.Click
        With New FolderBrowserDialog

            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = "Super bak files:"

            If .ShowDialog() = DialogResult.OK Then

                txtBackupPath.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub RadWizardCycle_Cancel(sender As Object, e As EventArgs) Handles RadWizardCycle.Cancel
        Dispose()
    End Sub

    ''' <summary>
    ''' Only the first page is checked. Setting e.Cancel keeps the wizard on it. This test compares
    ''' with "" exactly, while Finish trims the text first.
    ''' </summary>
    Private Sub RadWizardCycle_Next(sender As Object, e As Telerik.WinControls.UI.WizardCancelEventArgs) Handles RadWizardCycle.Next
        If WizardPage1.IsSelected Then
            If txtBackupPath.Text = "" Then
                MsgBox("يجب تحديد مسار النسخ الاحتياطي", MsgBoxStyle.Information)
                txtBackupPath.Focus()
                e.Cancel = True
            End If
        End If
    End Sub
End Class
