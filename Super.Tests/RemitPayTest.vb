Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' The paying side of remittances through its screens, on the company database of the tests: a
''' remittance sent to the account of the remittances our branches pay is paid at the counter in
''' part and then in full (FrmPaidRemit), deposited into an account (FrmDepositRemit), redirected
''' to an agent (FrmRedirectRemit); what is still to pay shows per currency and agent
''' (FrmRemitUnDelivtotal).
''' </summary>
<TestFixture>
Public Class RemitPayTest
    ''' <summary>
    ''' ID of the login branch's main currency, looked up once; the tests send their remittances in
    ''' it.
    ''' </summary>
    Private Main As Integer

    <OneTimeSetUp>
    Public Sub FindMainCurrency()
        ' Runs after CompanyDatabase.Open, as NUnit runs a SetUpFixture's one-time setup before
        ' the fixtures under it.
        Main = Value("SELECT F_Main_Currency(@0)", currentLoginBranchId)
    End Sub

    <Test>
    Public Sub PaidInPartThenInFullTheRemainderFollows()
        Dim No As Long = SendRemittance(1000, 20, Main, 0)
        Using Frm As New FrmPaidRemit(0, New ClsPermission(currentLoginUserId, 6507, currentLoginBranchId))
            ' Showing the form brings up the search for a remittance to pay. Said answers it with
            ' Choose, so the form opens on remittance No.
            Said(Of FrmSearchRemitToPaid)(AddressOf Frm.Show, Sub(Search) Choose(Search, No))
            Assert.AreEqual(980, Number(FindControl(Frm, "TxtPayDeserve").Text))
            FindControl(Frm, "CmbReceiver").Text = "Rami Salem"
            FindControl(Frm, "TxtPayDeserve").Text = "500"
            ' The remainder follows the amount typed: 980 - 500 = 480.
            Assert.AreEqual(480, Number(FindControl(Frm, "TxtPayRemainder").Text))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual(480, Owed(No))

            ' The next payment of the remittance settles what is left, by a bank cheque.
            Said(Of FrmSearchRemitToPaid)(Sub() Click(Frm, "BtnNew"), Sub(Search) Choose(Search, No))
            Assert.AreEqual(480, Number(FindControl(Frm, "TxtPayDeserve").Text))
            Assert.AreEqual(500, Number(FindControl(Frm, "LblRemitTotalPaid").Text))
            FindControl(Frm, "CmbReceiver").Text = "Rami Salem"
            ' The second pay method needs the cheque details the link opens; without them the save
            ' is refused, as the next test shows.
            CType(FindControl(Frm, "CmbPayMethod"), ComboBox).SelectedIndex = 1
            Dim Lnk As LinkLabel = FindControl(Frm, "LnkCheck")
            ' Raising OnLinkClicked for the link's first link stands for a click. Said fills in
            ' the cheque dialog it opens and closes it with Ok.
            Said(Of FrmCheckData)(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Lnk, {New LinkLabelLinkClickedEventArgs(Lnk.Links(0))}),
                                  Sub(Cheque)
                                      FindControl(Cheque, "TxtCheckNo").Text = "CH-1"
                                      Click(Cheque, "BtnOk")
                                  End Sub)
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual(0, Owed(No))
            ' The cheque is kept with its number and the 480 it pays, tied to the payment through
            ' Move_ID.
            Assert.AreEqual("CH-1 480", Value("SELECT c.Check_No || ' ' || c.Check_Value FROM Tb_Checks_Info c JOIN Tb_Rem_Paid p ON p.ID = c.Move_ID " &
                                               "JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID WHERE s.R_UID = @0", No))
            ' Each payment's entry, of kind 76, must leave nothing unbalanced. A missing or
            ' single-line entry gives Unbalanced no row, so Value fails on it, which also checks
            ' that each entry exists.
            For Each Paid As DataRow In ClsDb.ExecuteQueryResultTable("SELECT p.ID FROM Tb_Rem_Paid p JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID WHERE s.R_UID = @0", No).Rows
                Assert.AreEqual(0, Unbalanced(76, Paid(0)))
            Next

            ' The last payment read back, and its receipt previewed.
            Click(Frm, "BtnLast")
            Assert.AreEqual(480, Number(FindControl(Frm, "TxtPayDeserve").Text))
            Assert.AreEqual(0, Number(FindControl(Frm, "TxtPayRemainder").Text))
            Click(Frm, "BtnPrint")
            ' Last takes the viewer opened most recently, the one BtnPrint brought up.
            Dim Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
            Dim Report As Microsoft.Reporting.WinForms.LocalReport = CType(FindControl(Viewer, "RptViewer"), Microsoft.Reporting.WinForms.ReportViewer).LocalReport
            Assert.AreEqual(No, Report.DataSources(0).Value.Rows(0)("R_UID"))
            ' The report holds the receiver's first name alone, split from the full name typed.
            Assert.AreEqual("Rami", Report.DataSources(0).Value.Rows(0)("F_Name_By"))
            Viewer.Close()
        End Using

        ' The payments of the remittance list both.
        Using Movements As New FrmPaidMovements(No)
            ' Both payments are listed for the remittance, totalling 500 + 480 = 980 with nothing
            ' left.
            Movements.Show()
            Assert.AreEqual(2, CType(FindControl(Movements, "DgvPaids"), DataGridView).Rows.Count)
            Assert.AreEqual(980, Number(FindControl(Movements, "LblRemitTotalPaid").Text))
            Assert.AreEqual(0, Number(FindControl(Movements, "LblRemitRemainder").Text))
        End Using
    End Sub

    <Test>
    Public Sub WithoutReceiverBeyondWhatIsOwedOrWithoutChequeNoNothingIsPaid()
        ' Three saves are refused in turn: no receiver (message 955), 301 against the 300 owed
        ' (371), then the cheque method without its details (357). Each cause is removed before
        ' the next save, so each refusal has one cause, and all 300 stay owed.
        Dim No As Long = SendRemittance(300, 0, Main, 0)
        Using Frm As New FrmPaidRemit(0, New ClsPermission(currentLoginUserId, 6507, currentLoginBranchId))
            Said(Of FrmSearchRemitToPaid)(AddressOf Frm.Show, Sub(Search) Choose(Search, No))
            StringAssert.Contains(getLanguage(955), Said(Sub() Click(Frm, "BtnSave")))
            FindControl(Frm, "CmbReceiver").Text = "Lina Haddad"
            FindControl(Frm, "TxtPayDeserve").Text = "301"
            StringAssert.Contains(getLanguage(371), Said(Sub() Click(Frm, "BtnSave")))
            FindControl(Frm, "TxtPayDeserve").Text = "300"
            CType(FindControl(Frm, "CmbPayMethod"), ComboBox).SelectedIndex = 1
            StringAssert.Contains(getLanguage(357), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(300, Owed(No))
    End Sub

    <Test>
    Public Sub ACommissionTypedInReadsBackAsSaved()
        ' A receipt of 227 less 7 (3.08 %) and its payment of 5 on 220.
        Dim No As Long = SendRemittance(227, 7, Main, 0)
        ' RETURNING hands back the stored remittance's ID, which the receipt screen opens.
        Dim Id As Object = Value("UPDATE Tb_Rem_Storage SET R_Commission_P = 3.08 WHERE R_UID = @0 RETURNING ID", No)
        Using Frm As New FrmReceiptRemit(Id, New ClsPermission(currentLoginUserId, 6505, currentLoginBranchId))
            Frm.Show()
            Assert.AreEqual(7, Number(FindControl(Frm, "TxtRemitCommValue").Text))
        End Using
        Using Frm As New FrmPaidRemit(0, New ClsPermission(currentLoginUserId, 6507, currentLoginBranchId))
            Said(Of FrmSearchRemitToPaid)(AddressOf Frm.Show, Sub(Search) Choose(Search, No))
            FindControl(Frm, "CmbReceiver").Text = "Rami Salem"
            ' With the second commission choice and 5 typed, the payment reads back 5 and a net of
            ' 220 - 5 = 215.
            CType(FindControl(Frm, "CmbPayComm"), ComboBox).SelectedIndex = 1
            FindControl(Frm, "TxtPayCommValue").Text = "5"
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Click(Frm, "BtnLast")
            ' Both figures go through Number, so only the values count, not their formatting.
            Assert.AreEqual("5 215", Number(FindControl(Frm, "TxtPayCommValue").Text) & " " & Number(FindControl(Frm, "TxtPayNet").Text))
        End Using
    End Sub

    <Test>
    Public Sub TheAccountMenuServesTheReceiptAccountShown()
        Dim No As Long = SendRemittance(200, 0, Main, 0)
        Using Frm As New FrmPaidRemit(0, New ClsPermission(currentLoginUserId, 6507, currentLoginBranchId))
            Said(Of FrmSearchRemitToPaid)(AddressOf Frm.Show, Sub(Search) Choose(Search, No))
            Dim Lbl As Control = FindControl(Frm, "LblRemitReceiptAccount")
            ' The menu key on the label (WM_CONTEXTMENU), as a right click sends it.
            GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Lbl, {Message.Create(Lbl.Handle, &H7B, Lbl.Handle, New IntPtr(-1))})
            Dim Account As Integer
            ' The balance screen must open on account 201, the account the remittance was received
            ' into.
            Said(Of FrmBalance)(AddressOf CType(Lbl.ContextMenuStrip.Items("CMnuBalance"), ToolStripMenuItem).PerformClick, Sub(Balance) Account = Balance.AccountId)
            Assert.AreEqual(201, Account)
        End Using
    End Sub

    <Test>
    Public Sub DepositedIntoAnAccountFromItsSearchTab()
        ' Deposited into account 210101, the payment of kind 77 settles all 700 and its entry
        ' balances.
        Dim No As Long = SendRemittance(700, 0, Main, 0)
        Using Frm As New FrmDepositRemit(0, New ClsPermission(currentLoginUserId, 6508, currentLoginBranchId))
            Frm.Show()
            FindControl(Frm, "TxtSearchGeneralNo").Text = No
            Click(Frm, "BtnPreview")
            Assert.AreEqual(1, CType(FindControl(Frm, "DgvResult"), DataGridView).Rows.Count)
            Click(Frm, "BtnPaid")
            ' BtnPaid moves the form to its payment tab, filled with the 700 owed.
            Assert.AreSame(FindControl(Frm, "TabPagePaid"), CType(FindControl(Frm, "TabPaid"), TabControl).SelectedTab)
            Assert.AreEqual(700, Number(FindControl(Frm, "TxtPayDeserve").Text))
            Account(FindControl(Frm, "CmbPayAccount"), "210101")
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(0, Owed(No))
        Dim Id As Object = Value("SELECT p.ID FROM Tb_Rem_Paid p JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID WHERE p.P_Kind = 77 AND s.R_UID = @0", No)
        Assert.AreEqual(0, Unbalanced(77, Id))
        ' Non-posting finds every payment's entry, and a payment by the general number of its remittance.
        Assert.AreEqual(CStr(No), Value("SELECT R_UID FROM Viw_Documents_RemittancesPaid WHERE ID = @0", Id))
        ' This counts over every paid remittance in the view, other tests' ones too: none may lack
        ' its entry.
        Assert.AreEqual(0, Value("SELECT count(*) FROM Viw_Documents_RemittancesPaid d WHERE NOT EXISTS (SELECT 1 FROM Tb_AccEntry e " &
                                  "WHERE e.KindEntry = d.KindEntry AND e.MoveID = d.ID)"))
    End Sub

    <Test>
    Public Sub RedirectedToAnAgentForAnotherBeneficiary()
        ' Redirected, the remittance owes nothing. The payment of kind 78 keeps the new
        ' beneficiary, the agent and 204, the account the agent was given.
        Dim No As Long = SendRemittance(400, 0, Main, 0)
        Dim Agent As Object = Value("INSERT INTO Tb_Agents (Agent_Name, Account_ID) VALUES ('Redirect Agent', 204) RETURNING ID")
        Using Frm As New FrmRedirectRemit(0, New ClsPermission(currentLoginUserId, 6509, currentLoginBranchId))
            Frm.Show()
            ' Unlike the payment screen, this one is shown first and the search comes with BtnNew.
            Said(Of FrmSearchRemitToPaid)(Sub() Click(Frm, "BtnNew"), Sub(Search) Choose(Search, No))
            Assert.AreEqual(400, Number(FindControl(Frm, "TxtRedDeserve").Text))
            FindControl(Frm, "CmbBeneficiaryAlternative").Text = "Maya Khoury"
            Account(FindControl(Frm, "CmbRedAccount"), "210101")
            CType(FindControl(Frm, "CmbRedAgent"), ComboBox).SelectedValue = Agent
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(0, Owed(No))
        Assert.AreEqual("Maya Khoury Redirect Agent 204", Value("SELECT r.F_Name || ' ' || r.L_Name || ' ' || p.Agent_Name || ' ' || p.Paid_Account_ID " &
                                                                 "FROM Viw_Rem_Paid p JOIN Tb_Rem_Paid t ON t.ID = p.ID JOIN Tb_CardInfo r ON r.ID = t.Receiver_ID " &
                                                                 "WHERE p.P_Kind = 78 AND p.R_UID = @0", No))
    End Sub

    <Test>
    Public Sub UndeliveredTotalShowsWhatIsStillToPayPerCurrencyAndAgent()
        ' A currency of its own at price 1 keeps other tests' remittances out of the totals. Sent
        ' are 100 through the agent and 250 - 10 = 240 with no agent, 340 in all. The 40 paid on
        ' the second leaves 300 owed: 100 for the agent, and 240 - 40 = 200 under the name of
        ' account 221, the account the remittances are sent to.
        Dim Cur As Integer = AddCurrency("UndelivTest", 1, 1)
        Dim Agent As Object = Value("INSERT INTO Tb_Agents (Agent_Name, Account_ID) VALUES ('Aleppo Office', 221) RETURNING ID")
        SendRemittance(100, 0, Cur, Agent)
        Dim No As Long = SendRemittance(250, 10, Cur, 0)
        ' The part payment goes straight through the paying procedure, with no screen.
        Value("CALL P_Tb_Rem_Paid_Ins(p_kind => 76, paid_date => LOCALTIMESTAMP::timestamp, rem_id => @0, " &
              "receiver_name => 'Part Payee', paid_account_id => 201, paid_currency_id => @1, amount_owed => 40, amount_paid => 40, " &
              "total_paid_amount => 40, userid => @2, branchid => @3)", Value("SELECT ID FROM Tb_Rem_Storage WHERE R_UID = @0", No), Cur, currentLoginUserId, currentLoginBranchId)
        Using Frm As New FrmRemitUnDelivtotal
            Frm.Show()
            CType(FindControl(Frm, "CmbBranch"), ComboBox).SelectedValue = 0
            Click(Frm, "BtnPreview")
            Dim Grid As Telerik.WinControls.UI.RadGridView = FindControl(Frm, "DgvResult")
            Dim Total As DataRow = CType(Grid.DataSource, DataTable).Select("Currency_ID = " & Cur)(0)
            Assert.AreEqual("2 340 40 300", String.Join(" ", Total("CountRemit"), Number(Total("ExTotal_NoneDelivery")), Number(Total("ExTotal_Paid")), Number(Total("ExDeserveAmount"))))
            ' Sorting by agent name fixes the order of the two lines for the comparison.
            Dim Agents As DataRow() = CType(Grid.Templates(0).DataSource, DataTable).Select("Currency_ID = " & Cur, "Agent_Name")
            Assert.AreEqual("Aleppo Office 100, " & Value("SELECT Acc_Name FROM Tb_AccountsChart WHERE ID = 221") & " 200", String.Join(", ", Agents.Select(Function(a) a("Agent_Name") & " " & Number(a("DeserveAmount")))))
        End Using
    End Sub

    ' What the remittance still owes.
    Private Function Owed(ByVal No As Long) As Decimal
        ' Fully paid remittances still read here, with 0 owed, as the checks after each full
        ' payment show.
        Return Value("SELECT DeserveAmount FROM Viw_Rem_ReadyToPay WHERE R_UID = @0", No)
    End Function

    ' A typed account looked up with Enter.
    Private Sub Account(ByVal Cmb As ComboBox, ByVal Text As String)
        Cmb.Text = Text
        ' OnKeyDown is raised with Enter directly, the box not holding focus under test; the form
        ' looks the typed account up on it.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Cmb, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ' The remittance No chosen in the search for a remittance to pay.
    Private Sub Choose(ByVal Search As Form, ByVal No As Long)
        FindControl(Search, "TxtSearchGeneralNo").Text = No
        Click(Search, "BtnPreview")
        ' Ok takes the remittance the preview found.
        Click(Search, "BtnOk")
    End Sub
End Class
