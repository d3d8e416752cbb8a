''' <summary>
''' A form whose parameterless constructor only sets the caption from getLanguage.
''' </summary>
Public Class FrmRemitExport
    Inherits Form

    Public Sub New()
        Text = getLanguage(1084)
    End Sub
End Class
