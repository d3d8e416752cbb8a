' Stands in for System.Data.SqlClient.SqlConnection (System.Data.dll): SQL Server is replaced by
' PostgreSQL, reached through Npgsql. Whatever server and login the connection string names, host,
' port, role and password come from SUPER_PGHOST, SUPER_PGPORT, SUPER_PGUSER, SUPER_PGPASSWORD
' (defaults 127.0.0.1, 5432, super, super). The database is its Initial Catalog (or Database),
' lower-cased; "master" is PostgreSQL's "postgres". Every connection has search_path dbo, public.
Imports Npgsql

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Private _ConnectionString As String = ""
        Friend ReadOnly Pg As New NpgsqlConnection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return _ConnectionString
            End Get
            Set(value As String)
                Dim Given As New Common.DbConnectionStringBuilder With {.ConnectionString = value}
                Dim Database As Object = ""
                If Not Given.TryGetValue("Initial Catalog", Database) Then Given.TryGetValue("Database", Database)
                Dim Target As New NpgsqlConnectionStringBuilder With {
                    .Host = Setting("SUPER_PGHOST", "127.0.0.1"),
                    .Port = CInt(Setting("SUPER_PGPORT", "5432")),
                    .Username = Setting("SUPER_PGUSER", "super"),
                    .Password = Setting("SUPER_PGPASSWORD", "super"),
                    .Database = MapDatabase(Database),
                    .SearchPath = "dbo, public"}
                Pg.ConnectionString = Target.ConnectionString
                _ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Pg.State
            End Get
        End Property

        Public Sub Open()
            Pg.Open()
        End Sub

        Public Sub Close()
            Pg.Close()
        End Sub

        ''' <summary>The database it is on, "master" for postgres.</summary>
        Public ReadOnly Property Database As String
            Get
                Return If(Pg.Database = "postgres", "master", Pg.Database)
            End Get
        End Property

        Public Sub ChangeDatabase(ByVal Database As String)
            Pg.ChangeDatabase(MapDatabase(Database))
        End Sub

        Friend Shared Function Setting(ByVal Name As String, ByVal DefaultValue As String) As String
            Dim Value As String = Environment.GetEnvironmentVariable(Name)
            Return If(String.IsNullOrEmpty(Value), DefaultValue, Value)
        End Function

        Friend Shared Function MapDatabase(ByVal Name As String) As String
            Name = Convert.ToString(Name).Trim.ToLowerInvariant
            Return If(Name = "" OrElse Name = "master", "postgres", Name)
        End Function

        ''' <summary>
        ''' Runs pg_dump or pg_restore with the same server settings; Output gets what it prints,
        ''' Errors its messages. Returns its exit code.
        ''' </summary>
        Friend Shared Function RunTool(ByVal Name As String, ByRef Output As String, ByRef Errors As String, ByVal ParamArray Args() As String) As Integer
            Dim Start As New ProcessStartInfo(Name, String.Join(" ", Array.ConvertAll(Args, Function(a) """" & a.Replace("""", "\""") & """"))) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
            Start.EnvironmentVariables("PGHOST") = Setting("SUPER_PGHOST", "127.0.0.1")
            Start.EnvironmentVariables("PGPORT") = Setting("SUPER_PGPORT", "5432")
            Start.EnvironmentVariables("PGUSER") = Setting("SUPER_PGUSER", "super")
            Start.EnvironmentVariables("PGPASSWORD") = Setting("SUPER_PGPASSWORD", "super")
            Using Tool As Process = Process.Start(Start)
                Dim ErrorText = Tool.StandardError.ReadToEndAsync()
                Output = Tool.StandardOutput.ReadToEnd()
                Tool.WaitForExit()
                Errors = ErrorText.Result
                Return Tool.ExitCode
            End Using
        End Function

        ''' <summary>RunTool that raises the tool's messages when it fails.</summary>
        Friend Shared Function Tool(ByVal Name As String, ByVal ParamArray Args() As String) As String
            Dim Output As String = "", Errors As String = ""
            If RunTool(Name, Output, Errors, Args) <> 0 Then Throw New InvalidOperationException(Name & ": " & Errors.Trim)
            Return Output
        End Function

        ''' <summary>A file path as the code builds it (with backslashes) for the tools.</summary>
        Friend Shared Function ToolPath(ByVal Path As String) As String
            Return Path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function
    End Class

End Namespace
