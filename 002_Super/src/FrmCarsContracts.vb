Public Class FrmCarsContracts
    Inherits Form

    ''' <summary>
    ''' A form that takes its title from the language texts when built.
    ''' </summary>
    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(1055)
    End Sub
End Class
