' Fills a list with language names from the lang folder, preselects the saved one, and on
' double-click or Enter stores the pick in ClsSetting.LanguageFile and closes.
Imports System.IO
Public Class FrmSelectLanguage

    Private Sub FrmSelectLanguage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Dim LangFiles = Directory.GetFiles(Application.StartupPath & "\lang", "*.lng")
        LstLang.Items.Clear()
        For Each item In LangFiles
            ' Drops the four-character extension, so "English.lng" lists as "English".
            Dim FileName = Mid(FileIO.FileSystem.GetName(item), 1, FileIO.FileSystem.GetName(item).Length - 4)
            LstLang.Items.Add(FileName)
        Next
        If LstLang.Items.Count > 0 Then
            ' Setting Text selects the item matching the saved name.
            LstLang.Text = ClsSetting.LanguageFile
        End If
    End Sub

    Private Sub LstLang_DoubleClick(sender As Object, e As EventArgs) Handles LstLang.DoubleClick
        If LstLang.SelectedItems.Count > 0 Then
            ClsSetting.LanguageFile = LstLang.Text
            Me.Dispose()
        End If
    End Sub

    Private Sub LstLang_KeyDown(sender As Object, e As KeyEventArgs) Handles LstLang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the double-click handler, which ignores its arguments.
            LstLang_DoubleClick(Nothing, Nothing)
        End If
    End Sub
End Class
