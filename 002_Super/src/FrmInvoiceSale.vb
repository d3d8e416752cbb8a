''' <summary>
''' Form whose caption is set from language entry 33 when it is constructed.
''' </summary>
Public Class FrmInvoiceSale
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(33)
    End Sub
End Class
