''' <summary>
''' A form that only sets its title from language text 31.
''' </summary>
Public Class FrmStores
    Inherits Form

    Public Sub New()
        Text = getLanguage(31)
    End Sub
End Class
