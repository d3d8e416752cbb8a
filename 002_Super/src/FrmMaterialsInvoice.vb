' Partial Windows Forms class that declares the controls of an invoice entry screen and the
' per-form state kept between its events. The controls are record navigation buttons with a record
' number box and count label, a date picker, three combo boxes, a detail grid, total, discount,
' net and note text boxes, and save, new, delete and print buttons. It also declares two context
' menus, one offering price choices and one with a single item. Because the controls are declared
' WithEvents, handlers elsewhere in the partial class can bind to them with Handles clauses. The
' fields in the Declare region are private and shared by all instance code of the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMaterialsInvoice
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnFirst As System.Windows.Forms.Button
    Friend WithEvents BtnBack As System.Windows.Forms.Button
    Friend WithEvents TxtRecordNum As System.Windows.Forms.TextBox
    Friend WithEvents LblRecordCount As System.Windows.Forms.Label
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnLast As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Typed as the project's own exDataGridView rather than the stock DataGridView, so any
    ''' behaviour it adds applies to this grid.
    ''' </summary>
    Friend WithEvents DgvDetails As Super.exDataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents TxtDiscountItems As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountValue As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtNet As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblNetWrite As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents LnkCheck As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkPriceType As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The separator declared below splits this menu's items into two visual groups.
    ''' </summary>
    Friend WithEvents MnuPrices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuCost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDistributor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuWhole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuLastPurchase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuLastSale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMnuAccount As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMnuCard As System.Windows.Forms.ToolStripMenuItem

#Region "Declare"
    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so only this form's own code can read
    ''' or change them.
    ''' </summary>
    Dim Identities As List(Of Long)
    Dim Permission As ClsPermission
    Dim WhereReadLock As String
    Dim CheckData As ClsCheckData
    Dim ReadMoveId As Long
    Dim InvoiceCode As Integer
    ''' <summary>
    ''' Holds a reference to a grid cell rather than a copy of its value, so reads see the cell's
    ''' current contents.
    ''' </summary>
    Dim CurrentCellUseBarcode As DataGridViewCell
    Dim BeginEditMaterialId As Integer
    Dim BeginEditMaterialName As String
    ''' <summary>
    ''' As a Byte, this field can hold only values from 0 to 255.
    ''' </summary>
    Dim BeginEditMaterialUnit As Byte
    Dim BeginEditIsEnterPress As Boolean
    Dim dateTime As DateTime
    Dim oldNet As Double
    Dim copiePrinting As Integer
#End Region

End Class
