''' <summary>
''' A form whose constructor sets just the caption, using text from getLanguage.
''' </summary>
Public Class FrmMaterialsProfit
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(919)
    End Sub
End Class
