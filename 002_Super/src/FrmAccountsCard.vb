''' <summary>
''' A form titled from the language texts, with an AccountId that callers set before showing it.
''' </summary>
Public Class FrmAccountsCard
    Inherits Form

    Public AccountId As Integer

    Public Sub New()
        Text = getLanguage(307)
    End Sub
End Class
