Imports System.IO

''' <summary>
''' The session globals, the colours the screens share, and the texts of the chosen language file.
''' </summary>
Public Module ModValues
    Public currentLoginUserId As Integer
    Public currentLoginBranchId As Integer
    Public currentLoginUserName As String = ""
    Public currentDatabase As String = "---"
    Public currentServer As String = ""
    Public currentDatabaseStatus As Integer

    Public colorRed As Color = Color.Red
    Public colorGreen As Color = Color.Green
    Public colorBlue As Color = Color.Blue
    Public colorAzure As Color = Color.Azure

    ' Texts by number, read once from lang\<LanguageFile>.lng: one "number=text" a line; a line
    ' "RightToLeft=Yes" marks a right-to-left language.
    Private Texts As Dictionary(Of Integer, String)
    Private RightToLeftLanguage As Boolean

    Public Enum lang
        MaterialsExceededBalance = 2001
        Braunch
        MaterialLessMin
        MaterialExceededMax
        MaterialNo
        Material
        Unit1
        Balance
        Unit2
        Unit3
        Minimum
        Maximum
        Display
        Print
        AllStores
        PermissionError
        YouCannotPrint
    End Enum

    ' Option_Number values of Tb_Options_Details (ClsOption.GetOptionScalar).
    Public Enum OptionField
        Allow_Change_Datime_Of_The_Payment_Entry = 8
        Print_Direct_After_Save = 9
        Question_Message_If_Print_Direct = 10
    End Enum

    Public Enum OptionRow
        LocalPrinter = 6
    End Enum

    Public Enum IntOption
        ShowDialog = 6
    End Enum

    ' KindEntry of the journal entries (Tb_Operations_Acc).
    Public Enum IntVoucherEntry
        Rem_Storage = 71
    End Enum

    ' Object ids of the permissions (F_LoadUser_Obj_Permssions).
    Public Enum FormTypeValue
        To_Clients = 2
        Ledger_Clients = 1003
    End Enum

    Public Function getLanguage(ByVal Index As Integer) As String
        If Texts Is Nothing Then ReadLanguageFile()
        Dim Text As String = Nothing
        If Texts.TryGetValue(Index, Text) Then Return Text
        Return ""
    End Function

    Private Sub ReadLanguageFile()
        Texts = New Dictionary(Of Integer, String)
        Dim FileName As String = Path.Combine(Application.StartupPath, "lang", ClsSetting.LanguageFile & ".lng")
        If Not File.Exists(FileName) Then Exit Sub
        For Each Line As String In File.ReadAllLines(FileName)
            Dim i As Integer = Line.IndexOf("="c)
            If i <= 0 Then Continue For
            Dim Key As String = Line.Substring(0, i).Trim
            If Key = "RightToLeft" Then
                RightToLeftLanguage = (Line.Substring(i + 1).Trim = "Yes")
            ElseIf IsNumeric(Key) Then
                Texts(CInt(Key)) = Line.Substring(i + 1).Replace("\n", vbCrLf)
            End If
        Next
    End Sub

    Public Function msgBoxAlignment() As MsgBoxStyle
        If Texts Is Nothing Then ReadLanguageFile()
        If RightToLeftLanguage Then Return MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading
        Return 0
    End Function

    Public Function colorMaritalRowsDataGrid() As Color
        Return Color.FromArgb(235, 242, 250)
    End Function

    ' An input control is tinted while it has the focus.
    Public Sub colorText(ByVal sender As Object, ByVal Focused As Boolean)
        sender.BackColor = IIf(Focused, Color.LightYellow, SystemColors.Window)
    End Sub
End Module
