''' <summary>
''' Constructor only sets the form caption to language text 543.
''' </summary>
Public Class FrmExchangeTellerJournal
    Inherits Form

    Public Sub New()
        Text = getLanguage(543)
    End Sub
End Class
