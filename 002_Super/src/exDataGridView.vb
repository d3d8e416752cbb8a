Imports System.ComponentModel

''' <summary>
''' The grid of the document screens.
''' </summary>
Public Class exDataGridView
    Inherits DataGridView

    ' Mono ends an edit in the new row before it adds that row, so the edited cell still reads
    ' empty: the handlers then run once the row is in, on the edited cell, as under .NET.
    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        If AllowUserToAddRows AndAlso e.RowIndex = NewRowIndex AndAlso IsHandleCreated Then
            BeginInvoke(Sub()
                            CurrentCell = Me(e.ColumnIndex, e.RowIndex)
                            MyBase.OnCellEndEdit(e)
                        End Sub)
        Else
            MyBase.OnCellEndEdit(e)
        End If
    End Sub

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
