' Stands in for System.Data.SqlClient.SqlDataAdapter (System.Data.dll): fills DataTables from a
' PostgreSQL command (SqlCommand.vb). Fill(DataSet) gives one table per result set, named Table,
' Table1 … as SqlClient names them (for a stored procedure, one per refcursor it hands back);
' Fill(DataTable) takes the first. Like SqlClient, Fill opens a closed connection and closes it again.

Namespace Global.System.Data.SqlClient

    Public Class SqlDataAdapter
        Implements IDisposable

        Public Property SelectCommand As SqlCommand

        Public Sub New(ByVal SelectCommand As SqlCommand)
            Me.SelectCommand = SelectCommand
        End Sub

        Public Sub New(ByVal SelectCommandText As String, ByVal SelectConnection As SqlConnection)
            SelectCommand = New SqlCommand(SelectCommandText, SelectConnection)
        End Sub

        Public Function Fill(ByVal DataSet As DataSet) As Integer
            Dim Tables = Results()
            Dim Rows As Integer = 0
            For i As Integer = 0 To Tables.Count - 1
                Dim Name As String = "Table" & If(i = 0, "", CStr(i))
                If DataSet.Tables.Contains(Name) Then
                    DataSet.Tables(Name).Merge(Tables(i))
                Else
                    Tables(i).TableName = Name
                    DataSet.Tables.Add(Tables(i))
                End If
                Rows += Tables(i).Rows.Count
            Next
            Return Rows
        End Function

        Public Function Fill(ByVal DataTable As DataTable) As Integer
            Dim Tables = Results()
            If Tables.Count = 0 Then Return 0
            DataTable.Merge(Tables(0))
            Return Tables(0).Rows.Count
        End Function

        Private Function Results() As List(Of DataTable)
            Dim Connection As SqlConnection = SelectCommand.Connection
            Dim WasClosed As Boolean = Connection.State = ConnectionState.Closed
            If WasClosed Then Connection.Open()
            Try
                Return SelectCommand.Results()
            Finally
                If WasClosed Then Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
