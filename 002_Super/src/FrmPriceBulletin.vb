''' <summary>
''' A form whose parameterless constructor only sets its caption from getLanguage.
''' </summary>
Public Class FrmPriceBulletin
    Inherits Form

    Public Sub New()
        Text = getLanguage(1030)
    End Sub
End Class
