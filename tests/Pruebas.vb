' The programs keep their state in modules (VB file numbers, Funciones' labels, Abortar) and in
' WinForms controls, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Pruebas

    ''' <summary>
    ''' A new folder under the temp folder, written as the program builds paths from the drive
    ''' list: the root, then names joined by backslashes, and a backslash at the end.
    ''' </summary>
    Function CarpetaNueva(ByVal Prefijo As String) As String
        Dim Carpeta As String = "/" & Path.GetTempPath.Trim("/"c).Replace("/", "\") & "\" & Prefijo & Guid.NewGuid.ToString("N") & "\"
        Directory.CreateDirectory(Carpeta)
        Return Carpeta
    End Function

End Module
