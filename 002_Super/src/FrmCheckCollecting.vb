''' <summary>
''' A form that takes its title from the language texts when built.
''' </summary>
Public Class FrmCheckCollecting
    Inherits Form

    Public Sub New(ByVal Id As Long)
        Text = getLanguage(420)
    End Sub
End Class
