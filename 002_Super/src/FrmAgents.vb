''' <summary>
''' A form that takes its title from the language texts when built.
''' </summary>
Public Class FrmAgents
    Inherits Form

    Public Sub New()
        Text = getLanguage(671)
    End Sub
End Class
