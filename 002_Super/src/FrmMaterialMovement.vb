''' <summary>
''' A form built with a permission whose caption comes from language entry 35.
''' </summary>
Public Class FrmMaterialMovement
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(35)
    End Sub
End Class
