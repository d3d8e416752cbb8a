<TestFixture>
Public Class ClsSettingTest
    ' Where ClsSetting keeps the user's settings.
    Private Const AppName As String = "SuperForAccounting", Section As String = "Setting"

    <Test>
    Public Sub SaveKeepsTheSettingsForTheNextRun()
        Dim Kept(,) As String = GetAllSettings(AppName, Section)
        Dim Old As String = ClsSetting.DateFormat
        ClsSetting.DateFormat = "dd-MM-yyyy"
        Try
            ClsSetting.Save()
            ' A new application domain starts ClsSetting afresh, as the next run of the program does.
            Dim NextRun As AppDomain = AppDomain.CreateDomain("NextRun", Nothing, AppDomain.CurrentDomain.SetupInformation)
            Try
                Dim Reader As SettingReader = NextRun.CreateInstanceAndUnwrap(GetType(SettingReader).Assembly.FullName, GetType(SettingReader).FullName)
                Assert.AreEqual("dd-MM-yyyy", Reader.DateFormat)
            Finally
                AppDomain.Unload(NextRun)
            End Try
        Finally
            ' The user's settings left as they were.
            ClsSetting.DateFormat = Old
            DeleteSetting(AppName, Section)
            For i As Integer = 0 To If(Kept Is Nothing, -1, Kept.GetUpperBound(0))
                SaveSetting(AppName, Section, Kept(i, 0), Kept(i, 1))
            Next
        End Try
    End Sub

    Public Class SettingReader
        Inherits MarshalByRefObject
        Public Function DateFormat() As String
            Return ClsSetting.DateFormat
        End Function
    End Class
End Class
