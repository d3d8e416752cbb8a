''' <summary>
''' Splits a full file name (set in sFolderAndName) into its folder and its name without the
''' extension.
''' </summary>
Public Class cFilenameParse
    Public sFolderAndName As String = ""

    Public ReadOnly Property sFolder As String
        Get
            Return sFolderAndName.Substring(0, sFolderAndName.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Get
    End Property

    Public ReadOnly Property sNameNoExt As String
        Get
            Dim Name As String = sFolderAndName.Substring(sFolderAndName.LastIndexOfAny({"\"c, "/"c}) + 1)
            If Name.LastIndexOf("."c) > 0 Then Name = Name.Substring(0, Name.LastIndexOf("."c))
            Return Name
        End Get
    End Property

    Public Function AddBackslash(ByVal s As String) As String
        If s.EndsWith("\") OrElse s.EndsWith("/") Then Return s
        Return s & "\"
    End Function
End Class
