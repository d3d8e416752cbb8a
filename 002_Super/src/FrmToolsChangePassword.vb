''' <summary>
''' A form that only sets its title from language text 864.
''' </summary>
Public Class FrmToolsChangePassword
    Inherits Form

    Public Sub New()
        Text = getLanguage(864)
    End Sub
End Class
