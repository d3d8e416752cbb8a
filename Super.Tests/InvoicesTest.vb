Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Store invoices (FrmMaterialsInvoice) of one material bought and sold in cartons of 12 boxes,
''' and gold invoices (FrmGoldInvoice) of one item in a gallery of the branch.
''' </summary>
<TestFixture>
Public Class InvoicesTest
    Private Store, Material, Gallery, Item As Integer

    <OneTimeSetUp>
    Public Sub AddMaterialAndItem()
        Store = Value("SELECT min(Id) FROM Tb_Store WHERE BranchId = @0", currentLoginBranchId)
        Material = ClsDb.ExecuteQueryResultTable("INSERT INTO Tb_Material (MaterialNo, MaterialName, MaterialLevel, MaterialUnit1, MaterialUnit2, MaterialUnit2ToUnit1) " &
                                                 "VALUES ('MIT', 'Tea', 3, 'Box', 'Carton', 12) RETURNING Id").Rows(0)(0)
        Gallery = Value("INSERT INTO Tb_Gallery (GalleryName, BranchId) VALUES ('GIT', @0) RETURNING Id", currentLoginBranchId)
        Item = ClsDb.ExecuteQueryResultTable("INSERT INTO Tb_Gold (No, Name, Level, DefaultWeight) VALUES ('GIT', 'Ring', 3, 5) RETURNING Id").Rows(0)(0)
    End Sub

    <Test>
    Public Sub PurchaseIsSavedReadBackWhenBrowsedAndUpdated()
        Using Frm As New FrmMaterialsInvoice(0, 101, New ClsPermission(currentLoginUserId, 7003, currentLoginBranchId))
            Frm.Show()
            Line(Frm, 2, 60, 10)
            ' An addition of 15 on the first default expense account.
            CType(C(Frm, "DgvExpenses"), DataGridView).Rows(0).Cells("ColExAdded").Value = 15
            Run(Frm, "DgvExpenses_CellEndEdit", Nothing, Nothing)
            Assert.AreEqual(123, N(C(Frm, "TxtNet").Text))
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Dim Id As Integer = ClsDb.ExecuteQueryResultTable("SELECT max(Id) FROM Tb_Material_Invoice WHERE InvoiceCode = 101").Rows(0)(0)
            Assert.AreEqual("+", C(Frm, "TxtRecordNum").Text)
            Assert.AreEqual({2, 0, 2, 108, 1}, Row("SELECT InvoiceInput, InvoiceOutput, InvoiceMaterialUnit, InvoiceNet, (InvoiceNote IS NULL)::int FROM Tb_Material_Invoice_Det WHERE InvoiceId = @0", Id))
            Assert.AreEqual({15, 15}, Row("SELECT InvoiceTaxValue, (SELECT AddedValue FROM Tb_Material_Invoice_Expenses WHERE InvoiceId = @0) FROM Tb_Material_Invoice WHERE Id = @0", Id))
            Assert.AreEqual(0, Unbalanced(101, Id))

            ' Browsed back to, the invoice shows its line and expense; a changed count is updated.
            Browse(Frm)
            Dim Details As DataGridView = C(Frm, "DgvDetails")
            Assert.AreEqual("MIT Tea", Details.Rows(0).Cells("ColMaterial").Value)
            Assert.AreEqual("Carton", Details.Rows(0).Cells("ColUnit").Value)
            Assert.AreEqual(123, N(C(Frm, "TxtNet").Text))
            Details.Rows(0).Cells("ColCount").Value = 3
            Run(Frm, "SumRecords")
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Assert.AreEqual({3, 162}, Row("SELECT InvoiceInput, InvoiceNet FROM Tb_Material_Invoice_Det WHERE InvoiceId = @0", Id))
            Assert.AreEqual(0, Unbalanced(101, Id))
        End Using
    End Sub

    <Test>
    Public Sub SaleTakesTheGoodsOutAndIsDeleted()
        Using Frm As New FrmMaterialsInvoice(0, 102, New ClsPermission(currentLoginUserId, 7004, currentLoginBranchId))
            Frm.Show()
            Line(Frm, 1, 80, 0)
            Said(Sub() Click(Frm, "BtnSave"))
            Dim Id As Integer = ClsDb.ExecuteQueryResultTable("SELECT max(Id) FROM Tb_Material_Invoice WHERE InvoiceCode = 102").Rows(0)(0)
            Assert.AreEqual({0, 1}, Row("SELECT InvoiceInput, InvoiceOutput FROM Tb_Material_Invoice_Det WHERE InvoiceId = @0", Id))
            ' Browsed back to and deleted, the invoice goes with its lines and entry.
            Browse(Frm)
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnDelete")))
            Assert.AreEqual({0, 0}, Row("SELECT (SELECT count(*) FROM Tb_Material_Invoice_Det WHERE InvoiceId = @0), (SELECT count(*) FROM Tb_AccEntry WHERE KindEntry = 102 AND MoveID = @0)", Id))
        End Using
    End Sub

    <Test>
    Public Sub LineWithoutPriceIsRefused()
        Dim Before As Object = ClsDb.ExecuteQueryResultTable("SELECT count(*) FROM Tb_Material_Invoice").Rows(0)(0)
        Using Frm As New FrmMaterialsInvoice(0, 101, New ClsPermission(currentLoginUserId, 7003, currentLoginBranchId))
            Frm.Show()
            Line(Frm, 2, 0, 0)
            StringAssert.Contains(getLanguage(955), Said(Sub() Click(Frm, "BtnSave")))
        End Using
        Assert.AreEqual(Before, ClsDb.ExecuteQueryResultTable("SELECT count(*) FROM Tb_Material_Invoice").Rows(0)(0))
    End Sub

    <Test>
    Public Sub GoldInvoiceOpensWithItsListsIsSavedReadBackPrintedAndNewClearsIt()
        Using Frm As New FrmGoldInvoice(0, 221, New ClsPermission(currentLoginUserId, 7403, currentLoginBranchId))
            Frm.Show()
            For Each Name As String In {"CmbCurrency", "CmbAccount", "CmbCashAccount"}
                Assert.Greater(CType(C(Frm, Name), ComboBox).Items.Count, 0, Name)
            Next
            Assert.AreEqual("+", C(Frm, "TxtRecordNum").Text)

            ' Bought 2 rings of 20 g at 40, sold 1 of 5 g at 50: purchases 800 less sales 250.
            GoldLine(Frm, 0, 0, 2, 20, 40)
            GoldLine(Frm, 1, 1, 1, 5, 50)
            Assert.AreEqual(550, N(C(Frm, "TxtNet").Text))
            Assert.AreEqual(ClsNumber.getWords(550, C(Frm, "CmbCurrency").Text), C(Frm, "LblNetWrite").Text)
            StringAssert.Contains(getLanguage(170), Said(Sub() Click(Frm, "BtnSave")))
            Dim Id As Integer = ClsDb.ExecuteQueryResultTable("SELECT max(Id) FROM Tb_Gold_Invoice").Rows(0)(0)
            Assert.AreEqual({800, 250, 550}, Row("SELECT PurchaseNet, SaleNet, Net FROM Tb_Gold_Invoice WHERE Id = @0", Id))
            Assert.AreEqual(1, CType(C(Frm, "DgvDetails"), DataGridView).Rows.Count)

            ' Browsed back to, the invoice shows and prints both lines; New clears it again.
            Browse(Frm)
            Assert.AreEqual(3, CType(C(Frm, "DgvDetails"), DataGridView).Rows.Count)
            Assert.AreEqual(550, N(C(Frm, "TxtNet").Text))
            Click(Frm, "BtnPrint")
            Dim Viewer As FrmPrintViewer = Application.OpenForms.OfType(Of FrmPrintViewer).Last
            Dim Report As Microsoft.Reporting.WinForms.LocalReport = CType(C(Viewer, "RptViewer"), Microsoft.Reporting.WinForms.ReportViewer).LocalReport
            Assert.AreEqual(2, CType(Report.DataSources(0).Value, DataTable).Select("Id = " & Id).Length)
            Viewer.Close()
            Click(Frm, "BtnNew")
            Assert.AreEqual("+", C(Frm, "TxtRecordNum").Text)
            Assert.AreEqual(1, CType(C(Frm, "DgvDetails"), DataGridView).Rows.Count)
        End Using
    End Sub

    ' A line of the test material in cartons, as the material search and unit column leave it.
    Private Sub Line(ByVal Frm As Form, ByVal Count As Double, ByVal Price As Double, ByVal Discount As Double)
        Dim Dgv As DataGridView = C(Frm, "DgvDetails")
        Dgv.Rows.Add()
        With Dgv.Rows(0)
            .Cells("ColStore").Value = Store
            .Cells("ColMaterial").Tag = Material
            .Cells("ColMaterial").Value = "MIT Tea"
            Dim Unit As New DataGridViewComboBoxCell
            Unit.Items.AddRange("Box", "Carton")
            .Cells("ColUnit") = Unit
            Unit.Value = "Carton"
            .Cells("ColCount").Value = Count
            .Cells("ColPrice").Value = Price
            .Cells("ColDiscount").Value = Discount
        End With
        Run(Frm, "SumRecords")
    End Sub

    ' A line of the test gold item: kind 0 bought, 1 sold.
    Private Sub GoldLine(ByVal Frm As Form, ByVal Index As Integer, ByVal Kind As Integer, ByVal Count As Double, ByVal Weight As Double, ByVal Price As Double)
        Dim Dgv As DataGridView = C(Frm, "DgvDetails")
        Dgv.Rows.Add()
        With Dgv.Rows(Index)
            .Cells("ColKind").Value = CType(.Cells("ColKind"), DataGridViewComboBoxCell).Items(Kind)
            .Cells("ColGallery").Value = Gallery
            .Cells("ColMaterial").Tag = Item
            .Cells("ColMaterial").Value = "GIT Ring"
            .Cells("ColCount").Value = Count
            .Cells("ColWeight").Value = Weight
            .Cells("ColPrice").Value = Price
        End With
        Run(Frm, "SumRecords")
    End Sub

    ' What the entry of a document leaves unbalanced.
    Private Function Unbalanced(ByVal Kind As Integer, ByVal Id As Integer) As Decimal
        Return Value("SELECT COALESCE(sum(d.Debit - d.Credit), 0) FROM Tb_AccEntry e JOIN Tb_AccEntry_Det d ON d.Entry_ID = e.ID " &
                     "WHERE e.KindEntry = @0 AND e.MoveID = @1 HAVING count(*) > 1", Kind, Id)
    End Function

    Private Function Row(ByVal Sql As String, ByVal ParamArray Values() As Object) As Double()
        Return ClsDb.ExecuteQueryResultTable(Sql, Values).Rows(0).ItemArray.Select(Function(v) CDbl(v)).ToArray
    End Function
End Class
