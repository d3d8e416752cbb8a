''' <summary>
''' A form that only sets its title from language text 203.
''' </summary>
Public Class FrmToolsNationalities
    Inherits Form

    Public Sub New()
        Text = getLanguage(203)
    End Sub
End Class
