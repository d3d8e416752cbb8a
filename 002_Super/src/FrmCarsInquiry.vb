Public Class FrmCarsInquiry
    Inherits Form

    ''' <summary>
    ''' A form whose constructor only sets its title from the language texts.
    ''' </summary>
    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(1042)
    End Sub
End Class
