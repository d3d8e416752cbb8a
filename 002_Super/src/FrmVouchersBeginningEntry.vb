''' <summary>
''' A form that only sets its title from language text 363.
''' </summary>
Public Class FrmVouchersBeginningEntry
    Inherits Form

    Public Sub New()
        Text = getLanguage(363)
    End Sub
End Class
