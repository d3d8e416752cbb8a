''' <summary>
''' A form that only sets its title from language text 730.
''' </summary>
Public Class FrmRemittanceApprove
    Inherits Form

    Public Sub New()
        Text = getLanguage(730)
    End Sub
End Class
