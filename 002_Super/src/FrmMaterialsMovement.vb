''' <summary>
''' A form whose constructor does nothing but take its caption from getLanguage.
''' </summary>
Public Class FrmMaterialsMovement
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(1031)
    End Sub
End Class
