''' <summary>
''' A form that only sets its title from language text 236.
''' </summary>
Public Class FrmToolsManageUsers
    Inherits Form

    Public Sub New()
        Text = getLanguage(236)
    End Sub
End Class
