''' <summary>
''' A form that only sets its title from language text 673.
''' </summary>
Public Class FrmRemittanceBanksAddresses
    Inherits Form

    Public Sub New()
        Text = getLanguage(673)
    End Sub
End Class
