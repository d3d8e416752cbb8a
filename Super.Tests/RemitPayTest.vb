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
    Private Main As Integer

    <OneTimeSetUp>
    Public Sub FindMainCurrency()
        Main = Scalar("SELECT F_Main_Currency(" & currentLoginBranchId & ")")
    End Sub

    <Test>
    Public Sub PaidInPartThenInFullTheRemainderFollows()
        Dim No As Long = Send(1000, 20, Main, 0)
        Using Frm As New FrmPaidRemit(0, New ClsPermission(currentLoginUserId, 6507, currentLoginBranchId))
            Said(Sub() Frm.Show(), No)
            Assert.AreEqual(980, N(C(Frm, "TxtPayDeserve").Text))
            C(Frm, "CmbReceiver").Text = "Rami Salem"
            C(Frm, "TxtPayDeserve").Text = "500"
            Assert.AreEqual(480, N(C(Frm, "TxtPayRemainder").Text))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual(480, Owed(No))

            ' The next payment of the remittance settles what is left, by a bank cheque.
            Said(Sub() Click(Frm, "BtnNew"), No)
            Assert.AreEqual(480, N(C(Frm, "TxtPayDeserve").Text))
            Assert.AreEqual(500, N(C(Frm, "LblRemitTotalPaid").Text))
            C(Frm, "CmbReceiver").Text = "Rami Salem"
            CType(C(Frm, "CmbPayMethod"), ComboBox).SelectedIndex = 1
            Dim Lnk As LinkLabel = C(Frm, "LnkCheck")
            Said(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Lnk, {New LinkLabelLinkClickedEventArgs(Lnk.Links(0))}))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual(0, Owed(No))
            Assert.AreEqual("CH-1 480", Scalar("SELECT c.Check_No || ' ' || c.Check_Value FROM Tb_Checks_Info c JOIN Tb_Rem_Paid p ON p.ID = c.Move_ID " &
                                               "JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID WHERE s.R_UID = " & No))
            Assert.AreEqual(0, Scalar("SELECT count(*) FROM Tb_AccEntry e JOIN Tb_Rem_Paid p ON e.KindEntry = 76 AND e.MoveID = p.ID " &
                                      "JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID WHERE s.R_UID = " & No & " AND " & Unbalanced("e.ID") & " <> 0"))

            ' The last payment read back, and its receipt previewed.
            Click(Frm, "BtnLast")
            Assert.AreEqual(480, N(C(Frm, "TxtPayDeserve").Text))
            Assert.AreEqual(0, N(C(Frm, "TxtPayRemainder").Text))
            Click(Frm, "BtnPrint")
            Dim Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
            Dim Report As Microsoft.Reporting.WinForms.LocalReport = CType(C(Viewer, "RptViewer"), Microsoft.Reporting.WinForms.ReportViewer).LocalReport
            Assert.AreEqual(No, Report.DataSources(0).Value.Rows(0)("R_UID"))
            Assert.AreEqual("Rami", Report.DataSources(0).Value.Rows(0)("F_Name_By"))
            Viewer.Close()
        End Using

        ' The payments of the remittance list both.
        Using Movements As New FrmPaidMovements(No)
            Movements.Show()
            Assert.AreEqual(2, CType(C(Movements, "DgvPaids"), DataGridView).Rows.Count)
            Assert.AreEqual(980, N(C(Movements, "LblRemitTotalPaid").Text))
            Assert.AreEqual(0, N(C(Movements, "LblRemitRemainder").Text))
        End Using
    End Sub

    <Test>
    Public Sub WithoutReceiverBeyondWhatIsOwedOrWithoutChequeNoNothingIsPaid()
        Dim No As Long = Send(300, 0, Main, 0)
        Using Frm As New FrmPaidRemit(0, New ClsPermission(currentLoginUserId, 6507, currentLoginBranchId))
            Said(Sub() Frm.Show(), No)
            StringAssert.Contains(getLanguage(955), Said(Sub() Click(Frm, "BtnSave")))
            C(Frm, "CmbReceiver").Text = "Lina Haddad"
            C(Frm, "TxtPayDeserve").Text = "301"
            StringAssert.Contains(getLanguage(371), Said(Sub() Click(Frm, "BtnSave")))
            C(Frm, "TxtPayDeserve").Text = "300"
            CType(C(Frm, "CmbPayMethod"), ComboBox).SelectedIndex = 1
            StringAssert.Contains(getLanguage(357), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(300, Owed(No))
    End Sub

    <Test>
    Public Sub DepositedIntoAnAccountFromItsSearchTab()
        Dim No As Long = Send(700, 0, Main, 0)
        Using Frm As New FrmDepositRemit(0, New ClsPermission(currentLoginUserId, 6508, currentLoginBranchId))
            Frm.Show()
            C(Frm, "TxtSearchGeneralNo").Text = No
            Click(Frm, "BtnPreview")
            Assert.AreEqual(1, CType(C(Frm, "DgvResult"), DataGridView).Rows.Count)
            Click(Frm, "BtnPaid")
            Assert.AreSame(C(Frm, "TabPagePaid"), CType(C(Frm, "TabPaid"), TabControl).SelectedTab)
            Assert.AreEqual(700, N(C(Frm, "TxtPayDeserve").Text))
            Account(C(Frm, "CmbPayAccount"), "210101")
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(0, Owed(No))
        Dim Id As Object = Scalar("SELECT p.ID FROM Tb_Rem_Paid p JOIN Tb_Rem_Storage s ON s.ID = p.Rem_ID WHERE p.P_Kind = 77 AND s.R_UID = " & No)
        Assert.AreEqual(0, Scalar("SELECT " & Unbalanced("e.ID") & " FROM Tb_AccEntry e WHERE e.KindEntry = 77 AND e.MoveID = " & Id))
        ' Non-posting finds every payment's entry.
        Assert.AreEqual(0, Scalar("SELECT count(*) FROM Viw_Documents_RemittancesPaid d WHERE NOT EXISTS (SELECT 1 FROM Tb_AccEntry e " &
                                  "WHERE e.KindEntry = d.KindEntry AND e.MoveID = d.ID)"))
    End Sub

    <Test>
    Public Sub RedirectedToAnAgentForAnotherBeneficiary()
        Dim No As Long = Send(400, 0, Main, 0)
        Dim Agent As Object = Scalar("INSERT INTO Tb_Agents (Agent_Name, Account_ID) VALUES ('Redirect Agent', 204) RETURNING ID")
        Using Frm As New FrmRedirectRemit(0, New ClsPermission(currentLoginUserId, 6509, currentLoginBranchId))
            Frm.Show()
            Said(Sub() Click(Frm, "BtnNew"), No)
            Assert.AreEqual(400, N(C(Frm, "TxtRedDeserve").Text))
            C(Frm, "CmbBeneficiaryAlternative").Text = "Maya Khoury"
            Account(C(Frm, "CmbRedAccount"), "210101")
            CType(C(Frm, "CmbRedAgent"), ComboBox).SelectedValue = Agent
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(0, Owed(No))
        Assert.AreEqual("Maya Khoury Redirect Agent 204", Scalar("SELECT r.F_Name || ' ' || r.L_Name || ' ' || p.Agent_Name || ' ' || p.Paid_Account_ID " &
                                                                 "FROM Viw_Rem_Paid p JOIN Tb_Rem_Paid t ON t.ID = p.ID JOIN Tb_CardInfo r ON r.ID = t.Receiver_ID " &
                                                                 "WHERE p.P_Kind = 78 AND p.R_UID = " & No))
    End Sub

    <Test>
    Public Sub UndeliveredTotalShowsWhatIsStillToPayPerCurrencyAndAgent()
        Dim Cur As Object = Scalar("INSERT INTO Tb_Currencies (currency_name, Purchase_Price, Sale_Price) VALUES ('UndelivTest', 1, 1) RETURNING ID")
        ClsDb.ExecuteNonQuery("INSERT INTO Tb_Branch_Currencies (Branch_ID, Currecny_ID) VALUES (" & currentLoginBranchId & ", " & Cur & ")")
        Dim Agent As Object = Scalar("INSERT INTO Tb_Agents (Agent_Name, Account_ID) VALUES ('Aleppo Office', 221) RETURNING ID")
        Send(100, 0, Cur, Agent)
        Dim No As Long = Send(250, 10, Cur, 0)
        Scalar("CALL P_Tb_Rem_Paid_Ins(p_kind => 76, paid_date => LOCALTIMESTAMP::timestamp, rem_id => " & Scalar("SELECT ID FROM Tb_Rem_Storage WHERE R_UID = " & No) & ", " &
               "receiver_name => 'Part Payee', paid_account_id => 201, paid_currency_id => " & Cur & ", amount_owed => 40, amount_paid => 40, " &
               "total_paid_amount => 40, userid => " & currentLoginUserId & ", branchid => " & currentLoginBranchId & ")")
        Using Frm As New FrmRemitUnDelivtotal
            Frm.Show()
            CType(C(Frm, "CmbBranch"), ComboBox).SelectedValue = 0
            Click(Frm, "BtnPreview")
            Dim Grid As Telerik.WinControls.UI.RadGridView = C(Frm, "DgvResult")
            Dim Total As DataRow = CType(Grid.DataSource, DataTable).Select("Currency_ID = " & Cur)(0)
            Assert.AreEqual("2 340 40 300", String.Join(" ", Total("CountRemit"), N(Total("ExTotal_NoneDelivery")), N(Total("ExTotal_Paid")), N(Total("ExDeserveAmount"))))
            Dim Agents As DataRow() = CType(Grid.Templates(0).DataSource, DataTable).Select("Currency_ID = " & Cur, "Agent_Name")
            Assert.AreEqual("Aleppo Office 100, " & Scalar("SELECT Acc_Name FROM Tb_AccountsChart WHERE ID = 221") & " 200", String.Join(", ", Agents.Select(Function(a) a("Agent_Name") & " " & N(a("DeserveAmount")))))
        End Using
    End Sub

    ' A remittance received in cash in the main currency and sent in Currency to the account of the
    ' remittances our branches pay, through the office Agent (0 none); its general number.
    Private Function Send(ByVal Amount As Double, ByVal Commission As Double, ByVal Currency As Object, ByVal Agent As Object) As Long
        Dim Id As Object = Scalar("CALL P_Tb_Rem_Storage_Ins(r_kind => 71, r_date => LOCALTIMESTAMP::timestamp, r_currency_id => " & Currency & ", " &
                                  "r_amount => " & Amount & ", r_commission_v => " & Commission & ", sender_name => 'Adel Nasser', beneficiary_name => 'Hadi Salem', " &
                                  "beneficiary_phones => '0933', account_id_in => 201, currency_id_in => " & Main & ", amount_in => " & Amount & ", " &
                                  "net_amount_in => " & Amount & ", account_id_out => 221, agent_id => " & Agent & ", currency_id_out => " & Currency & ", " &
                                  "amount_out => " & Amount - Commission & ", net_amount_out => " & Amount - Commission & ", userid => " & currentLoginUserId & ", " &
                                  "branchid => " & currentLoginBranchId & ")")
        Return Scalar("SELECT R_UID FROM Tb_Rem_Storage WHERE ID = " & Id)
    End Function

    ' What the remittance still owes.
    Private Function Owed(ByVal No As Long) As Decimal
        Return Scalar("SELECT DeserveAmount FROM Viw_Rem_ReadyToPay WHERE R_UID = " & No)
    End Function

    ' What the entry Entry leaves unbalanced in the main currency.
    Private Function Unbalanced(ByVal Entry As String) As String
        Return "(SELECT COALESCE(sum(d.ExchangeValue), 0) FROM Tb_AccEntry_Det d WHERE d.Entry_ID = " & Entry & ")"
    End Function

    ' A typed account looked up with Enter.
    Private Sub Account(ByVal Cmb As ComboBox, ByVal Text As String)
        Cmb.Text = Text
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Cmb, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Private Function Scalar(ByVal Sql As String) As Object
        Return ClsDb.ExecuteQueryResultTable(Sql).Rows(0)(0)
    End Function

    ' A number as the screens show it.
    Private Function N(ByVal Text As Object) As Double
        Return Val(Text.ToString.Replace(",", ""))
    End Function

    Private Function C(ByVal Frm As Form, ByVal Name As String) As Control
        Return Frm.Controls.Find(Name, True)(0)
    End Function

    Private Sub Click(ByVal Frm As Form, ByVal Name As String)
        CType(C(Frm, Name), Button).PerformClick()
    End Sub

    ' Runs Act as CompanyDatabase.Said does, choosing the remittance No in the search for a remittance to pay and giving a cheque its number.
    Private Function Said(ByVal Act As Action, Optional ByVal No As Long = 0) As String
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 For Each Search As Form In Application.OpenForms.OfType(Of FrmSearchRemitToPaid).Where(Function(f) f.Visible).ToList
                                     C(Search, "TxtSearchGeneralNo").Text = No
                                     Click(Search, "BtnPreview")
                                     Click(Search, "BtnOk")
                                 Next
                                 For Each Cheque As Form In Application.OpenForms.OfType(Of FrmCheckData).Where(Function(f) f.Visible).ToList
                                     C(Cheque, "TxtCheckNo").Text = "CH-1"
                                     Click(Cheque, "BtnOk")
                                 Next
                             End Sub
        Tmr.Start()
        Said = CompanyDatabase.Said(Act)
        Tmr.Stop()
    End Function
End Class
