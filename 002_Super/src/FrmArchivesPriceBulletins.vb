''' <summary>
''' A form whose constructor only sets its title from the language texts.
''' </summary>
Public Class FrmArchivesPriceBulletins
    Inherits Form

    Public Sub New()
        Text = getLanguage(291)
    End Sub
End Class
