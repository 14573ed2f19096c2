Imports Codificador_de_Archivos.MP3

' Play and Stop send their MCI commands through winmm's mciSendString.
Public Class MP3Tests

    <Fact>
    Public Sub CadaOrdenDejaElCodigoDeMCI()
        Dim Abrir As String = "", Tocar As String = "", Parar As String = "", Cerrar As String = ""
        MP3Open("/tmp/cancion.mp3", Abrir)
        MP3Play(Tocar)
        MP3Stop(Parar)
        MP3Close(Cerrar)
        Assert.Equal({"0", "0", "0", "0"}, {Abrir, Tocar, Parar, Cerrar})

        ' Play with nothing chosen in the list plays nothing.
        Using Ventana As New Codificador_de_Archivos.Principal
            Pulsar(Ventana.btnPlay)
            Assert.Equal("", Ventana.lblTitulo.Text)
        End Using
    End Sub

End Class
