Imports System.Windows.Forms

''' <summary>
''' Cars and gold through their screens, on rows entered in their tables: galleries, cars and
''' cards with their purchase lines, expense types, gold items.
''' </summary>
<TestFixture>
Public Class CarsGoldTest
    ''' <summary>
    ''' Ids of the rows AddCarsAndGold inserts once for the whole fixture. Every test reads them,
    ''' and the tests that add rows of their own hang them under Group or under Ring's parent.
    ''' </summary>
    Private Gallery, Group, Car, Card1, Card2, CarSold, Card3, Type1, Type2, Ring, Chain As Integer

    ''' <summary>
    ''' Runs once before all tests, so every test shares these rows. The only lasting change a test
    ''' leaves on them is the 40 expense on Card2, which the inventory test saves and then expects
    ''' in its totals.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub AddCarsAndGold()
        ' Creates the main form's toolbar controls only when no control keyed ToolStripBar exists
        ' yet, so they are never added twice.
        If Not TestCompany.Forms.FrmMain.Controls.ContainsKey("ToolStripBar") Then TestCompany.Forms.FrmMain.CreateControlsForToolsbar()
        ' Value runs the statement with @0, @1 and so on bound to the trailing arguments and
        ' returns its single result, here the new row's id through RETURNING.
        Gallery = Value("INSERT INTO Tb_Gallery (GalleryName, BranchId) VALUES ('G1', @0) RETURNING Id", currentLoginBranchId)
        ' Cars form a two-level tree: the group has parent 0 and level 1, and each car points at
        ' it with level 2. The chart test finds the group among the root nodes by this id.
        Group = Value("INSERT INTO Tb_Car (CarNo, CarName, CarParent, CarLevel) VALUES ('T', 'Toyota', 0, 1) RETURNING Id")
        Car = Value("INSERT INTO Tb_Car (CarNo, CarName, CarParent, CarLevel) VALUES ('T1', 'Corolla', @0, 2) RETURNING Id", Group)
        CarSold = Value("INSERT INTO Tb_Car (CarNo, CarName, CarParent, CarLevel) VALUES ('T2', 'Camry', @0, 2) RETURNING Id", Group)
        ' Card1 and Card2 belong to Car and Card3 to CarSold, so Car has two cards and CarSold has
        ' one.
        Card1 = Value("INSERT INTO Tb_Car_Card (CarId) VALUES (@0) RETURNING Id", Car)
        Card2 = Value("INSERT INTO Tb_Car_Card (CarId) VALUES (@0) RETURNING Id", Car)
        Card3 = Value("INSERT INTO Tb_Car_Card (CarId) VALUES (@0) RETURNING Id", CarSold)
        ' A single property. Its value is stored per card in Tb_Car_Data, and the card search
        ' shows it as column Column1 headed by this name.
        Dim Colour As Integer = Value("INSERT INTO Tb_Car_Property (PropertyName, PropertyType, PropertyOrder) VALUES ('Colour', 0, 1) RETURNING Id")
        ' Tb_Car_Data is filled by position with no column list: card, property, value. @3 is
        ' Colour, so each card gets exactly one colour.
        ClsDb.ExecuteNonQuery("INSERT INTO Tb_Car_Data VALUES (@0, @3, 'White'), (@1, @3, 'Black'), (@2, @3, 'Red')", Card1, Card2, Card3, Colour)
        ' Lines in Gallery and currency 1: Card1 in at 20000, Card2 in at 15000, Card3 in at 18000
        ' and out at 21000. Input minus output leaves Card1 and Card2 at 1 and Card3 at 1 − 1 = 0.
        ' Both the sold-car search and the inventory rely on Card3 being out of stock.
        ClsDb.ExecuteNonQuery("INSERT INTO Tb_Car_Invoice_Det (InvoiceCarId, InvoiceGalleryId, InvoiceDate, InvoiceInput, InvoiceOutput, InvoicePrice, InvoiceCurrencyId) VALUES " &
                              "(@0, @3, '2020-01-10', 1, 0, 20000, 1), (@1, @3, '2020-01-11', 1, 0, 15000, 1), " &
                              "(@2, @3, '2020-01-12', 1, 0, 18000, 1), (@2, @3, '2020-02-01', 0, 1, 21000, 1)", Card1, Card2, Card3, Gallery)
        ' Two expense types in the login branch. The type-picker test looks for their names,
        ' Repair and Paint, in the line's list.
        Type1 = Value("INSERT INTO Tb_Car_Expense_Type (ExpenseName, BranchId) VALUES ('Repair', @0) RETURNING Id", currentLoginBranchId)
        Type2 = Value("INSERT INTO Tb_Car_Expense_Type (ExpenseName, BranchId) VALUES ('Paint', @0) RETURNING Id", currentLoginBranchId)
        ' Gold items form a three-level tree: group at level 1, karat at level 2, and items at
        ' level 3 with a DefaultWeight. Ring and Chain are both children of Karat.
        Dim GoldGroup As Integer = Value("INSERT INTO Tb_Gold (No, Name, Parent, Level) VALUES ('G', 'Gold', 0, 1) RETURNING Id")
        Dim Karat As Integer = Value("INSERT INTO Tb_Gold (No, Name, Parent, Level) VALUES ('G21', '21 karat', @0, 2) RETURNING Id", GoldGroup)
        Ring = Value("INSERT INTO Tb_Gold (No, Name, Parent, Level, DefaultWeight) VALUES ('G211', 'Ring', @0, 3, 5) RETURNING Id", Karat)
        Chain = Value("INSERT INTO Tb_Gold (No, Name, Parent, Level, DefaultWeight) VALUES ('G212', 'Chain', @0, 3, 10) RETURNING Id", Karat)
    End Sub

    <Test>
    Public Sub CarsListShowsTheTreeAndDeletesACarWithoutCards()
        ' A car with no cards, placed under Group, so deleting it is allowed.
        Dim Lone As Integer = Value("INSERT INTO Tb_Car (CarNo, CarName, CarParent, CarLevel) VALUES ('T3', 'Yaris', @0, 2) RETURNING Id", Group)
        Using Frm As New FrmCarsChart
            Frm.Show()
            Dim Tree As TreeView = Frm.TreCars
            ' Nodes are keyed by the row id as text. Find with False looks only in the root
            ' collection, so the group must be a root node.
            Dim Node As TreeNode = Tree.Nodes.Find(Group.ToString, False)(0)
            ' Each child's text is its number and name joined by a space, listed in this order.
            Assert.AreEqual({"T1 Corolla", "T2 Camry", "T3 Yaris"}, Node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
            Tree.SelectedNode = Node.Nodes.Find(Lone.ToString, False)(0)
            ' Said is handed the button and gives back the message text. Here it is ignored,
            ' because success is checked through both the node count and the table.
            Said(Frm.BtnDelete)
            Assert.AreEqual(2, Node.Nodes.Count)
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_Car WHERE Id = @0", Lone))
            ' A car with cards stays.
            Tree.SelectedNode = Node.Nodes.Find(Car.ToString, False)(0)
            ' Car still has Card1 and Card2, so the delete is refused with the getLanguage(177)
            ' text and the group keeps two children.
            StringAssert.Contains(getLanguage(177), Said(Frm.BtnDelete))
            Assert.AreEqual(2, Node.Nodes.Count)
        End Using
    End Sub

    <Test>
    Public Sub CardSearchListsTheCardsInStockWithPriceExpensesAndProperties()
        Using Frm As New FrmCardSearch
            ' Set before Show: currency 1 matches the purchase lines, and the gallery list holds
            ' only the fixture's gallery.
            Frm.CurrencyId = 1 : Frm.CarId = Car : Frm.GalleryIds = New List(Of Long) From {Gallery}
            Frm.Show()
            Dim Grid As DataGridView = Frm.DgvData
            ' Only Car's two cards are listed, Card1 in row 0 and Card2 in row 1.
            Assert.AreEqual(2, Grid.RowCount)
            Assert.AreEqual("Colour", Grid.Columns("Column1").HeaderText)
            Assert.AreEqual({"White", "Black"}, Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Column1").Value).ToArray)
            ' Row 0 is Card1, so its purchase price is the 20000 it was bought at.
            Assert.AreEqual(20000, CDec(Grid("ColPurchasePrice", 0).Value))
            ' Enter, as the grid receives it, takes the highlighted card.
            Dim Enter As Message = Message.Create(Grid.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
            ' Builds a WM_KEYDOWN (&H100) message for Enter and invokes the protected
            ' Control.WndProc on the grid through reflection, so the grid handles it as it would a
            ' real key press.
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grid, {Enter})
            ' Enter closes the search with OK and leaves the highlighted first row, Card1,
            ' selected.
            Assert.AreEqual(DialogResult.OK, Frm.DialogResult)
            Assert.AreEqual(Card1, Grid.SelectedRows(0).Cells("ColCardId").Value)
        End Using
        ' The only card of the sold car is out of stock.
        Using Frm As New FrmCardSearch
            ' CarSold's only card, Card3, has input 1 and output 1, so nothing is in stock. Show
            ' itself raises the getLanguage(1001) text, which is why Said is given Show as a
            ' delegate.
            Frm.CurrencyId = 1 : Frm.CarId = CarSold : Frm.GalleryIds = New List(Of Long) From {Gallery}
            StringAssert.Contains(getLanguage(1001), Said(AddressOf Frm.Show))
        End Using
    End Sub

    <Test>
    Public Sub CarExpenseVoucherSavesBrowsesAndDeletes()
        Using Frm As New FrmCarsExpense(0, New ClsPermission(currentLoginUserId, 7206, currentLoginBranchId))
            Frm.Show()
            ' Two lines of 150 and 50, so the voucher totals 200.
            AddExpense(Frm, Type1, Card1, 150)
            AddExpense(Frm, Type2, Card2, 50)
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
            ' Val turns the Object returned by Value into a number. The voucher just saved is
            ' taken as the one with the highest id.
            Dim Voucher As Integer = Val(Value("SELECT max(Id) FROM Tb_Car_Expense"))
            Assert.AreEqual(2, Value("SELECT count(*) FROM Tb_Car_Expense_Det WHERE ExpenseId = @0", Voucher))
            ' The voucher posts an entry of kind 203 whose MoveID is the voucher id. Its debits
            ' and its credits each sum to 150 + 50 = 200.
            Assert.AreEqual("200|200", Value("SELECT sum(Debit) || '|' || sum(Credit) FROM Tb_AccEntry_Det d JOIN Tb_AccEntry e ON e.ID = d.Entry_ID WHERE e.KindEntry = 203 AND e.MoveID = @0", Voucher))

            ' Moving to the last voucher loads the one just saved back into the form.
            Frm.BtnLast.PerformClick()
            Dim Grid As DataGridView = Frm.DgvDetails
            ' The grid's blank new row is left out of the count, leaving the two saved lines.
            Assert.AreEqual(2, Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.AreEqual(200, getNumber(Frm.TxtTotal.Text))
            ' The card id travels in the Tag of the properties cell, so the second line read back
            ' still carries Card2.
            Assert.AreEqual(CStr(Card2), CStr(Grid("ColProperties", 1).Tag))

            ' Deleting removes the voucher together with its kind-203 entry.
            Said(Frm.BtnDelete)
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_Car_Expense WHERE Id = @0", Voucher))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_AccEntry WHERE KindEntry = 203 AND MoveID = @0", Voucher))
        End Using
    End Sub

    <Test>
    Public Sub CarExpenseVoucherWithoutLineOrOnARefusedDateIsNotSaved()
        Using Frm As New FrmCarsExpense(0, New ClsPermission(currentLoginUserId, 7206, currentLoginBranchId))
            Frm.Show()
            ' Counted before both attempts, so neither refusal may leave a voucher behind.
            Dim Before As Object = Value("SELECT count(*) FROM Tb_Car_Expense")
            ' With no lines at all, the save is refused with the getLanguage(192) text.
            StringAssert.Contains(getLanguage(192), Said(Frm.BtnSave))
            AddExpense(Frm, Type1, Card1, 10)
            ' A date two days after today is refused with the getLanguage(372) text, even though
            ' the line itself is complete.
            Frm.DtpDate.Value = Date.Today.AddDays(2)
            StringAssert.Contains(getLanguage(372), Said(Frm.BtnSave))
            Assert.AreEqual(Before, Value("SELECT count(*) FROM Tb_Car_Expense"))
        End Using
    End Sub

    ' The type of a line picked in its list: the list opens at the line's type, the type picked is kept
    ' as its id and shown by its name.
    <Test>
    Public Sub CarExpenseTypeIsPickedInTheLinesList()
        Using Frm As New FrmCarsExpense(0, New ClsPermission(currentLoginUserId, 7206, currentLoginBranchId))
            Frm.Show()
            AddExpense(Frm, Type1, Card1, 30)
            Dim Grid As DataGridView = Frm.DgvDetails
            ' Starting an edit on the type cell gives a ComboBox editing control, which opens at
            ' the line's current type.
            Grid.CurrentCell = Grid("ColType", 0)
            Grid.BeginEdit(False)
            Dim Cmb As ComboBox = Grid.EditingControl
            Assert.AreEqual("Repair", Cmb.Text)
            Cmb.SelectedIndex = Cmb.FindStringExact("Paint")
            ' Moving to another cell commits the pick: the cell then holds Type2's id while it
            ' displays Paint.
            Grid.CurrentCell = Grid("ColAmount", 0)
            Assert.AreEqual(Type2, Grid("ColType", 0).Value)
            Assert.AreEqual("Paint", Grid("ColType", 0).FormattedValue)
        End Using
    End Sub

    ' A cost center matching none: its picker closes at once and the line is left without one.
    <Test>
    Public Sub CostCenterMatchingNoneLeavesTheLineWithout()
        Using Frm As New FrmCarsExpense(0, New ClsPermission(currentLoginUserId, 7206, currentLoginBranchId))
            Frm.Show()
            AddExpense(Frm, Type1, Card1, 30)
            Dim Grid As DataGridView = Frm.DgvDetails
            ' EditCell enters text into the cost-center cell. When nothing matches it, the cell is
            ' emptied and its Tag set to 0.
            EditCell(Grid, Grid("ColCostCenter", 0), "none such")
            Assert.AreEqual("", Grid("ColCostCenter", 0).Value)
            Assert.AreEqual(0, Grid("ColCostCenter", 0).Tag)
        End Using
    End Sub

    <Test>
    Public Sub InventoryAndExpensesInquiryShowTheCarsInStockAndTheirExpenses()
        ' Saves a 40 expense on Card2 through the voucher screen first, so both inquiries below
        ' have one expense to show.
        Dim Voucher As Integer = SaveExpense(Card2, 40)
        Using Frm As New FrmCarsInventory(New ClsPermission(currentLoginUserId, 7301, currentLoginBranchId))
            Frm.Show()
            ' The loop pumps messages while a control keyed waitPanal is on the form, for at most
            ' 20 seconds, so the grid's table is in place before it is read.
            Frm.BtnDisplay.PerformClick()
            Dim Until As Date = Now.AddSeconds(20)
            While Frm.Controls.ContainsKey("waitPanal") AndAlso Now < Until
                Application.DoEvents()
            End While
            ' Only the fixture's cards are taken, ordered by CardId. Card3 is out of stock, so two
            ' rows remain.
            Dim Rows = CType(Frm.DgvDetails.DataSource, DataTable).Select("CardId IN (" & Card1 & ", " & Card2 & ", " & Card3 & ")", "CardId")
            ' Each total is the purchase price plus expenses: Card1 is 20000 and Card2 is 15000 +
            ' 40 = 15040.
            Assert.AreEqual({20000, 15040}, Rows.Select(Function(r) CDec(r("Total"))).ToArray)
            ' Each card's colour is read from the column named 1.
            Assert.AreEqual({"White", "Black"}, Rows.Select(Function(r) r("1")).ToArray)
            ' The words label holds the sum of Total over every row of the table, not only these
            ' cards, in the words of the chosen currency.
            StringAssert.Contains(ClsNumber.getWords(getNumber(CType(Frm.DgvDetails.DataSource, DataTable).Compute("SUM(Total)", "")), Frm.CmbCurrency.Text), Frm.LblWrite.Text)
        End Using
        Using Frm As New FrmCarsExpensesInquiry(New ClsPermission(currentLoginUserId, 7305, currentLoginBranchId))
            Frm.Show()
            ' The inquiry opens with its from date at the first day of the current month, which
            ' covers the voucher saved today.
            Assert.AreEqual(New Date(Today.Year, Today.Month, 1), Frm.DtpFromDate.Value)
            ' Filtering on Card2 leaves only the voucher saved above, whose total is 40.
            Frm.TxtCard.Text = Card2
            Frm.BtnDisplay.PerformClick()
            Dim Table As DataTable = Frm.DgvDetails.DataSource
            Assert.AreEqual(1, Table.Rows.Count)
            Assert.AreEqual(Voucher, Table.Rows(0)("Id"))
            Assert.AreEqual(40, getNumber(Frm.TxtSumTotal.Text))
            Frm.BtnPrint.PerformClick()
            Dim Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
            ' Printing opens a viewer whose first data source is the very table bound to the grid.
            ' AreSame checks that it is the same object.
            Assert.AreSame(Table, Viewer.RptViewer.LocalReport.DataSources(0).Value)
            Viewer.Dispose()
        End Using
    End Sub

    <Test>
    Public Sub GoldListShowsTheTreeAndDeletesAnItem()
        ' INSERT … SELECT copies Ring's parent, so the spare item becomes a third level-3 item
        ' under Karat. Nothing else refers to it, so it can be deleted.
        Dim Spare As Integer = Value("INSERT INTO Tb_Gold (No, Name, Parent, Level) SELECT 'G213', 'Bracelet', Parent, 3 FROM Tb_Gold WHERE Id = @0 RETURNING Id", Ring)
        Using Frm As New FrmGoldChart
            Frm.Show()
            Dim Tree As TreeView = Frm.TreItems
            ' Find with True searches the whole tree. A level-3 item sits at node depth 2, because
            ' TreeNode.Level counts from 0 at the roots.
            Dim Node As TreeNode = Tree.Nodes.Find(Spare.ToString, True)(0)
            Assert.AreEqual(2, Node.Level)
            Assert.AreEqual({"G211 Ring", "G212 Chain", "G213 Bracelet"}, Node.Parent.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray)
            Tree.SelectedNode = Node
            Said(Frm.BtnDelete)
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_Gold WHERE Id = @0", Spare))
            Assert.AreEqual(0, Tree.Nodes.Find(Spare.ToString, True).Length)
        End Using
    End Sub

    ' A ring bought at 1000 and a chain sold at 600: the net of 400 is saved with its entry and the
    ' accounts left empty, read back, printed and cleared by New; refused on a later date; deleted.
    <Test>
    Public Sub GoldInvoiceIsSavedWithItsEntryReadBackPrintedAndDeleted()
        ' 221 is the kind the invoice's entry is posted under, as the queries below check.
        Using Frm As New FrmGoldInvoice(0, 221, New ClsPermission(currentLoginUserId, 7403, currentLoginBranchId))
            Frm.Show()
            ' Show must fill all three lists. The combo's name serves as the failure message.
            For Each Cmb As ComboBox In {Frm.CmbCurrency, Frm.CmbAccount, Frm.CmbCashAccount}
                Assert.Greater(Cmb.Items.Count, 0, Cmb.Name)
            Next
            ' A new invoice shows + in place of a record number.
            Assert.AreEqual("+", Frm.TxtRecordNum.Text)
            ' Purchase 20 × 50 = 1000 and sale 10 × 60 = 600 give a net of 1000 − 600 = 400.
            AddGold(Frm, 0, Ring, 20, 50)
            AddGold(Frm, 1, Chain, 10, 60)
            Assert.AreEqual(400, Number(Frm.TxtNet.Text))
            Assert.AreEqual(ClsNumber.getWords(400, Frm.CmbCurrency.Text), Frm.LblNetWrite.Text)
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
            Dim Invoice As Integer = Val(Value("SELECT max(Id) FROM Tb_Gold_Invoice"))
            ' Saved totals are cast to int and joined: purchase 1000, sale 600, net 400.
            Assert.AreEqual("1000|600|400", Value("SELECT PurchaseNet::int || '|' || SaleNet::int || '|' || Net::int FROM Tb_Gold_Invoice WHERE Id = @0", Invoice))
            Assert.AreEqual(1, Value("SELECT count(*) FROM Tb_Gold_Invoice WHERE Id = @0 AND PurchaseAddedAccountId IS NULL AND SaleAddedAccountId IS NULL", Invoice))
            ' The kind-221 entry balances, with 1000 on each side.
            Assert.AreEqual("1000|1000", Value("SELECT sum(Debit)::int || '|' || sum(Credit)::int FROM Tb_AccEntry_Det d JOIN Tb_AccEntry e ON e.ID = d.Entry_ID WHERE e.KindEntry = 221 AND e.MoveID = @0", Invoice))
            ' After saving, the form is cleared to the single new row. Browsing back gives the two
            ' lines plus that row, three in all.
            Assert.AreEqual(1, Frm.DgvDetails.Rows.Count)

            Browse(Frm)
            Assert.AreEqual(3, Frm.DgvDetails.Rows.Count)
            Assert.AreEqual(400, Number(Frm.TxtNet.Text))
            Frm.BtnPrint.PerformClick()
            Dim Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
            ' The print data holds one row per line of this invoice, two here.
            Assert.AreEqual(2, CType(Viewer.RptViewer.LocalReport.DataSources(0).Value, DataTable).Select("Id = " & Invoice).Length)
            Viewer.Close()
            Frm.BtnNew.PerformClick()
            Assert.AreEqual("+", Frm.TxtRecordNum.Text)
            Assert.AreEqual(1, Frm.DgvDetails.Rows.Count)

            Browse(Frm)
            ' The invoice is reloaded first. A later date is refused with the getLanguage(372)
            ' text, and the delete that follows removes both the invoice and its kind-221 entry.
            Frm.DtpDate.Value = Date.Today.AddDays(2)
            StringAssert.Contains(getLanguage(372), Said(Frm.BtnSave))
            Said(Frm.BtnDelete)
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_Gold_Invoice WHERE Id = @0", Invoice))
            Assert.AreEqual(0, Value("SELECT count(*) FROM Tb_AccEntry WHERE KindEntry = 221 AND MoveID = @0", Invoice))
        End Using
    End Sub

    ' On account the account is found by typing part of it and Enter, and picked among the matches: a chain
    ' sold at 600 with 200 paid leaves the account 400 more in debit, as the remaining shows and the entry posts.
    <Test>
    Public Sub GoldInvoiceOnAccountTakesTheAccountFoundByItsText()
        ' Reads the balance of account 210101 through F_Get_Balance_Account with 1 and the login
        ' user and branch. It is read before and after, so only the change is measured.
        Dim Balance As Func(Of Object) = Function() Value("SELECT F_Get_Balance_Account(ID, 1, @0, @1) FROM Tb_AccountsChart WHERE Acc_No = '210101'", currentLoginUserId, currentLoginBranchId)
        Dim Before As Double = Balance()
        Using Frm As New FrmGoldInvoice(0, 221, New ClsPermission(currentLoginUserId, 7403, currentLoginBranchId))
            Frm.Show()
            Frm.CmbMethod.SelectedIndex = 3
            Frm.CmbAccount.Text = "10101"
            ' Enter (ChrW(13)) after typing 10101 fills the list with the matching accounts, and
            ' 210101 is then picked among them with FindString.
            KeyPress(Frm.CmbAccount, ChrW(13))
            Frm.CmbAccount.SelectedIndex = Frm.CmbAccount.FindString("210101")
            AddGold(Frm, 1, Chain, 10, 60)
            ' A sale of 10 × 60 = 600 with 200 paid leaves 400. TxtRemaining's Tag holds the
            ' account's balance after that, Before − 400.
            Frm.TxtPayment.Text = "200"
            Assert.AreEqual(Before - 400, Val(Frm.TxtRemaining.Tag))
            StringAssert.Contains(getLanguage(170), Said(Frm.BtnSave))
        End Using
        ' Once saved, the balance in the database has moved by the same 400.
        Assert.AreEqual(Before - 400, Balance())
    End Sub

    ''' <summary>
    ''' Saves a one-line Type1 voucher through the screen without checking its message, and returns
    ''' the highest voucher id as the new one.
    ''' </summary>
    Private Function SaveExpense(ByVal Card As Integer, ByVal Amount As Double) As Integer
        Using Frm As New FrmCarsExpense(0, New ClsPermission(currentLoginUserId, 7206, currentLoginBranchId))
            Frm.Show()
            AddExpense(Frm, Type1, Card, Amount)
            Said(Frm.BtnSave)
        End Using
        Return Val(Value("SELECT max(Id) FROM Tb_Car_Expense"))
    End Function

    ' A line as the car and card pickers leave it.
    Private Sub AddExpense(ByVal Frm As FrmCarsExpense, ByVal Type As Integer, ByVal Card As Integer, ByVal Amount As Double)
        Dim Grid As DataGridView = Frm.DgvDetails
        ' Rows.Add returns the index of the added row, which is used to fetch it.
        Dim Row As DataGridViewRow = Grid.Rows(Grid.Rows.Add())
        Row.Cells("ColType").Value = Type
        Row.Cells("ColCar").Value = "T1 Corolla"
        ' The car's text and id are set directly, as the car picker leaves them, and the card id
        ' goes in the Tag of the properties cell.
        Row.Cells("ColCar").Tag = Car
        Row.Cells("ColProperties").Tag = Card
        Row.Cells("ColAmount").Value = Amount
    End Sub

    ' A purchase (kind 0) or sale (1) line as the item picker leaves it.
    Private Sub AddGold(ByVal Frm As FrmGoldInvoice, ByVal Kind As Integer, ByVal Item As Integer, ByVal Weight As Double, ByVal Price As Double)
        Dim Grid As DataGridView = Frm.DgvDetails
        Dim Row As DataGridViewRow = Grid.Rows(Grid.Rows.Add())
        ' The kind cell takes the column's own item at that index, so its value matches the list
        ' exactly.
        Row.Cells("ColKind").Value = CType(Grid.Columns("ColKind"), DataGridViewComboBoxColumn).Items(Kind)
        Row.Cells("ColGallery").Value = Gallery
        Row.Cells("ColMaterial").Value = If(Item = Ring, "G211 Ring", "G212 Chain")
        Row.Cells("ColMaterial").Tag = Item
        Row.Cells("ColCount").Value = 1
        Row.Cells("ColWeight").Value = Weight
        Row.Cells("ColPrice").Value = Price
        ' Starting and ending an edit on the price cell runs the form's end-of-edit handling for
        ' the line, as typing a price would.
        Grid.CurrentCell = Row.Cells("ColPrice")
        Grid.BeginEdit(False)
        Grid.EndEdit()
    End Sub
End Class
