''' <summary>
''' Form whose caption is set from language entry 916 when it is constructed.
''' </summary>
Public Class FrmInvoicesProfit
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(916)
    End Sub
End Class
