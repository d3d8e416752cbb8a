''' <summary>
''' A form that takes its title from the language texts when built.
''' </summary>
Public Class FrmAccountsIncomeStatement
    Inherits Form

    Public Sub New()
        Text = getLanguage(533)
    End Sub
End Class
