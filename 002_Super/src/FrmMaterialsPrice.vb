''' <summary>
''' A form whose constructor only fills in the caption, read through getLanguage.
''' </summary>
Public Class FrmMaterialsPrice
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(30)
    End Sub
End Class
