<TestFixture>
Public Class ClsSettingTest
    <Test>
    Public Sub SaveKeepsTheSettingsForTheNextRun()
        Dim Old As String = ClsSetting.DateFormat
        ClsSetting.DateFormat = "dd-MM-yyyy"
        ClsSetting.Save()
        Try
            ' A new application domain starts ClsSetting afresh, as the next run of the program does.
            Dim NextRun As AppDomain = AppDomain.CreateDomain("NextRun", Nothing, AppDomain.CurrentDomain.SetupInformation)
            Try
                Dim Reader As SettingReader = NextRun.CreateInstanceAndUnwrap(GetType(SettingReader).Assembly.FullName, GetType(SettingReader).FullName)
                Assert.AreEqual("dd-MM-yyyy", Reader.DateFormat)
            Finally
                AppDomain.Unload(NextRun)
            End Try
        Finally
            ClsSetting.DateFormat = Old
            ClsSetting.Save()
        End Try
    End Sub

    Public Class SettingReader
        Inherits MarshalByRefObject
        Public Function DateFormat() As String
            Return ClsSetting.DateFormat
        End Function
    End Class
End Class
