Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient

Partial Public Class FrmGoldInvoice
    Inherits System.Windows.Forms.Form

#Region "Declare Variables"
    ''' <summary>
    ''' The list is created empty rather than left as Nothing, so ids can be added without a null
    ''' check.
    ''' </summary>
    Dim Identities As List(Of Long) = New List(Of Long)
    Dim WhereReadLock As String = ""
    Dim CheckData As New ClsCheckData

    Dim ReadMoveId As Long = 0
    Dim InvoiceCode As Integer = 0

    Dim BeginEditMaterialId As Integer = 0
    Dim BeginEditMaterialName As String = ""
    Dim BeginEditMaterialUnit As Byte = 0
    Dim BeginEditIsEnterPress As Boolean = False

#End Region

    ''' <summary>
    ''' The id and code are stored only after InitializeComponent returns, so the designer-created
    ''' controls exist before these fields are set. The constructor itself reads no invoice data.
    ''' </summary>
    Public Sub New(ByVal Id As Long, ByVal Code As Integer, ByVal Perm As ClsPermission)
        InitializeComponent()
        ' ReadMoveId and InvoiceCode stay 0 unless a value is passed in here. No other code in
        ' this file assigns them.
        ReadMoveId = Id
        InvoiceCode = Code
        Permission = Perm
    End Sub

End Class
