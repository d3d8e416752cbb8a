Imports System.ComponentModel

''' <summary>
''' The grid of the document screens.
''' </summary>
Public Class exDataGridView
    Inherits DataGridView

    ' The documents give a line its own unit list with Cells("ColUnit") = a new cell. Mono inserts
    ' such a cell instead of putting it in the old one's place, which pushes every later cell one
    ' column on; the cell pushed aside is taken out again.
    Protected Overrides Sub OnRowsAdded(ByVal e As DataGridViewRowsAddedEventArgs)
        For i As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            Watch(Rows(i))
        Next
        MyBase.OnRowsAdded(e)
    End Sub

    Private Sub Watch(ByVal Row As DataGridViewRow)
        RemoveHandler Row.Cells.CollectionChanged, AddressOf Cells_CollectionChanged
        AddHandler Row.Cells.CollectionChanged, AddressOf Cells_CollectionChanged
    End Sub

    Private Sub Cells_CollectionChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        Dim Cells As DataGridViewCellCollection = sender
        If e.Action = CollectionChangeAction.Add AndAlso Cells.Count > ColumnCount Then Cells.RemoveAt(Cells.IndexOf(e.Element) + 1)
    End Sub

    ' Mono's combo cells keep the text (or the list row) of the item chosen and show their value as
    ' it is; the value of the item is kept and its text shown, as under .NET.
    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso KeepValue(Rows(e.RowIndex).Cells(e.ColumnIndex)) Then Return
        MyBase.OnCellValueChanged(e)
    End Sub

    ' Puts the value of the item in a combo cell that holds its text; False when there is nothing to do.
    Private Function KeepValue(ByVal Cell As DataGridViewCell) As Boolean
        Dim Item As DataRow = If(TypeOf Cell.Value Is DataRowView, CType(Cell.Value, DataRowView).Row, ListItem(Cell, False, Cell.Value))
        If Item Is Nothing OrElse ListItem(Cell, True, Cell.Value) IsNot Nothing Then Return False
        Cell.Value = Item(CType(Columns(Cell.ColumnIndex), DataGridViewComboBoxColumn).ValueMember)
        Return True
    End Function

    Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim Item As DataRow = ListItem(Rows(e.RowIndex).Cells(e.ColumnIndex), True, e.Value)
            If Item IsNot Nothing Then
                e.Value = Item(CType(Columns(e.ColumnIndex), DataGridViewComboBoxColumn).DisplayMember)
                e.FormattingApplied = True
            End If
        End If
        MyBase.OnCellFormatting(e)
    End Sub

    ' The item of the list of the cell's combo column whose value (ByValue) or text is Value.
    Private Function ListItem(ByVal Cell As DataGridViewCell, ByVal ByValue As Boolean, ByVal Value As Object) As DataRow
        Dim Column As DataGridViewComboBoxColumn = TryCast(Columns(Cell.ColumnIndex), DataGridViewComboBoxColumn)
        If Column Is Nothing OrElse Not TypeOf Cell Is DataGridViewComboBoxCell OrElse Not TypeOf Column.DataSource Is DataTable OrElse Value Is Nothing Then Return Nothing
        Dim Member As String = IIf(ByValue, Column.ValueMember, Column.DisplayMember)
        Return CType(Column.DataSource, DataTable).Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r(Member).ToString = Value.ToString)
    End Function

    ' Mono leaves the combo cells of a row made before their column got its list (the new row of a
    ' document) without that list; the cell takes it when it is edited.
    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
        Dim Column As DataGridViewComboBoxColumn = TryCast(Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
        Dim Cell As DataGridViewComboBoxCell = TryCast(Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewComboBoxCell)
        If Column IsNot Nothing AndAlso Cell IsNot Nothing AndAlso Cell.DataSource Is Nothing AndAlso Column.DataSource IsNot Nothing Then
            Cell.DisplayMember = Column.DisplayMember
            Cell.ValueMember = Column.ValueMember
            Cell.DataSource = Column.DataSource
        End If
        MyBase.OnCellBeginEdit(e)
    End Sub

    ' Mono ends the edit of the new row before the typed value is in it and the row is added (as
    ' a row of its own, not yet watched); the handlers are run once that is done, on the cell that
    ' was edited, as under .NET.
    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex >= 0 AndAlso Rows(e.RowIndex).IsNewRow Then
            BeginInvoke(New MethodInvoker(Sub()
                                              If e.RowIndex < NewRowIndex Then
                                                  Watch(Rows(e.RowIndex))
                                                  CurrentCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
                                                  KeepValue(CurrentCell)
                                              End If
                                              MyBase.OnCellEndEdit(e)
                                          End Sub))
        Else
            If e.RowIndex >= 0 Then KeepValue(Rows(e.RowIndex).Cells(e.ColumnIndex))
            MyBase.OnCellEndEdit(e)
        End If
    End Sub
End Class
