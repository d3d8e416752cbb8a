Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The company database of the tests: made through FrmCreateFile as File > Create file makes one,
''' logged in as its first user in its first branch, and dropped at the end.
''' </summary>
<SetUpFixture>
Public Class CompanyDatabase
    Private ReadOnly Name As String = "super_test_" & Process.GetCurrentProcess.Id

    <OneTimeSetUp>
    Public Sub Create()
        Dim MyForms As Object = GetType(FrmCreateFile).Assembly.GetType("Super.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim Frm As Form = MyForms.GetType.GetProperty("FrmCreateFile").GetValue(MyForms)
        Frm.Show()
        Dim Fields As New Dictionary(Of String, String) From {{"TxtFileName", Name}, {"TxtFilePath", Path.GetTempPath}, {"TxtBranch", "Main"},
                                                             {"TxtBranchLatin", "Main"}, {"TxtUserName", "admin"}, {"TxtUserPassword", "admin"}}
        For Each Field In Fields
            Frm.Controls.Find(Field.Key, True)(0).Text = Field.Value
        Next
        StringAssert.Contains(getLanguage(170), Said(Sub() CType(Frm.Controls.Find("BtnCreate", True)(0), Button).PerformClick()))
        currentLoginUserId = ClsDb.ExecuteQueryResultTable("SELECT min(ID) FROM Tb_Users").Rows(0)(0)
        currentLoginBranchId = ClsDb.ExecuteQueryResultTable("SELECT min(ID) FROM Tb_Branches").Rows(0)(0)
    End Sub

    <OneTimeTearDown>
    Public Sub Drop()
        ClsDb.ConnectionData.Database = "master"
        ClsDb.ExecuteNonQuery("DROP DATABASE " & Name & " WITH (FORCE)")
        Dim Spr As String = Path.Combine(Path.GetTempPath, Name & ".spr")
        File.Delete(Spr)
        Dim Recent As String = Path.Combine(Application.StartupPath, "Recent.txt")
        File.WriteAllLines(Recent, File.ReadAllLines(Recent).Where(Function(Line) Line <> Spr))
    End Sub

    ''' <summary>
    ''' Runs Act, closing each message box it shows; returns the texts they held.
    ''' </summary>
    Public Shared Function Said(ByVal Act As Action) As String
        Dim Texts As String = ""
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                     For Each Field As FieldInfo In Box.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String))
                                         Texts &= Field.GetValue(Box) & "|"
                                     Next
                                     Box.Close()
                                 Next
                             End Sub
        Tmr.Start()
        Act()
        Tmr.Stop()
        Return Texts
    End Function
End Class
