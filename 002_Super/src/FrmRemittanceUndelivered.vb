''' <summary>
''' A form that only sets its title from language text 751.
''' </summary>
Public Class FrmRemittanceUndelivered
    Inherits Form

    Public Sub New()
        Text = getLanguage(751)
    End Sub
End Class
