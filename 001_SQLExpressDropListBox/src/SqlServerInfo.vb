Imports System.Data.Sql

Namespace Util

    ''' <summary>
    ''' A SQL Server instance found on the network by the framework's SqlDataSourceEnumerator.
    ''' </summary>
    Public Class SqlServerInfo
        Private mServerName As String
        Private mInstanceName As String

        Public ReadOnly Property ServerName As String
            Get
                Return mServerName
            End Get
        End Property

        Public Shared Function Seek() As SqlServerInfo()
            Dim list As New List(Of SqlServerInfo)
            Dim sources As DataTable
            Try
                sources = SqlDataSourceEnumerator.Instance.GetDataSources()
            Catch ex As NotImplementedException
                ' Mono's framework has no enumerator: no server is found on the network.
                Return list.ToArray
            End Try
            For Each row As DataRow In sources.Rows
                list.Add(New SqlServerInfo With {.mServerName = row("ServerName").ToString, .mInstanceName = row("InstanceName").ToString})
            Next
            Return list.ToArray
        End Function

        Public Overrides Function ToString() As String
            If String.IsNullOrEmpty(mInstanceName) Then Return mServerName
            Return mServerName & "\" & mInstanceName
        End Function
    End Class

End Namespace
