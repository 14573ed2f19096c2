''' <summary>
''' El contrato de los plugins: el programa crea cada clase pública que lo implementa y llama a
''' Accion.
''' </summary>
Public Interface IPlugin
    Function Accion(ByVal Parametro1 As String, ByVal Parametro2 As String) As Boolean
End Interface
