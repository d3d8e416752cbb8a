' Stands in for SuperC.License, the maker's licence library. There is no licence here, ever:
' findLicense finds none, so the program runs in its own trial mode. Compiled into Super.
Imports System.Security.Cryptography

Namespace Global.SuperC

    Public Class License
        ''' <summary>The machine code the About box shows: the serial's SHA-256, as four groups of four hex digits.</summary>
        Public Function encode(Serial As String) As String
            Using Sha As SHA256 = SHA256.Create()
                Dim Hash As Byte() = Sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(Serial))
                Return String.Join("-", Enumerable.Range(0, 4).Select(Function(i) BitConverter.ToString(Hash, i * 2, 2).Replace("-", "")))
            End Using
        End Function

        ''' <summary>The licence table for a machine code: there is none.</summary>
        Public Function findLicense(Code As String) As DataTable
            Return Nothing
        End Function

        ''' <summary>The build of this program, the one a licence would be made for.</summary>
        Public Function getVersion() As Integer
            Return GetType(License).Assembly.GetName().Version.Build
        End Function
    End Class

End Namespace
