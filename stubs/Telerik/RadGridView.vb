' Stands in for Telerik UI for WinForms' RadGridView (Telerik.WinControls.UI): each template is a
' WinForms DataGridView; the master rows above, below them the rows of each child template that its
' GridViewRelation links to the current master row.
Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Globalization

Namespace UI

    Public Enum GridViewAutoSizeColumnsMode
        None
        Fill
    End Enum

    Public Enum ConditionTypes
        None
        GreaterOrEqual
    End Enum

    ''' <summary>
    ''' Colours the cells of its column (or their whole row) whose value meets the condition.
    ''' </summary>
    Public Class ConditionalFormattingObject
        Public Property Name As String
        Public Property ConditionType As ConditionTypes
        Public Property TValue1 As String
        Public Property CellBackColor As Color
        Public Property CellForeColor As Color
        Public Property RowBackColor As Color
        Public Property RowForeColor As Color

        Friend Function Meets(Value As Object) As Boolean
            ' Only GreaterOrEqual is evaluated in this stub, so a rule of any other condition type
            ' never matches. Telerik's ConditionTypes offers further conditions, such as Equal and
            ' Less, and applies them.
            If ConditionType <> ConditionTypes.GreaterOrEqual OrElse Value Is Nothing OrElse IsDBNull(Value) OrElse TValue1 Is Nothing Then Return False
            Dim A, B As Double
            If Double.TryParse(Convert.ToString(Value, CultureInfo.InvariantCulture), NumberStyles.Any, CultureInfo.InvariantCulture, A) AndAlso
               Double.TryParse(TValue1, NumberStyles.Any, CultureInfo.InvariantCulture, B) Then Return A >= B
            Return String.Compare(Value.ToString, TValue1, StringComparison.CurrentCulture) >= 0
        End Function
    End Class

    ''' <summary>
    ''' A column as declared. Name, FieldName, widths and visibility take effect when the template
    ''' binds (columns added, data source set); a HeaderText or FormatString set later shows at once.
    ''' </summary>
    Public MustInherit Class GridViewColumn
        Private _HeaderText As String = ""
        Friend Owner As GridViewTemplate

        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Width As Integer = 100
        Public Property MinWidth As Integer = 20
        Public Property IsVisible As Boolean = True

        Public Property HeaderText As String
            Get
                Return _HeaderText
            End Get
            Set(value As String)
                _HeaderText = value
                Changed()
            End Set
        End Property
        ''' <summary>There is no column chooser here.</summary>
        Public Property VisibleInColumnChooser As Boolean = True

        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.UpdateColumn(Me)
        End Sub
    End Class

    Public MustInherit Class GridViewDataColumn
        Inherits GridViewColumn
        Private _FormatString As String = ""

        ''' <summary>A composite format such as "{0: #,##0.00}", applied to the cell's value.</summary>
        Public Property FormatString As String
            Get
                Return _FormatString
            End Get
            Set(value As String)
                _FormatString = value
                Changed()
            End Set
        End Property
        Public Property FormatInfo As CultureInfo
        Public ReadOnly Property ConditionalFormattingObjectList As New List(Of ConditionalFormattingObject)

        Friend MustOverride Function CreateGridColumn() As DataGridViewColumn
    End Class

    Public Class GridViewTextBoxColumn
        Inherits GridViewDataColumn
        Friend Overrides Function CreateGridColumn() As DataGridViewColumn
            Return New DataGridViewTextBoxColumn
        End Function
    End Class

    Public Class GridViewCheckBoxColumn
        Inherits GridViewDataColumn
        Friend Overrides Function CreateGridColumn() As DataGridViewColumn
            Return New DataGridViewCheckBoxColumn
        End Function
    End Class

    ''' <summary>A collection that tells its owner of each item added, and of its clearing.</summary>
    Public Class ElementCollection(Of T)
        Inherits Collection(Of T)
        Friend Added As Action(Of T)
        Friend Cleared As Action

        Public Sub AddRange(ParamArray Entries() As T)
            For Each Entry In Entries
                Add(Entry)
            Next
        End Sub

        Protected Overrides Sub InsertItem(Index As Integer, Entry As T)
            MyBase.InsertItem(Index, Entry)
            If Added IsNot Nothing Then Added(Entry)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Cleared IsNot Nothing Then Cleared()
        End Sub
    End Class

    Public Class GridViewColumnCollection
        Inherits ElementCollection(Of GridViewDataColumn)

        ''' <summary>The column with this Name, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(Name As String) As GridViewDataColumn
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, Name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class GridViewTemplateCollection
        Inherits ElementCollection(Of GridViewTemplate)
    End Class

    ''' <summary>
    ''' Links the child template's rows to the parent's current row: the values of ParentColumnNames
    ''' must equal those of ChildColumnNames (column Names, or field names).
    ''' </summary>
    Public Class GridViewRelation
        Public Property ParentTemplate As GridViewTemplate
        Public Property ChildTemplate As GridViewTemplate
        Public Property ParentColumnNames As New StringCollection
        Public Property ChildColumnNames As New StringCollection

        Public Sub New()
        End Sub

        Public Sub New(ParentTemplate As GridViewTemplate, ChildTemplate As GridViewTemplate)
            Me.ParentTemplate = ParentTemplate
            Me.ChildTemplate = ChildTemplate
        End Sub
    End Class

    Public Class GridViewRelationCollection
        Inherits ElementCollection(Of GridViewRelation)
    End Class

    Public Class GridViewCellInfo
        Private ReadOnly Cell As DataGridViewCell

        Friend Sub New(Cell As DataGridViewCell)
            Me.Cell = Cell
        End Sub

        ''' <summary>
        ''' Value has no setter in this stub, unlike Telerik, where assigning Cells(name).Value
        ''' writes to the cell.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return Cell.Value
            End Get
        End Property
    End Class

    Public Class GridViewCellInfoCollection
        Private ReadOnly Row As DataGridViewRow

        Friend Sub New(Row As DataGridViewRow)
            Me.Row = Row
        End Sub

        ''' <summary>The cell of the column with this Name.</summary>
        Default Public ReadOnly Property Item(Name As String) As GridViewCellInfo
            Get
                Return New GridViewCellInfo(Row.Cells(Name))
            End Get
        End Property
    End Class

    Public Class GridViewRowInfo
        Friend ReadOnly Row As DataGridViewRow
        Friend ReadOnly Template As GridViewTemplate

        Friend Sub New(Template As GridViewTemplate, Row As DataGridViewRow)
            Me.Template = Template
            Me.Row = Row
        End Sub

        Public ReadOnly Property Cells As GridViewCellInfoCollection
            Get
                Return New GridViewCellInfoCollection(Row)
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Row.Index
            End Get
        End Property

        ''' <summary>0 for a master row, 1 for a row of a child template.</summary>
        Public ReadOnly Property HierarchyLevel As Integer
            Get
                Return Template.Level
            End Get
        End Property
    End Class

    Public Class GridViewRowCollection
        Private ReadOnly Template As GridViewTemplate

        Friend Sub New(Template As GridViewTemplate)
            Me.Template = Template
        End Sub

        ''' <summary>
        ''' Each read wraps the row in a new GridViewRowInfo, so two reads of one row are never the
        ''' same object here. In Telerik the row objects persist, and the same instance comes back
        ''' each time.
        ''' </summary>
        Default Public ReadOnly Property Item(Index As Integer) As GridViewRowInfo
            Get
                Return New GridViewRowInfo(Template, Template.Grid.Rows(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Template.RowCount
            End Get
        End Property
    End Class

    Public Class GridViewSelectedRowsCollection
        Inherits ReadOnlyCollection(Of GridViewRowInfo)

        Friend Sub New(Rows As IList(Of GridViewRowInfo))
            MyBase.New(Rows)
        End Sub
    End Class

    ''' <summary>
    ''' The columns and rows of one level of the grid, shown by its own DataGridView.
    ''' </summary>
    Public Class GridViewTemplate
        Implements ISupportInitialize

        Friend ReadOnly Grid As New DataGridView
        Friend Owner As RadGridView
        Friend Level As Integer
        ''' <summary>The rows of a child template, filtered by its relation.</summary>
        Friend View As DataView
        Private _DataSource As Object

        Public ReadOnly Property Columns As GridViewColumnCollection
        Public ReadOnly Property Templates As GridViewTemplateCollection
        ''' <summary>No grouping, and no context menus of the grid's own, are offered here.</summary>
        Public Property EnableGrouping As Boolean
        Public Property AllowCellContextMenu As Boolean
        Public Property AllowColumnHeaderContextMenu As Boolean

        Public Sub New()
            Columns = New GridViewColumnCollection With {.Added = Sub(Column)
                                                                      Column.Owner = Me
                                                                      Bind()
                                                                  End Sub}
            Templates = New GridViewTemplateCollection With {.Added = Sub(Template)
                                                                          Template.Level = Level + 1
                                                                          If Owner IsNot Nothing Then Owner.AttachChild(Template)
                                                                      End Sub}
            With Grid
                .Dock = DockStyle.Fill
                .AutoGenerateColumns = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
            End With
            AddHandler Grid.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler Grid.CurrentCellChanged, Sub() If Owner IsNot Nothing AndAlso Level = 0 Then Owner.FilterChildren()
            AddHandler Grid.Enter, Sub() If Owner IsNot Nothing Then Owner.Active = Me
            AddHandler Grid.CellMouseDown, AddressOf Grid_CellMouseDown
        End Sub

        ''' <summary>The value assigned, handed back as it is (a DataTable).</summary>
        Public Property DataSource As Object
            Get
                Return _DataSource
            End Get
            Set(value As Object)
                _DataSource = value
                Bind()
            End Set
        End Property

        ''' <summary>These options take effect at the next Bind (columns added, data source set).</summary>
        Public Property AllowAddNewRow As Boolean = True
        Public Property AllowDeleteRow As Boolean = True
        Public Property AllowEditRow As Boolean = True
        Public Property AllowColumnReorder As Boolean = True
        Public Property AllowRowResize As Boolean = True
        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode

        Friend ReadOnly Property RowCount As Integer
            Get
                Return Grid.Rows.Count - If(Grid.NewRowIndex >= 0, 1, 0)
            End Get
        End Property

        Friend Sub ApplyOptions()
            Dim Locked As Boolean = Owner IsNot Nothing AndAlso Owner.ReadOnly
            Grid.ReadOnly = Locked OrElse Not AllowEditRow
            Grid.AllowUserToAddRows = AllowAddNewRow AndAlso Not Locked
            Grid.AllowUserToDeleteRows = AllowDeleteRow AndAlso Not Locked
            Grid.AllowUserToOrderColumns = AllowColumnReorder
            Grid.AllowUserToResizeRows = AllowRowResize
        End Sub

        ''' <summary>The data field a column Name (or a field name) stands for, as the source spells it.</summary>
        Friend Function FieldOf(Name As String) As String
            Dim Column = Columns(Name)
            Dim Field As String = If(Column Is Nothing, Name, Column.FieldName)
            Dim Table = TryCast(_DataSource, DataTable)
            If Table IsNot Nothing AndAlso Table.Columns.Contains(Field) Then Return Table.Columns(Field).ColumnName
            Return Field
        End Function

        ''' <summary>Rebuilds the grid's columns and binds the data source (a child's through its View).</summary>
        Friend Sub Bind()
            ApplyOptions()
            Grid.DataSource = Nothing
            Grid.Columns.Clear()
            View = Nothing
            For Each Column In Columns
                Dim GridColumn = Column.CreateGridColumn()
                GridColumn.Name = Column.Name
                Grid.Columns.Add(GridColumn)
                UpdateColumn(Column)
            Next
            Dim Table = TryCast(_DataSource, DataTable)
            If Level > 0 AndAlso Table IsNot Nothing Then
                View = New DataView(Table)
                Grid.DataSource = View
                If Owner IsNot Nothing Then Owner.FilterChildren()
            Else
                Grid.DataSource = _DataSource
            End If
        End Sub

        Friend Sub UpdateColumn(Column As GridViewColumn)
            If Not Grid.Columns.Contains(Column.Name) Then Return
            With Grid.Columns(Column.Name)
                .DataPropertyName = FieldOf(Column.Name)
                .HeaderText = If(Column.HeaderText = "", Column.FieldName, Column.HeaderText)
                .MinimumWidth = Math.Max(2, Column.MinWidth)
                If AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill Then
                    .FillWeight = Math.Max(1, Column.Width)
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Else
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    .Width = Math.Max(Column.Width, .MinimumWidth)
                End If
                .Visible = Column.IsVisible
            End With
            Grid.Invalidate()
        End Sub

        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim Column = Columns(Grid.Columns(e.ColumnIndex).Name)
            If Column Is Nothing Then Return
            If Column.FormatString <> "" AndAlso e.Value IsNot Nothing AndAlso Not IsDBNull(e.Value) Then
                e.Value = String.Format(If(Column.FormatInfo, CultureInfo.CurrentCulture), Column.FormatString, e.Value)
                e.FormattingApplied = True
            End If
            ' A rule colours its own column's cell, and with row colours every cell of the row.
            For Each RuleColumn In Columns
                If RuleColumn.ConditionalFormattingObjectList.Count = 0 OrElse Not Grid.Columns.Contains(RuleColumn.Name) Then Continue For
                Dim Value = Grid.Rows(e.RowIndex).Cells(RuleColumn.Name).Value
                For Each Rule In RuleColumn.ConditionalFormattingObjectList
                    If Not Rule.Meets(Value) Then Continue For
                    ' Row colours apply here whenever they are set. This stub has no ApplyToRow
                    ' property, which Telerik's ConditionalFormattingObject uses to decide whether
                    ' a rule colours the whole row.
                    If Not Rule.RowBackColor.IsEmpty Then e.CellStyle.BackColor = Rule.RowBackColor
                    If Not Rule.RowForeColor.IsEmpty Then e.CellStyle.ForeColor = Rule.RowForeColor
                    If RuleColumn Is Column Then
                        If Not Rule.CellBackColor.IsEmpty Then e.CellStyle.BackColor = Rule.CellBackColor
                        If Not Rule.CellForeColor.IsEmpty Then e.CellStyle.ForeColor = Rule.CellForeColor
                    End If
                Next
            Next
        End Sub

        ''' <summary>A right click makes the row under the mouse current, for the grid's context menu.</summary>
        Private Sub Grid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
            If Owner IsNot Nothing Then Owner.Active = Me
            If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Grid.CurrentCell = Grid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' The master template's grid, with the grids of its child templates under it.
    ''' </summary>
    Public Class RadGridView
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly Split As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal, .Panel2Collapsed = True}
        Private ReadOnly Details As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 1}
        Private _ReadOnly As Boolean
        ''' <summary>The template whose grid was used last; CurrentRow and SelectedRows are its rows.</summary>
        Friend Active As GridViewTemplate

        Public ReadOnly Property MasterTemplate As New GridViewTemplate
        Public ReadOnly Property Relations As GridViewRelationCollection
        Public ReadOnly Property RootElement As New RootRadElement
        ''' <summary>There is no group panel here.</summary>
        Public Property ShowGroupPanel As Boolean

        Public Sub New()
            Relations = New GridViewRelationCollection With {.Added = Sub(Relation) FilterChildren(), .Cleared = AddressOf FilterChildren}
            Split.Panel2.Controls.Add(Details)
            Controls.Add(Split)
            Active = MasterTemplate
            Attach(MasterTemplate, Split.Panel1)
        End Sub

        Private Sub Attach(Template As GridViewTemplate, Host As Control)
            Template.Owner = Me
            Template.Grid.ContextMenuStrip = ContextMenuStrip
            Template.ApplyOptions()
            Host.Controls.Add(Template.Grid)
        End Sub

        Friend Sub AttachChild(Template As GridViewTemplate)
            Details.RowCount = MasterTemplate.Templates.Count
            Details.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            Attach(Template, Details)
            Split.Panel2Collapsed = False
            Template.Bind()
        End Sub

        Public Property DataSource As Object
            Get
                Return MasterTemplate.DataSource
            End Get
            Set(value As Object)
                MasterTemplate.DataSource = value
                FilterChildren()
            End Set
        End Property

        Public ReadOnly Property Columns As GridViewColumnCollection
            Get
                Return MasterTemplate.Columns
            End Get
        End Property

        Public ReadOnly Property Templates As GridViewTemplateCollection
            Get
                Return MasterTemplate.Templates
            End Get
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return _ReadOnly
            End Get
            Set(value As Boolean)
                _ReadOnly = value
                MasterTemplate.ApplyOptions()
                For Each Template In MasterTemplate.Templates
                    Template.ApplyOptions()
                Next
            End Set
        End Property

        ''' <summary>The master rows, in the order shown.</summary>
        Public ReadOnly Property Rows As GridViewRowCollection
            Get
                Return New GridViewRowCollection(MasterTemplate)
            End Get
        End Property

        Public ReadOnly Property RowCount As Integer
            Get
                Return MasterTemplate.RowCount
            End Get
        End Property

        ''' <summary>
        ''' Like Rows, this gives a new GridViewRowInfo on each read, so comparing CurrentRow with
        ''' Is against a row taken from Rows is False here. Telerik hands back the same row object
        ''' in both places.
        ''' </summary>
        Public Property CurrentRow As GridViewRowInfo
            Get
                Dim Row = Active.Grid.CurrentRow
                Return If(Row Is Nothing, Nothing, New GridViewRowInfo(Active, Row))
            End Get
            Set(value As GridViewRowInfo)
                If value Is Nothing Then
                    Active.Grid.CurrentCell = Nothing
                    Return
                End If
                Active = value.Template
                value.Template.Grid.CurrentCell = value.Row.Cells.Cast(Of DataGridViewCell).FirstOrDefault(Function(c) c.Visible)
                value.Row.Selected = True
            End Set
        End Property

        Public ReadOnly Property SelectedRows As GridViewSelectedRowsCollection
            Get
                Return New GridViewSelectedRowsCollection(Active.Grid.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) New GridViewRowInfo(Active, r)).ToList)
            End Get
        End Property

        Public Sub ClearSelection()
            MasterTemplate.Grid.ClearSelection()
            For Each Template In MasterTemplate.Templates
                Template.Grid.ClearSelection()
            Next
        End Sub

        ''' <summary>Shows in each child template only the rows its relation links to the current master row.</summary>
        Friend Sub FilterChildren()
            For Each Child In MasterTemplate.Templates
                If Child.View Is Nothing Then Continue For
                Dim Relation = Relations.FirstOrDefault(Function(r) r.ChildTemplate Is Child)
                If Relation Is Nothing Then
                    Child.View.RowFilter = ""
                    Continue For
                End If
                Dim Parent = Relation.ParentTemplate
                Dim Row = If(Parent Is Nothing OrElse Parent.Grid.CurrentRow Is Nothing, Nothing, TryCast(Parent.Grid.CurrentRow.DataBoundItem, DataRowView))
                Dim Filter As String = "1 = 0"
                If Row IsNot Nothing AndAlso Relation.ParentColumnNames IsNot Nothing AndAlso Relation.ChildColumnNames IsNot Nothing AndAlso
                   Relation.ParentColumnNames.Count > 0 AndAlso Relation.ParentColumnNames.Count = Relation.ChildColumnNames.Count Then
                    Dim Parts As New List(Of String)
                    For i = 0 To Relation.ParentColumnNames.Count - 1
                        Parts.Add("[" & Child.FieldOf(Relation.ChildColumnNames(i)).Replace("]", "\]") & "]" & Comparison(Row(Parent.FieldOf(Relation.ParentColumnNames(i)))))
                    Next
                    Filter = String.Join(" AND ", Parts)
                End If
                Child.View.RowFilter = Filter
            Next
        End Sub

        ''' <summary>The comparison with Value in a DataView filter.</summary>
        Private Shared Function Comparison(Value As Object) As String
            If IsDBNull(Value) OrElse Value Is Nothing Then Return " IS NULL"
            If TypeOf Value Is String Then Return " = '" & CStr(Value).Replace("'", "''") & "'"
            If TypeOf Value Is Date Then Return " = #" & CDate(Value).ToString("MM/dd/yyyy HH:mm:ss.fff", CultureInfo.InvariantCulture) & "#"
            Return " = " & Convert.ToString(Value, CultureInfo.InvariantCulture)
        End Function

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            MasterTemplate.Grid.ContextMenuStrip = ContextMenuStrip
            For Each Template In MasterTemplate.Templates
                Template.Grid.ContextMenuStrip = ContextMenuStrip
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
