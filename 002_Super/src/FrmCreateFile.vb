Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo

''' <summary>
''' Creates a new company file: its database on the server (built by ClsCreateFile.CreateFileDb
''' from these fields) and the .spr file FrmOpenFile opens, put first in the recent list.
''' </summary>
Public Class FrmCreateFile
    ' The rows of db\Countries.xml and db\Currencies.xml that go into the new database.
    Public TableCountry As New DataTable("Country")
    Public TableCurrency As New DataTable("Currency")

    ''' <summary>
    ''' The server for the new database, with "." meaning the local default instance. These four
    ''' fields change only through LnkServerSetting_LinkClicked.
    ''' </summary>
    Private ServerName As String = "."
    Private AuthentictionWindows As Boolean = True
    Private UserName As String = ""
    Private Password As String = ""

    Public Sub New()
        InitializeComponent()

        TableCountry.Columns.Add("CountryName")
        TableCountry.Columns.Add("CountryNameLatin")
        TableCountry.Columns.Add("NumricSymbole")
        TableCountry.Columns.Add("Symbole1")
        TableCountry.Columns.Add("Symbole2")
        ' The columns are declared before ReadXml so that the XML rows fill these named columns,
        ' which FillList and ChooseRows read. If the file is missing, the table has its columns
        ' but no rows.
        If File.Exists(Application.StartupPath & "\db\Countries.xml") Then TableCountry.ReadXml(Application.StartupPath & "\db\Countries.xml")
        FillList(CmbCountry, TableCountry, "CountryName")

        TableCurrency.Columns.Add("CurrencyName")
        TableCurrency.Columns.Add("CurrencyNameLatin")
        TableCurrency.Columns.Add("AlphaSymbole")
        TableCurrency.Columns.Add("NumericSymbole")
        If File.Exists(Application.StartupPath & "\db\Currencies.xml") Then TableCurrency.ReadXml(Application.StartupPath & "\db\Currencies.xml")
        FillList(CmbCurrency, TableCurrency, "CurrencyName")
    End Sub

    Private Sub FrmCreateFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(16)
        Label1.Text = getLanguage(568) & ":"
        Label2.Text = getLanguage(569) & ":"
        LnkServerSetting.Text = getLanguage(1)
        Label3.Text = getLanguage(198) & ":"
        LnkCountries.Text = getLanguage(196)
        Label4.Text = getLanguage(945) & ":"
        LnkCurrencies.Text = getLanguage(209)
        Label5.Text = getLanguage(225) & ":"
        Label6.Text = getLanguage(225) & " (" & getLanguage(220) & "):"
        Label7.Text = getLanguage(8) & ":"
        Label8.Text = getLanguage(9) & ":"
        BtnCreate.Text = getLanguage(16)
        BtnCancel.Text = getLanguage(12)
        TxtFilePath.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    End Sub

    ''' <summary>
    ''' Clears the combo and refills it from one column of the table, trimmed. The first entry is
    ''' selected when there is one. With no rows the combo is left empty.
    ''' </summary>
    Private Sub FillList(ByVal Cmb As ComboBox, ByVal Table As DataTable, ByVal Column As String)
        Cmb.Items.Clear()
        For Each Row As DataRow In Table.Rows
            Cmb.Items.Add(Row(Column).ToString.Trim)
        Next
        If Cmb.Items.Count > 0 Then Cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The ticked rows of FrmInsertCountriesCurrencies, the rows of Table already in the list ticked.
    ''' </summary>
    Private Function ChooseRows(ByVal K As FrmInsertCountriesCurrencies.Kind, ByVal Table As DataTable) As DataTable
        Dim Frm As New FrmInsertCountriesCurrencies(K)
        Frm.TableSelected = Table
        If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Clone copies only the columns, so Chosen starts empty with the same schema, and each
            ' ItemArray lines up column for column.
            Dim Chosen As DataTable = Table.Clone
            For Each Row As DataGridViewRow In Frm.DgvInsert.Rows
                ' A checkbox cell that was never touched holds Nothing, which counts as not
                ' ticked.
                If CBool(IIf(Row.Cells("ColSelect").Value Is Nothing, False, Row.Cells("ColSelect").Value)) Then
                    ' Each bound row's values are copied rather than the row itself, because a
                    ' DataRow can belong to only one table.
                    Chosen.Rows.Add(CType(Row.DataBoundItem, DataRowView).Row.ItemArray)
                End If
            Next
            ' On OK with nothing ticked, the result is an empty table. On Cancel, the table passed
            ' in comes back as it was.
            Table = Chosen
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        Frm.Dispose()
        Return Table
    End Function

    Private Sub LnkCountries_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCountries.LinkClicked
        ' The combo is refilled from the returned table, so its first row becomes the selection.
        TableCountry = ChooseRows(FrmInsertCountriesCurrencies.Kind.Countries, TableCountry)
        FillList(CmbCountry, TableCountry, "CountryName")
    End Sub

    Private Sub LnkCurrencies_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkCurrencies.LinkClicked
        TableCurrency = ChooseRows(FrmInsertCountriesCurrencies.Kind.Currencies, TableCurrency)
        FillList(CmbCurrency, TableCurrency, "CurrencyName")
    End Sub

    ''' <summary>
    ''' The default instance of FrmServerSetting is filled with the current values. Only OK copies
    ''' its fields back, trimmed.
    ''' </summary>
    Private Sub LnkServerSetting_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkServerSetting.LinkClicked
        FrmServerSetting.CmbServerName.Text = ServerName
        FrmServerSetting.OptWin.Checked = AuthentictionWindows
        FrmServerSetting.TxtUserName.Text = UserName
        FrmServerSetting.TxtPassword.Text = Password
        If FrmServerSetting.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ServerName = FrmServerSetting.CmbServerName.Text.Trim
            AuthentictionWindows = FrmServerSetting.OptWin.Checked
            UserName = FrmServerSetting.TxtUserName.Text.Trim
            Password = FrmServerSetting.TxtPassword.Text.Trim
        End If
    End Sub

    Private Sub BtnLocate_Click(sender As Object, e As EventArgs) Handles BtnLocate.Click
        Dim FB As New FolderBrowserDialog
        FB.Description = getLanguage(572) & ":"
        FB.SelectedPath = TxtFilePath.Text
        If FB.ShowDialog = Windows.Forms.DialogResult.OK Then TxtFilePath.Text = FB.SelectedPath
    End Sub

    Private Sub BtnCreate_Click(sender As Object, e As EventArgs) Handles BtnCreate.Click
        ' The trimmed name serves as both the database name and the base name of the .spr file.
        Dim DatabaseName As String = TxtFileName.Text.Trim
        If DatabaseName.Length = 0 Then
            MsgBox(getLanguage(573), 48 + msgBoxAlignment(), getLanguage(161))
            TxtFileName.Focus()
            Exit Sub
        End If
        ' The folder must already exist, because it is not created here.
        If TxtFilePath.Text.Trim.Length = 0 OrElse Not Directory.Exists(TxtFilePath.Text.Trim) Then
            MsgBox(getLanguage(574), 48 + msgBoxAlignment(), getLanguage(161))
            TxtFilePath.Focus()
            Exit Sub
        End If
        ' A currency is required, but the country is not checked.
        If CmbCurrency.Text.Length = 0 Then
            MsgBox(getLanguage(389), 48 + msgBoxAlignment(), getLanguage(161))
            LnkCurrencies.Focus()
            Exit Sub
        End If
        If TxtBranch.Text.Trim.Length = 0 Then
            MsgBox(getLanguage(452), 48 + msgBoxAlignment(), getLanguage(161))
            TxtBranch.Focus()
            Exit Sub
        End If
        If TxtUserName.Text.Trim.Length = 0 Then
            MsgBox(getLanguage(452), 48 + msgBoxAlignment(), getLanguage(161))
            TxtUserName.Focus()
            Exit Sub
        End If

        ' The file open until now stays open when the new one is refused or fails.
        Dim OpenConnection As ClsConnectionData = ClsDb.ConnectionData, OpenDatabase As String = currentDatabase, OpenStatus As Integer = currentDatabaseStatus
        ' Doubling ] lets the name sit inside the bracketed identifiers of CREATE and DROP. For
        ' example, a]b becomes [a]]b].
        Dim SafeName As String = Replace(DatabaseName, "]", "]]")
        ' The shared connection is pointed at master on the chosen server, since the new database
        ' cannot be connected to yet. Every early exit below puts the saved connection back.
        ClsDb.ConnectionData = New ClsConnectionData With {.Database = "master", .ServerName = ServerName, .AuthentictionWindows = AuthentictionWindows, .UserName = UserName, .Password = Password}
        Try
            ' SMO looks the name up among the server's databases and returns Nothing when it is
            ' absent. An existing database stops the creation with text 6.
            If New Server(New ServerConnection(ClsDb.Connect)).Databases(DatabaseName) IsNot Nothing Then
                ClsDb.ConnectionData = OpenConnection
                MsgBox(getLanguage(6), 48 + msgBoxAlignment(), getLanguage(161))
                TxtFileName.Focus()
                Exit Sub
            End If
            ' Any failure here, whether connecting or in CREATE DATABASE, goes to the Catch, which
            ' restores the old connection and shows the server's message.
            Dim Cmd As New SqlCommand("CREATE DATABASE [" & SafeName & "]", ClsDb.Connect)
            Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ClsDb.ConnectionData = OpenConnection
            MsgBox(getLanguage(578) & vbCrLf & ex.Message, 48 + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End Try

        ' Both buttons stay disabled while CreateFileDb runs, so the creation cannot be started
        ' twice or cancelled halfway.
        BtnCreate.Enabled = False
        BtnCancel.Enabled = False
        ' CreateFileDb fills the new database and reports success as a Boolean. On failure,
        ' currentDatabase and currentDatabaseStatus are restored as well as the connection, since
        ' the creation may have switched them.
        If Not ClsCreateFile.CreateFileDb(DatabaseName) Then
            ' The half-made database goes, so that the name may be tried again.
            ClsDb.ConnectionData.Database = "master"
            ' SINGLE_USER WITH ROLLBACK IMMEDIATE ends other sessions on the database, which DROP
            ' DATABASE would otherwise refuse to remove.
            Dim Cmd As New SqlCommand("ALTER DATABASE [" & SafeName & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE " & vbCrLf & "DROP DATABASE [" & SafeName & "]", ClsDb.Connect)
            Cmd.ExecuteNonQuery()
            ClsDb.ConnectionData = OpenConnection
            currentDatabaseStatus = OpenStatus
            currentDatabase = OpenDatabase
            MsgBox(getLanguage(578), 48 + msgBoxAlignment(), getLanguage(161))
            BtnCreate.Enabled = True
            BtnCancel.Enabled = True
            Exit Sub
        End If

        ' For example, the name Shop in folder D:\Data gives D:\Data\Shop.spr.
        Dim PathFile As String = Path.Combine(TxtFilePath.Text.Trim, DatabaseName & ".spr")
        Dim DtbSave As New DataTable("Connection")
        DtbSave.Columns.Add("Database")
        DtbSave.Columns.Add("ServerName")
        DtbSave.Columns.Add("AuthentictionWindows")
        DtbSave.Columns.Add("UserName")
        DtbSave.Columns.Add("Password")
        ' User name and password are written as Base64 of their UTF-8 bytes, so whatever reads the
        ' file must decode them the same way. AuthentictionWindows is written as the text of its
        ' Boolean.
        DtbSave.Rows.Add(DatabaseName, ServerName, AuthentictionWindows, Convert.ToBase64String(Encoding.UTF8.GetBytes(UserName)), Convert.ToBase64String(Encoding.UTF8.GetBytes(Password)))
        ' WriteXml replaces any file that already has this name.
        DtbSave.WriteXml(PathFile)

        Dim RecentFiles As New List(Of String)
        If File.Exists(Application.StartupPath & "\Recent.txt") Then RecentFiles.AddRange(File.ReadAllLines(Application.StartupPath & "\Recent.txt"))
        ' Blank lines and any earlier entry for this path are dropped, so the path appears once,
        ' at the top of Recent.txt.
        RecentFiles.RemoveAll(Function(f) f.Trim.Length = 0 OrElse f = PathFile)
        RecentFiles.Insert(0, PathFile)
        File.WriteAllLines(Application.StartupPath & "\Recent.txt", RecentFiles)
        ' The list on the default instance of FrmOpenFile is changed the same way, without reading
        ' Recent.txt again.
        FrmOpenFile.LstFiles.Items.Remove(PathFile)
        FrmOpenFile.LstFiles.Items.Insert(0, PathFile)

        MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment(), getLanguage(114))
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
        MyBase.Dispose()
    End Sub
End Class
