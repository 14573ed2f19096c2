Imports Estega.Esteganografia

' The hidden file goes into the BMP's own bytes, at 1, 2 or 4 bits per byte, and comes back by name.
Public Class EsteganografiaTests

    ''' <summary>
    ''' Unlike CarpetaNueva this is a native path, and the trailing slash lets names be appended
    ''' with &amp;.
    ''' </summary>
    Private ReadOnly Carpeta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "estega" & Guid.NewGuid.ToString("N"))).FullName & "/"

    Private Function CrearBMP(ByVal Ancho As Integer, ByVal Alto As Integer) As String
        Dim Ruta As String = Carpeta & "imagen.bmp"
        ' At 24 bits per pixel a 64-pixel row is 192 bytes and a 16-pixel row is 48 bytes, so no
        ' row padding is added, and the pixel area is Ancho × Alto × 3 bytes.
        Using Imagen As New Bitmap(Ancho, Alto, Imaging.PixelFormat.Format24bppRgb)
            For x As Integer = 0 To Ancho - 1
                Imagen.SetPixel(x, 0, Color.FromArgb(x Mod 256, 100, 200))
            Next
            Imagen.Save(Ruta, Imaging.ImageFormat.Bmp)
        End Using
        Return Ruta
    End Function

    Private Function CrearArchivo(ByVal Largo As Integer) As String
        Escribir(Carpeta & "secreto.txt", Largo)
        Return Carpeta & "secreto.txt"
    End Function

    <Fact>
    Public Sub ElArchivoOcultoVuelveConSuNombreYSusBytes()
        Dim BMP As String = CrearBMP(64, 64)
        Dim Archivo As String = CrearArchivo(500)
        Dim Original() As Byte = File.ReadAllBytes(Archivo)
        ' The payload is 6 bytes of mark, 12 bytes of length-prefixed secreto.txt, 8 bytes of
        ' length and 500 bytes of content, 526 bytes in all; at 2 bits each byte takes 4 image
        ' bytes, so 2104 of the 12288 are used.
        Esteganografiar(BMP, Archivo, 2, New ProgressBar)
        File.Delete(Archivo)

        ' Desesteganografiar appends the stored name to this folder with no separator, so
        ' ExtrRutArch's result plus secreto.txt must equal Archivo.
        Desesteganografiar(BMP, Estega.Funciones.ExtrRutArch(BMP), 2, New ProgressBar)

        Assert.Equal(Original, File.ReadAllBytes(Archivo))
    End Sub

    <Fact>
    Public Sub OtroNivelOUnBMPSinDatosDanError()
        Dim BMP As String = CrearBMP(64, 64)
        Assert.ThrowsAny(Of Exception)(Sub() Desesteganografiar(BMP, Carpeta, 1, New ProgressBar))
        Esteganografiar(BMP, CrearArchivo(100), 4, New ProgressBar)
        ' Read with another Bits value, the low bits regroup into other bytes, so the first six no
        ' longer spell the mark and the read throws.
        Assert.ThrowsAny(Of Exception)(Sub() Desesteganografiar(BMP, Carpeta, 1, New ProgressBar))
        Assert.ThrowsAny(Of Exception)(Sub() Desesteganografiar(BMP, Carpeta, 2, New ProgressBar))
    End Sub

    <Fact>
    Public Sub UnArchivoQueNoCabeDaErrorYDejaElBMPIgual()
        Dim BMP As String = CrearBMP(16, 16)
        Dim Antes() As Byte = File.ReadAllBytes(BMP)
        ' 16 x 16 x 3 bytes at 4 bits carry 384 bytes, less than this file and its header.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() Esteganografiar(BMP, CrearArchivo(380), 4, New ProgressBar))
        Assert.Contains("demasiado grande", ex.Message)
        ' The size check throws before FilePut, so no byte of the image changes.
        Assert.Equal(Antes, File.ReadAllBytes(BMP))
    End Sub

    <Fact>
    Public Sub CancelarUnDialogoTrasUnaVezAnteriorNoHaceNada()
        Dim BMP As String = CrearBMP(64, 64)
        Dim Archivo As String = CrearArchivo(100)
        Using Ventana As New Estega.Principal
            ' The dialogs keep the files chosen the time before.
            Ventana.OpenFileDialog1.FileName = BMP
            Ventana.OpenFileDialog2.FileName = Archivo
            Esteganografiar(BMP, Archivo, 1, New ProgressBar)
            Dim Antes() As Byte = File.ReadAllBytes(BMP)
            ' Changing the file means that reusing the old dialog choice would change the BMP,
            ' which the next check would catch.
            File.WriteAllText(Archivo, "otro")
            Using Responder(DialogResult.Cancel)
                Pulsar(Ventana.Button1)
                Assert.Equal(Antes, File.ReadAllBytes(BMP))
                File.Delete(Archivo)
                ' Since the hidden file was deleted, a recovery run despite the Cancel answer
                ' would bring it back.
                Pulsar(Ventana.Button2)
                Assert.False(File.Exists(Archivo))
            End Using
        End Using
    End Sub

End Class
