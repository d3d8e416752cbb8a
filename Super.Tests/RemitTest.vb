Imports System.Windows.Forms

''' <summary>
''' The sending side of remittances through its screens: a remittance received at the counter
''' (FrmReceiptRemit) and a bank remittance (FrmRemitBank), on the company database of the tests,
''' in a currency of their own (sold at 1320, bought at 1300 in the main currency).
''' </summary>
<TestFixture>
Public Class RemitTest
    ''' <summary>
    ''' Id of the login branch's main currency, read once for the whole fixture; receipts and the
    ''' profit screen take it as the counter currency.
    ''' </summary>
    Private Main As Integer
    ''' <summary>
    ''' Id of the currency this fixture adds, bought at 1300 and sold at 1320 in the main currency;
    ''' the amounts asserted below are built on those rates.
    ''' </summary>
    Private Usd As Integer
    ''' <summary>
    ''' Permission built once for the logged-in user and branch and handed to every FrmReceiptRemit
    ''' here; the bank screen gets its own with 6510.
    ''' </summary>
    Private Perm As ClsPermission
    ''' <summary>
    ''' Id of the 'Family' reason inserted below; the first test selects it and reads it back from
    ''' the saved row.
    ''' </summary>
    Private Reason As Integer

    <OneTimeSetUp>
    Public Sub AddCurrencyAndReason()
        Main = Value("SELECT F_Main_Currency(@0)", currentLoginBranchId)
        Usd = AddCurrency("RemitTest", 1300, 1320)
        Perm = New ClsPermission(currentLoginUserId, 6505, currentLoginBranchId)
        ' RETURNING ID hands the new row's id straight back, so no second query is needed to find
        ' it.
        Reason = Value("INSERT INTO Tb_ExcReasons (Reason_Desc) VALUES ('Family') RETURNING ID")
    End Sub

    <Test>
    Public Sub ReceiptIsSavedFoundEditedLockedConfirmedPrintedAndDeleted()
        Using Frm As New FrmReceiptRemit(0, Perm)
            Frm.Show()
            Fill(Frm, "Ali Hasan", "Omar Khalid", "1000")
            FindControl(Frm, "TxtRemitCommPercent").Text = "2"
            CType(FindControl(Frm, "CmbRecComm"), ComboBox).SelectedValue = 1
            FindControl(Frm, "TxtRecCommPercent").Text = "1"
            CType(FindControl(Frm, "CmbReason"), ComboBox).SelectedValue = Reason
            ' The sending commission is 2 % of 1000, so 20.
            Assert.AreEqual(20, Number(FindControl(Frm, "TxtRemitCommValue").Text))
            ' The receipt amount is 1000 converted at the selling rate: 1000 × 1320 = 1320000.
            Assert.AreEqual(1320000, Number(FindControl(Frm, "TxtRecAmount").Text))
            ' The 1 % receipt commission is added on top: 1320000 + 13200 = 1333200.
            Assert.AreEqual(1333200, Number(FindControl(Frm, "LblRecNet").Text))
            ' The sending side nets the amount less its commission: 1000 − 20 = 980.
            Assert.AreEqual(980, Number(FindControl(Frm, "LblSenNet").Text))
            ' The written net must match ClsNumber.getWords for the same net and the receipt
            ' currency's shown name.
            Assert.AreEqual(ClsNumber.getWords(1333200, FindControl(Frm, "CmbRecCurrency").Text), FindControl(Frm, "LblRecNetWrite").Text)
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            ' The saved row is taken as the highest ID of kind 71, which holds only while nothing
            ' else saves that kind at the same time.
            Dim Id As Integer = Value("SELECT max(ID) FROM Tb_Rem_Storage WHERE R_Kind = 71")
            Assert.AreEqual(0, Unbalanced(71, Id))

            ' Found again by its number, edited, locked, confirmed.
            Browse(Frm)
            Assert.AreEqual("Ali Hasan", FindControl(Frm, "CmbSender").Text)
            Assert.AreEqual("Family", FindControl(Frm, "CmbReason").Text)
            Assert.AreEqual(1333200, Number(FindControl(Frm, "LblRecNet").Text))
            ' Only the amount changes; the commission settings stay as they were entered.
            FindControl(Frm, "TxtRemitAmount").Text = "1500"
            Said(Sub() Click(Frm, "BtnSave"))
            Assert.AreEqual(1500, Remit("R_Amount", Id))
            Assert.AreEqual(Reason, Remit("Reason_ID", Id))
            ' With the 1 % commission kept: 1500 × 1320 = 1980000, plus 19800, gives 1999800.
            Assert.AreEqual(1999800, Remit("Net_Amount_In", Id))
            Assert.AreEqual(0, Unbalanced(71, Id))
            Said(Sub() Click(Frm, "BtnLock"))
            Said(Sub() Click(Frm, "BtnConfirm"))
            ' Both flags are read from the row and joined with And, so either one left unset fails
            ' the test.
            Assert.IsTrue(Remit("Lock_Status", Id) And Remit("Confirm_Status", Id))
            ' Once the remittance is confirmed, the screen must not offer deletion.
            Assert.IsFalse(FindControl(Frm, "BtnDelete").Enabled)

            ' The preview carries the remittance and its QR code.
            Click(Frm, "BtnPrint")
            ' The viewer opened by the print is taken as the last FrmPrintViewer among the open
            ' forms.
            Dim Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
            Dim Report As Microsoft.Reporting.WinForms.LocalReport = CType(FindControl(Viewer, "RptViewer"), Microsoft.Reporting.WinForms.ReportViewer).LocalReport
            Assert.AreEqual(Id, Report.DataSources(0).Value.Rows(0)("ID"))
            ' The QR code is checked in the report definition file itself, not in the rendered
            ' output.
            StringAssert.Contains("<EmbeddedImage Name=""QrCode"">", IO.File.ReadAllText(Report.ReportPath))
            Viewer.Close()

            ' BtnLock is clicked again before BtnDelete, and the delete is then expected to remove
            ' both the row and its kind-71 entry.
            Said(Sub() Click(Frm, "BtnLock"))
            Said(Sub() Click(Frm, "BtnDelete"))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_Rem_Storage WHERE ID = @0", Id))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_AccEntry WHERE KindEntry = 71 AND MoveID = @0", Id))
        End Using
    End Sub

    <Test>
    Public Sub WithoutBeneficiaryOrAmountNothingIsSaved()
        ' The row count is taken before the form opens and compared after it closes, so neither
        ' refused save may leave a row behind.
        Dim Before As Object = Value("SELECT count(*) FROM Tb_Rem_Storage")
        Using Frm As New FrmReceiptRemit(0, Perm)
            Frm.Show()
            Fill(Frm, "Ali Hasan", "", "1000")
            ' With no beneficiary, message 955 is expected.
            StringAssert.Contains(getLanguage(955), Said(Sub() Click(Frm, "BtnSave")))
            ' Fill sets every field again, so this time only the amount is missing, and message
            ' 185 is expected.
            Fill(Frm, "Ali Hasan", "Omar Khalid", "")
            StringAssert.Contains(getLanguage(185), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(Before, Value("SELECT count(*) FROM Tb_Rem_Storage"))
    End Sub

    <Test>
    Public Sub TheSendingAccountsAgentsAreListedFromTheStart()
        ' The agent is inserted before the form opens, so it must already be in the list the form
        ' builds as it loads.
        ClsDb.ExecuteNonQuery("INSERT INTO Tb_Agents (Agent_Name, Account_ID) SELECT 'Homs Office', ID FROM Tb_AccountsChart WHERE Acc_No = '230501'")
        Using Frm As New FrmReceiptRemit(0, Perm)
            Frm.Show()
            Dim Account As Object = CType(FindControl(Frm, "CmbSenAccount"), ComboBox).SelectedValue
            ' The agent-branch list holds one entry more than the agents of the selected sending
            ' account.
            Assert.AreEqual(Value("SELECT count(*) + 1 FROM Tb_Agents WHERE Account_ID = @0", Account), CType(FindControl(Frm, "CmbSenAgentBranch"), ComboBox).Items.Count)
        End Using
    End Sub

    <Test>
    Public Sub BrowsedToACancelledRemittanceWithoutCountryNeitherCountryNorEntryShows()
        Dim Country As Object = Value("INSERT INTO Tb_Countries (Country_name) VALUES ('Testland') RETURNING ID")
        ' SendRemittance returns the R_UID of the row it writes; only this first remittance gets
        ' the country.
        ClsDb.ExecuteNonQuery("UPDATE Tb_Rem_Storage SET Country_ID = @0 WHERE R_UID = @1", Country, SendRemittance(100, 0, Main, 0))
        ' The second remittance is left without a country.
        SendRemittance(100, 0, Main, 0)
        Using Frm As New FrmReceiptRemit(0, Perm)
            Frm.Show()
            Browse(Frm)
            Click(Frm, "BtnBack")
            ' Moving back and then forward reloads a remittance, and the country box must then be
            ' empty rather than keep the text of the record shown before.
            Click(Frm, "BtnNext")
            Assert.AreEqual("", FindControl(Frm, "CmbCountry").Text)
            ' Source opens no entry of a remittance cancelled, nor of one read cancelled; it opens a live one's.
            Said(Sub() Click(Frm, "BtnCancel"))
            ' Nothing is asserted here; clicking Source must simply pass without failing.
            Click(Frm, "BtnSource")
        End Using
        Using Frm As New FrmReceiptRemit(0, Perm)
            Frm.Show()
            Browse(Frm)
            Click(Frm, "BtnSource")
            Click(Frm, "BtnBack")
            Click(Frm, "BtnSource")
            ' Single throws unless exactly one FrmEntryReview is open, so this line is the check
            ' that only the live remittance's Source opened an entry.
            TestCompany.Forms.FrmMain.MdiChildren.OfType(Of FrmEntryReview).Single.Close()
        End Using
    End Sub

    <Test>
    Public Sub TheNetIsWrittenInTheCurrencyOfTheRemittanceRead()
        Using Frm As New FrmReceiptRemit(0, Perm)
            Frm.Show()
            Fill(Frm, "Ali Hasan", "Omar Khalid", "1000")
            ' The first remittance is saved wholly in the main currency.
            CType(FindControl(Frm, "CmbRemitCurrency"), ComboBox).SelectedValue = Main
            CType(FindControl(Frm, "CmbSenCurrency"), ComboBox).SelectedValue = Main
            Said(Sub() Click(Frm, "BtnSave"))
            Click(Frm, "BtnNew")
            ' The currencies are switched to Usd on the new blank form before browsing, so a
            ' written net that kept them would show the wrong currency name.
            CType(FindControl(Frm, "CmbRemitCurrency"), ComboBox).SelectedValue = Usd
            CType(FindControl(Frm, "CmbSenCurrency"), ComboBox).SelectedValue = Usd
            Browse(Frm)
            ' 1000 carries no commission here, so the written net is for 1000 in the currency the
            ' browsed remittance brought back.
            Assert.AreEqual(ClsNumber.getWords(1000, FindControl(Frm, "CmbSenCurrency").Text), FindControl(Frm, "LblSenNetWrite").Text)
        End Using
    End Sub

    <Test>
    Public Sub BankRemittanceKeepsItsBankDataAndCancelsItsEntry()
        Using Frm As New FrmRemitBank(0, New ClsPermission(currentLoginUserId, 6510, currentLoginBranchId))
            Frm.Show()
            Fill(Frm, "Sami Adel", "Nour Issa", "2000")
            FindControl(Frm, "CmbBank").Text = "Bank of Test"
            FindControl(Frm, "TxtIBANCode").Text = "DE89370400440532013000"
            FindControl(Frm, "TxtAccountNo").Text = "532013000"
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Dim Id As Integer = Value("SELECT max(ID) FROM Tb_Rem_Storage WHERE R_Kind = 74")
            ' Remit places its Column text into the SELECT, so one SQL concatenation reads all
            ' three bank fields at once.
            Assert.AreEqual("Bank of Test DE89370400440532013000 532013000", Remit("Full_BankName || ' ' || IBANCode || ' ' || Beneficiary_AccNo", Id))
            Assert.AreEqual(0, Unbalanced(74, Id))
            ' Non-posting lists the remittances without an entry: none; a cancelled one is not looked for.
            Dim NotPosted As String = "SELECT count(*) FROM Viw_Documents_Remittances d WHERE NOT EXISTS (SELECT 1 FROM Tb_AccEntry e " &
                                      "WHERE e.KindEntry = d.KindEntry AND e.MoveID = d.ID AND NOT e.Cancel_Status)"
            ' After the save, every remittance document has a live entry.
            Assert.AreEqual(0, Value(NotPosted))
            Browse(Frm)
            Assert.AreEqual("DE89370400440532013000", FindControl(Frm, "TxtIBANCode").Text)
            Assert.AreEqual("Bank of Test", FindControl(Frm, "CmbBank").Text)
            Said(Sub() Click(Frm, "BtnCancel"))
            Assert.IsTrue(Value("SELECT Cancel_Status FROM Tb_AccEntry WHERE KindEntry = 74 AND MoveID = @0", Id))
            ' The count stays 0 after the cancel, so the remittance whose entry was just cancelled
            ' is not counted.
            Assert.AreEqual(0, Value(NotPosted))
            Assert.IsFalse(FindControl(Frm, "BtnSave").Enabled)
        End Using
    End Sub

    <Test>
    Public Sub ANewBankRemittanceKeepsNoBankDataOfTheLast()
        Dim Bank As Object = Value("INSERT INTO Tb_Banks (Bank_Name, Code_Type, Code_No) VALUES ('Middle Bank', 'SWIFT', 'MIDBXX') RETURNING ID")
        Using Frm As New FrmRemitBank(0, New ClsPermission(currentLoginUserId, 6510, currentLoginBranchId))
            Frm.Show()
            Dim Maturity As DateTimePicker = FindControl(Frm, "DtpMaturityDate")
            ' The fresh values are taken before anything is filled in, for comparison after the
            ' save.
            Dim Fresh As String = FindControl(Frm, "CmbIntermediaryBank").Text & " " & Maturity.Value.Date & " " & FindControl(Frm, "LblCodeType").Text
            Fill(Frm, "Sami Adel", "Nour Issa", "500")
            FindControl(Frm, "CmbBank").Text = "Middle Bank"
            ' The KeyDown handler is invoked directly with Enter, as if the user pressed it in the
            ' bank box.
            Run(Frm, "CmbBank_KeyDown", FindControl(Frm, "CmbBank"), New KeyEventArgs(Keys.Enter))
            CType(FindControl(Frm, "CmbIntermediaryBank"), ComboBox).SelectedValue = Bank
            Maturity.Value = Today.AddDays(2)
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            ' After the save, the intermediary bank, maturity date and code type must be back to
            ' the fresh values, not those of the remittance just saved.
            Assert.AreEqual(Fresh, FindControl(Frm, "CmbIntermediaryBank").Text & " " & Maturity.Value.Date & " " & FindControl(Frm, "LblCodeType").Text)
        End Using
    End Sub

    <Test>
    Public Sub ABankFoundByItsNameBringsItsAddress()
        ClsDb.ExecuteNonQuery("INSERT INTO Tb_Banks (Bank_Name, Bank_Address, Code_No) VALUES ('Found Bank', 'Harbour Street', 'FNDBXX')")
        Using Frm As New FrmRemitBank(0, New ClsPermission(currentLoginUserId, 6510, currentLoginBranchId))
            Frm.Show()
            FindControl(Frm, "CmbBank").Text = "Found Bank"
            Run(Frm, "CmbBank_KeyDown", FindControl(Frm, "CmbBank"), New KeyEventArgs(Keys.Enter))
            ' Entering the bank name and pressing Enter fills in the address and code of the
            ' matching Tb_Banks row.
            Assert.AreEqual("Harbour Street FNDBXX", FindControl(Frm, "TxtBankAddress").Text & " " & FindControl(Frm, "TxtBankCode").Text)
        End Using
    End Sub

    <Test>
    Public Sub ProfitIsWhatTheReceiptBringsLessWhatTheSendingCosts()
        ' 1000 sold at 1320 with 1 % taken, 980 bought back at 1300 with 10 paid to the agent.
        Using Frm As New FrmRemitProfitCalc(Usd, "RemitTest", 1000, 20, Main, "Main", 1320000, 1320, 13200, 1,
                                            Usd, "RemitTest", 980, 1, 10, 2)
            ' The results list is the form's first control.
            Dim Rows As ListView.ListViewItemCollection = CType(Frm.Controls(0), ListView).Items
            ' The profit is read from the fourth column of the last row: 1000 + 10 − 980 − 10 =
            ' 20.
            Assert.AreEqual(1000 + 10 - 980 - 10, Number(Rows(Rows.Count - 1).SubItems(3).Text))
        End Using
    End Sub

    ' The remittance screens' common entries: the currencies, a cash receipt and the account of the remittances our branches pay.
    Private Sub Fill(ByVal Frm As Form, ByVal Sender As String, ByVal Beneficiary As String, ByVal Amount As String)
        ' With Usd as the remittance currency and Main as the receipt currency, the receipt amount
        ' is the remittance amount × 1320.
        CType(FindControl(Frm, "CmbRemitCurrency"), ComboBox).SelectedValue = Usd
        CType(FindControl(Frm, "CmbRecCurrency"), ComboBox).SelectedValue = Main
        CType(FindControl(Frm, "CmbSenCurrency"), ComboBox).SelectedValue = Usd
        ' The first sending account is taken, whatever it is.
        CType(FindControl(Frm, "CmbSenAccount"), ComboBox).SelectedIndex = 0
        FindControl(Frm, "CmbSender").Text = Sender
        FindControl(Frm, "CmbBeneficiary").Text = Beneficiary
        FindControl(Frm, "TxtRemitAmount").Text = Amount
    End Sub

    ' A column of the remittance.
    Private Function Remit(ByVal Column As String, ByVal Id As Integer) As Object
        ' Column is placed into the SQL text as written, while Id is bound as @0.
        Return Value("SELECT " & Column & " FROM Tb_Rem_Storage WHERE ID = @0", Id)
    End Function
End Class
