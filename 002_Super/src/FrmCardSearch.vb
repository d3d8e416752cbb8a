''' <summary>
''' Shows a grid of one car's cards that still have stock in chosen galleries, with price, expenses
''' and up to three property values, so the user can pick one. The caller sets CurrencyId, CarId and
''' either GalleryId or GalleryIds before showing the form. Load sets localized headers, runs one
''' query and binds the result to DgvData. No rows shows a warning and cancels, and exactly one row
''' accepts at once. Otherwise a double-click or Enter on a selected row sets OK, and Escape
''' cancels.
''' </summary>
Public Class FrmCardSearch
    Public CurrencyId As Integer = 0
    Public CarId As Long = 0
    Public GalleryId As Long = 0
    ''' <summary>
    ''' This list is read only when GalleryId is 0 or less, and it is then joined into the query's
    ''' IN list.
    ''' </summary>
    Public GalleryIds As List(Of Long)

    Private Sub FrmCardSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FrmCardSearch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Initialize 
        Text = getLanguage(46)
        ColCarNo.HeaderText = getLanguage(986)
        ColCarName.HeaderText = getLanguage(985)
        ColPurchasePrice.HeaderText = getLanguage(1012)
        ColSumExpense.HeaderText = getLanguage(1013)
        ' Headers come from property orders 1 to 3, sorted by order. Fewer rows leave the later
        ' headers blank: with only orders 1 and 2, Column3 gets "".
        Dim dtValues As DataTable = ClsDb.GetDataTable("Tb_Car_Property", "PropertyOrder, PropertyName", "PropertyOrder IN (1, 2, 3)", "PropertyOrder")
        Column1.HeaderText = If(dtValues.Rows.Count > 0, dtValues(0)("PropertyName"), "")
        Column2.HeaderText = If(dtValues.Rows.Count > 1, dtValues(1)("PropertyName"), "")
        Column3.HeaderText = If(dtValues.Rows.Count > 2, dtValues(2)("PropertyName"), "")
        ColPurchasePrice.DefaultCellStyle.Format = getFormatNumber(False)
        ColSumExpense.DefaultCellStyle.Format = getFormatNumber(False)
        DgvData.AlternatingRowsDefaultCellStyle.BackColor = colorMaritalRowsDataGrid()
        ' Load data
        Dim _GalleryIds As String = ""
        ' A single gallery wins over the list. Otherwise a list of 4 and 7 becomes "4, 7" inside
        ' IN (...).
        If GalleryId > 0 Then _GalleryIds = GalleryId Else _GalleryIds = String.Join(", ", GalleryIds.ToList())
        ' Grouping by card turns property orders 1 to 3 into columns [1], [2], [3], bound to
        ' Column1 to Column3; cards with none of these properties never appear. The filter keeps
        ' only cards with stock above zero in the chosen galleries.
        Dim query As String = "SELECT	Id, CarNo, CarName, CardId, " & _
              "		ROUND(dbo.F_GetCarPrice(CardId, 0, " & CurrencyId & ", " & currentLoginBranchId & ", 0), 0) AS PurchasePrice, " & _
              "		ROUND(dbo.F_GetCarExpenses(CardId, " & CurrencyId & ", " & currentLoginBranchId & ", 0), 0) AS SumExpense, " & _
              "MAX(CASE PropertyOrder WHEN 1 THEN PropertyValue END) AS [1], MAX(CASE PropertyOrder WHEN 2 THEN PropertyValue END) AS [2], MAX(CASE PropertyOrder WHEN 3 THEN PropertyValue END) AS [3] " & _
              "FROM ( " & _
              "	SELECT	Tb_Car.Id, Tb_Car.CarNo, Tb_Car.CarName, Tb_Car_Card.Id AS CardId, " & _
              "			PropertyOrder, CONVERT(NVARCHAR(MAX), Value) AS PropertyValue " & _
              "	FROM	Tb_Car_Card INNER JOIN Tb_Car_Data ON " & _
              "			Tb_Car_Card.Id = Tb_Car_Data.CarId INNER JOIN Tb_Car_Property ON " & _
              "			Tb_Car_Data.PropertyId = Tb_Car_Property.Id INNER JOIN Tb_Car ON " & _
              "           Tb_Car_Card.CarId = Tb_Car.Id " & _
              "	WHERE	Tb_Car_Card.CarId = " & CarId & " AND Tb_Car_Property.PropertyType IN (0, 1, 2) AND Tb_Car_Property.PropertyOrder IN (1, 2, 3)) tab " & _
              "WHERE (SELECT SUM(InvoiceInput) - SUM(InvoiceOutput) FROM Tb_Car_Invoice_Det WHERE InvoiceCarId = CardId AND InvoiceGalleryId IN (" & _GalleryIds & ")) > 0 GROUP BY Id, CarNo, CarName, CardId"
        ' The stock subquery sums to NULL for a card with no invoice rows in those galleries, and
        ' NULL > 0 is not true, so that card is dropped. Input 5 with output 5 gives 0 and is
        ' dropped as well. Price and expenses come from database functions per card for this
        ' currency and the login branch, rounded to whole numbers.
        Dim DT As DataTable = ClsDb.ExecuteQueryResultTable(query)
        DgvData.DataSource = DT

        ' Preselecting the first row gives Enter and double-click a selection right away.
        If DT.Rows.Count > 0 Then DgvData.Rows(0).Selected = True
        Select Case DgvData.RowCount
            ' 48 is the exclamation icon style.
            Case 0 : MsgBox(getLanguage(1001), 48 + msgBoxAlignment(), getLanguage(161)) : DialogResult = Windows.Forms.DialogResult.Cancel
            Case 1 : DialogResult = Windows.Forms.DialogResult.OK
        End Select
    End Sub

    Private Sub DgvData_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvData.CellDoubleClick
        If DgvData.SelectedRows.Count > 0 Then DialogResult = DialogResult.OK
    End Sub

    ' Taken on the form (KeyPreview): Mono's grid moves to the next row on Enter whatever its own
    ' KeyDown handler says, and the card below would be taken.
    Private Sub DgvData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' This runs on the form's KeyDown alongside the Escape handler. Only Enter with a selected
        ' row accepts, and other keys pass through.
        If DgvData.SelectedRows.Count > 0 Then
            If e.KeyCode = Keys.Enter Then : e.Handled = True : DialogResult = DialogResult.OK : End If
        End If
    End Sub
End Class
