''' <summary>
''' A form that only sets its title from language text 846.
''' </summary>
Public Class FrmToolsLogFile
    Inherits Form

    Public Sub New()
        Text = getLanguage(846)
    End Sub
End Class
