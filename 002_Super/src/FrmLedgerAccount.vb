''' <summary>
''' Form that takes its caption from language entry 25 and holds one combo box.
''' </summary>
Public Class FrmLedgerAccount
    Inherits Form

    Friend CmbAccount As New ComboBox

    Public Sub New(ByVal Perm As ClsPermission)
        Text = getLanguage(25)
        Controls.Add(CmbAccount)
    End Sub
End Class
