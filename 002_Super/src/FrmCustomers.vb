''' <summary>
''' Constructor only sets the form caption to language text 464.
''' </summary>
Public Class FrmCustomers
    Inherits Form

    Public Sub New()
        Text = getLanguage(464)
    End Sub
End Class
