''' <summary>
''' A form whose title is one language text when Code is 202 and another for every other code.
''' </summary>
Public Class FrmCarsInvoice
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Code As Integer, ByVal Perm As ClsPermission)
        Text = getLanguage(IIf(Code = 202, 988, 987))
    End Sub
End Class
