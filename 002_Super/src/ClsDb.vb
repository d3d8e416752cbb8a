Imports System.Data.SqlClient

''' <summary>
''' The connection settings of the open company file (its .spr file holds the same five fields).
''' </summary>
Public Class ClsConnectionData
    Public Database As String = ""
    Public ServerName As String = ""
    Public AuthentictionWindows As Boolean
    Public UserName As String = ""
    Public Password As String = ""
End Class

''' <summary>
''' Data access over the connection of the open company file (ConnectionData). Lists are bound
''' with the value column "id" and the display column "value".
''' </summary>
Public Module ClsDb
    Public ConnectionData As New ClsConnectionData
    <ThreadStatic> Private Con As SqlConnection

    ''' <summary>
    ''' The open connection of this thread, made anew when ConnectionData has changed or a caller has
    ''' moved it to another database (the restore does), and opened again when a caller has closed
    ''' it. A reader may still be open on it while other commands run.
    ''' </summary>
    Public Function Connect() As SqlConnection
        Dim ConnectionString As String = "Data Source=" & ConnectionData.ServerName & ";Initial Catalog=" & ConnectionData.Database
        If ConnectionData.AuthentictionWindows Then
            ConnectionString &= ";Integrated Security=True"
        Else
            ConnectionString &= ";User ID=" & ConnectionData.UserName & ";Password=" & ConnectionData.Password
        End If
        ConnectionString &= ";MultipleActiveResultSets=True"
        If Con Is Nothing OrElse Con.ConnectionString <> ConnectionString OrElse String.Compare(Con.Database, ConnectionData.Database.Trim, True) <> 0 Then
            If Con IsNot Nothing Then Con.Close()
            Con = New SqlConnection(ConnectionString)
        End If
        If Con.State <> ConnectionState.Open Then Con.Open()
        Return Con
    End Function

    Private Function SelectText(ByVal Table As String, ByVal Fields As String, ByVal Where As String, ByVal OrderBy As String) As String
        Dim Sql As String = "SELECT " & Fields & " FROM " & Table
        If Where IsNot Nothing AndAlso Where.Trim.Length > 0 Then Sql &= " WHERE " & Where
        If OrderBy IsNot Nothing AndAlso OrderBy.Trim.Length > 0 Then Sql &= " ORDER BY " & OrderBy
        Return Sql
    End Function

    ''' <summary>
    ''' The command of Sql with Values bound to the placeholders @0, @1 … written in it.
    ''' </summary>
    Friend Function Command(ByVal Sql As String, ByVal Values() As Object) As SqlCommand
        Dim Cmd As New SqlCommand(Sql, Connect)
        For i As Integer = 0 To If(Values Is Nothing, -1, Values.Length - 1)
            Cmd.Parameters.AddWithValue("@" & i, Values(i))
        Next
        Return Cmd
    End Function

    Friend Function FillTable(ByVal Cmd As SqlCommand) As DataTable
        Dim Dt As New DataTable("Table")
        Dim Adp As New SqlDataAdapter(Cmd)
        Adp.Fill(Dt)
        Return Dt
    End Function

    Public Function GetDataTable(ByVal Table As String, ByVal Fields As String, ByVal Where As String, Optional ByVal OrderBy As String = "", Optional ByVal Values() As Object = Nothing) As DataTable
        Return FillTable(Command(SelectText(Table, Fields, Where, OrderBy), Values))
    End Function

    Public Function GetRecords(ByVal Table As String, ByVal Fields As String, ByVal Where As String, ByVal OrderBy As String, Optional ByVal Values() As Object = Nothing) As SqlDataReader
        Return Command(SelectText(Table, Fields, Where, OrderBy), Values).ExecuteReader()
    End Function

    Public Function ExecuteQueryResultTable(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Return FillTable(Command(Sql, Values))
    End Function

    Public Function ExecuteNonQuery(ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
        Return Command(Sql, Values).ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Binds the combo to the rows of Table; with FirstItemText a first item (such as "all")
    ''' with FirstItemValue comes before them. The first item is selected.
    ''' </summary>
    Public Sub FillCombo(ByVal Cmb As ComboBox, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String,
                         Optional ByVal FirstItemText As String = "", Optional ByVal FirstItemValue As Integer = 0,
                         Optional ByVal Where As String = "", Optional ByVal OrderBy As String = "", Optional ByVal Values() As Object = Nothing)
        Dim Dt As DataTable = GetDataTable(Table, ValueMember & " AS id, " & DisplayMember & " AS value", Where, OrderBy, Values)
        If FirstItemText IsNot Nothing AndAlso FirstItemText.Length > 0 Then
            Dim Row As DataRow = Dt.NewRow
            Row("id") = FirstItemValue
            Row("value") = FirstItemText
            Dt.Rows.InsertAt(Row, 0)
        End If
        Cmb.DisplayMember = "value"
        Cmb.ValueMember = "id"
        Cmb.DataSource = Dt
    End Sub

    ''' <summary>
    ''' The rows of Table whose display text contains TextSearch, whatever the letter case.
    ''' </summary>
    Private Function SearchTable(ByVal TextSearch As String, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Where As String, Optional ByVal Values() As Object = Nothing) As DataTable
        Dim Condition As String = "UPPER(" & DisplayMember & ") LIKE UPPER(@TextSearch)"
        If Where IsNot Nothing AndAlso Where.Trim.Length > 0 Then Condition &= " AND (" & Where & ")"
        Dim Cmd As SqlCommand = Command(SelectText(Table, ValueMember & " AS id, " & DisplayMember & " AS value", Condition, "value"), Values)
        Cmd.Parameters.AddWithValue("@TextSearch", "%" & TextSearch.Trim & "%")
        Return FillTable(Cmd)
    End Function

    ''' <summary>
    ''' Search in a combo box: the text typed in it is looked up and the matches replace its list
    ''' (the first one selected); the list drops down when there is more than one. Under Mono the
    ''' Enter that ran the search goes on to the box's text, which drops the selection, so a single
    ''' match is selected again once that key press is done, as .NET keeps it.
    ''' </summary>
    Public Sub FillAccount(ByVal Cmb As ComboBox, ByVal Table As String, ByVal DisplayMember As String, ByVal Where As String, Optional ByVal Values() As Object = Nothing)
        Dim Dt As DataTable = SearchTable(Cmb.Text, Table, DisplayMember, "ID", Where, Values)
        Cmb.DisplayMember = "value"
        Cmb.ValueMember = "id"
        Cmb.DataSource = Dt
        If Dt.Rows.Count > 1 Then Cmb.DroppedDown = True
        If Dt.Rows.Count = 1 Then Cmb.BeginInvoke(Sub() Cmb.SelectedIndex = 0)
    End Sub

    ''' <summary>
    ''' The search lists: each item is a row of id (0) and display text (1); the first one is selected,
    ''' as binding does under .NET (not under Mono), so a single match is taken as it is.
    ''' </summary>
    Public Sub FillAccount(ByVal Lst As ListBox, ByVal TextSearch As String, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Where As String)
        Lst.DataSource = SearchTable(TextSearch, Table, DisplayMember, ValueMember, Where)
        Lst.DisplayMember = "value"
        Lst.ValueMember = "id"
        If Lst.Items.Count > 0 Then Lst.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Material search (level 3 of the tree). The text is first taken as a unit barcode
    ''' (MaterialBarcode1..3 give the unit), then as a scale label: the material barcode and the
    ''' weight are cut from it at the positions set in ClsSetting, the weight becoming Qty. Any
    ''' other text is searched in the display text. The first match is selected, as in the search lists.
    ''' </summary>
    Public Sub FillMaterial(ByVal Lst As ListBox, ByVal TextSearch As String, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String,
                            ByRef MaterialUnit As Byte, ByRef IsBarcode As Boolean, ByRef Qty As Double)
        Dim Text As String = TextSearch.Trim
        Dim Dt As DataTable = FindBarcode(Text, Table, DisplayMember, ValueMember)
        IsBarcode = Dt.Rows.Count > 0
        Qty = 0
        Dim LabelLength As Integer = Math.Max(ClsSetting.MaterialBarcodeFrom + ClsSetting.MaterialBarcodeLength,
                                              Math.Max(ClsSetting.IntegerWeightFrom + ClsSetting.IntegerWeightLength,
                                                       ClsSetting.DecimalWeightFrom + ClsSetting.DecimalWeightLength)) - 1
        If Not IsBarcode AndAlso IsNumeric(Text) AndAlso Text.Length >= LabelLength Then
            Dt = FindBarcode(Mid(Text, ClsSetting.MaterialBarcodeFrom, ClsSetting.MaterialBarcodeLength), Table, DisplayMember, ValueMember)
            IsBarcode = Dt.Rows.Count > 0
            If IsBarcode Then
                Qty = Val(Mid(Text, ClsSetting.IntegerWeightFrom, ClsSetting.IntegerWeightLength)) +
                      Val(Mid(Text, ClsSetting.DecimalWeightFrom, ClsSetting.DecimalWeightLength)) / 10 ^ ClsSetting.DecimalWeightLength
            End If
        End If
        If IsBarcode Then
            MaterialUnit = Dt.Rows(0)("unit")
        Else
            Dt = SearchTable(Text, Table, DisplayMember, ValueMember, "MaterialLevel = 3")
        End If
        Lst.DataSource = Dt
        Lst.DisplayMember = "value"
        Lst.ValueMember = "id"
        If Lst.Items.Count > 0 Then Lst.SelectedIndex = 0
    End Sub

    Private Function FindBarcode(ByVal Barcode As String, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String) As DataTable
        Dim Cmd As New SqlCommand(SelectText(Table, ValueMember & " AS id, " & DisplayMember & " AS value, " &
                                             "CASE WHEN MaterialBarcode1 = @Barcode THEN 1 WHEN MaterialBarcode2 = @Barcode THEN 2 ELSE 3 END AS unit",
                                             "MaterialLevel = 3 AND @Barcode <> '' AND (MaterialBarcode1 = @Barcode OR MaterialBarcode2 = @Barcode OR MaterialBarcode3 = @Barcode)", "value"), Connect)
        Cmd.Parameters.AddWithValue("@Barcode", Barcode)
        Return FillTable(Cmd)
    End Function

    ''' <summary>
    ''' Builds the tree level by level: the rows of LevelsWhere(i) become the nodes of depth i,
    ''' each under the node of its parent (Name and Tag = id, image = depth). LevelsWhere2 repeats
    ''' LevelsWhere in every caller.
    ''' </summary>
    Public Sub FillTree(ByVal Tree As TreeView, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal ParentMember As String,
                        ByVal LevelsWhere() As String, ByVal LevelsWhere2() As String, ByVal Where As String)
        Tree.Nodes.Clear()
        Dim Parents As New Dictionary(Of String, TreeNode)
        For Level As Integer = 0 To LevelsWhere.Length - 1
            Dim Condition As String = LevelsWhere(Level)
            If Where IsNot Nothing AndAlso Where.Trim.Length > 0 Then Condition &= " AND (" & Where & ")"
            Dim Nodes As New Dictionary(Of String, TreeNode)
            For Each Row As DataRow In GetDataTable(Table, ValueMember & " AS id, " & DisplayMember & " AS value, " & ParentMember & " AS parent", Condition, "value").Rows
                Dim Node As New TreeNode(Row("value").ToString, Level, Level)
                Node.Name = Row("id").ToString
                Node.Tag = Row("id")
                If Level = 0 Then
                    Tree.Nodes.Add(Node)
                ElseIf Parents.ContainsKey(Row("parent").ToString) Then
                    Parents(Row("parent").ToString).Nodes.Add(Node)
                Else
                    Continue For
                End If
                Nodes(Node.Name) = Node
            Next
            Parents = Nodes
        Next
    End Sub

    ''' <summary>
    ''' Items of display text, each with its value in Tag.
    ''' </summary>
    Public Sub FillListView(ByVal Lst As ListView, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Where As String)
        Lst.Items.Clear()
        For Each Row As DataRow In GetDataTable(Table, ValueMember & " AS id, " & DisplayMember & " AS value", Where, "").Rows
            Lst.Items.Add(Row("value").ToString).Tag = Row("id")
        Next
    End Sub

    ''' <summary>
    ''' The operation kinds of the journal, each item with its number in Tag.
    ''' </summary>
    Public Sub FillOperationsType(ByVal Lst As ListView)
        Lst.Items.Clear()
        For Each Row As DataRow In GetDataTable("Tb_Operations_Acc", "Operate_No, Operate_Title", "", "Operate_No").Rows
            Lst.Items.Add(Row("Operate_Title").ToString).Tag = Row("Operate_No")
        Next
    End Sub

    Public Function GetOperationName(ByVal KindEntry As Integer) As String
        Dim Cmd As New SqlCommand("SELECT Operate_Title FROM Tb_Operations_Acc WHERE Operate_No = @KindEntry", Connect)
        Cmd.Parameters.AddWithValue("@KindEntry", KindEntry)
        Dim Title As Object = Cmd.ExecuteScalar()
        If Title Is Nothing OrElse IsDBNull(Title) Then Return ""
        Return Title.ToString
    End Function

    ''' <summary>
    ''' Offers the values of Field as the combo's auto-complete list.
    ''' </summary>
    Public Sub AutoCompleteToComboBox(ByVal Cmb As ComboBox, ByVal Table As String, ByVal Field As String, ByVal Where As String)
        Dim Source As New AutoCompleteStringCollection
        For Each Row As DataRow In GetDataTable(Table, Field, Where, Field).Rows
            Source.Add(Row(0).ToString)
        Next
        Cmb.AutoCompleteCustomSource = Source
        Cmb.AutoCompleteSource = AutoCompleteSource.CustomSource
        Cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
    End Sub

    ''' <summary>
    ''' Resolves the typed text to its row: the combo is bound to the rows whose display text is
    ''' that text, so SelectedValue is the id (Nothing when none matches; the text stays).
    ''' </summary>
    Public Sub SetResultInComboBox(ByVal Cmb As ComboBox, ByVal Table As String, ByVal DisplayMember As String, ByVal ValueMember As String)
        Dim Text As String = Cmb.Text
        Dim Cmd As New SqlCommand(SelectText(Table, ValueMember & " AS id, " & DisplayMember & " AS value", "UPPER(" & DisplayMember & ") = UPPER(@Text)", ""), Connect)
        Cmd.Parameters.AddWithValue("@Text", Text.Trim)
        Dim Dt As DataTable = FillTable(Cmd)
        Cmb.DisplayMember = "value"
        Cmb.ValueMember = "id"
        Cmb.DataSource = Dt
        If Dt.Rows.Count = 0 Then Cmb.Text = Text
    End Sub

    ''' <summary>
    ''' A document moved to another day must not come before the entries already made that day:
    ''' its time is put just after the last entry of that day in the login branch.
    ''' </summary>
    Public Sub CheckLastTimeEntryOfDay(ByRef EntryDate As Date)
        Dim Cmd As New SqlCommand("SELECT MAX(DateEntry) FROM Tb_AccEntry WHERE Branch_ID = @BranchId AND DateEntry >= @DayStart AND DateEntry < @DayEnd", Connect)
        Cmd.Parameters.AddWithValue("@BranchId", currentLoginBranchId)
        Cmd.Parameters.AddWithValue("@DayStart", EntryDate.Date)
        Cmd.Parameters.AddWithValue("@DayEnd", EntryDate.Date.AddDays(1))
        Dim LastEntry As Object = Cmd.ExecuteScalar()
        If LastEntry IsNot Nothing AndAlso Not IsDBNull(LastEntry) AndAlso CDate(LastEntry) >= EntryDate Then
            EntryDate = CDate(LastEntry).AddSeconds(1)
        End If
    End Sub
End Module
