Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The company database of the tests, made once per run as a user makes one (File > Create file:
''' FrmCreateFile, ClsCreateFile.CreateFileDb), logged in through FrmLogin as its administrator in its
''' first branch, and dropped at the end.
''' TestCompany.Open(): points ClsDb.ConnectionData at it again as FrmOpenFile.OpenFile does, with the
'''   administrator logged in (currentLoginUserId, currentLoginBranchId, currentLoginUserName).
''' TestCompany.Said(Act): runs Act, closing each message box it shows; returns their texts, each
'''   followed by "|".
''' TestCompany.LogIn(UserName, Password): logs in through FrmLogin; returns what it said.
''' TestCompany.Forms: the program's default form instances (My.Forms), as its code uses them.
''' </summary>
<SetUpFixture>
Public Class TestCompany
    Private Shared ReadOnly Name As String = "supertest_" & Process.GetCurrentProcess.Id
    Private Shared UserId, BranchId As Integer

    Friend Shared ReadOnly Property Forms As Super.My.MyProject.MyForms
        Get
            Return Super.My.MyProject.Forms
        End Get
    End Property

    <OneTimeSetUp>
    Public Sub Create()
        Dim Frm As FrmCreateFile = Forms.FrmCreateFile
        Frm.Show()
        Frm.TxtFileName.Text = Name
        Frm.TxtFilePath.Text = Path.GetTempPath
        Frm.TxtBranch.Text = "Main"
        Frm.TxtBranchLatin.Text = "Main"
        Frm.TxtUserName.Text = "admin"
        Frm.TxtUserPassword.Text = "admin"
        StringAssert.Contains(getLanguage(170), Said(AddressOf Frm.BtnCreate.PerformClick))
        Assert.IsEmpty(LogIn("admin", "admin"))
        UserId = currentLoginUserId
        BranchId = currentLoginBranchId
    End Sub

    Public Shared Sub Open()
        ClsDb.ConnectionData = New ClsConnectionData With {.Database = Name, .ServerName = ".", .AuthentictionWindows = True}
        currentServer = "."
        currentDatabase = Name
        currentDatabaseStatus = 1
        ClsDb.Connect()
        currentLoginUserId = UserId
        currentLoginBranchId = BranchId
        currentLoginUserName = "admin"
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

    Public Shared Function LogIn(ByVal UserName As String, ByVal Password As String) As String
        Dim Frm As FrmLogin = Forms.FrmLogin
        Frm.Show()
        Frm.TxtLoginName.Text = UserName
        Frm.TxtLoginPassword.Text = Password
        LogIn = Said(AddressOf Frm.BtnLogin.PerformClick)
        If Not Frm.IsDisposed Then Frm.Dispose()
    End Function

    Public Shared Function Said(ByVal Act As Action) As String
        Dim Texts As String = ""
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                     ' Mono's message box holds its text in a string field.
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
