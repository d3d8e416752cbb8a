Imports System.Data.SqlClient
Imports System.IO
Imports System.ServiceProcess
Imports System.Text
Public Class FrmOpenFile
    Public Sub OpenFile(ByVal PathFile As String)
        Try
            Dim DtbLoad As New DataTable("Connection")
            DtbLoad.Columns.Add("Database")
            DtbLoad.Columns.Add("ServerName")
            DtbLoad.Columns.Add("AuthentictionWindows")
            DtbLoad.Columns.Add("UserName")
            DtbLoad.Columns.Add("Password")
            DtbLoad.ReadXml(PathFile)
            ' Each field is taken from the first row of the file, so a file with no rows throws
            ' and falls into the Catch below; user name and password are stored as Base64 of UTF-8
            ' text and are decoded here.
            With ConnectionData
                .Database = DtbLoad(0)("Database")
                .ServerName = DtbLoad(0)("ServerName")
                .AuthentictionWindows = DtbLoad(0)("AuthentictionWindows")
                .UserName = Encoding.UTF8.GetString(System.Convert.FromBase64String(DtbLoad(0)("UserName")))
                .Password = Encoding.UTF8.GetString(System.Convert.FromBase64String(DtbLoad(0)("Password")))
            End With
            ' The server and database globals are set before Connect runs; the Catch resets them
            ' to "---" and status 0 if anything later fails.
            currentServer = ConnectionData.ServerName
            currentDatabaseStatus = 1
            currentDatabase = DtbLoad(0)("Database")
            ' The window title drops the last four characters of the file name, so "Shop.spr"
            ' shows as "Shop"; this assumes a four-character extension such as ".spr".
            FrmMain.Text = getLanguage(567) & " - " & Path.GetFileName(PathFile).Remove(Path.GetFileName(PathFile).Length - 4)
            ' Starting the default SQL Server service is attempted on a best-effort basis: any
            ' error, such as a missing service or no permission, is swallowed so that Connect
            ' still runs.
            Try
                Dim sc As New ServiceController("MSSQLSERVER")
                If sc.Status.Equals(ServiceControllerStatus.Stopped) Or sc.Status.Equals(ServiceControllerStatus.StopPending) Then
                    sc.Start()
                End If
            Catch ex As Exception
            End Try

            Connect()
            Dim _brand As String
            Dim _ListBrand As New List(Of String)
            ' The recent list is rebuilt from the list box as it stands, so entries removed with
            ' the Delete key leave Recent.txt only when a file is opened.
            For Each _brand In LstFiles.Items
                _ListBrand.Add(_brand.ToString)
            Next
            ' Remove drops only the first matching entry, then the opened file goes to the top;
            ' for example, [A, B, C] after opening C becomes [C, A, B], and a new path is simply
            ' added in front.
            _ListBrand.Remove(PathFile)
            _ListBrand.Insert(0, PathFile)
            ' Opening the writer without append overwrites Recent.txt with the reordered list.
            Dim sHistoryFile As New System.IO.StreamWriter((Application.StartupPath & "\Recent.txt"))
            For i As Integer = 0 To _ListBrand.Count - 1
                sHistoryFile.WriteLine(_ListBrand.Item(i))
            Next
            sHistoryFile.Close()
            ' Closed before it is disposed: Mono enables the windows a dialog disabled only when it closes.
            Me.Close()
            MyBase.Dispose()
        Catch ex As Exception
            MsgBox(getLanguage(166) & vbCrLf & ex.Message, MsgBoxStyle.Critical + msgBoxAlignment, getLanguage(163))
            currentServer = "---"
            currentDatabaseStatus = 0
            currentDatabase = "---"
        End Try

    End Sub

    ''' <summary>
    ''' The list box is refilled from Recent.txt, one path per line, and the newest entry is
    ''' selected.
    ''' </summary>
    Private Sub FillFileList()
        LstFiles.Items.Clear()
        If Not File.Exists(Application.StartupPath & "\Recent.txt") Then Exit Sub
        Dim sHistoryFile As New System.IO.StreamReader((Application.StartupPath & "\Recent.txt"))
        Do
            Dim sFile As String = sHistoryFile.ReadLine
            ' VB treats the Nothing returned at end of file as equal to "", so reading stops at
            ' the end or at the first blank line, whichever comes first.
            If sFile <> "" Then
                LstFiles.Items.Add(sFile)
            Else
                Exit Do
            End If
        Loop
        sHistoryFile.Close()
        If LstFiles.Items.Count > 0 Then LstFiles.SelectedIndex = 0
    End Sub

    Private Sub LnkServerSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkServerSetting.LinkClicked
        ' The selected connection file is edited in place through the server settings dialog,
        ' which is prefilled from the file when it can be read.
        If LstFiles.SelectedItems.Count > 0 Then
            Dim _DatabaseName As String = ""
            Try
                Dim DtbLoad As New DataTable("Connection")
                DtbLoad.Columns.Add("Database")
                DtbLoad.Columns.Add("ServerName")
                DtbLoad.Columns.Add("AuthentictionWindows")
                DtbLoad.Columns.Add("UserName")
                DtbLoad.Columns.Add("Password")
                DtbLoad.ReadXml(LstFiles.SelectedItem.ToString)
                _DatabaseName = DtbLoad(0)("Database")
                FrmServerSetting.CmbServerName.Text = DtbLoad(0)("ServerName")
                FrmServerSetting.OptWin.Checked = DtbLoad(0)("AuthentictionWindows")
                FrmServerSetting.TxtUserName.Text = Encoding.UTF8.GetString(System.Convert.FromBase64String(DtbLoad(0)("UserName")))
                FrmServerSetting.TxtPassword.Text = Encoding.UTF8.GetString(System.Convert.FromBase64String(DtbLoad(0)("Password")))
            Catch ex As Exception
                ' After a read failure the dialog still opens, and the database name stays empty,
                ' so the prompt below asks for it.
                MsgBox(getLanguage(166), MsgBoxStyle.Critical + msgBoxAlignment, getLanguage(163))
            End Try

            If FrmServerSetting.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If _DatabaseName.Trim.Length = 0 Then _DatabaseName = InputBox("Enter Database Name:", "")
                Dim DtbSave As New DataTable("Connection")
                DtbSave.Columns.Add("Database")
                DtbSave.Columns.Add("ServerName")
                DtbSave.Columns.Add("AuthentictionWindows")
                DtbSave.Columns.Add("UserName")
                DtbSave.Columns.Add("Password")
                ' This save mirrors the format that OpenFile reads: one row, with the trimmed user
                ' name and password encoded as Base64 of UTF-8 bytes.
                DtbSave.Rows.Add(_DatabaseName, FrmServerSetting.CmbServerName.Text.Trim, FrmServerSetting.OptWin.Checked, Convert.ToBase64String(Encoding.UTF8.GetBytes(FrmServerSetting.TxtUserName.Text.Trim)), Convert.ToBase64String(Encoding.UTF8.GetBytes(FrmServerSetting.TxtPassword.Text.Trim)))
                ' WriteXml replaces the whole file with this single row.
                DtbSave.WriteXml(LstFiles.SelectedItem.ToString)
            End If
        End If
    End Sub

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        If LstFiles.SelectedIndex > -1 Then OpenFile(LstFiles.SelectedItem.ToString)
    End Sub

    Private Sub LstFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstFiles.DoubleClick
        ' A double-click reuses the OK path, so it opens only when an item is selected.
        BtnOk_Click(BtnOk, e)
    End Sub

    Private Sub FrmOpenFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = FrmMain.Icon
        ' The link is placed a fixed 34 pixels in from the form's right edge.
        LnkServerSetting.Left = Me.Width - LnkServerSetting.Width - 34
        FillFileList()
        Me.Text = getLanguage(13)
        Label2.Text = getLanguage(14) & ":"
        BtnClear.Text = getLanguage(15)
        BtnOk.Text = getLanguage(10)
        BtnOpenFile.Text = getLanguage(13)
        BtnCreateFile.Text = getLanguage(16)
        LnkServerSetting.Text = getLanguage(1)

        ' Icons load from the img folder next to the executable; if a file is missing,
        ' Image.FromFile throws and the Load handler stops there.
        BtnOk.Image = Image.FromFile(Application.StartupPath & "/img/" & "Ok.png")
        BtnOpenFile.Image = Image.FromFile(Application.StartupPath & "/img/" & "Open.png")
        BtnCreateFile.Image = Image.FromFile(Application.StartupPath & "/img/" & "Add.png")
    End Sub

    Private Sub BtnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenFile.Click
        Dim filedialog As New OpenFileDialog
        filedialog.Filter = "Super files (*.spr)|*.spr"
        filedialog.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so nothing is opened.
        If filedialog.FileName.ToString.Trim.Length > 0 Then OpenFile(filedialog.FileName.ToString)
    End Sub

    Private Sub BtnCreateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateFile.Click
        FrmCreateFile.ShowDialog()
        ' After the create dialog closes, the top entry is selected and OK is focused, so pressing
        ' Enter opens it.
        If LstFiles.Items.Count > 0 Then
            LstFiles.SelectedIndex = 0
            BtnOk.Focus()
        End If

    End Sub

    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        ' Opening a writer on Recent.txt truncates it to empty, and the refill then leaves the
        ' list box blank.
        Dim sHistoryFile As New System.IO.StreamWriter((Application.StartupPath & "\Recent.txt"))
        sHistoryFile.Flush()
        sHistoryFile.Close()
        FillFileList()
    End Sub

    Private Sub LstFiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstFiles.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Only the list box entry is removed here; Recent.txt still holds it until OpenFile
            ' rewrites the file.
            If LstFiles.SelectedIndex >= 0 Then LstFiles.Items.Remove(LstFiles.SelectedItem)
        End If
    End Sub
End Class
