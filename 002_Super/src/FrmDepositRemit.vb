' Form whose constructor builds the designer controls, keeps the passed id and permission, and
' sets its caption from getLanguage(791). It then hands itself, the literal 77, the id and the
' permission to a new ClsRemitPay and calls Start, so that object does its work once the form is
' fully set up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDepositRemit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets code elsewhere in the assembly reach these columns and the button through
    ''' the form reference.
    ''' </summary>
    Friend WithEvents ColBeneficiary As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCurrency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCommission As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDeserve As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBeneficiaryAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBeneficiaryPhone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReceiptAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFromBranch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnSource As System.Windows.Forms.Button

    Dim Permission As ClsPermission
    Dim WhereReadLock As String
    ''' <summary>
    ''' Holds the constructor's Long Id narrowed to Integer, so an Id outside Integer range throws
    ''' an OverflowException on assignment.
    ''' </summary>
    Dim ReadMoveId As Integer
    Dim RemitGeneralNo As Long
    Dim dateTime As Date

    Private Pay As ClsRemitPay

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ReadMoveId = Id
        Permission = Perm
        Text = getLanguage(791)
        ' InitializeComponent and both field assignments run first, so the controls exist and
        ' ReadMoveId and Permission hold the passed values when ClsRemitPay receives them.
        Pay = New ClsRemitPay(Me, 77, ReadMoveId, Permission)
        Pay.Start()
    End Sub

End Class
