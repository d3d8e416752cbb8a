' Shows the Tb_Gold records as a three-level tree and lets the user add, edit, delete and search
' entries, with each action gated by a permission check. Load sets captions and images, then calls
' BtnRefresh_Click. That handler rebuilds the tree, clears the selection and routes through
' TreItems_AfterSelect to set which buttons and menu items are enabled. Add and Edit open FrmGold
' modally, and Delete runs p_Tb_Gold_Del and drops the node from the tree. The IsLoading flag is
' shared by the search combo's two handlers so that refilling the combo does not also trigger a
' search.
Imports System.Data.SqlClient

Public Class FrmGoldChart
    ''' <summary>
    ''' Built once per form instance from the current user and branch; its Delete, Insert and Edit
    ''' flags are read before the matching action runs.
    ''' </summary>
    Dim Permission As ClsPermission = New ClsPermission(Val(currentLoginUserId), 7401, Val(currentLoginBranchId))
    ''' <summary>
    ''' True only while the search combo is being refilled, so the SelectedIndexChanged events
    ''' raised by the refill are ignored.
    ''' </summary>
    Dim IsLoading As Boolean = False

    Private Sub FrmGoldChart_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        normalFormWindowState()
    End Sub

    Private Sub FrmGoldChart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MyClass.Dispose()
    End Sub

    Private Sub FrmGoldChart_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Dim result As MsgBoxResult = MessageQuestionCloseWindows()
            If result = MsgBoxResult.Yes Then
                MyClass.Dispose()
            End If
        End If
    End Sub

    Private Sub FrmGoldChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Language
        Icon = FrmMain.Icon
        Text = getLanguage(1037)

        Left = 0
        Top = 0
        ' Fits the form below the main menu and toolbar, with 45 pixels spare. Find(...)(0)
        ' requires a control named ToolStripBar directly on FrmMain, or indexing the empty result
        ' throws.
        Height = FrmMain.Height - FrmMain.Menu_Main.Height - FrmMain.Controls.Find("ToolStripBar", False)(0).Height - 45

        CMnuAdd.Text = getLanguage(62) & "..."
        CMnuEdit.Text = getLanguage(63) & "..."
        CMnuDelete.Text = getLanguage(330)
        ToolTip1.SetToolTip(BtnAdd, getLanguage(62))
        ToolTip1.SetToolTip(BtnEdit, getLanguage(63))
        ToolTip1.SetToolTip(BtnDelete, getLanguage(330))

        ' Removes the ampersand mnemonic marker, which would otherwise appear literally in the
        ' tooltip.
        ToolTip1.SetToolTip(BtnRefresh, getLanguage(66).Replace("&", ""))
        ToolTip1.SetToolTip(BtnSearch, getLanguage(46))

        BtnSearch.Image = Image.FromFile(Application.StartupPath & "/img/Search.png")
        BtnRefresh.Image = Image.FromFile(Application.StartupPath & "/img/Refresh.png")
        BtnAdd.Image = Image.FromFile(Application.StartupPath & "/img/Add.png")
        BtnEdit.Image = Image.FromFile(Application.StartupPath & "/img/Edit.png")
        BtnDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")

        CMnuAdd.Image = Image.FromFile(Application.StartupPath & "/img/Add.png")
        CMnuEdit.Image = Image.FromFile(Application.StartupPath & "/img/Edit.png")
        CMnuDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")

        ' Populates the tree on first display by reusing the refresh handler with empty arguments.
        BtnRefresh_Click(Nothing, Nothing)
    End Sub

    Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        Dim Il As New ImageList
        Il.Images.Add(Image.FromFile(Application.StartupPath & "/img/MaterialLevel1.png"))
        Il.Images.Add(Image.FromFile(Application.StartupPath & "/img/MaterialLevel1.png"))
        Il.Images.Add(Image.FromFile(Application.StartupPath & "/img/MaterialLevel3.png"))
        Il.ColorDepth = ColorDepth.Depth32Bit

        ' The new image list is attached before the old one is disposed, so the tree never holds a
        ' disposed list.
        Dim OldList As ImageList = TreItems.ImageList
        TreItems.ImageList = Il
        If OldList IsNot Nothing Then OldList.Dispose()
        FillTree(TreItems, "Tb_Gold", "No + ' ' + Name", "Id", "Parent", {"Level=1", "Level=2", "Level=3"}, {"Level=1", "Level=2", "Level=3"}, "")
        ' Clearing the selection and calling the handler directly puts the buttons in the
        ' no-selection state: Add enabled, Edit and Delete disabled.
        TreItems.SelectedNode = Nothing
        TreItems_AfterSelect(Nothing, Nothing)

        ' Counts only third-level nodes. For example, two roots whose children hold 3 and 4 leaves
        ' give the caption "(7)".
        Dim Cnt As Integer = 0
        For t1 = 0 To TreItems.Nodes.Count - 1
            For t2 = 0 To TreItems.Nodes(t1).Nodes.Count - 1
                Cnt += TreItems.Nodes(t1).Nodes(t2).Nodes.Count
            Next
        Next

        Text = getLanguage(1037) & " (" & Cnt & ")"
    End Sub

    Private Sub TreItems_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreItems.AfterSelect
        ' Level is zero-based, so Add is allowed only with no selection or on a level 0 or 1 node.
        ' Edit and Delete need a Tag that Val reads as a positive number.
        BtnAdd.Enabled = (TreItems.SelectedNode Is Nothing OrElse TreItems.SelectedNode.Level < 2)
        BtnEdit.Enabled = TreItems.SelectedNode IsNot Nothing AndAlso Val(TreItems.SelectedNode.Tag) > 0
        BtnDelete.Enabled = BtnEdit.Enabled

        CMnuAdd.Enabled = BtnAdd.Enabled
        CMnuEdit.Enabled = BtnEdit.Enabled
        CMnuDelete.Enabled = BtnDelete.Enabled
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click, CMnuDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), vbExclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If

        If TreItems.SelectedNode Is Nothing Then
            Return
        End If

        Dim result As MsgBoxResult = MessageQuestionDelete()
        If result = MsgBoxResult.Yes Then
            Dim Para(0) As SqlParameter
            ' The node's Tag is sent as the record Id.
            Para(0) = New SqlParameter("@Id", Val(TreItems.SelectedNode.Tag))

            If executeProcedure("p_Tb_Gold_Del", Para) Then
                MsgBox(getLanguage(170), vbOKOnly + vbInformation + msgBoxAlignment, getLanguage(114))
                ' On success the node is removed locally rather than by reloading the tree.
                TreItems.SelectedNode.Remove()
            Else
                MsgBox(getLanguage(177), vbExclamation + msgBoxAlignment, getLanguage(161))
            End If
        ElseIf result = MsgBoxResult.No Then
            Return
        End If
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click, CMnuAdd.Click
        If Not Permission.Insert Then
            MsgBox(getLanguage(365), vbExclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If

        With FrmGold
            ' ItemId is set to 0, whereas Edit passes the selected node's Tag.
            .ItemId = 0
            .ShowDialog()
        End With
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click, CMnuEdit.Click
        If Not Permission.Edit Then
            MsgBox(getLanguage(366), vbExclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If

        With FrmGold
            ' Reached only when Edit is enabled, which means a node is selected and its Tag reads
            ' as a positive number.
            .ItemId = CInt(TreItems.SelectedNode.Tag)
            .ShowDialog()
        End With
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        ' Find matches node keys against the combo's SelectedValue across all levels. The first
        ' match is selected, which fires AfterSelect.
        If CmbSearch.SelectedIndex >= 0 AndAlso TreItems.Nodes.Find(CmbSearch.SelectedValue, True).Length > 0 Then
            TreItems.SelectedNode = TreItems.Nodes.Find(CmbSearch.SelectedValue, True)(0)
        End If
    End Sub

    Private Sub CmbSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbSearch.KeyPress
        'Set loading
        IsLoading = True

        'Press Enter to load data

        If Asc(e.KeyChar) = Keys.Enter AndAlso CmbSearch.Text.Trim.Length > 0 Then
            ' Asc of the typed character is compared with Keys.Enter (13). An Enter press on
            ' non-blank text refills the combo from Tb_Gold.
            FillAccount(sender, "Tb_Gold", "No + ' ' + Name", "")
        End If

        IsLoading = False
    End Sub

    Private Sub CmbSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSearch.SelectedIndexChanged
        ' Picking an entry from the combo jumps to it in the tree.
        If Not IsLoading Then BtnSearch_Click(BtnSearch, Nothing)
    End Sub

    Private Sub FrmGoldChart_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
        ' A double-click re-docks the form to the top-left with the same height that Load sets.
        Left = 0
        Top = 0
        Height = FrmMain.Height - FrmMain.Menu_Main.Height - FrmMain.Controls.Find("ToolStripBar", False)(0).Height - 45
    End Sub

    Private Sub TreItems_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreItems.NodeMouseClick
        If e.Button = MouseButtons.Right AndAlso e.Node IsNot Nothing Then

            ' Selecting the right-clicked node makes the context menu act on it, and AfterSelect
            ' updates the menu items' enabled state.
            TreItems.SelectedNode = e.Node
        End If
    End Sub
End Class
