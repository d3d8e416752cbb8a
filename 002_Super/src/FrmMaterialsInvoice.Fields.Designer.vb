Partial Class FrmMaterialsInvoice
    Inherits System.Windows.Forms.Form

    Friend WithEvents CMnuLedger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMnuBalance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TxtPayment As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtRemaining As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CmbCashAccount As System.Windows.Forms.ComboBox
    Friend WithEvents TxtAccountBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LblInvoiceProfit As System.Windows.Forms.Label
    Friend WithEvents TxtSearch As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuLastPurchaseOfAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuLastSaleOfAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BtnSetting As System.Windows.Forms.Button
    Friend WithEvents MnuSetting As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuHideLastPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DgvExpenses As Global.Super.exDataGridView
    Friend WithEvents TxtAddedValue As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnLock As System.Windows.Forms.Button
    Friend WithEvents ColExDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExAdded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExCurrency As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColExAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExContraAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColExValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColStore As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColMaterial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit1Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit2Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit3Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit2ToUnit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColUnit3ToUnit1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPriceCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtDocumentNo As System.Windows.Forms.TextBox
    Friend WithEvents LblDocumentNo As System.Windows.Forms.Label

    Public Sub New(Id As Long, Code As Integer, Perm As ClsPermission)
        Identities = New List(Of Long)
        WhereReadLock = ""
        CheckData = New ClsCheckData
        ReadMoveId = 0L
        InvoiceCode = 0
        CurrentCellUseBarcode = Nothing
        BeginEditMaterialId = 0
        BeginEditMaterialName = ""
        BeginEditMaterialUnit = 0
        BeginEditIsEnterPress = False
        oldNet = 0.0R
        copiePrinting = 0
        InitializeComponent()
        ReadMoveId = Id
        InvoiceCode = Code
        Permission = Perm
    End Sub

End Class
