''' <summary>
''' Constructor only sets the form caption to language text 552.
''' </summary>
Public Class FrmExchangeAveragePrices
    Inherits Form

    Public Sub New()
        Text = getLanguage(552)
    End Sub
End Class
