Imports System.Windows.Forms

''' <summary>
''' The accounts screens (default accounts, closing vouchers and their template, transfer, balance,
''' matching, bulletins, record information) on accounts of their own and a currency bought and
''' sold at 2 in the main currency.
''' </summary>
<TestFixture>
Public Class AccountsTest
    ''' <summary>
    ''' Ids set once in AddAccounts and shared by the tests. The accounts are new, so only the
    ''' entries posted in this class move their balances.
    ''' </summary>
    Private Main, Foreign, Expense, Revenue, Profit, Contra, Source, Target, Held As Integer

    <OneTimeSetUp>
    Public Sub AddAccounts()
        Main = Value("SELECT F_Main_Currency(@0)", currentLoginBranchId)
        ' Bought and sold at 2, so 80 of this currency is 160 in the main currency.
        Foreign = AddCurrency("AccountsTest", 2, 2)
        ' Each call adds a level 4 account whose number and name are both the text given, with
        ' serial 99, and links it to the login branch.
        Expense = Account("AT expense") : Revenue = Account("AT revenue") : Profit = Account("AT profit") : Contra = Account("AT contra")
        Source = Account("AT source") : Target = Account("AT target") : Held = Account("AT held")
    End Sub

    <Test>
    Public Sub DefaultAccountsAreShownAndSaved()
        ' The id of account 1104, which the save below has to store.
        Dim Banks As Integer = Value("SELECT ID FROM Tb_AccountsChart WHERE Acc_No = '1104'")
        Using Frm As New FrmAccountsDefault
            Frm.Show()
            Dim Grid As DataGridView = Frm.DgvAccounts
            ' The grid has one row per row of Tb_AccountsDefault.
            Assert.AreEqual(Value("SELECT count(*) FROM Tb_AccountsDefault"), Grid.RowCount)
            ' The role is found by its description cell's Tag. The value 6 is its Default_ID, as
            ' the query below checks.
            Dim Customers As DataGridViewRow = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Val(r.Cells("ColDescription").Tag) = 6)
            EditCell(Grid, Customers.Cells("ColAccount"), "1104")
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
            Assert.AreEqual(Banks, Value("SELECT Default_Acc_No FROM Tb_AccountsDefault WHERE Default_ID = 6"))
            Frm.BtnRefresh.PerformClick()
            Customers = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Val(r.Cells("ColDescription").Tag) = 6)
            ' After a refresh the cell shows the number, a space, then the name.
            StringAssert.StartsWith("1104 ", Customers.Cells("ColAccount").Value)

            ' A search that finds nothing leaves the role without an account, saved as 0.
            EditCell(Grid, Customers.Cells("ColAccount"), "none such")
            ' The cell is emptied when the search finds nothing.
            Assert.AreEqual("", Customers.Cells("ColAccount").Value)
            Said(Frm.BtnSave)
            Assert.AreEqual(0, Value("SELECT Default_Acc_No FROM Tb_AccountsDefault WHERE Default_ID = 6"))
        End Using
    End Sub

    ' Read balances gives each balance of the template accounts the line that closes it; the entry
    ' posts the lines as they stand and the closing account takes the result (here a profit of 60:
    ' 200 + 80 at 2 of revenue less 300 of expense), so it balances and leaves the template accounts
    ' at 0.
    <Test>
    Public Sub ClosingVoucherIsSavedBrowsedAndDeleted()
        ' The template is reset to the expense and revenue accounts for this branch, so the read
        ' below closes only those two.
        ClsDb.ExecuteNonQuery("DELETE FROM Tb_Closing_Template WHERE BranchId = @0; INSERT INTO Tb_Closing_Template (BranchId, AccountId) VALUES (@0, @1), (@0, @2)",
                              currentLoginBranchId, Expense, Revenue)
        ' Expense is debited 300. Revenue is credited 200 in the main currency and 80 at 2 in the
        ' foreign one. The contra account takes the other sides.
        Post(2, "2024-06-01", {Expense, Main, 300, 0, 1}, {Revenue, Main, 0, 200, 1}, {Contra, Main, 0, 100, 1}, {Revenue, Foreign, 0, 80, 2}, {Contra, Foreign, 80, 0, 2})
        Using Frm As New FrmAccountsClosing(0, New ClsPermission(currentLoginUserId, 17, currentLoginBranchId))
            Frm.Show()
            ' Text 180 refuses a save before a closing account is chosen.
            StringAssert.Contains(getLanguage(180), Said(Frm.BtnSave))
            Choose(Frm.CmbAccount, "AT profit")
            ' With an account but no lines, text 192 refuses the save.
            StringAssert.Contains(getLanguage(192), Said(Frm.BtnSave))
            ' Run calls the form's LnkRead_LinkClicked handler by name, with no sender or
            ' arguments.
            Run(Frm, "LnkRead_LinkClicked", Nothing, Nothing)
            ' Each line closes its balance on the opposite side. The expense's 300 debit gets a
            ' 300 credit. The revenue's credits get debits of 200 in the main currency and 80 in
            ' the foreign one.
            CollectionAssert.AreEquivalent({Expense & "|" & Main & "|0|300", Revenue & "|" & Main & "|200|0", Revenue & "|" & Foreign & "|80|0"}, Lines(Frm.DgvDetails))
            ' The result label is text 554, the amount and the currency name on three lines. ".00"
            ' is dropped before comparing.
            Assert.AreEqual(getLanguage(554) & vbCrLf & "60" & vbCrLf & Frm.CmbCurrency.Text, Frm.LblResult.Text.Replace(".00", ""))
            Frm.TxtNote.Text = "year end"
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
            Dim Id As Integer = Value("SELECT max(Id) FROM Tb_Closing")
            ' The closing's entry is the one of kind 17 whose MoveID is the closing's id.
            Dim Entry As Integer = Value("SELECT ID FROM Tb_AccEntry WHERE KindEntry = 17 AND MoveID = @0", Id)
            ' A zero sum of ExchangeValue means the entry balances in the main currency.
            Assert.AreEqual(0, Value("SELECT sum(ExchangeValue) FROM Tb_AccEntry_Det WHERE Entry_ID = @0", Entry))
            ' Expense -300 + 300 and revenue 200 + 160 - 360 both come to 0. The profit account
            ' takes the 60 as a credit.
            Assert.AreEqual({0, 0, 60}, {Balance(Expense), Balance(Revenue), Balance(Profit)})

            ' Read back, saved again with its entry kept, deleted with it.
            Frm.BtnLast.PerformClick()
            Assert.AreEqual(3, Lines(Frm.DgvDetails).Length)
            Assert.AreEqual("year end", Frm.TxtNote.Text)
            Assert.AreEqual(Profit, Val(Frm.CmbAccount.SelectedValue))
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
            ' Saving again keeps the same entry id instead of posting a new entry.
            Assert.AreEqual(Entry, Value("SELECT ID FROM Tb_AccEntry WHERE KindEntry = 17 AND MoveID = @0", Id))
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnDelete))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_Closing WHERE Id = @0", Id))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_AccEntry WHERE ID = @0", Entry))
            ' Deleting the closing removes its entry, so the expense is back to its own 300 debit,
            ' read as -300.
            Assert.AreEqual(-300, Balance(Expense))
        End Using
    End Sub

    <Test>
    Public Sub ClosingTemplateIsSavedAndReadBack()
        Using Frm As New FrmAccountsClosingTemplate
            Frm.Show()
            Dim Grid As DataGridView = Frm.DgvDetails
            ' The rows are cleared so that only the two added below are saved.
            Grid.Rows.Clear()
            For Each Acc As Integer In {Expense, Revenue}
                Grid.Rows(Grid.Rows.Add()).Cells("ColAccount").Tag = Acc
            Next
            ' Only the revenue row gets a currency; the expense row is saved without one.
            Grid("ColCurrency", 1).Value = Foreign
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
        End Using
        ' The sum matches the two account ids saved for this branch.
        Assert.AreEqual(Expense + Revenue, Value("SELECT sum(AccountId) FROM Tb_Closing_Template WHERE BranchId = @0", currentLoginBranchId))
        Using Frm As New FrmAccountsClosingTemplate
            Frm.Show()
            Dim Grid As DataGridView = Frm.DgvDetails
            ' The new row shows no currency (its list first met there), a row saved without one all currencies.
            CollectionAssert.AreEquivalent({"99 AT expense|" & getLanguage(547), "99 AT revenue|AccountsTest", "|"}, Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("ColAccount").Value & "|" & r.Cells("ColCurrency").FormattedValue))
        End Using
    End Sub

    ' The default accounts search the parents (level 3); the template's search after it is again of the accounts themselves.
    <Test>
    Public Sub TemplateSearchAfterADefaultAccountSearchFindsTheAccount()
        ' The default accounts' search runs first, so the template's search comes after it.
        Using Frm As New FrmAccountsDefault
            Frm.Show()
            EditCell(Frm.DgvAccounts, Frm.DgvAccounts("ColAccount", 0), "1104")
        End Using
        Using Frm As New FrmAccountsClosingTemplate
            Frm.Show()
            Frm.DgvDetails.Rows.Clear()
            Frm.DgvDetails.Rows.Add()
            EditCell(Frm.DgvDetails, Frm.DgvDetails("ColAccount", 0), "AT revenue")
            ' The cell's Tag holds the id the search found.
            Assert.AreEqual(Revenue, Val(Frm.DgvDetails("ColAccount", 0).Tag))
        End Using
    End Sub

    ' Only the lines of the source account in the entries of the chosen kinds and dates move, and
    ' their matching marks with them.
    <Test>
    Public Sub TransferMovesTheLinesOfTheChosenKindsAndDates()
        ' Post returns the entry id. This kind 2 entry in March is the one the transfer should
        ' match.
        Dim Moved As Integer = Post(2, "2024-03-05", {Source, Main, 10, 0, 1}, {Contra, Main, 0, 10, 1})
        ' Kind 3 in March: the dates match, but the kind is not checked.
        Dim OtherKind As Integer = Post(3, "2024-03-06", {Source, Main, 0, 4, 1}, {Contra, Main, 4, 0, 1})
        ' Kind 2 in April: the kind matches, but the date falls outside the range.
        Dim Later As Integer = Post(2, "2024-04-01", {Source, Main, 7, 0, 1}, {Contra, Main, 0, 7, 1})
        ' A matching mark on the source line of the entry that moves. RETURNING gives its id.
        Dim Mark As Integer = Value("INSERT INTO Tb_AccountsMatching (Entry_ID, Account_ID, Matching_Type) VALUES (@0, @1, 1) RETURNING ID", Moved, Source)
        Using Frm As New FrmTransfer
            Frm.Show()
            Choose(Frm.CmbFromAccount, "AT source")
            Choose(Frm.CmbToAccount, "AT target")
            Frm.DtpFromDate.Value = #3/1/2024#
            Frm.DtpToDate.Value = #3/31/2024#
            For Each Kind As ListViewItem In Frm.LstMoveKind.Items
                ' Only kind 2 stays checked.
                Kind.Checked = Val(Kind.Tag) = 2
            Next
            Frm.ChkMatching.Checked = True
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnTransfer))
        End Using
        ' Only the March kind 2 entry's line is now on the target account.
        Assert.AreEqual({Target, Source, Source}, {AccountOf(Moved), AccountOf(OtherKind), AccountOf(Later)})
        Assert.AreEqual(Target, Value("SELECT Account_ID FROM Tb_AccountsMatching WHERE ID = @0", Mark))
    End Sub

    <Test>
    Public Sub TransferRefusesOneAccountTwiceAndNoKind()
        Using Frm As New FrmTransfer
            Frm.Show()
            Choose(Frm.CmbFromAccount, "AT source")
            Choose(Frm.CmbToAccount, "AT source")
            ' Text 184 refuses the same account on both sides.
            StringAssert.Contains(getLanguage(184), Said(Frm.BtnTransfer))
            Choose(Frm.CmbToAccount, "AT target")
            For Each Kind As ListViewItem In Frm.LstMoveKind.Items
                Kind.Checked = False
            Next
            ' Text 181 refuses a transfer with no kind checked.
            StringAssert.Contains(getLanguage(181), Said(Frm.BtnTransfer))
        End Using
    End Sub

    ' Opened as the documents' Balance menu opens it; a credit balance is above 0, a debit below.
    <Test>
    Public Sub BalanceListsTheAccountsBalancePerCurrency()
        ' Held gets a credit of 25 in the main currency and a debit of 40 in the foreign one.
        Post(2, "2024-05-01", {Held, Main, 0, 25, 1}, {Contra, Main, 25, 0, 1}, {Held, Foreign, 40, 0, 2}, {Contra, Foreign, 0, 40, 2})
        Dim Shown() As String = Nothing
        ' The default FrmBalance instance gets the account id and text, then ShowDialog. The
        ' second action reads each currency name and its balance from that form.
        Said(Of FrmBalance)(Sub()
                                With TestCompany.Forms.FrmBalance
                                    .AccountId = Held
                                    .TxtAccount.Text = "99 AT held"
                                    .ShowDialog()
                                End With
                            End Sub, Sub(Frm) Shown = Frm.LstBalance.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & getNumber(i.SubItems(1).Text)).ToArray)
        ' The credit of 25 shows as 25, and the debit of 40 as -40.
        Assert.AreEqual({Value("SELECT currency_name FROM Tb_Currencies WHERE ID = @0", Main) & " 25", "AccountsTest -40"}, Shown)
    End Sub

    <Test>
    Public Sub MatchingMarksAnEntryLineAndIsDeleted()
        Dim Entry As Integer = Post(2, "2024-05-02", {Target, Main, 12, 0, 1}, {Contra, Main, 0, 12, 1})
        Dim Id As Integer
        Using Frm As New FrmMatching
            ' The entry line to mark is passed in before Show.
            Frm.EntryId = Entry : Frm.AccountId = Target : Frm.CurrencyId = Main : Frm.Amount = 12
            Frm.Show()
            ' A new mark has nothing to delete.
            Assert.IsFalse(Frm.BtnDelete.Enabled)
            ' Index 2 is saved as Matching_Type 3, as the query below checks.
            Frm.CmbKind.SelectedIndex = 2
            Frm.TxtNote.Text = "seen"
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
            ' The save leaves the new mark's id in the button's Tag.
            Id = Frm.BtnSave.Tag
        End Using
        Assert.AreEqual(Entry & "|" & Target & "|12|seen|3", Value("SELECT Entry_ID || '|' || Account_ID || '|' || Matching_Amount || '|' || Matching_Notes || '|' || Matching_Type FROM Tb_AccountsMatching WHERE ID = @0", Id))
        Using Frm As New FrmMatching
            ' Setting that Tag before Show makes the form load this mark.
            Frm.BtnSave.Tag = Id
            Frm.Show()
            Assert.AreEqual({"2", "seen"}, {Frm.CmbKind.SelectedIndex.ToString, Frm.TxtNote.Text})
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnDelete))
        End Using
        Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_AccountsMatching WHERE ID = @0", Id))
    End Sub

    ' Accounts without a number are left out; the numbers saved replace all the others.
    <Test>
    Public Sub BulletinNumbersAreSavedAndListed()
        ' Profit starts with bulletin number 9, which the save has to clear.
        ClsDb.ExecuteNonQuery("UPDATE Tb_AccountsChart SET ListNo = 9 WHERE ID = @0", Profit)
        Using Frm As New FrmAccountsBulletins
            Frm.Show()
            Dim Grid As DataGridView = Frm.DgvData
            Grid.Rows.Clear()
            ' Source's 0 counts as no number.
            For Each Row As Integer() In {New Integer() {Held, 3}, New Integer() {Contra, 5}, New Integer() {Source, 0}}
                Dim Line As DataGridViewRow = Grid.Rows(Grid.Rows.Add())
                Line.Cells("ColAccount").Tag = Row(0)
                Line.Cells("ColBulletinNo").Value = Row(1)
            Next
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
        End Using
        ' Only Held and Contra keep a number, in ListNo order; Profit's 9 is gone.
        Assert.AreEqual(Held & ":3 " & Contra & ":5", Value("SELECT string_agg(ID || ':' || ListNo, ' ' ORDER BY ListNo) FROM Tb_AccountsChart WHERE ListNo IS NOT NULL"))
        Using Frm As New FrmAccountsBulletins
            Frm.Show()
            Assert.AreEqual(2, Frm.DgvData.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    ' A remittance's Information button: its date, number, entry, state, branch, user and number.
    <Test>
    Public Sub InformationShowsARecordsDetails()
        ' SendRemittance returns the remittance's R_UID, which finds its stored row.
        Dim Id As Integer = Value("SELECT ID FROM Tb_Rem_Storage WHERE R_UID = @0", SendRemittance(100, 0, Main, 0))
        Dim Info() As String = Nothing
        Using Frm As New FrmReceiptRemit(0, New ClsPermission(currentLoginUserId, 6505, currentLoginBranchId))
            Frm.Show()
            ' Moves to the last record, which is the remittance just sent.
            Frm.BtnLast.PerformClick()
            ' The information is read as the second column of every list row that has one.
            Said(Of FrmMovementInformation)(AddressOf Frm.BtnInformation.PerformClick,
                                            Sub(Box) Info = Box.LstInfo.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems.Count > 1).Select(Function(i) i.SubItems(1).Text).ToArray)
        End Using
        ' The entry is the one of KindEntry 71 (IntVoucherEntry.Rem_Storage). The list's second
        ' value is left out of the comparison.
        Assert.AreEqual({Value("SELECT to_char(R_Date, 'DD/MM/YYYY') FROM Tb_Rem_Storage WHERE ID = @0", Id), Value("SELECT R_No FROM Tb_Rem_Storage WHERE ID = @0", Id) & "",
                         Value("SELECT ID FROM Tb_AccEntry WHERE KindEntry = 71 AND MoveID = @0", Id) & "", ", " & getLanguage(346), "Main", TestCompany.AdminName,
                         Value("SELECT R_UID FROM Tb_Rem_Storage WHERE ID = @0", Id) & ""}, Info.Where(Function(s, i) i <> 1).ToArray)
    End Sub

    Private Function Account(ByVal Name As String) As Integer
        ' Acc_No and Acc_Name both take the name, and RETURNING gives the new id.
        Dim Id As Integer = Value("INSERT INTO Tb_AccountsChart (Acc_No, Acc_Serial_No, Acc_Name, Acc_Level) VALUES (@0, '99', @0, 4) RETURNING ID", Name)
        ClsDb.ExecuteNonQuery("INSERT INTO Tb_AccountsChart_Branches (Account_ID, Branch_ID) VALUES (@0, @1)", Id, currentLoginBranchId)
        Return Id
    End Function

    ' Credit - Debit in the main currency, as the program reads balances.
    Private Function Balance(ByVal Acc As Integer) As Double
        ' COALESCE gives 0 for an account that has no lines.
        Return Value("SELECT COALESCE(sum(-ExchangeValue), 0) FROM Tb_AccEntry_Det WHERE Account_ID = @0", Acc)
    End Function

    Private Function AccountOf(ByVal Entry As Integer) As Integer
        ' The entry's line on the source or the target account.
        Return Value("SELECT Account_ID FROM Tb_AccEntry_Det WHERE Entry_ID = @0 AND Account_ID IN (@1, @2)", Entry, Source, Target)
    End Function

    ''' <summary>
    ''' One string per row, skipping the new row: account Tag, currency Tag, then debit and credit
    ''' as numbers.
    ''' </summary>
    Private Function Lines(ByVal Grid As DataGridView) As String()
        Dim Result As New List(Of String)
        For Each r As DataGridViewRow In Grid.Rows
            If Not r.IsNewRow Then Result.Add(r.Cells("ColAccount").Tag & "|" & r.Cells("ColCurrency").Tag & "|" & getNumber(r.Cells("ColDebit").Value) & "|" & getNumber(r.Cells("ColCredit").Value))
        Next
        Return Result.ToArray
    End Function

    ' An account searched by its text, as Enter in the box does.
    Private Sub Choose(ByVal Cmb As ComboBox, ByVal Text As String)
        Cmb.Text = Text
        ' ChrW(13) is Enter.
        KeyPress(Cmb, ChrW(13))
    End Sub
End Class
