''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmAccountsDormant
    Inherits Form

    Public Sub New()
        Text = getLanguage(538)
    End Sub
End Class
