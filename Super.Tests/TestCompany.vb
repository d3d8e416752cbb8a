Imports System.Windows.Forms
Imports System.Linq
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo

''' <summary>
''' The company database the tests share, made once per run as a user makes one.
''' TestCompany.Open(): on its first call creates the database "supertest<process id>" through
'''   FrmCreateFile's fields and ClsCreateFile.CreateFileDb (as FrmCreateFile.BtnCreate does) and logs
'''   in to it through FrmLogin as its administrator (AdminName, AdminPassword); every call points
'''   ClsDb.ConnectionData at it as FrmOpenFile.OpenFile does and sets currentLoginUserId,
'''   currentLoginBranchId and currentLoginUserName.
''' TestCompany.Forms: the program's default form instances (My.Forms), as its code uses them.
''' </summary>
Public Class TestCompany
    ' One database per test run, so that runs side by side do not meet.
    Public Shared ReadOnly Name As String = "supertest" & Process.GetCurrentProcess.Id
    Public Const AdminName As String = "admin"
    Public Const AdminPassword As String = "secret"
    Private Shared UserId, BranchId As Integer

    Friend Shared ReadOnly Property Forms As Super.My.MyProject.MyForms
        Get
            Return Super.My.MyProject.Forms
        End Get
    End Property

    Public Shared Sub Open()
        If UserId = 0 Then
            ClsDb.ConnectionData = New ClsConnectionData With {.Database = "master", .ServerName = ".", .AuthentictionWindows = True}
            Call New Server(New ServerConnection(ClsDb.Connect)).KillAllProcesses(Name)
            ClsDb.ExecuteNonQuery("DROP DATABASE IF EXISTS " & Name)
            ClsDb.ExecuteNonQuery("CREATE DATABASE [" & Name & "]")
            Forms.FrmCreateFile.TxtBranch.Text = "Main"
            Forms.FrmCreateFile.TxtBranchLatin.Text = "Main"
            Forms.FrmCreateFile.TxtUserName.Text = AdminName
            Forms.FrmCreateFile.TxtUserPassword.Text = AdminPassword
            If Not ClsCreateFile.CreateFileDb(Name) Then
                Throw New Exception("Create file failed: " & String.Join(", ", From Item As ListViewItem In Forms.FrmCreateFile.LstFiles.Items Where Item.ForeColor <> Drawing.Color.Green Select Item.Text))
            End If
            Forms.FrmCreateFile.Dispose()
        End If
        ClsDb.ConnectionData = New ClsConnectionData With {.Database = Name, .ServerName = ".", .AuthentictionWindows = True}
        currentServer = "."
        currentDatabase = Name
        currentDatabaseStatus = 1
        ClsDb.Connect()
        If UserId = 0 Then
            Said(Of FrmLogin)(Sub() Forms.FrmLogin.ShowDialog(), Sub(Frm)
                                                              Frm.TxtLoginName.Text = AdminName
                                                              Frm.TxtLoginPassword.Text = AdminPassword
                                                              Frm.BtnLogin.PerformClick()
                                                          End Sub)
            UserId = currentLoginUserId
            BranchId = currentLoginBranchId
        End If
        currentLoginUserId = UserId
        currentLoginBranchId = BranchId
        currentLoginUserName = AdminName
    End Sub
End Class
