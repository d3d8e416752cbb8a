Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Stores and materials: materials written as rows of Tb_Material, then handled through the
''' screens as a user does (lines entered by typing the material's name into the grid).
''' </summary>
<TestFixture>
Partial Public Class StoresTest
    <Test>
    Public Sub MaterialsChartShowsTheMaterialsAndDeletesOne()
        Dim Group As Integer = AddGroup("C")
        Dim Kept As Integer = AddMaterial("C1", "Chart kept", Group, 0)
        Dim Gone As Integer = AddMaterial("C2", "Chart gone", Group, 0)
        Using Chart As Form = OpenChart()
            Dim Tree As TreeView = FindControl(Chart, "TreMaterials")
            Dim Node As TreeNode = Tree.Nodes.Find(Gone, True)(0)
            Assert.AreEqual("C2 Chart gone", Node.Text)
            Assert.AreEqual(Group, Node.Parent.Tag)
            StringAssert.EndsWith("(" & ClsDb.ExecuteQueryResultTable("SELECT count(*) FROM Tb_Material m JOIN Tb_Material p ON p.Id = m.MaterialParent " &
                "JOIN Tb_Material g ON g.Id = p.MaterialParent AND g.MaterialLevel = 1 WHERE m.MaterialLevel = 3").Rows(0)(0) & ")", Chart.Text)
            Tree.SelectedNode = Node
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Chart, "BtnDelete")))
            Assert.AreEqual(0, Tree.Nodes.Find(Gone, True).Length)
            Assert.AreEqual(1, Tree.Nodes.Find(Kept, True).Length)
        End Using
        Assert.AreEqual(0, ClsDb.ExecuteQueryResultTable("SELECT count(*) FROM Tb_Material WHERE Id = @0", Gone).Rows(0)(0))
    End Sub

    ' A purchase of 2 cartons of 12 at 60 less 10 %, with an addition of 15 on the first default expense
    ' account, read back and updated; a sale of 3 pieces at cost read back and deleted.
    <Test>
    Public Sub PurchaseAndSaleMoveTheBalanceReadBackAndAreUpdatedAndDeleted()
        Dim Material As Integer = AddMaterial("P1", "Invoice water", AddGroup("P"), 4)
        ClsDb.ExecuteNonQuery("UPDATE Tb_Material SET MaterialUnit2 = 'Carton', MaterialUnit2ToUnit1 = 12, MaterialUnit2PriceCost = 60, DefaultUnitOnPurchase = 2 WHERE Id = @0", Material)
        Using Frm As Form = Invoice(101)
            FirstLine(Frm)
            TypeIn(Frm, "ColMaterial", "Invoice water")
            TypeIn(Frm, "ColCount", 2)
            TypeIn(Frm, "ColDiscount", 10)
            CType(FindControl(Frm, "DgvExpenses"), DataGridView).Rows(0).Cells("ColExAdded").Value = 15
            Run(Frm, "DgvExpenses_CellEndEdit", Nothing, Nothing)
            Assert.AreEqual(123, Number(FindControl(Frm, "TxtNet").Text))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Dim Id As Integer = Value("SELECT max(Id) FROM Tb_Material_Invoice WHERE InvoiceCode = 101")
            Assert.AreEqual("+", FindControl(Frm, "TxtRecordNum").Text)
            Assert.AreEqual({2, 0, 2, 108, 1}, ClsDb.ExecuteQueryResultTable("SELECT InvoiceInput, InvoiceOutput, InvoiceMaterialUnit, InvoiceNet, (InvoiceNote IS NULL)::int " &
                                                                            "FROM Tb_Material_Invoice_Det WHERE InvoiceId = @0", Id).Rows(0).ItemArray)
            Assert.AreEqual({15, 15}, ClsDb.ExecuteQueryResultTable("SELECT InvoiceTaxValue, (SELECT AddedValue FROM Tb_Material_Invoice_Expenses WHERE InvoiceId = @0) " &
                                                                    "FROM Tb_Material_Invoice WHERE Id = @0", Id).Rows(0).ItemArray)
            Assert.AreEqual(0, Unbalanced(101, Id))

            ' Browsed back to, the invoice shows its line and expense; a changed count is updated.
            Browse(Frm)
            Dim Line As DataGridViewRow = CType(FindControl(Frm, "DgvDetails"), DataGridView).Rows(0)
            Assert.AreEqual("P1 Invoice water", Line.Cells("ColMaterial").Value)
            Assert.AreEqual("Carton", Line.Cells("ColUnit").Value)
            Assert.AreEqual(123, Number(FindControl(Frm, "TxtNet").Text))
            TypeIn(Frm, "ColCount", 3)
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual({3, 162}, ClsDb.ExecuteQueryResultTable("SELECT InvoiceInput, InvoiceNet FROM Tb_Material_Invoice_Det WHERE InvoiceId = @0", Id).Rows(0).ItemArray)
            Assert.AreEqual(0, Unbalanced(101, Id))
        End Using
        StringAssert.Contains(getLanguage(170), SaveInvoice(102, "Invoice water", 3))
        Assert.AreEqual(36 - 3, Balance(Material))
        ' The sale reads back with its line; its entry takes the sales account against the cash
        ' account; deleted, it goes with its lines and entry.
        Using Frm As New FrmMaterialsInvoice(0, 102, New ClsPermission(currentLoginUserId, 7004, currentLoginBranchId))
            Frm.Show()
            Click(Frm, "BtnLast")
            Dim Line As DataGridViewRow = CType(FindControl(Frm, "DgvDetails"), DataGridView).Rows(0)
            Assert.AreEqual("P1 Invoice water", Line.Cells("ColMaterial").Value)
            Assert.AreEqual(3, Val(Line.Cells("ColCount").Value))
            Assert.AreEqual(12, Val(FindControl(Frm, "TxtNet").Text))
            Dim Id As Integer = FindControl(Frm, "BtnSave").Tag
            Assert.AreEqual({"201 12 0", "209 0 12"}, EntryLines(102, Id))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnDelete")))
            Assert.AreEqual({0, 0}, ClsDb.ExecuteQueryResultTable("SELECT (SELECT count(*) FROM Tb_Material_Invoice_Det WHERE InvoiceId = @0), " &
                                                                  "(SELECT count(*) FROM Tb_AccEntry WHERE KindEntry = 102 AND MoveID = @0)", Id).Rows(0).ItemArray)
        End Using
        Assert.AreEqual(36, Balance(Material))
        ' A material a document uses is not deleted.
        Using Chart As Form = OpenChart()
            Dim Tree As TreeView = FindControl(Chart, "TreMaterials")
            Tree.SelectedNode = Tree.Nodes.Find(Material, True)(0)
            StringAssert.Contains(getLanguage(177), Said(Sub() Click(Chart, "BtnDelete")))
            Assert.AreEqual(1, Tree.Nodes.Find(Material, True).Length)
        End Using
    End Sub

    ' A discount of 5 on the first default expense account, in a currency at 2, takes 10 off a purchase of 100.
    <Test>
    Public Sub ExpenseDiscountInAnotherCurrencyIsTakenAtItsRate()
        Dim Foreign As Integer = AddCurrency("StoresTest", 2, 2)
        AddMaterial("D1", "Discounted tea", AddGroup("D"), 100)
        Using Frm As Form = Invoice(101)
            FirstLine(Frm)
            TypeIn(Frm, "ColMaterial", "Discounted tea")
            Dim Expense As DataGridViewRow = CType(FindControl(Frm, "DgvExpenses"), DataGridView).Rows(0)
            Expense.Cells("ColExCurrency").Value = Foreign
            Expense.Cells("ColExDiscount").Value = 5
            Run(Frm, "DgvExpenses_CellEndEdit", Nothing, Nothing)
            Assert.AreEqual({10, 90}, {Number(FindControl(Frm, "TxtDiscountValue").Text), Number(FindControl(Frm, "TxtNet").Text)})
        End Using
    End Sub

    <Test>
    Public Sub LineWithoutPriceIsRefused()
        AddMaterial("Z1", "Priceless", AddGroup("Z"), 0)
        Dim Before As Object = Value("SELECT count(*) FROM Tb_Material_Invoice")
        StringAssert.Contains(getLanguage(955), SaveInvoice(101, "Priceless", 2))
        Assert.AreEqual(Before, Value("SELECT count(*) FROM Tb_Material_Invoice"))
    End Sub

    ' A line typed into the empty grid takes the branch's first store; a count typed over its count
    ' of 1 is taken whole, shown with its thousands separator.
    <Test>
    Public Sub TypedCountOfThousandsIsTaken()
        AddMaterial("T1", "Typed nails", AddGroup("T"), 2)
        Using Frm As Form = Invoice(101)
            Application.DoEvents()
            Typed(FindControl(Frm, "DgvDetails"), "ColMaterial", "Typed nails", "ColCount")
            Application.DoEvents()
            Typed(FindControl(Frm, "DgvDetails"), "ColCount", "1000", "ColPrice")
            Assert.AreEqual(2000, Number(FindControl(Frm, "TxtNet").Text))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
        End Using
    End Sub

    ' The chart's search with a single match: Enter shows it and "..." selects its node.
    <Test>
    Public Sub ChartSearchWithOneMatchSelectsItsNode()
        Dim Material As Integer = AddMaterial("S1", "Lone search", AddGroup("S"), 0)
        Using Chart As Form = OpenChart()
            FindControl(Chart, "CmbSearch").Text = "Lone search"
            KeyPress(FindControl(Chart, "CmbSearch"), ChrW(13))
            Click(Chart, "BtnSearch")
            Assert.AreEqual(Material, CType(FindControl(Chart, "TreMaterials"), TreeView).SelectedNode?.Tag)
        End Using
    End Sub

    ' A sale on account of 12 with 5 paid in cash leaves the customer 7 more in debit.
    <Test>
    Public Sub SaleOnAccountShowsTheRemainingAfterThePayment()
        AddMaterial("K1", "Owed tea", AddGroup("K"), 4)
        Using Frm As Form = Invoice(102)
            CType(FindControl(Frm, "CmbMethod"), ComboBox).SelectedIndex = 3
            FindControl(Frm, "CmbAccount").Text = "1102"
            KeyPress(FindControl(Frm, "CmbAccount"), ChrW(13))
            FirstLine(Frm)
            TypeIn(Frm, "ColMaterial", "Owed tea")
            TypeIn(Frm, "ColCount", 3)
            FindControl(Frm, "TxtPayment").Text = "5"
            Dim Remaining As Double = Val(FindControl(Frm, "TxtAccountBalance").Tag) - 7
            Assert.AreEqual(Math.Abs(Remaining), Number(FindControl(Frm, "TxtRemaining").Text))
            StringAssert.EndsWith("(" & getLanguage(IIf(Remaining <= 0, 54, 55)) & ")", FindControl(Frm, "Label12").Text)
        End Using
    End Sub

    <Test>
    Public Sub AdjustmentSavesTheCountedDifferenceAndRefusesNone()
        Dim Material As Integer = AddMaterial("A1", "Counted salt", AddGroup("A"), 2)
        StringAssert.Contains(getLanguage(170), SaveInvoice(101, "Counted salt", 8))
        StringAssert.Contains(getLanguage(170), SaveAdjustment("Counted salt", 5))
        Assert.AreEqual(5, Balance(Material))
        Assert.AreEqual({0, 3}, ClsDb.ExecuteQueryResultTable("SELECT InvoiceInput, InvoiceOutput FROM Tb_Material_Invoice_Det WHERE InvoiceMaterialId = @0 " &
                                                              "AND InvoiceId = (SELECT max(Id) FROM Tb_Material_Invoice WHERE InvoiceCode = 104)", Material).Rows(0).ItemArray)
        Dim Count As Object = ClsDb.ExecuteQueryResultTable("SELECT count(*) FROM Tb_Material_Invoice").Rows(0)(0)
        StringAssert.Contains(getLanguage(192), SaveAdjustment("Counted salt", 5))
        Assert.AreEqual(Count, ClsDb.ExecuteQueryResultTable("SELECT count(*) FROM Tb_Material_Invoice").Rows(0)(0))
    End Sub

    <Test>
    Public Sub ReturnsAndUnitsMoveTheStockAndASaleTakesTheLastPurchasePrice()
        Dim Material As Integer = AddMaterial("R1", "Boxed soap", AddGroup("R"), 2)
        ClsDb.ExecuteNonQuery("UPDATE Tb_Material SET MaterialUnit2 = 'Box', MaterialUnit2ToUnit1 = 12, MaterialUnit2PriceCost = 30, DefaultUnitOnPurchase = 2 WHERE Id = @0", Material)
        ' 2 boxes bought at 30, 1 box returned to the vendor, 5 pieces returned by a customer at 2.
        StringAssert.Contains(getLanguage(170), SaveInvoice(101, "Boxed soap", 2))
        StringAssert.Contains(getLanguage(170), SaveInvoice(106, "Boxed soap", 1))
        StringAssert.Contains(getLanguage(170), SaveInvoice(107, "Boxed soap", 5))
        Assert.AreEqual(24 - 12 + 5, Balance(Material))
        Assert.AreEqual({"201 30 0", "251 0 30"}, EntryLines(106, ClsDb.ExecuteQueryResultTable("SELECT max(Id) FROM Tb_Material_Invoice WHERE InvoiceCode = 106").Rows(0)(0)))
        Assert.AreEqual({"252 10 0", "201 0 10"}, EntryLines(107, ClsDb.ExecuteQueryResultTable("SELECT max(Id) FROM Tb_Material_Invoice WHERE InvoiceCode = 107").Rows(0)(0)))
        ' Priced at the last purchase, a piece costs a twelfth of the box.
        Using Frm As Form = Invoice(102, "MnuLastPurchase")
            FirstLine(Frm)
            TypeIn(Frm, "ColMaterial", "Boxed soap")
            Assert.AreEqual(2.5, Val(CType(FindControl(Frm, "DgvDetails"), DataGridView).Rows(0).Cells("ColPrice").Value))
        End Using
    End Sub

    ' Bought at its cost of 4 in a currency at 2, a material is sold at the account's last purchase price of 8: 3 for 24.
    <Test>
    Public Sub SaleAtTheAccountsLastPurchasePriceTakesItAsBought()
        Dim Material As Integer = AddMaterial("L1", "Imported tea", AddGroup("L"), 4)
        ClsDb.ExecuteNonQuery("UPDATE Tb_Material SET MaterialCurrencyId = @0 WHERE Id = @1", AddCurrency("StoresTest price", 2, 2), Material)
        StringAssert.Contains(getLanguage(170), SaveInvoice(101, "Imported tea", 1))
        Using Frm As Form = Invoice(102, "MnuLastPurchaseOfAccount")
            FirstLine(Frm)
            TypeIn(Frm, "ColMaterial", "Imported tea")
            TypeIn(Frm, "ColCount", 3)
            Assert.AreEqual(24, Number(FindControl(Frm, "TxtNet").Text))
        End Using
    End Sub

    <Test>
    Public Sub ExceededBalanceListsAMaterialBelowItsMinimumAndPreviewsIt()
        Dim Group As Integer = AddGroup("E")
        Dim Low As Integer = AddMaterial("E1", "Low rice", Group, 1)
        Dim Enough As Integer = AddMaterial("E2", "Enough oil", Group, 1)
        SaveInvoice(101, "Low rice", 2)
        SaveInvoice(101, "Enough oil", 9)
        ' Minimums of 5 set through the balance range of the group.
        Using Range As New FrmMaterialsBalanceRange(Group)
            Range.Show()
            For Each Row As DataGridViewRow In CType(FindControl(Range, "DgvDetails"), DataGridView).Rows
                Row.Cells("ColMin").Value = 5
            Next
            StringAssert.Contains("2 " & getLanguage(734) & " 2", Said(Sub() Click(Range, "BtnSave")))
        End Using

        Using Frm As New FrmMaterialsExceededBalance(New ClsPermission(currentLoginUserId, 7107, currentLoginBranchId))
            Frm.Show()
            CType(FindControl(Frm, "OptLess"), RadioButton).Checked = True
            Dim Dgv As DataGridView = FindControl(Frm, "DgvDetails")
            Click(Frm, "BtnDisplay")
            Dim Until As Date = Now.AddSeconds(20)
            While Dgv.DataSource Is Nothing AndAlso Now < Until
                Application.DoEvents()
            End While
            Dim Rows As DataTable = Dgv.DataSource
            Assert.AreEqual(2, Rows.Select("MaterialId = " & Low)(0)("BalanceUnit1"))
            Assert.AreEqual(0, Rows.Select("MaterialId = " & Enough).Length)
            Click(Frm, "BtnPrint")
            Dim Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
            Dim Report As Microsoft.Reporting.WinForms.LocalReport = CType(FindControl(Viewer, "RptViewer"), Microsoft.Reporting.WinForms.ReportViewer).LocalReport
            Assert.AreSame(Rows, Report.DataSources(0).Value)
            Viewer.Close()
        End Using
    End Sub

    ' A group of two levels; returns the lower one.
    Private Function AddGroup(ByVal No As String) As Integer
        Return AddMaterial(No & "0", "Group " & No, AddMaterial(No, "Group " & No, 0, 0, 1), 0, 2)
    End Function

    Private Function AddMaterial(ByVal No As String, ByVal Name As String, ByVal Parent As Integer, ByVal Cost As Double, Optional ByVal Level As Integer = 3) As Integer
        Return ClsDb.ExecuteQueryResultTable("INSERT INTO Tb_Material (MaterialNo, MaterialName, MaterialParent, MaterialLevel, MaterialUnit1, MaterialUnit1PriceCost) " &
                                             "VALUES (@0, @1, @2, @3, 'Piece', @4) RETURNING Id", No, Name, Parent, Level, Cost).Rows(0)(0)
    End Function

    Private Function Balance(ByVal Material As Integer) As Double
        Return ClsDb.ExecuteQueryResultTable("SELECT dbo.F_GetBalanceMaterial(@0, 1, 0)", Material).Rows(0)(0)
    End Function

    ' The chart measures itself against the main window's toolbar.
    Private Function OpenChart() As Form
        TestCompany.Forms.FrmMain.CreateControlsForToolsbar()
        Dim Chart As New FrmMaterialsChart
        Chart.Show()
        Return Chart
    End Function

    ' A cash invoice of one line in the first store: the material found by typing its name, at its
    ' cost price, then the count typed.
    Private Function SaveInvoice(ByVal Code As Integer, ByVal Material As String, ByVal Count As Double) As String
        Return SaveLine(Invoice(Code), Material, "ColCount", Count)
    End Function

    ' A new invoice of the code, its lines priced by the price menu's item.
    Private Function Invoice(ByVal Code As Integer, Optional ByVal PriceType As String = "MnuCost") As Form
        Dim Frm As New FrmMaterialsInvoice(0, Code, New ClsPermission(currentLoginUserId, 7003, currentLoginBranchId))
        Frm.Show()
        CType(GetType(FrmMaterialsInvoice).GetProperty(PriceType, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Frm), ToolStripMenuItem).PerformClick()
        Return Frm
    End Function

    ' Account, debit and credit of each line of the document's entry, debits first.
    Private Function EntryLines(ByVal Code As Integer, ByVal Id As Integer) As Object()
        Return ClsDb.ExecuteQueryResultTable("SELECT d.Account_ID || ' ' || round(d.Debit) || ' ' || round(d.Credit) FROM Tb_AccEntry e JOIN Tb_AccEntry_Det d " &
            "ON d.Entry_ID = e.ID WHERE e.KindEntry = @0 AND e.MoveID = @1 ORDER BY d.Debit DESC", Code, Id).Rows.Cast(Of DataRow).Select(Function(r) r(0)).ToArray
    End Function

    Private Function SaveAdjustment(ByVal Material As String, ByVal Counted As Double) As String
        Return SaveLine(New FrmMaterialsAdjustment(0, 104, New ClsPermission(currentLoginUserId, 7006, currentLoginBranchId)), Material, "ColRealBalance", Counted)
    End Function

    Private Function SaveLine(ByVal Frm As Form, ByVal Material As String, ByVal Column As String, ByVal Value As Double) As String
        Using Frm
            Frm.Show()
            FirstLine(Frm)
            TypeIn(Frm, "ColMaterial", Material)
            TypeIn(Frm, Column, Value)
            Return Said(Sub() Click(Frm, "BtnSave"))
        End Using
    End Function

    ' A first line in the details, in the first store of the branch.
    Private Sub FirstLine(ByVal Frm As Form)
        Dim Dgv As DataGridView = FindControl(Frm, "DgvDetails")
        Dgv.Rows.Add()
        Dgv.Rows(0).Cells("ColStore").Value = CType(Dgv.Columns("ColStore"), DataGridViewComboBoxColumn).DataSource.Rows(0)("Id")
    End Sub

    ' Types the text into the cell of the first line through its editing box, then moves on to Next.
    Private Sub Typed(ByVal Dgv As DataGridView, ByVal Column As String, ByVal Text As String, ByVal [Next] As String)
        Dgv.CurrentCell = Dgv.Rows(0).Cells(Column)
        Dgv.BeginEdit(True)
        Dgv.EditingControl.Text = Text
        Dgv.CurrentCell = Dgv.Rows(0).Cells([Next])
    End Sub

    ' Puts the text into the cell of the first line and ends the edit as the grid does when the
    ' text is typed, which runs the form's handlers.
    Private Sub TypeIn(ByVal Frm As Form, ByVal Column As String, ByVal Text As String)
        Dim Dgv As DataGridView = FindControl(Frm, "DgvDetails")
        Dgv.CurrentCell = Dgv.Rows(0).Cells(Column)
        Dgv.CurrentCell.Value = Text
        GetType(DataGridView).GetMethod("OnCellEndEdit", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Dgv, {New DataGridViewCellEventArgs(Dgv.CurrentCell.ColumnIndex, 0)})
    End Sub
End Class
