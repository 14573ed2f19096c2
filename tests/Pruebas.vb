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

    ''' <summary>Writes Largo random bytes to Ruta and returns them.</summary>
    Function Escribir(ByVal Ruta As String, ByVal Largo As Integer) As Byte()
        Dim Bytes(Largo - 1) As Byte
        Call New Random(Largo).NextBytes(Bytes)
        File.WriteAllBytes(Ruta, Bytes)
        Return Bytes
    End Function

    ''' <summary>
    ''' While the returned timer runs, each modal window that opens (a message box, a file dialog)
    ''' is answered with Respuesta, as a user would answer it.
    ''' </summary>
    Function Responder(ByVal Respuesta As DialogResult) As Timer
        Dim Reloj As New Timer With {.Interval = 100}
        AddHandler Reloj.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList.ForEach(Sub(f) f.DialogResult = Respuesta)
        Reloj.Start()
        Return Reloj
    End Function

    ''' <summary>Raises a control's Click, as the user's click does, in a window that is not shown.</summary>
    Sub Pulsar(ByVal Control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control, {EventArgs.Empty})
    End Sub

End Module
