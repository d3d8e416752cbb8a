Imports System.Windows.Forms

''' <summary>
''' These tests depend on the file that TestCompany.Open created and logged into; the login test
''' logs out and then opens it again.
''' </summary>
<TestFixture>
Public Class StartTest
    <Test>
    Public Sub CreateFileAndLogIn()
        ' Made and logged in to by TestCompany.Open, as the tests begin.
        Assert.AreEqual(TestCompany.AdminName, ClsDb.GetDataTable("Tb_Users", "Login_Name", "ID = @0", "", {currentLoginUserId}).Rows(0)(0))
        Assert.AreEqual("Main", ClsDb.GetDataTable("Tb_Branches", "Branch_Name", "ID = @0", "", {currentLoginBranchId}).Rows(0)(0))
        ' Every currency of db\Currencies.xml, the main currency (the first one offered) first.
        Dim Offered As New DataSet
        Offered.ReadXml(Application.StartupPath & "\db\Currencies.xml")
        ' The currencies are ordered by ID, so row 0 is the first one created.
        Dim Currencies As DataTable = ClsDb.GetDataTable("Tb_Currencies", "currency_name", "", "ID")
        ' Tb_Currencies may hold more currencies than the XML file; the file's currencies only
        ' need to be among them.
        CollectionAssert.IsSubsetOf(Offered.Tables(0).AsEnumerable.Select(Function(r) r("CurrencyName")).ToList, Currencies.AsEnumerable.Select(Function(r) r(0)).ToList)
        Assert.AreEqual(TestCompany.Forms.FrmCreateFile.CmbCurrency.Items(0), Currencies.Rows(0)(0))
        ' The create-file form is disposed after its combo has been read.
        TestCompany.Forms.FrmCreateFile.Dispose()
        Assert.IsTrue(New ClsPermission(currentLoginUserId, 1001, currentLoginBranchId).Read)
    End Sub

    <Test>
    Public Sub LogInRefusesAWrongPasswordAndAnUnknownName()
        ' The user id is cleared first, so the check that it is still 0 shows that neither attempt
        ' logged in.
        currentLoginUserId = 0
        Dim Messages As String = Said(Of FrmLogin)(Sub() TestCompany.Forms.FrmLogin.ShowDialog(), Sub(Frm)
                                                                                                   Frm.TxtLoginName.Text = TestCompany.AdminName
                                                                                                   Frm.TxtLoginPassword.Text = "wrong"
                                                                                                   Frm.BtnLogin.PerformClick()
                                                                                               End Sub)
        Messages &= Said(Of FrmLogin)(Sub() TestCompany.Forms.FrmLogin.ShowDialog(), Sub(Frm)
                                                                                      Frm.TxtLoginName.Text = "nobody"
                                                                                      Frm.BtnLogin.PerformClick()
                                                                                  End Sub)
        ' Each message is followed by "|": 277 for the wrong password, then 278 for the unknown
        ' name.
        Assert.AreEqual(getLanguage(277) & "|" & getLanguage(278) & "|", Messages)
        Assert.AreEqual(0, currentLoginUserId)
        ' Logged in again for the tests that follow.
        TestCompany.Open()
    End Sub

    <Test>
    Public Sub CreateFileRefusesAnEmptyNameAndAnExistingDatabase()
        Dim Messages As String = Said(Of FrmCreateFile)(Sub() TestCompany.Forms.FrmCreateFile.ShowDialog(), Sub(Frm) Frm.BtnCreate.PerformClick())
        Messages &= Said(Of FrmCreateFile)(Sub() TestCompany.Forms.FrmCreateFile.ShowDialog(), Sub(Frm)
                                                                                               Frm.TxtFileName.Text = TestCompany.Name
                                                                                               Frm.TxtBranch.Text = "Main"
                                                                                               Frm.TxtUserName.Text = "admin"
                                                                                               Frm.BtnCreate.PerformClick()
                                                                                           End Sub)
        ' An empty form gives message 573; the name of the file already open gives message 6.
        Assert.AreEqual(getLanguage(573) & "|" & getLanguage(6) & "|", Messages)
        ' The file open until then stays open.
        Assert.AreEqual(TestCompany.Name, ClsDb.ConnectionData.Database)
    End Sub

    ' File > Exit closes the main window as its close box does; the main window's closing (FrmMain_FormClosing)
    ' then saves the settings and ends the program, which Window stops short of.
    <Test>
    Public Sub FileExitClosesTheMainWindow()
        Using Main As New Window
            ' Its window made, not loaded (loading opens a file).
            Dim Made As IntPtr = Main.Handle
            Main.MnuFileExit.PerformClick()
            ' A close from the menu must report UserClosing, the same reason as the close box.
            Assert.AreEqual(CloseReason.UserClosing, Main.Reason)
        End Using
    End Sub

    Private Class Window
        Inherits FrmMain
        ''' <summary>
        ''' If no closing ever happens, the reason stays None.
        ''' </summary>
        Public Reason As CloseReason = CloseReason.None

        ''' <summary>
        ''' The base method is not called, so the FormClosing event, and FrmMain_FormClosing with
        ''' it, is never raised.
        ''' </summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            Reason = e.CloseReason
            ' The close is cancelled, so the window stays alive for the Using block to dispose.
            e.Cancel = True
        End Sub
    End Class
End Class
