''' <summary>
''' A form whose parameterless constructor only fills in the caption from getLanguage.
''' </summary>
Public Class FrmReasons
    Inherits Form

    Public Sub New()
        Text = getLanguage(462)
    End Sub
End Class
