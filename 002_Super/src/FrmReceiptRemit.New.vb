Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports System.IO.Path
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms

Partial Public Class FrmReceiptRemit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts empty for each new form instance.
    ''' </summary>
    Dim Identities As New List(Of Long)
    Dim WhereReadLock As String = ""
    Dim CheckData As New ClsCheckData
    Dim ReadMoveId As Long = 0
    Dim Re_Cycled As Boolean = False

    ''' <summary>
    ''' Field initializers run before this body, so while InitializeComponent runs, ReadMoveId is
    ''' still 0 and Permission is not yet set. Handlers fired during InitializeComponent must not
    ''' rely on either.
    ''' </summary>
    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ReadMoveId = Id

        Permission = Perm

    End Sub


End Class
