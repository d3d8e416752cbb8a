''' <summary>
''' Form whose caption is set from language entry 32 when it is constructed.
''' </summary>
Public Class FrmInvoicePurchase
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(32)
    End Sub
End Class
