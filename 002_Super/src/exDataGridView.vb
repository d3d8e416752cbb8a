Imports System.ComponentModel

''' <summary>
''' The grid of the document screens.
''' </summary>
Public Class exDataGridView
    Inherits DataGridView

    ' Mono ends an edit in the new row before it adds that row, so the edited cell still reads
    ' empty: the handlers then run once the row is in (a row of its own, watched as below), on the
    ' edited cell, as under .NET.
    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        If AllowUserToAddRows AndAlso e.RowIndex = NewRowIndex AndAlso IsHandleCreated Then
            BeginInvoke(Sub()
                            Watch(Rows(e.RowIndex))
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
            Watch(Rows(i))
        Next
        MyBase.OnRowsAdded(e)
    End Sub

    ' Mono raises RowsAdded for no new row, where the documents preset its store, type or gallery;
    ' it raises UserAddedRow each time it adds one, and RowsAdded follows once Mono is done with it.
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        MyBase.OnUserAddedRow(e)
        If IsHandleCreated Then BeginInvoke(Sub() If NewRowIndex >= 0 Then OnRowsAdded(New DataGridViewRowsAddedEventArgs(NewRowIndex, 1)))
    End Sub

    Private Sub Watch(ByVal Row As DataGridViewRow)
        RemoveHandler Row.Cells.CollectionChanged, AddressOf Cells_CollectionChanged
        AddHandler Row.Cells.CollectionChanged, AddressOf Cells_CollectionChanged
    End Sub

    Private Sub Cells_CollectionChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        Dim Cells As DataGridViewCellCollection = sender
        If e.Action = CollectionChangeAction.Add AndAlso Cells.Count > ColumnCount Then Cells.RemoveAt(Cells.IndexOf(e.Element) + 1)
    End Sub

    ' Mono's combo box cell bound to a list (DataSource, DisplayMember, ValueMember) shows its value
    ' instead of the item's text, opens at whatever item the list was last at and parses the text
    ' picked as a value (which fails on a number); a cell made before its column was bound keeps no
    ' list. The combo box columns of this grid make their cells of the kind below, which does these
    ' as .NET does.
    Protected Overrides Sub OnColumnAdded(ByVal e As DataGridViewColumnEventArgs)
        If TypeOf e.Column Is DataGridViewComboBoxColumn AndAlso Not TypeOf e.Column.CellTemplate Is ComboBoxCell Then e.Column.CellTemplate = New ComboBoxCell
        If TypeOf e.Column Is DataGridViewTextBoxColumn AndAlso Not TypeOf e.Column.CellTemplate Is TextBoxCell Then e.Column.CellTemplate = New TextBoxCell
        MyBase.OnColumnAdded(e)
    End Sub

    ' Mono parses the text typed into a cell of no value type as the type of the value it held, so a
    ' count of 1 refuses "1,000" or "2.5" and stays 1; .NET keeps the text, as here.
    Private Class TextBoxCell
        Inherits DataGridViewTextBoxCell

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
            If ValueType Is GetType(Object) Then Return formattedValue
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function
    End Class

    Private Class ComboBoxCell
        Inherits DataGridViewComboBoxCell

        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As TypeConverter,
                                                       ByVal formattedValueTypeConverter As TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            Dim Index As Integer = If(List() Is Nothing, -1, IndexOf(ValueMember, value))
            If Index < 0 Then Return MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
            Return Convert.ToString(Item(Index, DisplayMember))
        End Function

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
            If List() Is Nothing Then Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
            Dim Index As Integer = IndexOf(DisplayMember, formattedValue)
            Return If(Index < 0, Value, Item(Index, ValueMember))
        End Function

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            Dim Bound As Boolean = List() IsNot Nothing
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            If Bound AndAlso TypeOf DataGridView.EditingControl Is ComboBox Then CType(DataGridView.EditingControl, ComboBox).SelectedIndex = IndexOf(ValueMember, Value)
        End Sub

        ' The list of the cell: its column's, as .NET's column gives it to every cell (Mono's only to the
        ' cells made after); Nothing when none. Not through the grid's binding context: Mono makes the new
        ' row again when a list first enters it, which in the middle of painting that row fails.
        Private Function List() As IList
            Dim Column As DataGridViewComboBoxColumn = TryCast(OwningColumn, DataGridViewComboBoxColumn)
            If Column IsNot Nothing AndAlso Column.DataSource IsNot Nothing Then DataSource = Column.DataSource : DisplayMember = Column.DisplayMember : ValueMember = Column.ValueMember
            If DataSource Is Nothing OrElse DataGridView Is Nothing OrElse String.IsNullOrEmpty(ValueMember) Then Return Nothing
            Return ListBindingHelper.GetList(DataSource)
        End Function

        ' The position in the list of the item whose Member is Value (-1 when none).
        Private Function IndexOf(ByVal Member As String, ByVal Value As Object) As Integer
            For i As Integer = 0 To List.Count - 1
                If Convert.ToString(Item(i, Member)) = Convert.ToString(Value) Then Return i
            Next
            Return -1
        End Function

        Private Function Item(ByVal Index As Integer, ByVal Member As String) As Object
            Dim Items As IList = List()
            Return ListBindingHelper.GetListItemProperties(Items).Find(Member, True).GetValue(Items(Index))
        End Function
    End Class
End Class
