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
            AddHandler Rows(i).Cells.CollectionChanged, AddressOf Cells_CollectionChanged
        Next
        MyBase.OnRowsAdded(e)
    End Sub

    Private Sub Cells_CollectionChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        Dim Cells As DataGridViewCellCollection = sender
        If e.Action = CollectionChangeAction.Add AndAlso Cells.Count > ColumnCount Then Cells.RemoveAt(Cells.IndexOf(e.Element) + 1)
    End Sub
End Class
