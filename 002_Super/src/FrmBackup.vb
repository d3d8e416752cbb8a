''' <summary>
''' Backs up the current database to a primary folder and, if one is set, to a second folder, then
''' saves both folder paths in Tb_Options. On load the form reads the last saved paths and enables
''' the backup button and second-folder controls only when a primary path exists. Choosing a primary
''' folder enables them as well. The backup click runs the primary backup first, and the second
''' backup only after that succeeds. Paths are saved and the form disposed only when every attempted
''' backup succeeded.
''' </summary>
Public Class FrmBackup
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim saveFileDialog1 As New FolderBrowserDialog
        With saveFileDialog1
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = "Super bak files:"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFileName.Text = .SelectedPath
                Me.BtnBackup.Enabled = True

                ' The second-folder controls become usable only once a primary folder exists,
                ' matching the rule applied on load.
                txtFileName_2.Enabled = True
                btnAdd_2.Enabled = True

            End If
        End With
    End Sub

    Private Sub FrmBackup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon

        Me.Text() = ModValues.getLanguage(692)
        Me.GrpDistination.Text() = ModValues.getLanguage(694)
        Me.BtnBackup.Text() = ModValues.getLanguage(696)

        ' Isnull turns null columns into empty strings, so the Text assignments succeed and the
        ' length check below sees 0 for an unset path; only the first options row is read.
        Dim bak As DataTable = ClsDb.ExecuteQueryResultTable("Select top 1 Isnull(BackupPath_1,'') as BackupPath_1,isnull(BackupPath_2,'') as BackupPath_2 From  Tb_Options ")
        If bak.Rows.Count = 1 Then
            Me.txtFileName.Text = bak(0)("BackupPath_1")
            Me.txtFileName_2.Text = bak(0)("BackupPath_2")
        End If

        ' With an empty saved primary path, the backup button and second-folder controls keep
        ' their designer state.
        If Me.txtFileName.Text.Length > 0 Then
            Me.BtnBackup.Enabled = True
            txtFileName_2.Enabled = True
            btnAdd_2.Enabled = True
        End If
    End Sub


    Private Sub BtnBackup_Click(sender As Object, e As EventArgs) Handles BtnBackup.Click
        ' Disabled to block repeat clicks while the backup runs; each failure path re-enables it.
        BtnBackup.Enabled = False
        If ClsDbManagement.Backup_DB_withoutSMO(ModValues.currentDatabase, Me.txtFileName.Text) Then
            If txtFileName_2.Text.Length > 0 Then
                ' GetDirectoryName yields the parent of the chosen folder, so this checks that the
                ' parent exists (a drive root has no parent, so the root itself is checked), and the
                ' second backup is attempted only then.
                If IO.Directory.Exists(If(IO.Path.GetDirectoryName(txtFileName_2.Text), txtFileName_2.Text)) Then
                    ' The empty success branch falls through to saving the paths; a failure shows
                    ' an error and leaves without saving or closing.
                    If ClsDbManagement.Backup_DB_withoutSMO(ModValues.currentDatabase, Me.txtFileName_2.Text) Then
                    Else
                        MessageBox.Show(ModValues.getLanguage(1009), ModValues.getLanguage(692), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        BtnBackup.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            ' Single quotes are doubled so a path containing an apostrophe stays inside the SQL
            ' string literal; with no WHERE clause, every Tb_Options row receives the paths.
            ClsDb.ExecuteQueryResultTable("update Tb_Options set BackupPath_1='" & Me.txtFileName.Text.Replace("'", "''") & "',BackupPath_2='" & Me.txtFileName_2.Text.Replace("'", "''") & "'")

            MessageBox.Show(ModValues.getLanguage(698), ModValues.getLanguage(692), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Me.Dispose()
        Else
            BtnBackup.Enabled = True
        End If

    End Sub

    Private Sub btnAdd_2_Click(sender As Object, e As EventArgs) Handles btnAdd_2.Click
        Dim saveFileDialog1 As New FolderBrowserDialog
        With saveFileDialog1
            .RootFolder = Environment.SpecialFolder.Desktop
            .Description = "Super bak files:"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFileName_2.Text = .SelectedPath
                ' Choosing a second folder also enables backup, though the primary backup still
                ' runs first.
                Me.BtnBackup.Enabled = True
            End If
        End With
    End Sub
End Class
