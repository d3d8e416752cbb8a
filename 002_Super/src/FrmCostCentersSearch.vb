' Dialog for picking an active cost center that matches TextSearch, which the caller sets before
' the form loads. With no matches the form closes, and with exactly one it accepts itself.
' Otherwise the user confirms a choice with a double-click or Enter, and Escape disposes the form.
Imports Super.ClsDb

Public Class FrmCostCentersSearch
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public TextSearch As String = ""

    Private Sub FrmCostCentersSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Dispose()
    End Sub

    Private Sub FrmCostCentersSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillAccount(LstResult, TextSearch, "Tb_CostCenters", "CostCenter_Name", "ID", "IS_Active = 1")
        ' Setting DialogResult to OK ends a modal dialog, so a single match returns without user
        ' input.
        Select Case LstResult.Items.Count
            Case 0
                Close()
            Case 1
                DialogResult = DialogResult.OK
        End Select
        Text = getLanguage(46)
    End Sub

    Private Sub LstResult_DoubleClick(sender As Object, e As EventArgs) Handles LstResult.DoubleClick
        ' Val of an empty or non-numeric selection is 0, so such a selection is not accepted.
        If Val(LstResult.SelectedValue) > 0 Then
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub LstResult_KeyDown(sender As Object, e As KeyEventArgs) Handles LstResult.KeyDown
        ' 13 is the Enter key code; the double-click handler ignores its arguments, so passing
        ' Nothing is harmless.
        If e.KeyCode = 13 Then
            LstResult_DoubleClick(Nothing, Nothing)
        End If
    End Sub
End Class
