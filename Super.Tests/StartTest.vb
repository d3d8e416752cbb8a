Imports System.Windows.Forms
Imports System.Linq

<TestFixture>
Public Class StartTest
    <Test>
    Public Sub CreateFileAndLogIn()
        Assert.AreEqual("admin", ClsDb.GetDataTable("Tb_Users", "Login_Name", "ID = " & currentLoginUserId).Rows(0)(0))
        Assert.AreEqual("Main", ClsDb.GetDataTable("Tb_Branches", "Branch_Name", "ID = " & currentLoginBranchId).Rows(0)(0))
        ' The currencies of db\Currencies.xml in their order, the main currency (the first one offered) first.
        Dim Currencies As DataTable = ClsDb.GetDataTable("Tb_Currencies", "currency_name", "", "ID")
        Using Frm As New FrmCreateFile
            Assert.AreEqual(Frm.CmbCurrency.Items.Cast(Of String), Currencies.Rows.Cast(Of DataRow).Take(Frm.CmbCurrency.Items.Count).Select(Function(r) r(0)))
        End Using
        Assert.IsTrue(New ClsPermission(currentLoginUserId, 1001, currentLoginBranchId).Read)
    End Sub

    <Test>
    Public Sub LogInRefusesAWrongPasswordAndAnUnknownName()
        Dim UserId As Integer = currentLoginUserId
        currentLoginUserId = 0
        Try
            StringAssert.StartsWith(getLanguage(277) & "|", TestCompany.LogIn("admin", "wrong"))
            StringAssert.StartsWith(getLanguage(278) & "|", TestCompany.LogIn("nobody", "admin"))
            Assert.AreEqual(0, currentLoginUserId)
        Finally
            currentLoginUserId = UserId
        End Try
    End Sub

    <Test>
    Public Sub CreateFileRefusesAnEmptyNameAndAnExistingDatabase()
        Dim Database As String = ClsDb.ConnectionData.Database
        Dim Frm As FrmCreateFile = Super.My.MyProject.Forms.FrmCreateFile
        Frm.Show()
        StringAssert.StartsWith(getLanguage(573) & "|", TestCompany.Said(AddressOf Frm.BtnCreate.PerformClick))
        Frm.TxtFileName.Text = Database
        Frm.TxtBranch.Text = "Main"
        Frm.TxtUserName.Text = "admin"
        StringAssert.StartsWith(getLanguage(6) & "|", TestCompany.Said(AddressOf Frm.BtnCreate.PerformClick))
        Frm.Dispose()
        ' The file open until then stays open.
        Assert.AreEqual(Database, ClsDb.ConnectionData.Database)
    End Sub
End Class
