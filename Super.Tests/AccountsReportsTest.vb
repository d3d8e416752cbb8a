Imports System.Linq
Imports System.Windows.Forms
Imports Telerik.WinControls.UI

''' <summary>
''' The accounting reports through their screens, on entries of the year 2001 (no other test dates
''' entries then) in the main currency and a currency of their own (bought at 1500, sold at 1600):
''' capital 100000 into the cash, 10 of the currency bought for 15000 through the cutting account,
''' a sale of 5000 and a purchase of 2000.
''' </summary>
<TestFixture>
Public Class AccountsReportsTest
    ''' <summary>
    ''' Ids of the main currency and of the test's own currency. PostEntries sets them once, and the
    ''' tests and their expected amounts read them.
    ''' </summary>
    Private Main, Usd As Integer

    ''' <summary>
    ''' Runs once before the tests, so the four entries are in the database for each of them. Each
    ''' array is read as account, currency, debit, credit and rate, which is how the totals below
    ''' add up.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub PostEntries()
        Main = Value("SELECT F_Main_Currency(@0)", currentLoginBranchId)
        Usd = AddCurrency("ReportsTest", 1500, 1600)
        Post(2, "2001-03-01", {201, Main, 100000, 0, 1}, {205, Main, 0, 100000, 1})
        ' The purchase of 10 of the currency at 1500. Account 202 is debited 10 (15000 in the main
        ' currency). Account 207 is credited 10 in that currency and debited 15000 in the main
        ' one. The cash 201 is credited 15000, so 207 nets to 0 in the main currency.
        Post(2, "2001-04-01", {202, Usd, 10, 0, 1500}, {207, Usd, 0, 10, 1500}, {207, Main, 15000, 0, 1}, {201, Main, 0, 15000, 1})
        Post(2, "2001-05-01", {201, Main, 5000, 0, 1}, {209, Main, 0, 5000, 1})
        Post(2, "2001-06-01", {208, Main, 2000, 0, 1}, {201, Main, 0, 2000, 1})
    End Sub

    <Test>
    Public Sub TrialBalanceShowsEachAccountPerCurrencyAndTotalsThatAgreeWithTheEntries()
        Using Frm As FrmTrailBalance = TrialBalance(Nothing)
            Dim Accounts As DataTable = Grid(Frm).DataSource
            ' Cash 201 in the main currency: debits 100000 + 5000 = 105000, credits 15000 + 2000 =
            ' 17000, so a debit balance of 88000.
            Assert.AreEqual({105000, 17000, 88000, 0}, Amounts(Accounts, 201))
            Assert.AreEqual({15000, 0, 15000, 0}, Amounts(Accounts, 202))
            Assert.AreEqual({15000, 15000, 0, 0}, Amounts(Accounts, 207))
            ' The capital account 205 only receives the 100000 credit.
            Assert.AreEqual({0, 100000, 0, 100000}, Amounts(Accounts, 205))
            Assert.AreEqual(Main, Accounts.Select("Account_ID = 201")(0)("CurrencyIdAdjust"))
            ' Per currency in that currency: the cutting account holds 15000 of the main currency and 10 of the other.
            Dim Lines As DataTable = Grid(Frm).Templates(0).DataSource
            Assert.AreEqual({15000, 0, 15000, 0}, Amounts(Lines, 207, Main))
            Assert.AreEqual({0, 10, 0, 10}, Amounts(Lines, 207, Usd))
            ' Debits 100000 + 15000 + 15000 + 5000 + 2000 = 137000, which equals the credits. The
            ' debit balances 88000 (201) + 15000 (202) + 2000 (208) and the credit balances 100000
            ' (205) + 5000 (209) are both 105000, so the difference is 0.
            Assert.AreEqual({137000, 137000, 105000, 105000, 0}, Array.ConvertAll({"LblTotalDebit", "LblTotalCredit", "LblDebitBalance", "LblCreditBalance", "LblDifference"},
                                                                               Function(l) Number(FindControl(Frm, l).Text)))
        End Using
    End Sub

    <Test>
    Public Sub OneCurrencyIsShownInItselfAndALevelSumsTheAccountsUnderIt()
        ' Only the test's own currency stays checked, and index 2 of CmbLevelAccount groups the
        ' accounts under their level 3 parents.
        Using Frm As FrmTrailBalance = TrialBalance(Sub(f)
                                                        Dim Currencies As ListView = FindControl(f, "LstCurrency")
                                                        For Each Item As ListViewItem In Currencies.Items
                                                            Item.Checked = Item.Tag = Usd
                                                        Next
                                                        CType(FindControl(f, "CmbLevelAccount"), ComboBox).SelectedIndex = 2
                                                    End Sub)
            Dim Accounts As DataTable = Grid(Frm).DataSource
            ' With a single currency the per-currency template gets no data.
            Assert.IsNull(Grid(Frm).Templates(0).DataSource)
            ' The level 3 parents of the cash and cutting accounts, in the currency itself.
            Assert.AreEqual({10, 0, 10, 0}, Amounts(Accounts, 68))
            Assert.AreEqual({0, 10, 0, 10}, Amounts(Accounts, 89))
            Assert.AreEqual(Usd, Accounts.Select("Account_ID = 68")(0)("CurrencyIdAdjust"))
            ' Only the two lines in that currency exist, so no other parent has an amount.
            Assert.AreEqual(2, Accounts.Rows.Count)
        End Using
    End Sub

    ' An account typed in the new row of the filter is searched (at the level chosen) and is the only one shown.
    <Test>
    Public Sub AFilterAccountTypedInTheNewRowIsTheOneShown()
        Using Frm As FrmTrailBalance = TrialBalance(Sub(f)
                                                        CType(FindControl(f, "CmbLevelAccount"), ComboBox).SelectedIndex = 2
                                                        Dim Filter As DataGridView = FindControl(f, "DgvFilterAccount")
                                                        ' EditCell types the account number into the
                                                        ' filter's new row. Pump then waits until that row's
                                                        ' Tag holds the id the search found.
                                                        EditCell(Filter, Filter(0, 0), "1101")
                                                        Pump(Function() Val(Filter(0, 0).Tag) > 0)
                                                    End Sub)
            Dim Accounts As DataTable = Grid(Frm).DataSource
            ' Account 65 is what the level 3 search found for 1101, and the report keeps only it.
            Assert.AreEqual({65}, Accounts.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Account_ID"))).ToArray)
        End Using
    End Sub

    <Test>
    Public Sub WithoutACurrencyTheTrialBalanceIsRefused()
        ' 1001 is the permission object id the trial balance is opened with, as in TrialBalance
        ' below.
        Using Frm As New FrmTrailBalance(New ClsPermission(currentLoginUserId, 1001, currentLoginBranchId))
            Frm.Show()
            For Each Item As ListViewItem In CType(FindControl(Frm, "LstCurrency"), ListView).Items
                Item.Checked = False
            Next
            ' Said returns the message the click shows. Text 389 is the refusal, and the grid gets
            ' no data.
            StringAssert.Contains(getLanguage(389), Said(Sub() Click(Frm, "BtnDisplay")))
            Assert.IsNull(Grid(Frm).DataSource)
        End Using
    End Sub

    ' Print, its question answered No, or Yes with one currency checked (no lines per currency then): the preview shows the report's name and a line per account.
    <TestCase(False), TestCase(True)>
    Public Sub ThePrintedTrialBalanceShowsItsNameAndALinePerAccount(ByVal OneCurrency As Boolean)
        Using Frm As FrmTrailBalance = TrialBalance(Sub(f) If OneCurrency Then CType(FindControl(f, "LstCurrency"), ListView).Items.Cast(Of ListViewItem).ToList.ForEach(Sub(i) i.Checked = i.Tag = Usd))
            ' The print asks a question in a message box while the click is still running. This
            ' timer, ticking every 50 ms, answers any open box: Yes when one currency is checked,
            ' No otherwise.
            Dim Answer As New Timer With {.Interval = 50, .Enabled = True}
            AddHandler Answer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList.ForEach(Sub(Box) Box.DialogResult = If(OneCurrency, DialogResult.Yes, DialogResult.No))
            Click(Frm, "BtnPrint")
            Answer.Dispose()
            ' The preview is the last FrmPrintViewer opened, and its Using closes it.
            Using Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
                Assert.AreEqual("RptTrailBalance", Viewer.RptViewer.Controls.OfType(Of Label).Single.Text)
                Dim Pages As TabControl = Viewer.RptViewer.Controls.OfType(Of TabControl).Single
                ' The preview has one tab page, and that page's grid holds as many rows as the
                ' report grid.
                Assert.AreEqual({1, Grid(Frm).DataSource.Rows.Count}, {Pages.TabPages.Count, CType(Pages.TabPages(0).Controls(0), DataGridView).Rows.Count})
            End Using
        End Using
    End Sub

    <Test>
    Public Sub FundsShowTheCashPerCurrencyAndTheirTotalInTheAdjustingCurrency()
        Using Frm As New FrmFunds(New ClsPermission(currentLoginUserId, 1007, currentLoginBranchId))
            Frm.Show()
            ' The form shows a wait panel while it works. Pump waits until the panel is gone
            ' before the dates are set, and again after the preview.
            Pump(Function() Not Frm.Controls.ContainsKey("waitPanal"))
            Dates(Frm, 2001)
            CType(FindControl(Frm, "CmbAdjustingCurrency"), ComboBox).SelectedValue = Main
            Click(Frm, "BtnPreview")
            Pump(Function() Not Frm.Controls.ContainsKey("waitPanal"))
            Dim Rows = CType(FindControl(Frm, "DgvCurrencies"), DataGridView).Rows.Cast(Of DataGridViewRow)
            Dim Cash = Rows.First(Function(r) Convert.ToString(r.Cells("ColAccount").Value).StartsWith("110101 "))
            ' The balance is credit minus debit: 17000 - 105000 = -88000.
            Assert.AreEqual({105000, 17000, -88000}, {Cash.Cells("ColSumDebit").Value, Cash.Cells("ColSumCredit").Value, Cash.Cells("ColBalance").Value})
            Dim Foreign = Rows.First(Function(r) Convert.ToString(r.Cells("ColAccount").Value).StartsWith("110201 "))
            ' The foreign cash holds a debit of 10, shown as -10. In the adjusting currency that
            ' is -15500, or 1550 a unit.
            Assert.AreEqual({-10, -15500}, {Foreign.Cells("ColBalance").Value, Foreign.Cells("ColExchangeBalance").Value})
            ' The last row: a debit of 103500 in all.
            Assert.AreEqual({getLanguage(54), 103500}, {Rows.Last.Cells("ColBalance").Value, Number(Rows.Last.Cells("ColExchangeBalance").Value)})
        End Using
    End Sub

    ''' <summary>
    ''' Opens the trial balance on 2001, lets Choose change the filters before Display, and waits
    ''' until the title contains "::". The form is returned open, and the caller's Using disposes
    ''' it.
    ''' </summary>
    Private Function TrialBalance(ByVal Choose As Action(Of Form)) As FrmTrailBalance
        Dim Frm As New FrmTrailBalance(New ClsPermission(currentLoginUserId, 1001, currentLoginBranchId))
        Frm.Show()
        Dates(Frm, 2001)
        If Choose IsNot Nothing Then Choose(Frm)
        Click(Frm, "BtnDisplay")
        Pump(Function() Frm.Text.Contains("::"))
        Return Frm
    End Function



    ''' <summary>
    ''' The report grid is a Telerik RadGridView. Its DataSource is the accounts table, and
    ''' Templates(0) holds the per-currency lines.
    ''' </summary>
    Private Function Grid(ByVal Frm As Form) As RadGridView
        Return FindControl(Frm, "DgvAccounts")
    End Function

    ' Total debit, total credit, debit balance and credit balance of the account's row (in the currency given).
    Private Function Amounts(ByVal Table As DataTable, ByVal Account As Integer, Optional ByVal Currency As Integer = 0) As Double()
        ' Takes the first matching row. A currency of 0 adds no currency filter, and an account
        ' without a row throws IndexOutOfRange.
        Dim Row As DataRow = Table.Select("Account_ID = " & Account & IIf(Currency = 0, "", " AND Currency_ID = " & Currency))(0)
        Return Array.ConvertAll({"Total_Debt", "Total_Credit", "DebtBalance", "CreditBalance"}, Function(c) CDbl(Row(c)))
    End Function

End Class
