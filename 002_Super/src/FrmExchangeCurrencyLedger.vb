''' <summary>
''' Constructor only sets the form caption to language text 548.
''' </summary>
Public Class FrmExchangeCurrencyLedger
    Inherits Form

    Public Sub New()
        Text = getLanguage(548)
    End Sub
End Class
