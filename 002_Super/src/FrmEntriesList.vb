''' <summary>
''' Constructor only sets the form caption to language text 370.
''' </summary>
Public Class FrmEntriesList
    Inherits Form

    Public Sub New()
        Text = getLanguage(370)
    End Sub
End Class
