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
    Dim RemitId = 0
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

End Class
