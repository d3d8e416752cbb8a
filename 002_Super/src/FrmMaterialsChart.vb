''' <summary>
''' Shows materials as a three-level tree and lets the user add, edit, delete, search them and open
''' balance-range and barcode windows. BtnRefresh_Click rebuilds the tree and then calls
''' TreMaterials_AfterSelect, which enables or disables each toolbar button. The context-menu items
''' copy their button's state and share its click handler. Pressing Enter in the search combo
''' refills it, and picking an entry selects the matching tree node; the IsLoading flag stops that
''' jump while the combo is being refilled. Each action first checks the Permission object built
''' when the form is created.
''' </summary>
Public Class FrmMaterialsChart
    ''' <summary>
    ''' Created once with the form, so rights are read for the user and branch logged in at that
    ''' moment.
    ''' </summary>
    Dim Permission As New ClsPermission(Val(currentLoginUserId), 7001, Val(currentLoginBranchId))
    Dim IsLoading As Boolean = False

    Private Sub FrmMaterialsChart_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Call normalFormWindowState()
    End Sub

    Private Sub FrmMaterialsChart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub FrmMaterialsChart_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MessageQuestionCloseWindows() = MsgBoxResult.Yes Then
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub FrmMaterialsChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Row1 Windows
        Me.Icon = FrmMain.Icon
        Me.Text = getLanguage(885)
        'Row2 ToolStripBar
        Me.Left = 0
        Me.Top = 0
        ' Fits the form under the main menu and toolbar, for example 900 - 24 - 40 - 45 = 791.
        ' FrmMain must have a direct child named ToolStripBar, because Find(...)(0) indexes the
        ' first match.
        Me.Height = FrmMain.Height - FrmMain.Menu_Main.Height - FrmMain.Controls.Find("ToolStripBar", False)(0).Height - 45
        'Row3 ToolTip Text
        ''Menu
        CMnuAdd.Text = getLanguage(62) & "..."
        CMnuEdit.Text = getLanguage(63) & "..."
        CMnuDelete.Text = getLanguage(330)
        ToolTip1.SetToolTip(BtnAdd, getLanguage(62))
        ToolTip1.SetToolTip(BtnEdit, getLanguage(63))
        ToolTip1.SetToolTip(BtnDelete, getLanguage(330))
        ' The ampersand marks an access key in menu text, but a tooltip would show it literally.
        ToolTip1.SetToolTip(BtnRefresh, getLanguage(66).Replace("&", ""))
        ToolTip1.SetToolTip(BtnSearch, getLanguage(46))
        ToolTip1.SetToolTip(BtnBalancesRange, getLanguage(960))
        'Row4 Image
        BtnSearch.Image = Image.FromFile(Application.StartupPath & "/img/Search.png")
        BtnRefresh.Image = Image.FromFile(Application.StartupPath & "/img/Refresh.png")
        BtnAdd.Image = Image.FromFile(Application.StartupPath & "/img/Add.png")
        BtnEdit.Image = Image.FromFile(Application.StartupPath & "/img/Edit.png")
        BtnDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")
        BtnBalancesRange.Image = Image.FromFile(Application.StartupPath & "/img/Range.png")
        BtnBarcode.Image = Image.FromFile(Application.StartupPath & "/img/Barcode.png")
        'Menu
        CMnuAdd.Image = Image.FromFile(Application.StartupPath & "/img/Add.png")
        CMnuEdit.Image = Image.FromFile(Application.StartupPath & "/img/Edit.png")
        CMnuDelete.Image = Image.FromFile(Application.StartupPath & "/img/Delete.png")
        'Row6 Exec Procedure
        Call BtnRefresh_Click(Nothing, Nothing)
    End Sub

    'Row7 Toolbar ...  Click
    Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        Dim Images As New ImageList
        Images.Images.Add(Image.FromFile(Application.StartupPath & "/img/MaterialLevel1.png"))
        Images.Images.Add(Image.FromFile(Application.StartupPath & "/img/MaterialLevel1.png"))
        Images.Images.Add(Image.FromFile(Application.StartupPath & "/img/MaterialLevel3.png"))
        Images.ColorDepth = ColorDepth.Depth32Bit
        ' The new list is attached before the old one is disposed, so the tree never holds a
        ' disposed list and repeated refreshes release the earlier images.
        Dim OldList As ImageList = TreMaterials.ImageList
        TreMaterials.ImageList = Images
        If OldList IsNot Nothing Then OldList.Dispose()
        ' Builds the hierarchy from Tb_Material, showing number and name, keyed by Id, linked
        ' through MaterialParent and split into three MaterialLevel tiers.
        Call FillTree(TreMaterials, "Tb_Material", "MaterialNo + ' ' + MaterialName", "Id", "MaterialParent", {"MaterialLevel=1", "MaterialLevel=2", "MaterialLevel=3"}, {"MaterialLevel=1", "MaterialLevel=2", "MaterialLevel=3"}, "")
        ' Clears the selection, then calls the handler directly so the buttons reset to the
        ' no-selection state; the handler reads only TreMaterials, so Nothing arguments are fine.
        TreMaterials.SelectedNode = Nothing
        Call TreMaterials_AfterSelect(Nothing, Nothing)
        'Count Material NO
        Dim I As Integer = 0
        For J As Integer = 0 To TreMaterials.Nodes.Count - 1
            For K As Integer = 0 To TreMaterials.Nodes(J).Nodes.Count - 1
                I = I + TreMaterials.Nodes(J).Nodes(K).Nodes.Count
            Next
        Next
        'Set Text
        Text = getLanguage(885) & " (" & I & ")"
    End Sub

    Private Sub TreMaterials_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreMaterials.AfterSelect
        ' Level is zero-based, so adding is allowed with no selection or on the first two tiers,
        ' never under a third-tier node.
        BtnAdd.Enabled = TreMaterials.SelectedNode Is Nothing OrElse TreMaterials.SelectedNode.Level < 2
        ' Val returns 0 for a non-numeric Tag, so such nodes cannot be edited or deleted.
        BtnEdit.Enabled = TreMaterials.SelectedNode IsNot Nothing AndAlso Val(TreMaterials.SelectedNode.Tag) > 0
        BtnDelete.Enabled = BtnEdit.Enabled
        ' Balance ranges apply only to second-tier nodes (Level 1).
        BtnBalancesRange.Enabled = TreMaterials.SelectedNode IsNot Nothing AndAlso TreMaterials.SelectedNode.Level = 1
        'Menu
        CMnuAdd.Enabled = BtnAdd.Enabled
        CMnuEdit.Enabled = BtnEdit.Enabled
        CMnuDelete.Enabled = BtnDelete.Enabled
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click, CMnuDelete.Click
        If Permission.Delete = False Then
            MsgBox(getLanguage(367), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        If TreMaterials.SelectedNode Is Nothing Then Exit Sub
        If MessageQuestionDelete() = MsgBoxResult.Yes Then
            Dim P(0) As SqlClient.SqlParameter
            P(0) = New SqlClient.SqlParameter("@Id", Val(TreMaterials.SelectedNode.Tag))
            ' The node is removed locally only after the stored procedure reports success, which
            ' avoids reloading the whole tree.
            If executeProcedure("p_Tb_Material_Del", P) Then
                MsgBox(getLanguage(170), 64 + msgBoxAlignment, getLanguage(114))
                TreMaterials.SelectedNode.Remove()
            Else
                MsgBox(getLanguage(177), 48 + msgBoxAlignment, getLanguage(161))
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click, CMnuAdd.Click
        If Permission.Insert = False Then
            MsgBox(getLanguage(365), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        With FrmMaterials
            ' Zero puts the shared materials dialog into new-record mode.
            .MaterialId = 0
            .ShowDialog()
        End With
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click, CMnuEdit.Click
        If Permission.Edit = False Then
            MsgBox(getLanguage(366), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        With FrmMaterials
            ' The button is enabled only for a selected node with a positive Tag, which guards
            ' this dereference.
            .MaterialId = TreMaterials.SelectedNode.Tag
            .ShowDialog()
        End With
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        If CmbSearch.SelectedIndex >= 0 Then
            ' Find searches node names at all depths for the selected value, and the first match
            ' is selected, which raises AfterSelect.
            If TreMaterials.Nodes.Find(CmbSearch.SelectedValue, True).Length > 0 Then
                TreMaterials.SelectedNode = TreMaterials.Nodes.Find(CmbSearch.SelectedValue, True)(0)
            End If
        End If
    End Sub

    Private Sub CmbSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbSearch.KeyPress
        ' The flag covers the whole refill, so SelectedIndexChanged events raised by FillAccount
        ' do not trigger navigation.
        IsLoading = True
        ' Character code 13 is Enter, and blank text skips the refill.
        If Asc(e.KeyChar) = 13 AndAlso CmbSearch.Text.Trim.Length > 0 Then
            Call FillAccount(sender, "Tb_Material", "MaterialNo + ' ' + MaterialName", "")
        End If
        IsLoading = False
    End Sub

    Private Sub CmbSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSearch.SelectedIndexChanged
        If IsLoading = False Then
            Call BtnSearch_Click(BtnSearch, Nothing)
        End If
    End Sub

    Private Sub FrmMaterialsChart_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
        Me.Left = 0
        Me.Top = 0
        ' Double-clicking restores the same position and height that Load sets.
        Me.Height = FrmMain.Height - FrmMain.Menu_Main.Height - FrmMain.Controls.Find("ToolStripBar", False)(0).Height - 45
    End Sub

    Private Sub TreMaterials_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreMaterials.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.Node IsNot Nothing Then
            ' Right-clicking also selects the node, so context-menu actions target it and
            ' AfterSelect updates their enabled state first.
            TreMaterials.SelectedNode = e.Node
        End If
    End Sub

    Private Sub BtnBalancesRange_Click(sender As Object, e As EventArgs) Handles BtnBalancesRange.Click
        If Permission.Edit = False Then
            MsgBox(getLanguage(366), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        ' Opened as a non-modal MDI child for the selected second-tier node's Id.
        Dim F As New FrmMaterialsBalanceRange(CLng(TreMaterials.SelectedNode.Tag))
        F.MdiParent = FrmMain
        F.Show()
    End Sub

    Private Sub BtnBarcode_Click(sender As Object, e As EventArgs) Handles BtnBarcode.Click
        ' Barcode printing depends on the Print right, not Edit.
        If Permission.Print = False Then
            MsgBox(getLanguage(366), 48 + msgBoxAlignment, getLanguage(161))
            Exit Sub
        End If
        FrmMaterialsBarcode.ShowDialog()
    End Sub
End Class
