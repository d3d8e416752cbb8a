''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmCarExpenseType
    Inherits Form

    Public Sub New()
        Text = getLanguage(1005)
    End Sub
End Class
