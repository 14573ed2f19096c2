Public Class frmClave

  Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
    ' While there is no password the button stays disabled, which is how CodDecArch tells that
    ' the dialog was closed without one.
    btnAceptar.Enabled = TextBox1.Text <> ""
  End Sub

  Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
    Me.Close()
  End Sub

End Class
