''' <summary>
''' Constructor only sets the form caption to language text 971.
''' </summary>
Public Class FrmGalleries
    Inherits Form

    Public Sub New()
        Text = getLanguage(971)
    End Sub
End Class
