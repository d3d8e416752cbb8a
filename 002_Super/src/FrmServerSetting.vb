''' <summary>
''' The server of a company file and how to sign in to it; the caller fills the fields before
''' ShowDialog and reads them back after OK.
''' </summary>
Public Class FrmServerSetting
    Private Sub FrmServerSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(1)
        Label1.Text = getLanguage(2) & ":"
        OptWin.Text = getLanguage(3)
        OptServer.Text = getLanguage(4)
        Label2.Text = getLanguage(8) & ":"
        Label3.Text = getLanguage(9) & ":"
        BtnOk.Text = getLanguage(10)
        BtnCancel.Text = getLanguage(12)
        OptServer.Checked = Not OptWin.Checked
        OptWin_CheckedChanged(OptWin, e)
    End Sub

    Private Sub OptWin_CheckedChanged(sender As Object, e As EventArgs) Handles OptWin.CheckedChanged
        TxtUserName.Enabled = Not OptWin.Checked
        TxtPassword.Enabled = Not OptWin.Checked
    End Sub
End Class
