''' <summary>
''' Constructor only sets the form caption to language text 546.
''' </summary>
Public Class FrmExchangeTellerBalances
    Inherits Form

    Public Sub New()
        Text = getLanguage(546)
    End Sub
End Class
