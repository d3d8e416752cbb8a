''' <summary>
''' A form that only sets its title from language text 826.
''' </summary>
Public Class FrmRemittanceFaxes
    Inherits Form

    Public Sub New()
        Text = getLanguage(826)
    End Sub
End Class
