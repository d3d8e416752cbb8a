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
End Class
