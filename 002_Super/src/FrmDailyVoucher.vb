''' <summary>
''' Constructor only sets the form caption to language text 582.
''' </summary>
Public Class FrmDailyVoucher
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(582)
    End Sub
End Class
