''' <summary>
''' Constructor only sets the form caption to language text 555.
''' </summary>
Public Class FrmCuttingValuation
    Inherits Form

    Public Sub New(ByVal Id As Long)
        Text = getLanguage(555)
    End Sub
End Class
