''' <summary>
''' Constructor only sets the form caption to language text 1040.
''' </summary>
Public Class FrmGoldInventory
    Inherits Form

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(1040)
    End Sub
End Class
