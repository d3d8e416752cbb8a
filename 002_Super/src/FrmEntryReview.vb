''' <summary>
''' Constructor only sets the form caption to language text 24.
''' </summary>
Public Class FrmEntryReview
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(24)
    End Sub
End Class
