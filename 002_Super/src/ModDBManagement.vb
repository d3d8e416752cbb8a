''' <summary>
''' Path helpers that pass a file name to cFilenameParse and build strings from its folder and
''' extension-less name, plus two checks that read a folder's attribute flags.
''' </summary>
Module ModDBManagement
 

    Function GetFolderFromFileName(ByVal sFileName As String) As String
        Dim Obj_cFilenameParse As New cFilenameParse
        With Obj_cFilenameParse
            .sFolderAndName = sFileName
            GetFolderFromFileName = .AddBackslash(.sFolder)
        End With


    End Function
    Function ParseGetJustName(ByVal sDatabase As String) As String
        Dim Obj_cFilenameParse As New cFilenameParse
        With Obj_cFilenameParse
            .sFolderAndName = sDatabase

            ParseGetJustName = .sNameNoExt
        End With

    End Function
 
    ''' <summary>
    ''' The log path is the parsed folder with a backslash added, then the name without extension,
    ''' then _log.ldf.
    ''' </summary>
    Function GetLogFileName(ByVal sFileName As String) As String
        Dim Obj_cFilenameParse As New cFilenameParse
        With Obj_cFilenameParse
            .sFolderAndName = sFileName
            GetLogFileName = .AddBackslash(.sFolder) & .sNameNoExt & "_log.ldf"
        End With
    End Function

    ''' <summary>
    ''' Masking Attributes with one flag and comparing the result to that flag makes any other set
    ''' flags irrelevant; reading Attributes fails when the folder does not exist.
    ''' </summary>
    Function IsFolderCompressed(ByVal sFolderPath As String) As Boolean
        Dim oInfo As New System.IO.DirectoryInfo(sFolderPath)
        ' This will return TRUE if folder is compressed.
        Return (oInfo.Attributes And System.IO.FileAttributes.Compressed) = System.IO.FileAttributes.Compressed
    End Function
    Function IsFolderReadOnly(ByVal sFolderPath As String) As Boolean
        Dim oInfo As New System.IO.DirectoryInfo(sFolderPath)
        ' This will return TRUE if folder is ReadOnly.
        Return (oInfo.Attributes And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly
    End Function


End Module
