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

    ''' <summary>
    ''' The bar of favourite commands is there from the first showing, whatever the menus.
    ''' </summary>
    Private Sub FrmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not Me.Controls.ContainsKey("ToolStripBar") Then CreateControlsForToolsbar()
    End Sub

    ''' <summary>
    ''' File > Exit closes the main window, whose closing saves the settings and comes back here to end.
    ''' </summary>
    Private Sub MnuFileExit_Click(sender As Object, e As EventArgs) Handles MnuFileExit.Click
        If sender IsNot Nothing Then Close() Else End
    End Sub

    ''' <summary>
    ''' The MDI background: the background colour of the settings with the day, date and time,
    ''' repainted by TmrDate.
    ''' </summary>
    Private Sub myMdiControlPaint(sender As Object, e As PaintEventArgs)
        Dim Back As Color = ClsSetting.BackgroundColor
        e.Graphics.Clear(Back)
        Using TextFont As New Font(Me.Font.FontFamily, 24, FontStyle.Bold),
              TextBrush As New SolidBrush(IIf(CInt(Back.R) + Back.G + Back.B < 300, Color.White, Color.Gray)),
              Alignment As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            e.Graphics.DrawString(getDayName(Now.DayOfWeek) & vbCrLf & Format(Now, ClsSetting.DateFormat) & vbCrLf & Format(Now, ClsSetting.TimeFormat),
                                  TextFont, TextBrush, CType(sender, MdiClient).ClientRectangle, Alignment)
        End Using
    End Sub

    Private Sub myMdiControlResize(sender As Object, e As EventArgs)
        CType(sender, MdiClient).Invalidate()
    End Sub

    ''' <summary>
    ''' A device (the dongle) was plugged in or out: the menus are worked out again, on the UI thread.
    ''' </summary>
    Private Sub watcher_EventArrived(sender As Object, e As EventArrivedEventArgs)
        Me.BeginInvoke(New MethodInvoker(AddressOf ShowMainMenu))
    End Sub

    ''' <summary>
    ''' The bar of favourite commands under the menu (control ToolStripBar): the menu items named in
    ''' Toolsbar.xml, which FrmCustomize writes, in their order ("-" a separator, "" an empty slot),
    ''' each button clicking its item. Items of hidden menus are left out.
    ''' </summary>
    Public Sub CreateControlsForToolsbar()
        Dim Bar As ToolStrip
        If Me.Controls.ContainsKey("ToolStripBar") Then
            Bar = Me.Controls("ToolStripBar")
            Bar.Items.Clear()
        Else
            Bar = New ToolStrip With {.Name = "ToolStripBar", .GripStyle = ToolStripGripStyle.Hidden}
            Me.Controls.Add(Bar)
            Me.Controls.SetChildIndex(Bar, Me.Controls.GetChildIndex(Menu_Main))
        End If

        Dim TableToolsbar As New DataTable("TableFunctions")
        TableToolsbar.Columns.Add("Source")
        If IO.File.Exists(Application.StartupPath & "\Toolsbar.xml") Then TableToolsbar.ReadXml(Application.StartupPath & "\Toolsbar.xml")

        For Each Row As DataRow In TableToolsbar.Rows
            Dim Source As String = Row("Source").ToString.Trim
            If Source = "-" Then
                If Bar.Items.Count > 0 AndAlso Not TypeOf Bar.Items(Bar.Items.Count - 1) Is ToolStripSeparator Then Bar.Items.Add(New ToolStripSeparator)
            ElseIf Source.Length > 0 Then
                Dim Item As ToolStripItem = FindMenuItem(Menu_Main.Items, Source)
                If Item Is Nothing Then Continue For
                Dim TopItem As ToolStripItem = Item
                While TopItem.OwnerItem IsNot Nothing
                    TopItem = TopItem.OwnerItem
                End While
                If Not TopItem.Available Then Continue For
                Dim Btn As New ToolStripButton((Item.Text & "").Replace(".", "").Trim, Item.Image, Sub() Item.PerformClick())
                Btn.TextImageRelation = TextImageRelation.ImageAboveText
                Bar.Items.Add(Btn)
            End If
        Next
    End Sub

    Private Function FindMenuItem(ByVal Items As ToolStripItemCollection, ByVal Name As String) As ToolStripItem
        For Each Item As ToolStripItem In Items
            If Item.Name = Name Then Return Item
            If TypeOf Item Is ToolStripMenuItem Then
                Dim Found As ToolStripItem = FindMenuItem(CType(Item, ToolStripMenuItem).DropDownItems, Name)
                If Found IsNot Nothing Then Return Found
            End If
        Next
        Return Nothing
    End Function

End Class
