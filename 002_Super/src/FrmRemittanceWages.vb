''' <summary>
''' A form that only sets its title from language text 687.
''' </summary>
Public Class FrmRemittanceWages
    Inherits Form

    Public Sub New()
        Text = getLanguage(687)
    End Sub
End Class
