' Stands in for System.Data.SqlClient.SqlDataReader (System.Data.dll): the first result set of a
' PostgreSQL command (SqlCommand.vb), read in full when the command runs, so the connection is free
' again at once. Columns are found by name without regard to case (PostgreSQL gives lower case).

Namespace Global.System.Data.SqlClient

    Public Class SqlDataReader
        Implements IDisposable
        Private ReadOnly Table As DataTable
        Private ReadOnly Reader As DataTableReader

        Friend Sub New(ByVal Table As DataTable)
            Me.Table = Table
            Reader = Table.CreateDataReader()
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Table.Rows.Count > 0
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Reader(Name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Ordinal As Integer) As Object
            Get
                Return Reader(Ordinal)
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

End Namespace
