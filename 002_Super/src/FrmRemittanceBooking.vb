''' <summary>
''' A form that only sets its title from language text 678.
''' </summary>
Public Class FrmRemittanceBooking
    Inherits Form

    Public Sub New()
        Text = getLanguage(678)
    End Sub
End Class
