''' <summary>
''' Form whose caption is set from language entry 917 when it is constructed.
''' </summary>
Public Class FrmInvoicesInquiry
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(917)
    End Sub
End Class
