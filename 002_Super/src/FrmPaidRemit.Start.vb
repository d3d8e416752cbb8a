Partial Public Class FrmPaidRemit
    Inherits System.Windows.Forms.Form

#Region "Constructors"

#Region "Constructors - New"
    ''' <summary>
    ''' Opens the form by entry id. RemitGeneralNo stays 0 and RemittBranch keeps the login branch.
    ''' </summary>
    Public Sub New(Id As Integer, Perm As ClsPermission)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ReadMoveId = Id
        Permission = Perm
    End Sub

    ''' <summary>
    ''' Opens the form by transfer number and branch. ReadMoveId stays 0, so only the number and
    ''' branch identify the transfer.
    ''' </summary>
    Sub New(GeneralNo As Long, Perm As ClsPermission, Branch As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RemitGeneralNo = GeneralNo
        Permission = Perm
        ' This must come after the field initializers, which have already put the login branch
        ' here.
        RemittBranch = Branch

    End Sub

#End Region

#End Region

    Private WhereReadLock As String = ""

    Dim CheckData As New ClsCheckData
    ''' <summary>
    ''' This stays 0 when the form is opened by transfer number and branch.
    ''' </summary>
    Dim ReadMoveId As Integer = 0
    ''' <summary>
    ''' This stays 0 when the form is opened by entry id.
    ''' </summary>
    Dim RemitGeneralNo As Long = 0
    ''' <summary>
    ''' This is set when the form is created, before either constructor body runs. The entry-id
    ''' constructor keeps the login branch, and the transfer-number constructor replaces it with the
    ''' branch passed in.
    ''' </summary>
    Dim RemittBranch As Integer = ModValues.currentLoginBranchId

    Private WithEvents Pay As ClsRemitPay

    Private Sub FrmPaidRemit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = getLanguage(776)
        Pay = New ClsRemitPay(Me, 76, ReadMoveId, Permission, "BtnPrint", "CMnuLedger", "CMnuBalance")
        FillBaseData()
        Pay.Start()
        If ReadMoveId = 0 Then SearchRemitt()
    End Sub

    Private Sub Pay_SearchRequest() Handles Pay.SearchRequest
        SearchRemitt()
    End Sub

    ' The accounts of the method, the price of the currency and the amounts are worked out by Pay.
    Private Sub CmbPayMethod_SelectedIndexChanged(sender As Object, e As EventArgs)
        Pay.CmbPayMethod_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub CmbPayPriceMethod_SelectedIndexChanged(sender As Object, e As EventArgs)
        Pay.CmbPayPriceMethod_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub EnabledState()
        Pay.EnabledState()
    End Sub

End Class
