''' <summary>
''' A form whose constructor only takes its window caption from getLanguage.
''' </summary>
Public Class FrmReceiptVoucher
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(21)
    End Sub
End Class
