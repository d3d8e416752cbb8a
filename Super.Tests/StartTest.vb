Imports System.Windows.Forms

<TestFixture>
Public Class StartTest
    <Test>
    Public Sub CreateFileAndLogIn()
        TestCompany.Open()
        Assert.AreEqual(TestCompany.AdminName, ClsDb.GetDataTable("Tb_Users", "Login_Name", "ID = @0", "", {currentLoginUserId}).Rows(0)(0))
        Assert.AreEqual("Main", ClsDb.GetDataTable("Tb_Branches", "Branch_Name", "ID = @0", "", {currentLoginBranchId}).Rows(0)(0))
        ' Every currency of db\Currencies.xml, the main currency (the first one offered) first.
        Dim Offered As New DataSet
        Offered.ReadXml(Application.StartupPath & "\db\Currencies.xml")
        Dim Currencies As DataTable = ClsDb.GetDataTable("Tb_Currencies", "currency_name", "", "ID")
        CollectionAssert.IsSubsetOf(Offered.Tables(0).AsEnumerable.Select(Function(r) r("CurrencyName")).ToList, Currencies.AsEnumerable.Select(Function(r) r(0)).ToList)
        Assert.AreEqual(TestCompany.Forms.FrmCreateFile.CmbCurrency.Items(0), Currencies.Rows(0)(0))
        TestCompany.Forms.FrmCreateFile.Dispose()
        Assert.IsTrue(New ClsPermission(currentLoginUserId, 1001, currentLoginBranchId).Read)
    End Sub

    <Test>
    Public Sub LogInRefusesAWrongPasswordAndAnUnknownName()
        TestCompany.Open()
        currentLoginUserId = 0
        Dim Messages As List(Of String) = TestCompany.ShowDialog(TestCompany.Forms.FrmLogin, Sub()
                                                                               TestCompany.Forms.FrmLogin.TxtLoginName.Text = TestCompany.AdminName
                                                                               TestCompany.Forms.FrmLogin.TxtLoginPassword.Text = "wrong"
                                                                           End Sub, "BtnLogin")
        Messages.AddRange(TestCompany.ShowDialog(TestCompany.Forms.FrmLogin, Sub() TestCompany.Forms.FrmLogin.TxtLoginName.Text = "nobody", "BtnLogin"))
        Assert.AreEqual({getLanguage(277), getLanguage(278)}, Messages)
        Assert.AreEqual(0, currentLoginUserId)
    End Sub

    <Test>
    Public Sub CreateFileRefusesAnEmptyNameAndAnExistingDatabase()
        TestCompany.Open()
        Dim Messages As List(Of String) = TestCompany.ShowDialog(TestCompany.Forms.FrmCreateFile, Sub() Return, "BtnCreate")
        Messages.AddRange(TestCompany.ShowDialog(TestCompany.Forms.FrmCreateFile, Sub()
                                                                    TestCompany.Forms.FrmCreateFile.TxtFileName.Text = TestCompany.Name
                                                                    TestCompany.Forms.FrmCreateFile.TxtBranch.Text = "Main"
                                                                    TestCompany.Forms.FrmCreateFile.TxtUserName.Text = "admin"
                                                                End Sub, "BtnCreate"))
        Assert.AreEqual({getLanguage(573), getLanguage(6)}, Messages)
        ' The file open until then stays open.
        Assert.AreEqual(TestCompany.Name, ClsDb.ConnectionData.Database)
    End Sub
End Class
