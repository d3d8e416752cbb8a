Imports System.Drawing.Printing
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports System.Management
Imports Microsoft.SqlServer.Management.Smo
Imports Super.MsgBoxEx
Imports Telerik.WinControls.UI

Partial Public Class FrmMain
    Inherits Form

    Private watcher As New ManagementEventWatcher()
    ''' <summary>
    ''' EventType 2 is device arrival and 3 is device removal; other device change types are
    ''' ignored.
    ''' </summary>
    Private query As New WqlEventQuery("SELECT * FROM win32_devicechangeevent WHERE EventType = 2 OR EventType = 3")

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Event"

    Private Sub FrmMain_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.Opacity = 1
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling keeps the form open, so closing always goes through the exit routine below
        ' instead of closing the form directly.
        e.Cancel = True
        ' Settings are saved before the exit routine runs.
        ClsSetting.Save()
        MnuFileExit_Click(Nothing, Nothing)
    End Sub

#End Region


End Class
