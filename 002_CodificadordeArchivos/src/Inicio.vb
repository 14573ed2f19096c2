Public Class Inicio

  Private Sub Inicio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    lblVercion.Text = "Versión " & Vercion()
  End Sub

  ' The welcome closes by itself when the timer ticks, or when it is clicked.
  Private Sub Cerrar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cerrar.Tick, Me.Click, lblTitulo.Click, lblVercion.Click
    Cerrar.Enabled = False
    Me.Close()
  End Sub

End Class
