''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmAccountsChartOfAccounts
    Inherits Form

    Public Sub New()
        Text = getLanguage(20)
    End Sub
End Class
