Module MP3

    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As IntPtr, ByVal uReturnLength As Integer, ByVal hwndCallback As IntPtr) As Integer
    'Alias con el que MCI conoce el archivo abierto
    Private Const Alias_MP3 As String = "MP3"

    'Cada orden deja en Resultado el código que devuelve MCI (0 si todo fue bien)
    Sub MP3Open(ByVal Archivo As String, ByRef Resultado As String)
        Resultado = mciSendString("open """ & Archivo & """ type mpegvideo alias " & Alias_MP3, IntPtr.Zero, 0, IntPtr.Zero)
    End Sub
    Sub MP3Play(ByRef Resultado As String)
        Resultado = mciSendString("play " & Alias_MP3, IntPtr.Zero, 0, IntPtr.Zero)
    End Sub
    Sub MP3Stop(ByRef Resultado As String)
        Resultado = mciSendString("stop " & Alias_MP3, IntPtr.Zero, 0, IntPtr.Zero)
    End Sub
    Sub MP3Close(ByRef Resultado As String)
        Resultado = mciSendString("close " & Alias_MP3, IntPtr.Zero, 0, IntPtr.Zero)
    End Sub
End Module
