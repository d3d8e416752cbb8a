''' <summary>
''' A form that only sets its title from language text 196.
''' </summary>
Public Class FrmToolsCountries
    Inherits Form

    Public Sub New()
        Text = getLanguage(196)
    End Sub
End Class
