''' <summary>
''' A form that only sets its title from language text 796.
''' </summary>
Public Class FrmRemittanceGeneralQuery
    Inherits Form

    Public Sub New()
        Text = getLanguage(796)
    End Sub
End Class
