' Stands in for SQL Server Management Objects (Microsoft.SqlServer.Management.Smo and .Common), as
' clsDbManagement.vb uses them, over the PostgreSQL of the SqlClient stand-in: the databases are
' pg_database's (postgres and the templates count as system databases, PostgreSQL has no database
' snapshots), a backup is a pg_dump archive of one database written to the file (pg_dump writes a
' whole database each time, so Incremental, LogTruncation, Initialize and the set name and
' description change nothing), verify and the file list are pg_restore --list of that file (one row
' per archive entry), KillAllProcesses ends the database's other sessions. PostgreSQL cannot attach
' or detach database files.
Imports Npgsql
Imports System.Data.SqlClient

Namespace Global.Microsoft.SqlServer.Management.Common

    Public Class ServerConnection
        Friend ReadOnly Connection As SqlConnection

        Public Sub New(ByVal SqlConnectionObject As SqlConnection)
            Connection = SqlConnectionObject
        End Sub
    End Class

End Namespace

Namespace Global.Microsoft.SqlServer.Management.Smo

    Public Enum DeviceType
        File = 2
    End Enum

    Public Enum BackupActionType
        Database = 0
    End Enum

    Public Enum BackupTruncateLogType
        TruncateOnly = 0
    End Enum

    Public Enum AttachOptions
        RebuildLog = 4
    End Enum

    Public Enum RecoveryModel
        Full = 1
        Simple = 3
    End Enum

    Public Class Server
        Private ReadOnly Connection As SqlConnection
        Private _Databases As DatabaseCollection

        Public Sub New(ByVal ServerConnection As Common.ServerConnection)
            Connection = ServerConnection.Connection
        End Sub

        Public ReadOnly Property Databases As DatabaseCollection
            Get
                If _Databases Is Nothing Then
                    _Databases = New DatabaseCollection
                    Dim Rows As DataTable = Query("SELECT d.oid::int AS id, d.datname AS name, d.datistemplate OR d.datname = 'postgres' AS issystem, " &
                                                  "(pg_stat_file('base/' || d.oid || '/PG_VERSION', true)).modification AS createdate, " &
                                                  "current_setting('data_directory') || '/base/' || d.oid AS primaryfilepath, " &
                                                  "current_setting('data_directory') || '/pg_wal' AS logfile, " &
                                                  "current_setting('archive_mode') <> 'off' AS archived FROM pg_database d ORDER BY d.oid")
                    For Each Row As DataRow In Rows.Rows
                        _Databases.Items.Add(New Database(Row))
                    Next
                End If
                Return _Databases
            End Get
        End Property

        Public Sub KillAllProcesses(ByVal DatabaseName As String)
            Query("SELECT pg_terminate_backend(pid) FROM pg_stat_activity WHERE datname = @Name AND pid <> pg_backend_pid()", SqlConnection.MapDatabase(DatabaseName))
            ' Unlike SMO, this also empties every Npgsql connection pool, so pooled connections
            ' whose sessions were just ended are not handed out again.
            NpgsqlConnection.ClearAllPools()
        End Sub

        Public Sub AttachDatabase(ByVal Name As String, ByVal Files As Collections.Specialized.StringCollection, ByVal AttachOptions As AttachOptions)
            Throw New NotSupportedException("PostgreSQL cannot attach database files; restore a backup instead.")
        End Sub

        Public Sub DetachDatabase(ByVal DatabaseName As String, ByVal UpdateStatistics As Boolean, ByVal RemoveFulltextIndexFile As Boolean)
            Throw New NotSupportedException("PostgreSQL cannot detach a database; back it up instead.")
        End Sub

        Private Function Query(ByVal Sql As String, Optional ByVal Name As String = Nothing) As DataTable
            If Connection.State = ConnectionState.Closed Then Connection.Open()
            Dim Cmd As New SqlCommand(Sql, Connection)
            If Name IsNot Nothing Then Cmd.Parameters.AddWithValue("@Name", Name)
            Return Cmd.Results()(0)
        End Function
    End Class

    Public Class DatabaseCollection
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of Database)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As Database
            Get
                Return Items.Find(Function(d) d.Name = SqlConnection.MapDatabase(Name))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class Database
        Public ReadOnly Property ID As Integer
        Public ReadOnly Property Name As String
        Public ReadOnly Property CreateDate As Date
        Public ReadOnly Property PrimaryFilePath As String
        Public ReadOnly Property LogFiles As New LogFileCollection
        Public ReadOnly Property IsSystemObject As Boolean
        Public ReadOnly Property IsDatabaseSnapshotBase As Boolean = False
        Public ReadOnly Property DatabaseOptions As New DatabaseOptions

        Friend Sub New(ByVal Row As DataRow)
            ID = Row("id")
            Name = Row("name")
            IsSystemObject = Row("issystem")
            ' When the PG_VERSION file cannot be read, CreateDate keeps Date's default value,
            ' while SMO reports the database's creation date.
            If Not IsDBNull(Row("createdate")) Then CreateDate = Row("createdate")
            PrimaryFilePath = Row("primaryfilepath")
            ' Every database gets the same single log file, the server's pg_wal directory, unlike
            ' SQL Server, where each database has its own log files.
            LogFiles.Items.Add(New LogFile With {.FileName = Row("logfile")})
            ' The recovery model follows the server-wide archive_mode, so every database reports
            ' the same one.
            DatabaseOptions.RecoveryModel = If(Row("archived"), RecoveryModel.Full, RecoveryModel.Simple)
        End Sub
    End Class

    Public Class DatabaseOptions
        Public Property RecoveryModel As RecoveryModel
    End Class

    Public Class LogFileCollection
        Friend ReadOnly Items As New List(Of LogFile)

        Default Public ReadOnly Property Item(ByVal Index As Integer) As LogFile
            Get
                Return Items(Index)
            End Get
        End Property
    End Class

    Public Class LogFile
        Public Property FileName As String
    End Class

    Public Class BackupDeviceItem
        Friend ReadOnly Name As String

        ''' <summary>
        ''' The device type is ignored, and every device is taken as a file name.
        ''' </summary>
        Public Sub New(ByVal Name As String, ByVal DeviceType As DeviceType)
            Me.Name = Name
        End Sub
    End Class

    Public Class BackupDeviceList
        Friend ReadOnly Items As New List(Of BackupDeviceItem)

        Public Sub Add(ByVal Item As BackupDeviceItem)
            Items.Add(Item)
        End Sub

        Public Sub AddDevice(ByVal Name As String, ByVal DeviceType As DeviceType)
            Items.Add(New BackupDeviceItem(Name, DeviceType))
        End Sub

        ''' <summary>The file of the first device, as the tools take it.</summary>
        Friend ReadOnly Property File As String
            Get
                ' Only the first device is used, whereas SMO stripes a backup over all the devices
                ' in the list.
                Return SqlConnection.ToolPath(Items(0).Name)
            End Get
        End Property
    End Class

    Public MustInherit Class BackupRestoreBase
        Public Property Database As String
        Public ReadOnly Property Devices As New BackupDeviceList
    End Class

    Public Class Backup
        Inherits BackupRestoreBase

        Public Property Action As BackupActionType
        Public Property BackupSetDescription As String
        Public Property BackupSetName As String
        Public Property Incremental As Boolean
        Public Property LogTruncation As BackupTruncateLogType
        Public Property Initialize As Boolean

        Public Sub SqlBackup(ByVal Server As Server)
            SqlConnection.Tool("pg_dump", "--format=custom", "--file=" & Devices.File, SqlConnection.MapDatabase(Database))
        End Sub
    End Class

    Public Class Restore
        Inherits BackupRestoreBase

        Public Function SqlVerify(ByVal Server As Server) As Boolean
            Return SqlConnection.RunTool("pg_restore", "", "", "--list", Devices.File) = 0
        End Function

        ''' <summary>One row per entry of the archive: FileId (its dump id) and LogicalName (what it holds).</summary>
        Public Function ReadFileList(ByVal Server As Server) As DataTable
            ' Only these two columns exist, unlike SMO's file list, which also has PhysicalName,
            ' Type, Size and more.
            Dim List As New DataTable
            List.Columns.Add("FileId", GetType(Integer))
            List.Columns.Add("LogicalName", GetType(String))
            For Each Line As String In SqlConnection.Tool("pg_restore", "--list", Devices.File).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If Line.StartsWith(";") OrElse Not Line.Contains(";") Then Continue For
                Dim Parts As String() = Line.Substring(Line.IndexOf(";"c) + 1).Trim.Split({" "c}, 3)
                List.Rows.Add(CInt(Line.Substring(0, Line.IndexOf(";"c))), Parts(Parts.Length - 1).Trim)
            Next
            Return List
        End Function
    End Class

End Namespace
