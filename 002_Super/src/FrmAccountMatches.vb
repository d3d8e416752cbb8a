''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmAccountMatches
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(1110)
    End Sub
End Class
