Imports System.Windows.Forms
Imports Telerik.WinControls.UI

''' <summary>
''' The final accounts through their screen on entries of 2004: capital 100000 into the cash, a sale
''' of 5000 and a purchase of 2000. The closing stock comes from the stores and cars parts
''' (P_Generate_Stocktaking, P_Generate_CarsInventory): none then.
''' </summary>
<TestFixture>
Public Class FinalAccountsTest
    <Test>
    Public Sub FinalAccountsShowTheirSidesAndTheProfit()
        Post(2, "2004-03-01", {201, 1, 100000, 0, 1}, {205, 1, 0, 100000, 1})
        Post(2, "2004-05-01", {201, 1, 5000, 0, 1}, {209, 1, 0, 5000, 1})
        Post(2, "2004-06-01", {208, 1, 2000, 0, 1}, {201, 1, 0, 2000, 1})
        Using Frm As New FrmFinalAccounts
            Frm.Show()
            Dates(Frm, 2004)
            CType(FindControl(Frm, "CmbCurrency"), ComboBox).SelectedValue = 1
            CType(FindControl(Frm, "CmbFinalAccount"), ComboBox).SelectedValue = 301
            Click(Frm, "BtnPreview")
            Dim Debit As DataTable = CType(FindControl(Frm, "DgvFinalDebit"), RadGridView).DataSource
            Dim Credit As DataTable = CType(FindControl(Frm, "DgvFinalCredit"), RadGridView).DataSource
            Assert.AreEqual(-2000, Debit.Select("ID = 110")(0)("Exch_Balance"))
            Assert.AreEqual(5000, Credit.Select("ID = 129")(0)("Exch_Balance"))
            Assert.AreEqual({2000, 5000, 3000}, Array.ConvertAll({"LblTotalDebit", "LblTotalCredit", "LblDifference"}, Function(l) Number(FindControl(Frm, l).Text)))
            ' The balance sheet takes the profit on its credit side and balances.
            CType(FindControl(Frm, "CmbFinalAccount"), ComboBox).SelectedValue = 302
            Click(Frm, "BtnPreview")
            Credit = CType(FindControl(Frm, "DgvFinalCredit"), RadGridView).DataSource
            Assert.AreEqual(3000, Credit.Select("ID = 301")(0)("Exch_Balance"))
            Assert.AreEqual({103000, 103000, 0}, Array.ConvertAll({"LblTotalDebit", "LblTotalCredit", "LblDifference"}, Function(l) Number(FindControl(Frm, l).Text)))
            Assert.AreEqual(getLanguage(61), FindControl(Frm, "Label13").Text)
            ' A year without entries, the balanced accounts left out: the profit's nil line alone, no sub-accounts.
            CType(FindControl(Frm, "ChkShowBalanced"), CheckBox).Checked = False
            Dates(Frm, 2000)
            Click(Frm, "BtnPreview")
            Dim Sides As RadGridView = FindControl(Frm, "DgvFinalCredit")
            Assert.AreEqual({1, 0}, {Sides.DataSource.Rows.Count, Sides.Templates(0).DataSource.Rows.Count})
        End Using
    End Sub
End Class
