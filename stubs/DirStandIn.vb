''' <summary>
''' Stand-in for the run-time library's Dir, for Mono only. Windows lists a "." entry in every
''' folder, so Dir("folder\", vbDirectory) answers "." there; Mono's run-time Dir answers "" for an
''' existing folder that holds no file, and c_Encode_CFiles would take such a folder for a missing
''' one. Being a module member of the root namespace, this Dir is found before the imported one.
''' </summary>
Module DirStandIn

    Function Dir(ByVal PathName As String, ByVal Attributes As FileAttribute) As String
        If (Attributes And FileAttribute.Directory) <> 0 And (PathName.EndsWith("\") Or PathName.EndsWith("/")) And IO.Directory.Exists(PathName) Then
            Return "."
        End If
        Return Microsoft.VisualBasic.FileSystem.Dir(PathName, Attributes)
    End Function

End Module
