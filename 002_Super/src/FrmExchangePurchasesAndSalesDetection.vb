''' <summary>
''' Constructor only sets the form caption to language text 551.
''' </summary>
Public Class FrmExchangePurchasesAndSalesDetection
    Inherits Form

    Public Sub New()
        Text = getLanguage(551)
    End Sub
End Class
