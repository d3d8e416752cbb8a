Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Tellers (FrmTellers) and the list of teller transactions (FrmTransactions) on the company
''' database of the tests.
''' </summary>
<TestFixture>
Public Class ExchangeTest
    <SetUp>
    Public Sub Open()
        TestCompany.Open()
    End Sub

    <Test>
    Public Sub TellerIsAddedEditedAndDeleted()
        Using Frm As New FrmTellers
            Frm.Show()
            C(Frm, "TxtName").Text = "Front desk"
            Dim Account As ComboBox = C(Frm, "CmbAccount")
            Account.Text = "110201"
            KeyPress(Account, ChrW(13))
            GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Account, {EventArgs.Empty})
            Dim Available As ListView = C(Frm, "LstCurrencies"), Chosen As ListView = C(Frm, "LstTellerCurrencies")
            Dim All As Integer = Available.Items.Count
            Assert.Greater(All, 1)
            CType(C(Frm, "TabTeller"), TabControl).SelectedIndex = 1
            Available.Items(0).Selected = True
            Click(Frm, "BtnMove")
            C(Frm, "TxtMaximum").Text = "1500.5"
            StringAssert.Contains(getLanguage(170), CompanyDatabase.Said(Sub() Click(Frm, "BtnSave")))
            Dim Id As Integer = Value("max(ID)", "Tb_ExcTeller WHERE Teller_Desc = 'Front desk'")
            Assert.AreEqual(202, Value("Account_ID", "Tb_ExcTeller WHERE ID = " & Id))
            Assert.AreEqual(1500.5D, Value("Teller_Limit", "Tb_ExcTeller WHERE ID = " & Id))

            ' Opened again: the allowed currency, the others still available; one more is added
            ' before it, the name and limit change and the teller is set inactive.
            Dim Tellers As ListView = C(Frm, "LstTellers")
            Tellers.Items.Cast(Of ListViewItem).First(Function(x) Val(x.Tag) = Id).Selected = True
            Assert.AreEqual("1,500.5", C(Frm, "TxtMaximum").Text)
            Assert.AreEqual(1, Chosen.Items.Count)
            Assert.AreEqual(All - 1, Available.Items.Count)
            Dim First As Object = Chosen.Items(0).Tag
            CType(C(Frm, "TabTeller"), TabControl).SelectedIndex = 1
            Available.Items(0).Selected = True
            Click(Frm, "BtnMove")
            Chosen.Items(1).Selected = True
            Click(Frm, "BtnUp")
            C(Frm, "TxtName").Text = "Back desk"
            C(Frm, "TxtMaximum").Text = "200"
            CType(C(Frm, "ChkActivate"), CheckBox).Checked = False
            StringAssert.Contains(getLanguage(170), CompanyDatabase.Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual("Back desk", Value("Teller_Desc", "Tb_ExcTeller WHERE ID = " & Id))
            Assert.AreEqual(200, Value("Teller_Limit", "Tb_ExcTeller WHERE ID = " & Id))
            Assert.IsFalse(Value("IS_Active", "Tb_ExcTeller WHERE ID = " & Id))
            Assert.AreEqual(First, Value("Currency_ID", "Viw_ExcTeller_Det WHERE Parent_ID = " & Id & " AND Currency_Order = 1"))
            Assert.AreEqual(2, Value("count(*)", "Viw_ExcTeller_Det WHERE Parent_ID = " & Id))

            StringAssert.Contains(getLanguage(170), CompanyDatabase.Said(Sub() Click(Frm, "BtnDelete")))
            Assert.AreEqual(0, Value("count(*)", "Tb_ExcTeller WHERE ID = " & Id))
            Assert.AreEqual(0, Value("count(*)", "Tb_ExcTeller_Det WHERE Parent_ID = " & Id))
        End Using
    End Sub

    <Test>
    Public Sub WithoutNameNothingIsSaved()
        Dim Before As Object = Value("count(*)", "Tb_ExcTeller")
        Using Frm As New FrmTellers
            Frm.Show()
            C(Frm, "TxtName").Text = " "
            StringAssert.Contains(getLanguage(452), CompanyDatabase.Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(Before, Value("count(*)", "Tb_ExcTeller"))
    End Sub

    <Test>
    Public Sub TellerOfATransactionIsNotDeleted()
        Dim Tellers() As Integer = AddTellers()
        AddTransaction(Tellers, "2024-05-01", "NULL")
        Using Frm As New FrmTellers
            Frm.Show()
            CType(C(Frm, "LstTellers"), ListView).Items.Cast(Of ListViewItem).First(Function(x) Val(x.Tag) = Tellers(0)).Selected = True
            StringAssert.Contains(getLanguage(177), CompanyDatabase.Said(Sub() Click(Frm, "BtnDelete")))
        End Using
        Assert.AreEqual(1, Value("count(*)", "Tb_ExcTeller WHERE ID = " & Tellers(0)))
    End Sub

    <Test>
    Public Sub TransactionsOfTheDatesAreListedConfirmedOnesWhenAsked()
        Dim Tellers() As Integer = AddTellers()
        Dim Open As Integer = AddTransaction(Tellers, "2024-03-01 10:00", "NULL")
        Dim Confirmed As Integer = AddTransaction(Tellers, "2024-03-05 23:30", "true")
        AddTransaction(Tellers, "2024-03-06", "false")
        Using Frm As New FrmTransactions(New ClsPermission(currentLoginUserId, 6005, currentLoginBranchId))
            Frm.Show()
            Dim FromDate As DateTimePicker = C(Frm, "DtpFromDate"), ToDate As DateTimePicker = C(Frm, "DtpToDate")
            FromDate.Value = #3/1/2024# : FromDate.Checked = True
            ToDate.Value = #3/5/2024# : ToDate.Checked = True
            CType(C(Frm, "CmbToTeller"), ComboBox).SelectedValue = Tellers(1)
            Dim Grid As DataGridView = C(Frm, "DgvTransactions")
            Click(Frm, "BtnPreview")
            Assert.AreEqual({Open}, Ids(Grid))
            Assert.AreEqual("Box A", Grid.Rows(0).Cells("ColTellerFrom").Value)
            Assert.AreEqual("Box B", Grid.Rows(0).Cells("ColTellerTo").Value)
            CType(C(Frm, "ChkShowConfirmTransaction"), CheckBox).Checked = True
            Click(Frm, "BtnPreview")
            Assert.AreEqual({Open, Confirmed}, Ids(Grid))
        End Using
    End Sub

    Private Function AddTellers() As Integer()
        Return ClsDb.ExecuteQueryResultTable("INSERT INTO Tb_ExcTeller (Branch_ID, Account_ID, Teller_Desc) VALUES (" & currentLoginBranchId & ", 201, 'Box A'), (" &
                                             currentLoginBranchId & ", 202, 'Box B') RETURNING ID").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray
    End Function

    Private Function AddTransaction(ByVal Tellers() As Integer, ByVal TranDate As String, ByVal Confirm As String) As Integer
        Return ClsDb.ExecuteQueryResultTable("INSERT INTO Tb_ExcTransactions (Tran_No, Tran_Date, Branch_ID_F, Teller_ID_F, Branch_ID_To, Teller_ID_To, Confirm_Status) " &
                                             "VALUES (1, '" & TranDate & "', " & currentLoginBranchId & ", " & Tellers(0) & ", " & currentLoginBranchId & ", " & Tellers(1) & ", " &
                                             Confirm & ") RETURNING ID").Rows(0)(0)
    End Function

    Private Function Ids(ByVal Grid As DataGridView) As Integer()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("ColId").Value)).ToArray
    End Function

    Private Function Value(ByVal Column As String, ByVal TableWhere As String) As Object
        Return ClsDb.ExecuteQueryResultTable("SELECT " & Column & " FROM " & TableWhere).Rows(0)(0)
    End Function

    Private Function C(ByVal Frm As Form, ByVal Name As String) As Control
        Return Frm.Controls.Find(Name, True)(0)
    End Function

    Private Sub Click(ByVal Frm As Form, ByVal Name As String)
        CType(C(Frm, Name), Button).PerformClick()
    End Sub

    Private Sub KeyPress(ByVal Ctl As Control, ByVal Key As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl, {New KeyPressEventArgs(Key)})
    End Sub
End Class
