''' <summary>
''' A form that only sets its title from language text 23.
''' </summary>
Public Class FrmVouchersEntry
    Inherits Form

    Public Sub New()
        Text = getLanguage(23)
    End Sub
End Class
