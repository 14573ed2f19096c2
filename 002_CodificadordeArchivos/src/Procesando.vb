Public Enum IconSize
  Small = 0
  Large = 1
End Enum
Public Class Procesando

  Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
    Funciones.Abortar = True
    Me.Close()
    ' Dispose also frees the form when it was shown modally, where Close alone does not.
    Me.Dispose()
  End Sub

End Class
