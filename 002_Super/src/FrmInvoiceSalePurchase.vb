''' <summary>
''' Form whose caption is set from language entry 496, which it shares with
''' FrmInvoiceSalePurchaseAdv.
''' </summary>
Public Class FrmInvoiceSalePurchase
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(496)
    End Sub
End Class
