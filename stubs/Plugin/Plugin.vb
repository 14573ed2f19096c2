' Stand-in plug-in for the Codificador's Plugins folder: no plug-in ships with the program, so
' this one only shows the two arguments it is given and reports success.
Public Class Plugin
    Implements Interfaz.IPlugin

    Public Function Accion(ByVal Parametro1 As String, ByVal Parametro2 As String) As Boolean Implements Interfaz.IPlugin.Accion
        MsgBox(Parametro1 & vbNewLine & Parametro2, MsgBoxStyle.Information, "PluginDeEjemplo")
        Return True
    End Function
End Class
