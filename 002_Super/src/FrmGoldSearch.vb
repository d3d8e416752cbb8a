''' <summary>
''' Search dialog that loads level-3 rows of Tb_Gold matching TextSearch into LstResult when it
''' opens. The caller reads the chosen item once the dialog returns OK.
''' </summary>
Public Class FrmGoldSearch
    ''' <summary>
    ''' Must be set before the form loads. If it is Nothing or blank, the list is cleared instead of
    ''' searched.
    ''' </summary>
    Public TextSearch As String = ""

    Private Sub FrmGoldSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then Me.Dispose()

    End Sub

    Private Sub FrmGoldSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If TextSearch IsNot Nothing AndAlso TextSearch.Trim.Length > 0 Then
            Call ClsDb.FillAccount(LstResult, TextSearch, "Tb_Gold", "No+' '+Name", "Id", "Level = 3")
        Else
            LstResult.DataSource = Nothing
        End If
        ' No match closes the dialog. A single match returns OK at once, so the user never has to
        ' pick.
        Select Case LstResult.Items.Count
            Case 0 : Me.Close()
            Case 1 : DialogResult = DialogResult.OK
        End Select
        Text = getLanguage(46)
    End Sub

    Private Sub LstResult_DoubleClick(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles LstResult.DoubleClick
        If LstResult.SelectedItems.Count > 0 Then DialogResult = DialogResult.OK
    End Sub

    Private Sub LstResult_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstResult.KeyDown
        ' Enter reuses the double-click handler, which ignores both of its arguments.
        If e.KeyCode = Keys.Enter Then LstResult_DoubleClick(Nothing, Nothing)
    End Sub
End Class
