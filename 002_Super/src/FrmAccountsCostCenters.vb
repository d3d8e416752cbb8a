''' <summary>
''' A form that takes its title from the language texts when built.
''' </summary>
Public Class FrmAccountsCostCenters
    Inherits Form

    Public Sub New()
        Text = getLanguage(254)
    End Sub
End Class
