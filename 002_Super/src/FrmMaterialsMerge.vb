''' <summary>
''' A form whose constructor only sets the window caption through getLanguage.
''' </summary>
Public Class FrmMaterialsMerge
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(929)
    End Sub
End Class
