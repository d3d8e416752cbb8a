''' <summary>
''' A form built with a permission whose caption comes from language entry 34.
''' </summary>
Public Class FrmMaterialsInventory
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(34)
    End Sub
End Class
