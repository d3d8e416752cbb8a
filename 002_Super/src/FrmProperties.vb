''' <summary>
''' A form whose parameterless constructor sets just the caption through getLanguage.
''' </summary>
Public Class FrmProperties
    Inherits Form

    Public Sub New()
        Text = getLanguage(973)
    End Sub
End Class
