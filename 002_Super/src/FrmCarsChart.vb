' Shows the car entries of Tb_Car as a tree and lets the user add, edit, delete and search them,
' each action gated by a permission object built for this user, branch and code 7201. Loading sets
' the captions and icons, sizes the form, then runs the refresh handler, which rebuilds the tree
' and resets the selection so the button states are recomputed. Add and edit open the FrmCars
' dialog with a CarId. Delete calls a stored procedure and drops the node on success. The search
' combo refills on Enter, and the IsLoading flag keeps that refill from triggering a jump.
Imports System.Data.SqlClient
Public Class FrmCarsChart

    ''' <summary>
    ''' Created once with the form, so its Delete, Insert and Edit flags reflect the user and branch
    ''' current at that moment.
    ''' </summary>
    Dim Permission As New ClsPermission(Val(currentLoginUserId), 7201, Val(currentLoginBranchId))
    ''' <summary>
    ''' Set only while the search combo is being refilled, so that SelectedIndexChanged does not
    ''' search during the refill.
    ''' </summary>
    Private IsLoading As Boolean = False

    Private Sub FrmCarsChart_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        normalFormWindowState()
    End Sub

    Private Sub FrmCarsChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub FrmCarsChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then Me.Dispose()
        End If
    End Sub

    Private Sub FrmCarsChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = FrmMain.Icon : Me.Text = getLanguage(981)
        Me.Left = 0
        Me.Top = 0
        ' Fills the space below the main menu and toolbar, for example 900 - 24 - 40 - 45 = 791;
        ' this throws if FrmMain has no direct child named ToolStripBar.
        Me.Height = FrmMain.Height - FrmMain.Menu_Main.Height - FrmMain.Controls.Find("ToolStripBar", False)(0).Height - 45
        CMnuAdd.Text = getLanguage(62) & "..."
        CMnuEdit.Text = getLanguage(63) & "..."
        CMnuDelete.Text = getLanguage(330)
        ToolTip1.SetToolTip(BtnAdd, getLanguage(62))
        ToolTip1.SetToolTip(BtnEdit, getLanguage(63))
        ToolTip1.SetToolTip(BtnDelete, getLanguage(330))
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
        ' Populates the tree on first display through the same path as a manual refresh.
        BtnRefresh_Click(Nothing, Nothing)
    End Sub

    Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        Dim A As New ImageList
        A.Images.Add(Image.FromFile(Application.StartupPath & "/img/form/tree_item.png"))
        A.Images.Add(Image.FromFile(Application.StartupPath & "/img/form/car.png"))
        A.ColorDepth = ColorDepth.Depth32Bit
        ' The new list (index 0 tree item, index 1 car) is attached before the old one is
        ' disposed, so the tree never holds a disposed list.
        Dim OldList As ImageList = TreCars.ImageList
        TreCars.ImageList = A
        If OldList IsNot Nothing Then OldList.Dispose()
        ClsDb.FillTree(TreCars, "Tb_Car", "CarNo + ' ' + CarName", "Id", "CarParent", {"CarLevel=1", "CarLevel=2"}, {"CarLevel=1", "CarLevel=2"}, "")
        TreCars.SelectedNode = Nothing
        ' Calls the handler directly so the buttons always match the cleared selection, whether or
        ' not the event fires.
        TreCars_AfterSelect(Nothing, Nothing)
        ' Sums only the children of root nodes; two roots holding 3 and 4 children give a title
        ' ending in "(7)".
        Dim N As Integer = 0
        For I As Integer = 0 To TreCars.Nodes.Count - 1
            N += TreCars.Nodes(I).Nodes.Count
        Next
        Me.Text = getLanguage(981) & " (" & N & ")"
    End Sub

    Private Sub TreCars_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreCars.AfterSelect
        ' Add is allowed with nothing selected or on a root node; Edit and Delete need a Tag that
        ' Val reads as greater than 0, so a non-numeric Tag counts as 0.
        BtnAdd.Enabled = TreCars.SelectedNode Is Nothing OrElse TreCars.SelectedNode.Level < 1
        BtnEdit.Enabled = TreCars.SelectedNode IsNot Nothing AndAlso Val(TreCars.SelectedNode.Tag) > 0
        BtnDelete.Enabled = BtnEdit.Enabled
        CMnuAdd.Enabled = BtnAdd.Enabled
        CMnuEdit.Enabled = BtnEdit.Enabled
        CMnuDelete.Enabled = BtnDelete.Enabled
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click, CMnuDelete.Click
        If Not Permission.Delete Then
            MsgBox(getLanguage(367), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        If TreCars.SelectedNode Is Nothing Then Exit Sub
        If MessageQuestionDelete() = MsgBoxResult.Yes Then
            Dim P(0) As SqlParameter
            P(0) = New SqlParameter("@Id", Val(TreCars.SelectedNode.Tag))
            If executeProcedure("P_Tb_Car_Del", P) Then
                MsgBox(getLanguage(170), MsgBoxStyle.Information + msgBoxAlignment, getLanguage(114))
                ' Removes just this node rather than rebuilding the tree.
                TreCars.SelectedNode.Remove()
            Else
                MsgBox(getLanguage(177), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            End If
        Else
        End If
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click, CMnuAdd.Click
        If Not Permission.Insert Then
            MsgBox(getLanguage(365), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Add passes 0 where Edit passes the selected node's Tag; the tree is not reloaded after
        ' the dialog closes.
        With FrmCars
            .CarId = 0
            .ShowDialog()
        End With
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click, CMnuEdit.Click
        If Not Permission.Edit Then
            MsgBox(getLanguage(366), MsgBoxStyle.Exclamation + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        With FrmCars
            ' CInt relies on Edit being enabled only when a node with a positive Tag is selected.
            .CarId = CInt(TreCars.SelectedNode.Tag)
            .ShowDialog()
        End With
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, e As System.EventArgs) Handles BtnSearch.Click
        ' Searches every level for nodes keyed by the combo's selected value and selects the first
        ' match, which raises AfterSelect.
        If CmbSearch.SelectedIndex >= 0 AndAlso TreCars.Nodes.Find(CmbSearch.SelectedValue, True).Length > 0 Then TreCars.SelectedNode = TreCars.Nodes.Find(CmbSearch.SelectedValue, True)(0)
    End Sub

    Private Sub CmbSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CmbSearch.KeyPress
        IsLoading = True
        ' Character 13 is Enter; the list is refilled only when the typed text is not blank.
        If Asc(e.KeyChar) = 13 AndAlso CmbSearch.Text.Trim.Length > 0 Then ClsDb.FillAccount(sender, "Tb_Car", "CarNo + ' ' + CarName", "")
        IsLoading = False
    End Sub

    Private Sub CmbSearch_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CmbSearch.SelectedIndexChanged
        If Not IsLoading Then BtnSearch_Click(BtnSearch, Nothing)
    End Sub

    Private Sub FrmCarsChart_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        Me.Left = 0
        Me.Top = 0
        ' Double-clicking the form restores the position and height set at load.
        Me.Height = FrmMain.Height - FrmMain.Menu_Main.Height - FrmMain.Controls.Find("ToolStripBar", False)(0).Height - 45
    End Sub

    Private Sub TreMaterials_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreCars.NodeMouseClick
        ' Right-clicking selects the node under the mouse, so the context menu items are enabled
        ' for it and act on it.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.Node IsNot Nothing Then TreCars.SelectedNode = e.Node
    End Sub

End Class
