Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Tellers (FrmTellers) and the list of teller transactions (FrmTransactions) on the company
''' database of the tests.
''' </summary>
<TestFixture>
Public Class ExchangeTest
    ''' <summary>
    ''' One teller goes through its whole life here: saved new, reopened and changed, then deleted.
    ''' Each stage reads back what the one before left in the database and in the form's lists, so
    ''' the stages can't be reordered.
    ''' </summary>
    <Test>
    Public Sub TellerIsAddedEditedAndDeleted()
        Using Frm As New FrmTellers
            Frm.Show()
            FindControl(Frm, "TxtName").Text = "Front desk"
            Dim Account As ComboBox = FindControl(Frm, "CmbAccount")
            Account.Text = "110201"
            ' Enter goes through the box's window procedure, then its LostFocus is raised
            ' directly, since the box never truly holds focus here. The save expects the typed
            ' code 110201 to end up as account ID 202.
            KeyPress(Account, ChrW(13))
            GetType(Control).GetMethod("OnLostFocus", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Account, {EventArgs.Empty})
            Dim Available As ListView = FindControl(Frm, "LstCurrencies"), Chosen As ListView = FindControl(Frm, "LstTellerCurrencies")
            ' Counted before any currency moves. Reopened, the teller must leave All - 1
            ' available. More than one is needed so that a second can still be moved later.
            Dim All As Integer = Available.Items.Count
            Assert.Greater(All, 1)
            CType(FindControl(Frm, "TabTeller"), TabControl).SelectedIndex = 1
            Available.Items(0).Selected = True
            Click(Frm, "BtnMove")
            ' The fraction shows at the read-back that the limit isn't rounded. Reopened, the form
            ' shows it with a group separator, as 1,500.5.
            FindControl(Frm, "TxtMaximum").Text = "1500.5"
            ' Contains is used because Said's result ends with its separator and may hold more
            ' than one box's text.
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Dim Id As Integer = Value("SELECT max(ID) FROM Tb_ExcTeller WHERE Teller_Desc = 'Front desk'")
            Assert.AreEqual(202, Value("SELECT Account_ID FROM Tb_ExcTeller WHERE ID = @0", Id))
            Assert.AreEqual(1500.5D, Value("SELECT Teller_Limit FROM Tb_ExcTeller WHERE ID = @0", Id))

            ' Opened again: the allowed currency, the others still available; one more is added
            ' before it, the name and limit change and the teller is set inactive.
            Dim Tellers As ListView = FindControl(Frm, "LstTellers")
            ' Selecting a teller's item, matched by the ID in its Tag, loads that teller into the
            ' fields and lists checked next.
            Tellers.Items.Cast(Of ListViewItem).First(Function(x) Val(x.Tag) = Id).Selected = True
            Assert.AreEqual("1,500.5", FindControl(Frm, "TxtMaximum").Text)
            Assert.AreEqual(1, Chosen.Items.Count)
            Assert.AreEqual(All - 1, Available.Items.Count)
            ' This is the currency saved first. After the added one moves above it, it is expected
            ' at Currency_Order 1, the added one then holding order 0.
            Dim First As Object = Chosen.Items(0).Tag
            CType(FindControl(Frm, "TabTeller"), TabControl).SelectedIndex = 1
            Available.Items(0).Selected = True
            Click(Frm, "BtnMove")
            ' The added currency lands last, at index 1; BtnUp moves it to the top.
            Chosen.Items(1).Selected = True
            Click(Frm, "BtnUp")
            FindControl(Frm, "TxtName").Text = "Back desk"
            FindControl(Frm, "TxtMaximum").Text = "200"
            CType(FindControl(Frm, "ChkActivate"), CheckBox).Checked = False
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual("Back desk", Value("SELECT Teller_Desc FROM Tb_ExcTeller WHERE ID = @0", Id))
            Assert.AreEqual(200, Value("SELECT Teller_Limit FROM Tb_ExcTeller WHERE ID = @0", Id))
            Assert.IsFalse(Value("SELECT IS_Active FROM Tb_ExcTeller WHERE ID = @0", Id))
            Assert.AreEqual(First, Value("SELECT Currency_ID FROM Viw_ExcTeller_Det WHERE Parent_ID = @0 AND Currency_Order = 1", Id))
            Assert.AreEqual(2, Value("SELECT count(*) FROM Viw_ExcTeller_Det WHERE Parent_ID = @0", Id))

            ' Deleting takes the teller's detail rows too, as the check on the table behind the
            ' view shows.
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnDelete")))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_ExcTeller WHERE ID = @0", Id))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_ExcTeller_Det WHERE Parent_ID = @0", Id))
        End Using
    End Sub

    <Test>
    Public Sub WithoutNameNothingIsSaved()
        ' A name of a single space is refused with message 452. The counts before and after must
        ' match, whatever other tests have added.
        Dim Before As Object = Value("SELECT count(*) FROM Tb_ExcTeller")
        Using Frm As New FrmTellers
            Frm.Show()
            FindControl(Frm, "TxtName").Text = " "
            StringAssert.Contains(getLanguage(452), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(Before, Value("SELECT count(*) FROM Tb_ExcTeller"))
    End Sub

    <Test>
    Public Sub TellerOfATransactionIsNotDeleted()
        Dim Tellers() As Integer = AddTellers()
        AddTransaction(Tellers, "2024-05-01", Nothing)
        Using Frm As New FrmTellers
            Frm.Show()
            CType(FindControl(Frm, "LstTellers"), ListView).Items.Cast(Of ListViewItem).First(Function(x) Val(x.Tag) = Tellers(0)).Selected = True
            ' Tellers(0) is the sending teller of a transaction, so its deletion is refused with
            ' message 177 and its row stays.
            StringAssert.Contains(getLanguage(177), Said(Sub() Click(Frm, "BtnDelete")))
        End Using
        Assert.AreEqual(1, Value("SELECT count(*) FROM Tb_ExcTeller WHERE ID = @0", Tellers(0)))
    End Sub

    <Test>
    Public Sub TransactionsOfTheDatesAreListedConfirmedOnesWhenAsked()
        Dim Tellers() As Integer = AddTellers()
        ' The three transactions fall on the first day of the range at 10:00 with no confirm
        ' state, on the last day at 23:30 confirmed, and on the day after as unconfirmed. The last
        ' is past the to-date and never listed. The 23:30 one shows the to-date takes in its whole
        ' day, and it is listed only once confirmed ones are asked for.
        Dim Open As Integer = AddTransaction(Tellers, "2024-03-01 10:00", Nothing)
        Dim Confirmed As Integer = AddTransaction(Tellers, "2024-03-05 23:30", True)
        AddTransaction(Tellers, "2024-03-06", False)
        Using Frm As New FrmTransactions(New ClsPermission(currentLoginUserId, 6005, currentLoginBranchId))
            Frm.Show()
            Dim FromDate As DateTimePicker = FindControl(Frm, "DtpFromDate"), ToDate As DateTimePicker = FindControl(Frm, "DtpToDate")
            FromDate.Value = #3/1/2024# : FromDate.Checked = True
            ToDate.Value = #3/5/2024# : ToDate.Checked = True
            ' All three transactions go to Tellers(1), so this filter keeps them all; only dates
            ' and confirm state tell them apart.
            CType(FindControl(Frm, "CmbToTeller"), ComboBox).SelectedValue = Tellers(1)
            Dim Grid As DataGridView = FindControl(Frm, "DgvTransactions")
            Click(Frm, "BtnPreview")
            ' Arrays are compared element by element, so the grid's row order counts.
            Assert.AreEqual({Open}, Ids(Grid))
            Assert.AreEqual("Box A", Grid.Rows(0).Cells("ColTellerFrom").Value)
            Assert.AreEqual("Box B", Grid.Rows(0).Cells("ColTellerTo").Value)
            CType(FindControl(Frm, "ChkShowConfirmTransaction"), CheckBox).Checked = True
            Click(Frm, "BtnPreview")
            Assert.AreEqual({Open, Confirmed}, Ids(Grid))
        End Using
    End Sub

    Private Function AddTellers() As Integer()
        Return ClsDb.ExecuteQueryResultTable("INSERT INTO Tb_ExcTeller (Branch_ID, Account_ID, Teller_Desc) VALUES (@0, 201, 'Box A'), (@0, 202, 'Box B') RETURNING ID",
                                             currentLoginBranchId).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray
    End Function

    ''' <summary>
    ''' A Confirm of Nothing is stored as NULL. Tran_No is 1 for every transaction, so the tests
    ''' tell them apart by ID.
    ''' </summary>
    Private Function AddTransaction(ByVal Tellers() As Integer, ByVal TranDate As String, ByVal Confirm As Object) As Integer
        Return Value("INSERT INTO Tb_ExcTransactions (Tran_No, Tran_Date, Branch_ID_F, Teller_ID_F, Branch_ID_To, Teller_ID_To, Confirm_Status) " &
                     "VALUES (1, @0, @1, @2, @1, @3, @4) RETURNING ID", TranDate, currentLoginBranchId, Tellers(0), Tellers(1), Confirm)
    End Function

    Private Function Ids(ByVal Grid As DataGridView) As Integer()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("ColId").Value)).ToArray
    End Function
End Class
