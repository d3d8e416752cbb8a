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
            For Each row As DataRow In SqlDataSourceEnumerator.Instance.GetDataSources().Rows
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
