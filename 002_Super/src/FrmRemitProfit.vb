''' <summary>
''' A form whose constructor only sets its window caption through getLanguage.
''' </summary>
Public Class FrmRemitProfit
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(1082)
    End Sub
End Class
