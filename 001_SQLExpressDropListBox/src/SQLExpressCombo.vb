''' <summary>
''' A user control that wraps a combo box and fills it with SQL Server instance names found on this
''' machine, on the network, or both. Populate_ComboBox is the single path that fills the list: it
''' runs on Load, from Refresh_List and on each timer tick, clears the items every time, then adds
''' local entries before network entries as the Servers setting selects. Local entries are registry
''' value names, read only while a sqlservr process is running; network entries come from
''' Util.SqlServerInfo.Seek. The inner combo box's events are re-raised as this control's own events
''' and many of its properties are passed through, so a host form can treat the control like the
''' combo box. Lookup errors are shown in message boxes instead of being thrown to the caller.
''' </summary>
Public Class SQLExpressCombo
    ''' <summary>
    ''' Chooses which sources Populate_ComboBox reads: Local uses only the registry, Network uses
    ''' only Util.SqlServerInfo.Seek, and Both_Local_and_Network uses both, with local entries added
    ''' first.
    ''' </summary>
    Enum Server_Types
        Local
        Network
        Both_Local_and_Network
    End Enum
    ''' <summary>
    ''' Every handler in the Implements region re-raises one of these with the sender it received,
    ''' so for forwarded combo box events a subscriber gets the inner combo box as sender, not this
    ''' control. A subscriber that needs this control must keep its own reference to it.
    ''' </summary>
    Event BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs)
    Event [Click](ByVal sender As Object, ByVal e As System.EventArgs)
    Event ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ContextMenuStripChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
    Event ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
    Event CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event DockChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Event DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Event DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    Event DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Event DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
    Event DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
    Event DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
    Event DropDownStyleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event Enter(ByVal sender As Object, ByVal e As System.EventArgs)
    Event FontChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event Format(ByVal sender As Object, ByVal e As System.Windows.Forms.ListControlConvertEventArgs)
    Event FormatStringChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event FormattingEnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
    Event HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs)
    Event ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Event KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Event Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs)
    Event Leave(ByVal sender As Object, ByVal e As System.EventArgs)
    Event LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs)
    Event MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Event MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Event MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Event MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
    Event MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
    Event MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    Event MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Event MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Event Move(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
    Event RightToLeftChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
    Event SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event TabStopChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
    Event Validated(ByVal sender As Object, ByVal e As System.EventArgs)
    Event Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    Event ValueMemberChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Event CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised only by the timer, after a refresh finishes without an exception; Load and
    ''' Refresh_List repopulate without raising it.
    ''' </summary>
    Event Refresh_Server_List(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Defaults to both sources, so a control that is never configured lists local and network
    ''' servers.
    ''' </summary>
    Private mShow_Servers As Server_Types = Server_Types.Both_Local_and_Network
    ''' <summary>
    ''' Changing this value does not rebuild the list by itself; the new choice takes effect at the
    ''' next Load, Refresh_List call or timer tick. To change the first list shown, set it before
    ''' the control loads.
    ''' </summary>
    Property Servers() As Server_Types
        Get
            Return mShow_Servers
        End Get
        Set(ByVal value As Server_Types)
            mShow_Servers = value
        End Set
    End Property

    ''' <summary>
    ''' Public way to rebuild the list on demand. It runs the same code as a timer tick but does not
    ''' raise Refresh_Server_List.
    ''' </summary>
    Sub Refresh_List()
        Call Populate_ComboBox()
    End Sub

    ''' <summary>
    ''' GetProcesses returns a snapshot of processes at the moment of the call. The loop returns on
    ''' the first match, so it returns False only after every process in that snapshot has been
    ''' checked.
    ''' </summary>
    Private Function Is_Local_SqlServer_Running() As Boolean
        Dim myProcess As System.Diagnostics.Process
        Dim Processes() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcesses
        For Each myProcess In Processes
            ' A running process named sqlservr, in any letter case, counts as a local SQL Server.
            ' If none is running, the registry is never read and installed but stopped instances
            ' are not listed.
            ' A process that ends during the scan has no name left to read (Mono reads it live).
            Try
                If myProcess.ProcessName.ToLower = "sqlservr" Then Return True
            Catch ex As InvalidOperationException
            End Try
        Next
        Return False
    End Function

    ''' <summary>
    ''' Items already in the list are removed at the start of each run, including any a host added
    ''' through the Items property. Registry failures are caught inside Get_Local_Servers and
    ''' network failures by the Try below. Either way the other source's entries are still listed.
    ''' </summary>
    Private Sub Populate_ComboBox()

        'Clear the Comnbobox
        ComboBox1.Items.Clear()

        'Populate listbox with local servers
        Dim strInstance As String
        ' A Nothing result from Get_Local_Servers means no process was found, the key or its
        ' values were missing, or reading failed; all of these add no local entries.
        If mShow_Servers = Server_Types.Local Or mShow_Servers = Server_Types.Both_Local_and_Network Then
            Dim Instance() As String = Get_Local_Servers()
            If Instance IsNot Nothing Then
                For Each strInstance In Instance
                    ' "." in a SQL Server name means the local machine, so a value name SQLEXPRESS
                    ' becomes the entry .\SQLEXPRESS. The default instance, MSSQLSERVER, becomes ".".
                    If String.Equals(strInstance, "MSSQLSERVER", StringComparison.OrdinalIgnoreCase) Then
                        ComboBox1.Items.Add(".")
                    Else
                        ComboBox1.Items.Add(".\" & strInstance)
                    End If
                Next
            End If
        End If

        'Populate listbox with network servers
        If mShow_Servers = Server_Types.Network Or mShow_Servers = Server_Types.Both_Local_and_Network Then
            ' Any exception from Seek or from reading its results is shown as a message. Local
            ' entries already added stay in the list, and the network entries added before the
            ' failure stay too.
            Try
                Dim Instance() As Util.SqlServerInfo = Get_Network_Servers()
                ' An empty array skips the loop. GetUpperBound(0) is the last index, so three
                ' results give i = 0, 1, 2.
                If Instance.GetLength(0) > 0 Then
                    Dim i As Integer
                    For i = 0 To Instance.GetUpperBound(0)
                        ' With the VB <> operator, a String that is Nothing compares equal to
                        ' Nothing, and so does an empty String; entries whose ServerName compares
                        ' equal to Nothing are skipped. The text added is the result's ToString,
                        ' not ServerName alone.
                        If Instance(i).ServerName <> Nothing Then
                            ComboBox1.Items.Add(Instance(i).ToString)
                        End If
                    Next
                End If
                Instance = Nothing
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns the value names, not the values, of the instance-names key. Each name becomes one
    ''' entry in Populate_ComboBox. The key is read only after Is_Local_SqlServer_Running finds a
    ''' process.
    ''' </summary>
    Private Function Get_Local_Servers() As String()
        Dim names() As String
        If Is_Local_SqlServer_Running() Then
            Try
                Dim l As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine
                ' False opens the key read-only. OpenSubKey returns Nothing when the key does not
                ' exist, which the next check handles. Using disposes the key even when the Return
                ' inside the block leaves early.
                Using lkey As Microsoft.Win32.RegistryKey = l.OpenSubKey("Software\Microsoft\Microsoft SQL Server\Instance Names\SQL\", False)
                If Not IsNothing(lkey) Then
                    ' A key with zero values falls through to Return Nothing rather than returning
                    ' an empty array. The caller treats both cases the same way.
                    If lkey.ValueCount > 0 Then
                        names = lkey.GetValueNames
                        Return names
                    End If
                End If
                End Using
            Catch x As Exception
                ' Errors such as denied access are shown to the user, and the function then
                ' returns Nothing, so no local entries are added.
                MessageBox.Show(x.Message)
            End Try
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Seek's result goes straight to Populate_ComboBox, which is where any exception from
    ''' discovery is caught and shown.
    ''' </summary>
    Private Function Get_Network_Servers() As Util.SqlServerInfo()
        Return Util.SqlServerInfo.Seek()
    End Function

#Region "Implements"

    ''' <summary>
    ''' The list is first filled here, when the control loads, so Servers must already hold its
    ''' final value to affect this first fill. The inner combo box is made five pixels taller than
    ''' the control; a control 21 high gives a combo box height of 26.
    ''' </summary>
    Private Sub SQLExpressCombo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ComboBox1.Height = Me.Size.Height + 5
        Call Populate_ComboBox()
    End Sub

    ''' <summary>
    ''' Each forwarding handler below raises this control's event of the same name with the combo
    ''' box's sender and arguments unchanged.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        RaiseEvent SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' BackColorChanged has two sources: this handler forwards the inner combo box's change, and
    ''' the next one forwards the control's own change. Setting the BackColor property below changes
    ''' only the inner combo box, so that path reaches subscribers through this handler.
    ''' </summary>
    Private Sub ComboBox1_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.BackColorChanged
        RaiseEvent BackColorChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Here the sender is this control itself, not the inner combo box, so a subscriber can tell
    ''' the two sources apart by sender.
    ''' </summary>
    Private Sub SQLExpressCombo_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        RaiseEvent BackColorChanged(sender, e)
    End Sub

    Private Sub ComboBox1_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.ForeColorChanged
        RaiseEvent ForeColorChanged(sender, e)
    End Sub

    Private Sub ComboBox1_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles ComboBox1.ChangeUICues
        RaiseEvent ChangeUICues(sender, e)
    End Sub

    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Click
        RaiseEvent Click(sender, e)
    End Sub

    Private Sub ComboBox1_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.ClientSizeChanged
        RaiseEvent ClientSizeChanged(sender, e)
    End Sub

    Private Sub ComboBox1_ContextMenuStripChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.ContextMenuStripChanged
        RaiseEvent ContextMenuStripChanged(sender, e)
    End Sub

    Private Sub ComboBox1_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles ComboBox1.ControlAdded
        RaiseEvent ControlAdded(sender, e)
    End Sub

    Private Sub ComboBox1_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles ComboBox1.ControlRemoved
        RaiseEvent ControlRemoved(sender, e)
    End Sub

    Private Sub ComboBox1_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.CursorChanged
        RaiseEvent CursorChanged(sender, e)
    End Sub

    Private Sub ComboBox1_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DockChanged
        RaiseEvent DockChanged(sender, e)
    End Sub

    Private Sub ComboBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox1.DragDrop
        RaiseEvent DragDrop(sender, e)
    End Sub

    Private Sub ComboBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox1.DragEnter
        RaiseEvent DragEnter(sender, e)
    End Sub

    Private Sub ComboBox1_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DragLeave
        RaiseEvent DragLeave(sender, e)
    End Sub

    Private Sub ComboBox1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox1.DragOver
        RaiseEvent DragOver(sender, e)
    End Sub

    ''' <summary>
    ''' The same DrawItemEventArgs object is passed on, so a subscriber draws with the combo box's
    ''' Graphics and bounds for the item being painted.
    ''' </summary>
    Private Sub ComboBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox1.DrawItem
        RaiseEvent DrawItem(sender, e)
    End Sub

    Private Sub ComboBox1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDown
        RaiseEvent DropDown(sender, e)
    End Sub

    Private Sub ComboBox1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDownClosed
        RaiseEvent DropDownClosed(sender, e)
    End Sub

    Private Sub ComboBox1_DropDownStyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDownStyleChanged
        RaiseEvent DropDownStyleChanged(sender, e)
    End Sub

    Private Sub ComboBox1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.EnabledChanged
        RaiseEvent EnabledChanged(sender, e)
    End Sub

    Private Sub ComboBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Enter
        RaiseEvent Enter(sender, e)
    End Sub

    Private Sub ComboBox1_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.FontChanged
        RaiseEvent FontChanged(sender, e)
    End Sub

    Private Sub ComboBox1_Format(ByVal sender As Object, ByVal e As System.Windows.Forms.ListControlConvertEventArgs) Handles ComboBox1.Format
        RaiseEvent Format(sender, e)
    End Sub

    Private Sub ComboBox1_FormatStringChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.FormatStringChanged
        RaiseEvent FormatStringChanged(sender, e)
    End Sub

    Private Sub ComboBox1_FormattingEnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.FormattingEnabledChanged
        RaiseEvent FormattingEnabledChanged(sender, e)
    End Sub

    Private Sub ComboBox1_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles ComboBox1.GiveFeedback
        RaiseEvent GiveFeedback(sender, e)
    End Sub

    ''' <summary>
    ''' The argument keeps the name hlpevent from the handler signature, and the same object is
    ''' passed, so a subscriber that sets Handled affects the combo box's own help handling.
    ''' </summary>
    Private Sub ComboBox1_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles ComboBox1.HelpRequested
        RaiseEvent HelpRequested(sender, hlpevent)
    End Sub

    Private Sub ComboBox1_ImeModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.ImeModeChanged
        RaiseEvent ImeModeChanged(sender, e)
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        RaiseEvent KeyDown(sender, e)
    End Sub

    ''' <summary>
    ''' The KeyPressEventArgs object is shared with the combo box, so a subscriber that sets
    ''' e.Handled suppresses that key in the combo box.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        RaiseEvent KeyPress(sender, e)
    End Sub

    Private Sub ComboBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyUp
        RaiseEvent KeyUp(sender, e)
    End Sub

    Private Sub ComboBox1_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles ComboBox1.Layout
        RaiseEvent Layout(sender, e)
    End Sub

    Private Sub ComboBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Leave
        RaiseEvent Leave(sender, e)
    End Sub

    Private Sub ComboBox1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.LocationChanged
        RaiseEvent LocationChanged(sender, e)
    End Sub

    Private Sub ComboBox1_MarginChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MarginChanged
        RaiseEvent MarginChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Subscribers size owner-drawn items by setting ItemHeight or ItemWidth on the shared args
    ''' object, which the combo box then reads.
    ''' </summary>
    Private Sub ComboBox1_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles ComboBox1.MeasureItem
        RaiseEvent MeasureItem(sender, e)
    End Sub

    Private Sub ComboBox1_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseCaptureChanged
        RaiseEvent MouseCaptureChanged(sender, e)
    End Sub

    Private Sub ComboBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseClick
        RaiseEvent MouseClick(sender, e)
    End Sub

    Private Sub ComboBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseDoubleClick
        RaiseEvent MouseDoubleClick(sender, e)
    End Sub

    Private Sub ComboBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseDown
        RaiseEvent MouseDown(sender, e)
    End Sub

    Private Sub ComboBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseEnter
        RaiseEvent MouseEnter(sender, e)
    End Sub

    Private Sub ComboBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseHover
        RaiseEvent MouseHover(sender, e)
    End Sub

    Private Sub ComboBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.MouseLeave
        RaiseEvent MouseLeave(sender, e)
    End Sub

    Private Sub ComboBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseMove
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub ComboBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComboBox1.MouseUp
        RaiseEvent MouseUp(sender, e)
    End Sub

    Private Sub ComboBox1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Move
        RaiseEvent Move(sender, e)
    End Sub

    Private Sub ComboBox1_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.ParentChanged
        RaiseEvent ParentChanged(sender, e)
    End Sub

    Private Sub ComboBox1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ComboBox1.PreviewKeyDown
        RaiseEvent PreviewKeyDown(sender, e)
    End Sub

    Private Sub ComboBox1_RightToLeftChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.RightToLeftChanged
        RaiseEvent RightToLeftChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Fires when the selected item changes, including when Items.Clear in Populate_ComboBox drops
    ''' a selection during a refresh.
    ''' </summary>
    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedValueChanged
        RaiseEvent SelectedValueChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Unlike SelectedIndexChanged, this one is raised by the combo box for user choices, so a
    ''' refresh that changes the list does not trigger it.
    ''' </summary>
    Private Sub ComboBox1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectionChangeCommitted
        RaiseEvent SelectionChangeCommitted(sender, e)
    End Sub

    Private Sub ComboBox1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SizeChanged
        RaiseEvent SizeChanged(sender, e)
    End Sub

    Private Sub ComboBox1_StyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.StyleChanged
        RaiseEvent StyleChanged(sender, e)
    End Sub

    Private Sub ComboBox1_SystemColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SystemColorsChanged
        RaiseEvent SystemColorsChanged(sender, e)
    End Sub

    Private Sub ComboBox1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TabIndexChanged
        RaiseEvent TabIndexChanged(sender, e)
    End Sub

    Private Sub ComboBox1_TabStopChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TabStopChanged
        RaiseEvent TabStopChanged(sender, e)
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        RaiseEvent TextChanged(sender, e)
    End Sub

    Private Sub ComboBox1_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextUpdate
        RaiseEvent TextUpdate(sender, e)
    End Sub

    Private Sub ComboBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Validated
        RaiseEvent Validated(sender, e)
    End Sub

    ''' <summary>
    ''' The CancelEventArgs object is the combo box's own, so a subscriber that sets e.Cancel = True
    ''' keeps focus in the combo box. It is raised only while the inner combo box's CausesValidation
    ''' is True.
    ''' </summary>
    Private Sub ComboBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboBox1.Validating
        RaiseEvent Validating(sender, e)
    End Sub

    Private Sub ComboBox1_ValueMemberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.ValueMemberChanged
        RaiseEvent ValueMemberChanged(sender, e)
    End Sub

    Private Sub ComboBox1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.VisibleChanged
        RaiseEvent VisibleChanged(sender, e)
    End Sub

    Private Sub ComboBox1_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.CausesValidationChanged
        RaiseEvent CausesValidationChanged(sender, e)

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Sets the height, in pixels, of the open list of the inner combo box; the control's own size
    ''' is separate.
    ''' </summary>
    Public Property DropDownHeight As System.Int32
        Get
            Return ComboBox1.DropDownHeight
        End Get
        Set(ByVal value As System.Int32)
            ComboBox1.DropDownHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Only DropDown and DropDownList reach the inner combo box. Assigning Simple shows an error
    ''' box and stores DropDown instead, so reading the property back gives DropDown.
    ''' </summary>
    Public Property DropDownStyle As System.Windows.Forms.ComboBoxStyle
        Get
            Return ComboBox1.DropDownStyle
        End Get
        Set(ByVal value As System.Windows.Forms.ComboBoxStyle)
            If value = Windows.Forms.ComboBoxStyle.Simple Then
                MessageBox.Show("Value not allowed.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                value = Windows.Forms.ComboBoxStyle.DropDown
            End If
            ComboBox1.DropDownStyle = value
        End Set

    End Property

    Public Property DropDownWidth As System.Int32
        Get
            Return ComboBox1.DropDownWidth
        End Get
        Set(ByVal value As System.Int32)
            ComboBox1.DropDownWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Setting True opens the inner list from code, and False closes it. Reading it tells whether
    ''' the list is open now.
    ''' </summary>
    Public Property DroppedDown As System.Boolean
        Get
            Return ComboBox1.DroppedDown
        End Get
        Set(ByVal value As System.Boolean)
            ComboBox1.DroppedDown = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live collection, not a copy. Items a caller adds or removes here are replaced at
    ''' the next Load, Refresh_List call or timer tick.
    ''' </summary>
    Public ReadOnly Property Items As System.Windows.Forms.ComboBox.ObjectCollection
        Get
            Return ComboBox1.Items
        End Get
    End Property

    Public ReadOnly Property PreferredHeight As System.Int32
        Get
            Return ComboBox1.PreferredHeight
        End Get
    End Property

    ''' <summary>
    ''' Accepts -1, which clears the selection, or an index below Items.Count. ComboBox throws
    ''' ArgumentOutOfRangeException for other values, and a refresh clears the list, so a saved
    ''' index can point at a different server afterward.
    ''' </summary>
    Public Property SelectedIndex As System.Int32
        Get
            Return ComboBox1.SelectedIndex
        End Get
        Set(ByVal value As System.Int32)
            ComboBox1.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Selecting by object works only for an item in Items; the entries are the strings built by
    ''' Populate_ComboBox, such as .\SQLEXPRESS.
    ''' </summary>
    Public Property SelectedItem As System.Object
        Get
            Return ComboBox1.SelectedItem
        End Get
        Set(ByVal value As System.Object)
            ComboBox1.SelectedItem = value
        End Set
    End Property

    ''' <summary>
    ''' Reads or replaces the highlighted part of the editable text. In DropDownList style there is
    ''' no editable text.
    ''' </summary>
    Public Property SelectedText As System.String
        Get
            Return ComboBox1.SelectedText
        End Get
        Set(ByVal value As System.String)
            ComboBox1.SelectedText = value
        End Set
    End Property

    Public Property SelectionLength As System.Int32
        Get
            Return ComboBox1.SelectionLength
        End Get
        Set(ByVal value As System.Int32)
            ComboBox1.SelectionLength = value
        End Set
    End Property

    ''' <summary>
    ''' SelectionStart and SelectionLength together mark the highlighted span of the editable text:
    ''' start 2 with length 9 in .\SQLEXPRESS highlights SQLEXPRESS.
    ''' </summary>
    Public Property SelectionStart As System.Int32
        Get
            Return ComboBox1.SelectionStart
        End Get
        Set(ByVal value As System.Int32)
            ComboBox1.SelectionStart = value
        End Set
    End Property

    Public Property AllowDrop As System.Boolean
        Get
            Return ComboBox1.AllowDrop
        End Get
        Set(ByVal value As System.Boolean)
            ComboBox1.AllowDrop = value
        End Set
    End Property

    ''' <summary>
    ''' Changes only the inner combo box. The control's own background, around the combo box, keeps
    ''' its value.
    ''' </summary>
    Public Overloads Property BackColor As System.Drawing.Color
        Get
            Return ComboBox1.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ComboBox1.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Reports the inner combo box's state, not this control's.
    ''' </summary>
    Public ReadOnly Property CanFocus As System.Boolean
        Get
            Return ComboBox1.CanFocus
        End Get
    End Property

    Public ReadOnly Property CanSelect As System.Boolean
        Get
            Return ComboBox1.CanSelect
        End Get
    End Property

    ''' <summary>
    ''' Governs whether the inner combo box raises Validating and Validated, which the handlers
    ''' above forward.
    ''' </summary>
    Public Property CausesValidation As System.Boolean
        Get
            Return ComboBox1.CausesValidation
        End Get
        Set(ByVal value As System.Boolean)
            ComboBox1.CausesValidation = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike most properties here, this goes to the base control rather than the inner combo box.
    ''' A menu set here therefore does not raise the forwarded ContextMenuStripChanged of the combo
    ''' box.
    ''' </summary>
    Public Overloads Property ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
        Get
            Return MyBase.ContextMenuStrip
        End Get
        Set(ByVal value As System.Windows.Forms.ContextMenuStrip)
            MyBase.ContextMenuStrip = value
        End Set
    End Property

    Public Shadows ReadOnly Property DefaultBackColor As System.Drawing.Color
        Get

        End Get
    End Property

    ''' <summary>
    ''' Sets only the inner combo box's text color. The change reaches subscribers through the
    ''' forwarded ForeColorChanged.
    ''' </summary>
    Public Overloads Property ForeColor As System.Drawing.Color
        Get
            Return ComboBox1.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ComboBox1.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' In DropDown style the user can type a server name that is not in the list, so read Text
    ''' rather than SelectedItem to get such a name.
    ''' </summary>
    Public Overloads Property Text As System.String
        Get
            Return ComboBox1.Text
        End Get
        Set(ByVal value As System.String)
            ComboBox1.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The size the inner combo box prefers, not the size of the whole control.
    ''' </summary>
    Public ReadOnly Property PreferredSize As System.Drawing.Size
        Get
            Return ComboBox1.PreferredSize
        End Get
    End Property

    ''' <summary>
    ''' When True, the combo box sorts entries as they are added, so local entries no longer stay
    ''' ahead of network ones.
    ''' </summary>
    Public Property Sorted As System.Boolean
        Get
            Return ComboBox1.Sorted
        End Get
        Set(ByVal value As System.Boolean)
            ComboBox1.Sorted = value
        End Set
    End Property

#End Region

#Region "Timer"

    ''' <summary>
    ''' The Tick handler runs on the UI thread, so the form waits for the whole registry and network
    ''' lookup on each tick. Refresh_Server_List is raised only after Populate_ComboBox returns
    ''' without an exception, and its sender is the timer.
    ''' </summary>
    Protected Sub Refresh_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refresh_Timer.Tick
        Try
            Call Populate_ComboBox()
            RaiseEvent Refresh_Server_List(sender, e)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Setting True starts periodic refreshes at the current Interval; setting False stops them.
    ''' Load and Refresh_List work whether or not it is enabled.
    ''' </summary>
    Property Enable_Timer As Boolean
        Get
            Return Refresh_Timer.Enabled
        End Get
        Set(ByVal E As Boolean)
            Refresh_Timer.Enabled = E
        End Set
    End Property

    ''' <summary>
    ''' The time between refreshes in milliseconds; 30000 refreshes every 30 seconds. The Windows
    ''' Forms timer rejects values below 1 with ArgumentOutOfRangeException.
    ''' </summary>
    Property Interval As Integer
        Get
            Return Refresh_Timer.Interval
        End Get
        Set(ByVal I As Integer)
            Refresh_Timer.Interval = I
        End Set
    End Property

#End Region

End Class
