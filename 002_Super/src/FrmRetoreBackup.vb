''' <summary>
''' Restores the current database from a chosen .bak file. Browsing lists the backup's contents in
''' the grid and keeps the logical names of its first two rows, which enables restore. The restore
''' click looks up the database's file locations and builds the .mdf path from them and the database
''' name. It passes that path, the log path and the stored logical names to RestoreDataBase, and
''' closes the form on success.
''' </summary>
Public Class FrmRetoreBackup
    ''' <summary>
    ''' Set by btnBrowse_Click and read by BtnRestore_Click, so a file must be browsed before
    ''' restoring.
    ''' </summary>
    Dim filelogicalname, logfilelogicalname As String


    Private Sub BtnRestore_Click(sender As Object, e As EventArgs) Handles BtnRestore.Click
        Try
            ClsDbManagement.GetDatabase_Info(lblDatabase.Text)
            ' For example, a Database_FilePath of C:\Data and a database named Shop give
            ' C:\Data\Shop.mdf.
            Dim mdfname = ClsDbManagement.Database_FilePath & "\" & lblDatabase.Text & ".mdf"

            BtnRestore.Enabled = False
            If ClsDbManagement.RestoreDataBase(Me.txtFileName.Text, lblDatabase.Text, mdfname, ClsDbManagement.Database_LogFilepath, filelogicalname, logfilelogicalname) Then
                MessageBox.Show(ModValues.getLanguage(699), ModValues.getLanguage(697), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Me.Dispose()
            Else
                BtnRestore.Enabled = True
            End If
        Catch ex As Exception
            BtnRestore.Enabled = True
            MsgBox("Restore Operation not Successfully" & vbCrLf & ex.Message, MsgBoxStyle.Critical, Nothing)
        End Try

    End Sub

    Private Sub FrmRetoreBackup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text() = ModValues.getLanguage(697)
        Me.Label1.Text() = ModValues.getLanguage(563)

        Me.lblBackupFile.Text() = ModValues.getLanguage(694)
        Me.BtnRestore.Text() = ModValues.getLanguage(697)

        Me.lblDatabase.Text = ModValues.currentDatabase
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using openFile As New OpenFileDialog

        openFile.InitialDirectory = "c:\"
        openFile.Filter = "Super bak files (*.bak)|*.bak|All files (*.*)|*.*"
        openFile.FilterIndex = 1
        openFile.RestoreDirectory = True

        ' The grid is cleared first so a cancelled dialog leaves no listing from an earlier file.
        Me.DvVerifyBackup.DataSource = Nothing

        If openFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFileName.Text = openFile.FileName.ToString()

            Me.DvVerifyBackup.DataSource = ClsDbManagement.VerifybackupToDataTable(Me.txtFileName.Text)
            If Me.DvVerifyBackup.Rows.Count > 0 Then
                ' The first row is taken as the data file's logical name and the second as the log
                ' file's.
                filelogicalname = Me.DvVerifyBackup.Rows(0).Cells("logicalname").Value
                logfilelogicalname = Me.DvVerifyBackup.Rows(1).Cells("logicalname").Value

                BtnRestore.Enabled = True
            End If

        End If
        End Using
    End Sub

End Class
