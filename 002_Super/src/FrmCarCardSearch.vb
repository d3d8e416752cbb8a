''' <summary>
''' Lets the user pick one stock-holding card of a single car from a list. The caller sets
''' CarIdSearch before showing the form. Load fills LstResult with CardId values shown by CarName.
''' An empty list closes the form, and a single item sets DialogResult to OK at once. Otherwise a
''' double-click or Enter on a selected item accepts it, and the chosen card is read from
''' LstResult's value.
''' </summary>
Public Class FrmCarCardSearch
    Public CarIdSearch As String = ""

    Private Sub FrmCarCardSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape disposes the form without setting any DialogResult.
        If e.KeyCode = Keys.Escape Then Dispose()
    End Sub

    Private Sub FrmCarCardSearch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Load car card
        Dim carIdValue As Long
        ' A blank or non-numeric id skips the query and clears the list, so the count check below
        ' closes the form.
        If CarIdSearch IsNot Nothing AndAlso CarIdSearch.Trim.Length > 0 AndAlso Long.TryParse(CarIdSearch.Trim, carIdValue) Then
            ' HAVING keeps only cards whose summed input minus output is above zero. For example,
            ' input 3 and output 2 gives 1, so the card is kept. A card with no invoice rows sums
            ' to NULL, which ISNULL turns to 0, so it is excluded.
            Dim DT As DataTable = ClsDb.GetDataTable("Tb_Car_Card INNER JOIN Tb_Car ON Tb_Car_Card.CarId = Tb_Car.Id LEFT JOIN Tb_Car_Invoice_Det ON Tb_Car_Card.Id = Tb_Car_Invoice_Det.InvoiceCarId", "Tb_Car.Id AS CarId, Tb_Car_Card.Id AS CardId, CarNo, CarName", "Tb_Car.Id = " & carIdValue & " GROUP BY Tb_Car.Id, Tb_Car_Card.Id, CarNo, CarName HAVING	ISNULL(SUM(Tb_Car_Invoice_Det.InvoiceInput) - SUM(Tb_Car_Invoice_Det.InvoiceOutput), 0) > 0", "")
            Dim dtLstResult As New DataTable
            dtLstResult.Columns.Add("CardId")
            dtLstResult.Columns.Add("CarName")
            For i as integer = 0 To DT.Rows.Count - 1
                Dim _Id As Long = DT(i)("CardId")
                Dim _CarName As String = DT(i)("CarName")
                dtLstResult.Rows.Add(_Id, _CarName)
            Next
            LstResult.DataSource = dtLstResult
            LstResult.DisplayMember = "CarName"
            LstResult.ValueMember = "CardId"
        Else
            LstResult.DataSource = Nothing
        End If
        ' close when the list is empty, accept when it has a single item
        Select Case LstResult.Items.Count
            Case 0
                Close()
            Case 1
                DialogResult = DialogResult.OK
        End Select
        Text = ModValues.getLanguage(46)
    End Sub

    Private Sub LstResult_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles LstResult.DoubleClick
        If LstResult.SelectedItems.Count > 0 Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub LstResult_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles LstResult.KeyDown
        ' Enter reuses the double-click check, so it accepts only when an item is selected.
        If e.KeyCode = Keys.Enter Then LstResult_DoubleClick(Nothing, Nothing)
    End Sub
End Class
