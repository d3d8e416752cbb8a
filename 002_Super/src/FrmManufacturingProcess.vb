''' <summary>
''' A form built from an id and a permission, captioned from language entry 928 on construction.
''' </summary>
Public Class FrmManufacturingProcess
    Inherits Form

    Public Sub New(ByVal Id As Long, ByVal Perm As ClsPermission)
        Text = getLanguage(928)
    End Sub
End Class
