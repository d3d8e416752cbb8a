''' <summary>
''' A form whose constructor only sets the window caption through getLanguage.
''' </summary>
Public Class FrmPaymentVoucher
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(22)
    End Sub
End Class
