''' <summary>
''' A form that only sets its title from language text 513.
''' </summary>
Public Class FrmToolsOptions
    Inherits Form

    Public Sub New()
        Text = getLanguage(513)
    End Sub
End Class
