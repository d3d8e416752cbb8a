''' <summary>
''' Lets the user pick a car matching TextSearch: Load passes it to ClsDb.FillAccount to fill
''' LstResult with Tb_Car rows where CarLevel = 2. No match closes the form, one match sets
''' DialogResult OK at once, and otherwise double-click or Enter sets OK for a selected item.
''' </summary>
Public Class FrmCarSearch
    ''' <summary>
    ''' Load reads this, so callers set it after New and before showing the form.
    ''' </summary>
    Public TextSearch As String
    Sub New()

        ' This call is required by the designer.
        TextSearch = ""
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub FrmCarSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Private Sub FrmCarSearch_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Blank or whitespace-only text skips the query and empties the list, which then closes
        ' the form.
        If Not TextSearch Is Nothing AndAlso TextSearch.Trim.Length > 0 Then
            ClsDb.FillAccount(LstResult, TextSearch, "Tb_Car", "CarNo+' '+CarName", "Id", "CarLevel = 2")
        Else
            LstResult.DataSource = Nothing

        End If
        Select Case LstResult.Items.Count
            Case 0
                Me.Close()
            Case 1


                Me.DialogResult = DialogResult.OK

        End Select

        Me.Text = getLanguage(46)

    End Sub

    Private Sub LstResult_DoubleClick(sender As Object, e As EventArgs) Handles LstResult.DoubleClick
        If LstResult.SelectedItems.Count > 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub LstResult_KeyDown(sender As Object, e As KeyEventArgs) Handles LstResult.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' The double-click handler ignores its arguments, so Nothing is passed for both.
            LstResult_DoubleClick(Nothing, Nothing)
        End If
    End Sub

End Class
