' Shared helpers manage a SQL Server instance through SMO, the Windows service controller and
' SqlClient. They read and toggle the service and agent state, attach and detach databases, back
' up through SMO or the P_BackupDB procedure, restore, verify a backup and list user databases.
' Most SMO and command work opens a Server on the connection that ClsDb.Connect returns. Results
' are passed back through shared state: Get_SQl_Status fills MSSQL_Status and MSAgent_Status,
' GetDatabase_Info fills the data and log path properties, and Backup_DB_withoutSMO fills
' DbBackupPathOutput, so callers read these only after the matching call.
Imports Microsoft.SqlServer.Management.Smo
Imports System.ServiceProcess
Imports System.Net.Dns
Imports RtfPipe

Imports System.IO

Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo.Agent
Imports System.Data.SqlClient

Public Class ClsDbManagement
    ''' <summary>
    ''' Set by Get_SQl_Status; any status other than Stopped or StopPending counts as running.
    ''' </summary>
    Private Shared _MSSQL As Boolean
    Private Shared _MSAgent As Boolean
    Private Shared _MSEdition As SQlEdition
    ''' <summary>
    ''' Filled with the primary file folder by GetDatabase_Info, and its log partner with the first
    ''' log file name.
    ''' </summary>
    Private Shared _Dbname_DataFilepath As String
    Private Shared _Dbname_LogFilepath As String
    Public Shared Dbname As String
    ' The file P_BackupDB wrote, set by Backup_DB_withoutSMO.
    Public Shared DbBackupPathOutput As String

    Public Shared Property MSSQL_Status As Boolean
        Get
            Return _MSSQL
        End Get
        Set(value As Boolean)
            _MSSQL = value
        End Set
    End Property

    Public Shared Property MSAgent_Status As Boolean
        Get
            Return _MSAgent
        End Get
        Set(value As Boolean)
            _MSAgent = value
        End Set
    End Property

    Public Shared Property MSEdition_Status As SQlEdition
        Get
            Return _MSEdition
        End Get
        Set(value As SQlEdition)
            _MSEdition = value
        End Set
    End Property

    Public Shared Property Database_FilePath As String
        Get
            Return _Dbname_DataFilepath
        End Get
        Set(value As String)
            _Dbname_DataFilepath = value
        End Set
    End Property

    Public Shared Property Database_LogFilepath As String
        Get
            Return _Dbname_LogFilepath
        End Get
        Set(value As String)
            _Dbname_LogFilepath = value
        End Set
    End Property

    Enum SQlEdition
        EnterpriseOrDeveloper
        Express
        PersonalOrDesktopEngine
        Standard
        Unknown

    End Enum

    Enum SQLTypeAgent
        MSSQL
        SQlAgent
    End Enum

    ''' <summary>
    ''' Queries the engine service first and then the agent service, and stores each state in the
    ''' shared status properties.
    ''' </summary>
    Public Shared Function Get_SQl_Status(ServerName As String) As Boolean
        Try
            Dim RunningService As New ServiceController
            Dim ServiceNameMSSQL As String = ""
            Dim ServiceNameAgent As String = ""
            ' A name equal to the host name maps to the default instance services; a name like
            ' HOST\SQLEXPRESS maps to MSSQL$SQLEXPRESS and SQLAgent$SQLEXPRESS.
            If ServerName = Net.Dns.GetHostName() Then
                ServiceNameMSSQL = "MSSQLSERVER"
                ServiceNameAgent = "SQLSERVERAGENT"

            ElseIf ServerName.Contains("\") Then
                Dim SplitServer As String() = ServerName.Split("\"c)
                ServiceNameMSSQL = "MSSQL$" & SplitServer(1)
                ServiceNameAgent = "SQLAgent$" & SplitServer(1)

            End If

            ' The local machine is always queried, whatever host the server name holds.
            RunningService.MachineName = Net.Dns.GetHostName
            RunningService.ServiceName = ServiceNameMSSQL
            RunningService.Refresh()
            MSSQL_Status = Not (RunningService.Status.Equals(ServiceControllerStatus.Stopped) Or RunningService.Status.Equals(ServiceControllerStatus.StopPending))
            RunningService.ServiceName = ServiceNameAgent
            RunningService.Refresh()
            MSAgent_Status = Not (RunningService.Status.Equals(ServiceControllerStatus.Stopped) Or RunningService.Status.Equals(ServiceControllerStatus.StopPending))

            ' True only when both queries finished; an exception after the first leaves
            ' MSSQL_Status updated while MSAgent_Status keeps its old value.
            Return True
        Catch ex As Exception

            Return False

        End Try
    End Function

    ''' <summary>
    ''' Flips a named instance's engine or agent service between started and stopped; a server name
    ''' without a backslash does nothing.
    ''' </summary>
    Public Shared Sub Start_Stop_Service(ServerName As String, SQlOrAgent As SQLTypeAgent)
        Try
            If ServerName.Contains("\") Then
                Dim SplitServer As String() = ServerName.Split("\"c)
                Dim InstanceName As String = SplitServer(1)
                Dim RunningService As New ServiceController
                RunningService.ServiceName = IIf(SQlOrAgent = SQLTypeAgent.MSSQL, "MSSQL$" & InstanceName, "SQLAgent$" & InstanceName)
                RunningService.MachineName = Net.Dns.GetHostName
                RunningService.Refresh()
                ' The request is sent and the method returns without waiting for the service to
                ' reach its new state.
                If RunningService.Status.Equals(ServiceControllerStatus.Stopped) Or RunningService.Status.Equals(ServiceControllerStatus.StopPending) Then
                    RunningService.Refresh()
                    RunningService.Start()
                Else
                    RunningService.Refresh()
                    RunningService.Stop()
                End If

            End If

        Catch ex As Exception
            ' Every failure here, including a missing service, shows this same message.
            MessageBox.Show("Access denied , Run as Administrator", "", MessageBoxButtons.OK, MessageBoxIcon.Error)


        End Try


    End Sub

    ''' <summary>
    ''' Detaches the database through SMO; any failure is shown to the user and reported as False.
    ''' </summary>
    Public Shared Function Detach_DB(Db_Name As String) As Boolean
        Try

            Dim Smoserver As New Server(New ServerConnection(ClsDb.Connect))
            Smoserver.DetachDatabase(Db_Name, False, False)

            Return True
        Catch ex As Exception

            MsgBox(ex.Message)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Attaches a data file, plus its log if present, as DBName; failures are raised as errors
    ''' rather than returned.
    ''' </summary>
    Public Shared Function Attach_Db(DBName As String,
    sFileName As String) As Boolean

        Dim server As New Server(New ServerConnection(ClsDb.Connect))

        Dim sFiles As New System.Collections.Specialized.StringCollection

        ' The log path and folder are derived from the data file name by ModDBManagement.
        Dim sLogName = ModDBManagement.GetLogFileName(sFileName)
        Dim sFolder = ModDBManagement.GetFolderFromFileName(sFileName)

        If System.IO.File.Exists(sFileName) = True Then

            ' Error 14 is raised for a compressed or read-only folder and 11 for a missing file,
            ' before any attach is attempted.
            If ModDBManagement.IsFolderCompressed(sFolder) = True Then
                Err.Raise(14, Description:="Super SQLDatabase: Attach: Folder is compressed. Must be uncompressed.")
            End If

            If ModDBManagement.IsFolderReadOnly(sFolder) = True Then
                Err.Raise(14, Description:="Super SQLDatabase: Attach: Folder is ReadOnly.")
            End If

            sFiles.Add(sFileName)

            ' A missing log file is allowed because RebuildLog lets the server create a new one.
            If System.IO.File.Exists(sLogName) = True Then
                sFiles.Add(sLogName)
            End If

            Try

                server.AttachDatabase(DBName, sFiles, AttachOptions.RebuildLog)
                Return True

            Catch

                ' An attach failure is re-raised with its original number and a prefixed
                ' description.
                Err.Raise(Err.Number, Description:="Super SQLDatabase: Attach: " & Err.Description)

                Return False

            End Try

        Else

            Err.Raise(11, Description:="Super SQLDatabase: Attach:  File '" & sFileName & "' not found.")

            Return False

        End If
    End Function


    ''' <summary>
    ''' Makes a full backup of Dbname to one file. It returns True when SqlBackup completes; errors
    ''' propagate to the caller.
    ''' </summary>
    Public Shared Function Backup_DB(Dbname As String, BackupPath As String, Optional BackupSetName As String = "", Optional BackupSetDescription As String = "") As Boolean

        Dim outputFileName As String = ""
        Dim srv As New Server(New ServerConnection(ClsDb.Connect))

        Dim db As Database = srv.Databases(Dbname)
        Dim originalDatabaseRecoverModel As Integer = db.DatabaseOptions.RecoveryModel

        Dim bkpDbFull As New Backup
        bkpDbFull.Action = BackupActionType.Database
        bkpDbFull.BackupSetDescription = BackupSetDescription
        bkpDbFull.BackupSetName = BackupSetName
        bkpDbFull.Database = Dbname
        Dim bdi As New BackupDeviceItem(BackupPath, DeviceType.File)
        bkpDbFull.Devices.Add(bdi)
        bkpDbFull.Incremental = False
        bkpDbFull.LogTruncation = BackupTruncateLogType.TruncateOnly

        ' Initialize overwrites any backup sets already in the file, so the file holds only this
        ' backup.
        bkpDbFull.Initialize = True
        bkpDbFull.SqlBackup(srv)

        Return True
    End Function

    Public Shared Function Backup_DB_withoutSMO(Dbname As String, BackupPath As String) As Boolean


        Dim sp(2) As SqlParameter


        sp(0) = New SqlParameter("@BaseLocation", BackupPath)
        sp(1) = New SqlParameter("@DBName", Dbname)
        ' The procedure's output path is limited to 256 characters.
        sp(2) = New SqlParameter("@BackupPath", Data.SqlDbType.VarChar, 256)
        sp(2).Direction = Data.ParameterDirection.Output

        ' DbBackupPathOutput changes only when executeProcedure reports success.
        If executeProcedure("P_BackupDB", sp) Then
            DbBackupPathOutput = sp(2).Value
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Restores the first backup set in BackupFilePath over destinationDatabaseName, moving the
    ''' logical data and log files named in the backup to the two given paths.
    ''' </summary>
    Public Shared Function RestoreDataBase(ByVal BackupFilePath As String, ByVal destinationDatabaseName As String, ByVal FileDatabaseFolder As String, ByVal LogDatabaseFolder As String, ByVal BackupDatabaseFileName As String, ByVal BackupDatabaseLogFileName As String) As Boolean


        Try
            ' REPLACE overwrites an existing database of that name, the MOVE targets become the
            ' new physical files, and STATS = 5 reports progress every 5 percent.
            Dim sqlSTR As String = " USE [master] RESTORE DATABASE @DestinationDatabaseName  FROM  DISK = @BackupFilePath" + _
                                    "  WITH  FILE = 1,  MOVE @BackupDatabaseFileName TO @FileDatabaseFolder, " + _
                                    "                MOVE @BackupDatabaseLogFileName TO @LogDatabaseFolder , NOUNLOAD, Replace, STATS = 5"

            Dim srv As Server = New Server(New ServerConnection(ClsDb.Connect))

            ' Connections to the target are ended first, because RESTORE needs the database free
            ' of other users.
            srv.KillAllProcesses(destinationDatabaseName)

            Dim cmd As New SqlCommand
            cmd.Connection = ClsDb.Connect
            ' A timeout of 0 lets a long restore run without a command timeout.
            cmd.CommandTimeout = 0
            cmd.Connection.ChangeDatabase("master")
            cmd.CommandText = sqlSTR
            cmd.Parameters.AddWithValue("@DestinationDatabaseName", destinationDatabaseName)
            cmd.Parameters.AddWithValue("@BackupFilePath", BackupFilePath)
            cmd.Parameters.AddWithValue("@BackupDatabaseFileName", BackupDatabaseFileName)
            cmd.Parameters.AddWithValue("@FileDatabaseFolder", FileDatabaseFolder)
            cmd.Parameters.AddWithValue("@BackupDatabaseLogFileName", BackupDatabaseLogFileName)
            cmd.Parameters.AddWithValue("@LogDatabaseFolder", LogDatabaseFolder)

            cmd.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Returns the backup's file list only when the backup verifies and lists at least one file;
    ''' otherwise it returns Nothing.
    ''' </summary>
    Public Shared Function VerifybackupToDataTable(BackupFilename As String) As DataTable


        Dim server As New Server(New ServerConnection(ClsDb.Connect))
        Dim backup As New Restore()
        Try
            backup.Devices.AddDevice(BackupFilename, DeviceType.File)

            Dim IsVerify As Boolean = backup.SqlVerify(server)
            If IsVerify = True Then


                ' ReadFileList returns one row per file held in the backup.
                Dim DataTableInfoBkup As DataTable = backup.ReadFileList(server)

                If DataTableInfoBkup.Rows.Count > 0 Then
                    Return DataTableInfoBkup
                End If

            Else

                MessageBox.Show("Backup NOT Verified!", "Super")
            End If


        Catch ex As Exception


            MsgBox(ex.Message)


        End Try

        Return Nothing


    End Function
    ''' <summary>
    ''' Converts the specified table to DataTable and returns it
    ''' </summary>
    Public Shared Function LINQToDataTable(Of t)(ByVal varlist As IEnumerable(Of t)) As DataTable

        Dim dt As New DataTable
        Dim DataPropertyInfoT As System.Reflection.PropertyInfo() = Nothing
        ' A Nothing input gives an empty table with no columns.
        If varlist Is Nothing Then Return dt
        For Each i As t In varlist
            Dim dr As DataRow
            ' Columns come from the runtime type of the first element, and the same properties are
            ' then read from every later element.
            If DataPropertyInfoT Is Nothing Then
                DataPropertyInfoT = i.[GetType]().GetProperties()
                For Each p As System.Reflection.PropertyInfo In DataPropertyInfoT
                    Dim colType As Type = p.PropertyType
                    ' A Nullable(Of X) property becomes a column of type X, because DataColumn
                    ' does not take Nullable types.
                    If colType.IsGenericType AndAlso colType.GetGenericTypeDefinition() = GetType(Nullable(Of )) Then
                        colType = colType.GetGenericArguments()(0)
                    End If

                    dt.Columns.Add(New DataColumn(p.Name, colType))
                Next
            End If
            dr = dt.NewRow()
            For Each p As System.Reflection.PropertyInfo In DataPropertyInfoT
                ' A property value of Nothing is stored as DBNull.
                dr(p.Name) = If(p.GetValue(i, Nothing) Is Nothing, DBNull.Value, p.GetValue(i, Nothing))
            Next
            dt.Rows.Add(dr)
        Next
        Return dt

    End Function
    ''' <summary>
    ''' Lists the user databases in a table with ID, name, creation date, primary path and first log
    ''' file. It returns Nothing when none are found or on error.
    ''' </summary>
    Public Shared Function GetDatabaseNames() As DataTable

        Try
            Dim srv As Server = New Server(New ServerConnection(ClsDb.Connect))
            Dim DbTable As New DataTable
            ' These columns are added without a type, so each defaults to String.
            DbTable.Columns.Add("dbid")
            DbTable.Columns.Add("name")
            DbTable.Columns.Add("CreateDate")
            DbTable.Columns.Add("PrimaryFilePath")
            DbTable.Columns.Add("LogFiles")
            If srv.Databases.Count > 0 Then
                For Each db As Database In srv.Databases
                    Try
                        ' System databases and databases that are the base of a snapshot are
                        ' excluded.
                        If Not db.IsSystemObject And Not db.IsDatabaseSnapshotBase Then
                            ' Only the first log file is recorded.
                            DbTable.Rows.Add(New Object() {db.ID, db.Name, db.CreateDate, db.PrimaryFilePath, db.LogFiles(0).FileName})

                        End If
                    Catch
                        ' A database whose properties cannot be read is left out of the list.
                    End Try
                Next
                If DbTable.Rows.Count > 0 Then
                    Return DbTable
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try


    End Function
    ''' <summary>
    ''' Copies the matching user database's primary path and first log file into the shared path
    ''' properties; when no name matches, they keep their old values.
    ''' </summary>
    Public Shared Sub GetDatabase_Info(DatabaseName As String)
        Dim srv As New Server(New ServerConnection(ClsDb.Connect))
        For Each DB As Database In srv.Databases
            If Not DB.IsSystemObject And Not DB.IsDatabaseSnapshotBase Then
                If DB.Name = DatabaseName.ToString Then
                    Database_FilePath = DB.PrimaryFilePath
                    Database_LogFilepath = DB.LogFiles(0).FileName
                    Exit For
                End If

            End If
        Next

    End Sub



End Class
