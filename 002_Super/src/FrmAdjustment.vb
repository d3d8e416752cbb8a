''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmAdjustment
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(400)
    End Sub
End Class
