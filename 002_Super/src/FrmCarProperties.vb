''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmCarProperties
    Inherits Form

    Public Sub New(ByVal CardId As Long)
        Text = getLanguage(1003)
    End Sub
End Class
