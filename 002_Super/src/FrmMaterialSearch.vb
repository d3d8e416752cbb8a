''' <summary>
''' Shows a material search dialog. The caller sets TextSearch, MaterialUnit, IsBarcode and Qty
''' before showing it. Load passes the list and these values to ClsDb.FillMaterial, and the dialog
''' result tells the caller whether a row was picked.
''' </summary>
Public Class FrmMaterialSearch
    Public TextSearch As String = ""
    Public Property MaterialUnit As Byte = 1
    Public Property IsBarcode As Boolean = False
    Public Property Qty As Double = 0
    Private Sub FrmMaterialSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Dispose()
    End Sub

    Private Sub FrmMaterialSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        If TextSearch IsNot Nothing AndAlso TextSearch.Trim.Length > 0 Then
            ClsDb.FillMaterial(LstResult, TextSearch, "Tb_Material", "MaterialNo+' '+MaterialName", "Id", MaterialUnit, IsBarcode, Qty)
        Else
            LstResult.DataSource = Nothing
        End If

        ' With zero matches the form closes without OK. With exactly one match it returns OK at
        ' once, so the user never has to pick.
        Select Case LstResult.Items.Count
            Case 0
                Close()
            Case 1
                DialogResult = Windows.Forms.DialogResult.OK
        End Select
        Text = getLanguage(46)
    End Sub

    Private Sub LstResult_DoubleClick(sender As Object, e As EventArgs) Handles LstResult.DoubleClick
        If LstResult.SelectedItems.Count > 0 Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub LstResult_KeyDown(sender As Object, e As KeyEventArgs) Handles LstResult.KeyDown
        ' Enter reuses the double-click handler, so it also needs a selected item.
        If e.KeyCode = Keys.Enter Then LstResult_DoubleClick(Nothing, Nothing)
    End Sub
End Class
