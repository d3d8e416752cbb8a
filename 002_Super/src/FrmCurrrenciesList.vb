''' <summary>
''' Constructor only sets the form caption to language text 209.
''' </summary>
Public Class FrmCurrrenciesList
    Inherits Form

    Public Sub New()
        Text = getLanguage(209)
    End Sub
End Class
