''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmCarsProfit
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(1016)
    End Sub
End Class
