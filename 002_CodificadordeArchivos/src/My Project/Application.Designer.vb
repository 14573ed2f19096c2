Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Codificador_de_Archivos.Principal
        End Sub

    End Class

End Namespace
