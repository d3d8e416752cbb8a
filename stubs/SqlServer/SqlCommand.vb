' Stands in for System.Data.SqlClient.SqlCommand (System.Data.dll), on PostgreSQL through Npgsql.
' Text: the T-SQL rewrites of TSql.vb, @name parameters sent untyped. The T-SQL
' "RESTORE DATABASE x FROM DISK = file ..." (ClsDbManagement.RestoreDataBase) restores that pg_dump
' file into database x with pg_restore instead (MOVE and the other options have no meaning here), then
' runs db\Compatibility.sql beside the program in it again (catalog rows a dump does not carry).
' "ALTER DATABASE x SET SINGLE_USER WITH ROLLBACK IMMEDIATE" ends the other sessions on x (PostgreSQL has
' no single-user mode); the rest of the text then runs (a DROP DATABASE x that follows finds it free).
' CommandType.StoredProcedure: in one transaction, CALL name(p1 => v1, ...) with each parameter's
' name without @ and lower-cased and its value untyped (Output ones NULL); Output/InputOutput
' parameters are filled from the CALL's row, and each refcursor in that row, in order, is one
' result set (FETCH ALL).
Imports Npgsql

Namespace Global.System.Data.SqlClient

    Public Class SqlCommand
        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property CommandTimeout As Integer = 30
        Public Property Connection As SqlConnection
        Public ReadOnly Property Parameters As New SqlParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal CommandText As String, ByVal Connection As SqlConnection)
            Me.CommandText = CommandText
            Me.Connection = Connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            If CommandType = CommandType.StoredProcedure Then
                CallProcedure(Nothing)
                Return -1
            End If
            Dim Restore As String() = TSql.RestoreTarget(CommandText)
            If Restore IsNot Nothing Then
                RestoreDatabase(Resolve(Restore(0)), Resolve(Restore(1)))
                Return -1
            End If
            Dim SingleUser As String() = TSql.SingleUserTarget(CommandText)
            If SingleUser IsNot Nothing Then
                Call New Microsoft.SqlServer.Management.Smo.Server(New Microsoft.SqlServer.Management.Common.ServerConnection(Connection)).KillAllProcesses(Resolve(SingleUser(0)))
                If SingleUser(1).Trim.Length = 0 Then Return -1
            End If
            Using Cmd As NpgsqlCommand = TextCommand(If(SingleUser?(1), CommandText))
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As SqlDataReader
            Dim Tables = Results()
            Return New SqlDataReader(If(Tables.Count > 0, Tables(0), New DataTable))
        End Function

        Public Function ExecuteScalar() As Object
            Dim Tables = Results()
            If Tables.Count = 0 OrElse Tables(0).Rows.Count = 0 Then Return Nothing
            Return Tables(0).Rows(0)(0)
        End Function

        ''' <summary>Every result set: of the statements of the text, or the procedure's refcursors.</summary>
        Friend Function Results() As List(Of DataTable)
            Dim Tables As New List(Of DataTable)
            If CommandType = CommandType.StoredProcedure Then
                CallProcedure(Tables)
            Else
                Using Cmd As NpgsqlCommand = TextCommand(), Reader As NpgsqlDataReader = Cmd.ExecuteReader()
                    Do
                        If Reader.FieldCount > 0 Then Tables.Add(Load(Reader))
                    Loop While Reader.NextResult()
                End Using
            End If
            Return Tables
        End Function

        Private Function TextCommand(Optional ByVal Text As String = Nothing) As NpgsqlCommand
            Dim Cmd As New NpgsqlCommand(TSql.Rewrite(If(Text, CommandText)), Connection.Pg) With {.CommandTimeout = CommandTimeout}
            For Each P As SqlParameter In Parameters.Items
                Dim Value = SqlParameter.Untyped(P.Value)
                Value.ParameterName = P.ParameterName
                Cmd.Parameters.Add(Value)
            Next
            Return Cmd
        End Function

        Private Sub CallProcedure(ByVal Tables As List(Of DataTable))
            Using Transaction As NpgsqlTransaction = Connection.Pg.BeginTransaction()
                Dim Cursors As New List(Of String)
                Using Cmd As New NpgsqlCommand() With {.Connection = Connection.Pg, .CommandTimeout = CommandTimeout}
                    Dim Arguments As New List(Of String)
                    For Each P As SqlParameter In Parameters.Items
                        Cmd.Parameters.Add(SqlParameter.Untyped(If(P.Direction = ParameterDirection.Output, Nothing, P.Value)))
                        Arguments.Add(P.PgName & " => $" & Cmd.Parameters.Count)
                    Next
                    Cmd.CommandText = "CALL " & CommandText & "(" & String.Join(", ", Arguments) & ")"
                    Using Reader As NpgsqlDataReader = Cmd.ExecuteReader()
                        If Reader.Read() Then
                            For i As Integer = 0 To Reader.FieldCount - 1
                                If Reader.GetDataTypeName(i) = "refcursor" Then
                                    If Not Reader.IsDBNull(i) Then Cursors.Add(Reader.GetString(i))
                                Else
                                    Dim Name As String = Reader.GetName(i)
                                    Dim P = Parameters.Items.Find(Function(x) x.PgName = Name AndAlso x.Direction <> ParameterDirection.Input)
                                    If P IsNot Nothing Then P.Value = P.FromDb(Reader.GetValue(i))
                                End If
                            Next
                        End If
                    End Using
                End Using
                If Tables IsNot Nothing Then
                    For Each Cursor As String In Cursors
                        Using Fetch As New NpgsqlCommand("FETCH ALL FROM """ & Cursor.Replace("""", """""") & """", Connection.Pg) With {.CommandTimeout = CommandTimeout},
                              Reader As NpgsqlDataReader = Fetch.ExecuteReader()
                            Tables.Add(Load(Reader))
                        End Using
                    Next
                End If
                Transaction.Commit()
            End Using
        End Sub

        ''' <summary>The rows of the current result set; a repeated column name gets 1, 2 … as SqlClient does.</summary>
        Private Shared Function Load(ByVal Reader As NpgsqlDataReader) As DataTable
            Dim Table As New DataTable
            For i As Integer = 0 To Reader.FieldCount - 1
                Dim Name As String = Reader.GetName(i), Unique As String = Name, n As Integer = 0
                While Table.Columns.Contains(Unique)
                    n += 1
                    Unique = Name & n
                End While
                Table.Columns.Add(Unique, Reader.GetFieldType(i))
            Next
            Dim Values(Reader.FieldCount - 1) As Object
            While Reader.Read()
                Reader.GetValues(Values)
                Table.Rows.Add(Values)
            End While
            Return Table
        End Function

        ''' <summary>A name or file as written in the text, or the value of the @parameter written there.</summary>
        Private Function Resolve(ByVal Operand As String) As String
            Return If(Operand.StartsWith("@"), Convert.ToString(Parameters(Operand).Value), Operand)
        End Function

        ''' <summary>RESTORE DATABASE … WITH REPLACE: the backup goes into a new database that then takes the name.</summary>
        Private Sub RestoreDatabase(ByVal Name As String, ByVal File As String)
            Dim Target As String = """" & SqlConnection.MapDatabase(Name).Replace("""", """""") & """"
            Dim Temporary As String = """" & SqlConnection.MapDatabase(Name).Replace("""", """""") & "_restore"""
            Execute("DROP DATABASE IF EXISTS " & Temporary)
            Execute("CREATE DATABASE " & Temporary & " TEMPLATE template0")
            Execute("ALTER DATABASE " & Temporary & " SET search_path = dbo, public")
            Try
                SqlConnection.Tool("pg_restore", "--exit-on-error", "--no-owner", "--dbname=" & SqlConnection.MapDatabase(Name) & "_restore", SqlConnection.ToolPath(File))
                SqlConnection.Tool("psql", "--no-psqlrc", "--quiet", "--set=ON_ERROR_STOP=1", "--dbname=" & SqlConnection.MapDatabase(Name) & "_restore",
                                   "--file=" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db", "Compatibility.sql"))
            Catch
                Execute("DROP DATABASE " & Temporary)
                Throw
            End Try
            Execute("DROP DATABASE IF EXISTS " & Target & " WITH (FORCE)")
            Execute("ALTER DATABASE " & Temporary & " RENAME TO " & Target)
            NpgsqlConnection.ClearAllPools()
        End Sub

        Private Sub Execute(ByVal Sql As String)
            Using Cmd As New NpgsqlCommand(Sql, Connection.Pg) With {.CommandTimeout = CommandTimeout}
                Cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
