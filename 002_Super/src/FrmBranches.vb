''' <summary>
''' A form that takes its title from the language texts when built.
''' </summary>
Public Class FrmBranches
    Inherits Form

    Public Sub New()
        Text = getLanguage(222)
    End Sub
End Class
