''' <summary>
''' A form that takes its title from the language texts when built.
''' </summary>
Public Class FrmCarPayment
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(1041)
    End Sub
End Class
