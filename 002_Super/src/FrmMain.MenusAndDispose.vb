' Menu handlers on the main MDI window check the logged-in user's read permission for a numeric
' feature id in the current branch and, if it is granted, open the matching child form inside this
' window. Every handler follows the same order: build a ClsPermission, stop with a localized
' message box when Read is False, otherwise create the form, set MdiParent before Show, and drop
' the local reference. The Dispose override releases the designer component container before the
' base form cleans up.
Imports SuperC.FastColoredTextBoxNS
Imports System.Management
Imports System.ComponentModel

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub MnuGoldInvoice_Click(sender As Object, e As EventArgs) Handles MnuGoldInvoice.Click
        '7403
        Dim permission As ClsPermission
        ' The user id, the feature id and the branch id are all passed in, so the result can
        ' differ by branch for the same user.
        permission = New ClsPermission(currentLoginUserId, 7403, currentLoginBranchId)
        If permission.Read = False Then
            ' Both the text and the title come from getLanguage, and msgBoxAlignment's flags are
            ' added to the exclamation style.
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        ' The same permission object used for the check is handed to the form; the 0 and 221
        ' arguments are forwarded unchanged.
        Dim FR As New FrmGoldInvoice(0, 221, permission)
        ' MdiParent is set before Show so the form opens inside the main window, not as a separate
        ' top-level window.
        FR.MdiParent = Me
        FR.Show()
        ' Clearing the variable only drops this local reference; the shown child stays open under
        ' its MDI parent.
        FR = Nothing
    End Sub

    Private Sub MnuGoldInventory_Click(sender As Object, e As EventArgs) Handles MnuGoldInventory.Click
        '7501
        Dim permission As ClsPermission
        permission = New ClsPermission(currentLoginUserId, 7501, currentLoginBranchId)
        If permission.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        Dim FR As New FrmGoldInventory(permission)
        FR.MdiParent = Me
        FR.Show()
        FR = Nothing
    End Sub
    Private Sub MnuRemittancesProfit_Click(sender As Object, e As EventArgs) Handles MnuRemittancesProfit.Click
        '6603
        Dim Permission As ClsPermission
        Permission = New ClsPermission(currentLoginUserId, 6603, currentLoginBranchId)
        If Permission.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        Dim FR As New FrmRemitProfit(Permission)
        FR.MdiParent = Me
        FR.Show()
        FR = Nothing
    End Sub
    Private Sub MnuRemittancesExport_Click(sender As Object, e As EventArgs) Handles MnuRemittancesExport.Click
        '6512
        Dim Permission As ClsPermission
        Permission = New ClsPermission(currentLoginUserId, 6512, currentLoginBranchId)
        If Permission.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        Dim FR As New FrmRemitExport
        FR.MdiParent = Me
        FR.Show()
        FR = Nothing
    End Sub
    Private Sub MnuAccountsClosing_Click(sender As Object, e As EventArgs) Handles MnuAccountsClosing.Click
        '17
        Dim Permission As ClsPermission
        Permission = New ClsPermission(currentLoginUserId, 17, currentLoginBranchId)
        If Permission.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        Dim FR As New FrmAccountsClosing(0, Permission)
        FR.MdiParent = Me
        FR.Show()
        FR = Nothing
    End Sub
    Private Sub MnuAccountsMatches_Click(sender As Object, e As EventArgs) Handles MnuAccountsMatches.Click
        '1008
        Dim Permission As ClsPermission
        Permission = New ClsPermission(currentLoginUserId, 1008, currentLoginBranchId)
        If Permission.Read = False Then
            MsgBox(getLanguage(364), MsgBoxStyle.Exclamation + msgBoxAlignment(), getLanguage(161))
            Exit Sub
        End If
        Dim FR As New FrmAccountMatches(Permission)
        FR.MdiParent = Me
        FR.Show()
        FR = Nothing
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components can be Nothing when the designer created no container-owned items, and
            ' disposing is False on finalizer calls, when managed objects must be left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally makes the base form release its resources even if disposing
            ' the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
