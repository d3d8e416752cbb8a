' Stands in for System.Management (WMI), whose Mono build throws NotImplementedException (even from a
' finalizer). Compiled into Super; System.Management.dll is not referenced. A logical disk's
' VolumeSerialNumber is read from this machine's id; no device event is ever reported.
Namespace Global.System.Management

    Public Class ManagementObject
        Private ReadOnly Path As String

        ''' <summary>Path as WMI names an object, e.g. win32_logicaldisk.deviceid="C:".</summary>
        Public Sub New(Path As String)
            Me.Path = Path
        End Sub

        Default Public ReadOnly Property Item(PropertyName As String) As Object
            Get
                If Path.StartsWith("win32_logicaldisk.", StringComparison.OrdinalIgnoreCase) AndAlso PropertyName.Equals("VolumeSerialNumber", StringComparison.OrdinalIgnoreCase) Then
                    Return VolumeSerialNumber()
                End If
                Throw New ArgumentException("Not found: " & Path & " " & PropertyName)
            End Get
        End Property

        ''' <summary>
        ''' Eight hex digits, like a Windows volume serial: the FNV-1a hash of /etc/machine-id (or of
        ''' the machine's name where there is none), so the same on every run.
        ''' </summary>
        Private Shared Function VolumeSerialNumber() As String
            Dim Id As String = Environment.MachineName
            For Each File In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                If IO.File.Exists(File) AndAlso IO.File.ReadAllText(File).Trim <> "" Then
                    Id = IO.File.ReadAllText(File).Trim
                    Exit For
                End If
            Next
            Dim Hash As ULong = 2166136261UL
            For Each B In Text.Encoding.UTF8.GetBytes(Id)
                Hash = ((Hash Xor B) * 16777619UL) And &HFFFFFFFFUL
            Next
            Return Hash.ToString("X8")
        End Function
    End Class

    Public Class WqlEventQuery
        Public Property QueryString As String

        Public Sub New(QueryString As String)
            Me.QueryString = QueryString
        End Sub
    End Class

    Public Class EventArrivedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub EventArrivedEventHandler(sender As Object, e As EventArrivedEventArgs)

    ''' <summary>Nothing here reports device changes: the watcher starts and stops, and raises nothing.</summary>
    Public Class ManagementEventWatcher
        Public Property Query As WqlEventQuery
        Public Event EventArrived As EventArrivedEventHandler

        Public Sub Start()
        End Sub

        Public Sub [Stop]()
        End Sub
    End Class

End Namespace
