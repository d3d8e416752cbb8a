''' <summary>
''' A form whose three-argument constructor only sets the caption through getLanguage.
''' </summary>
Public Class FrmMaterialsTransport
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Code As Integer, ByVal Perm As ClsPermission)
        Text = getLanguage(841)
    End Sub
End Class
