''' <summary>
''' A form built from an id and a permission; it sets its title from language text 531.
''' </summary>
Public Class FrmTransaction
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(531)
    End Sub
End Class
