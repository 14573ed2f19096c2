Imports Codificador_de_Archivos.Funciones

' Files (.cod) and folders (.ccod) encoded with a password, as CodDecArch and a double-click on a
' .ccod call Funciones.
Public Class CodificacionTests

    ''' <summary>
    ''' Every test but OtraContraseñaDaOtrosBytes decodes with this same password, so a mismatch in
    ''' those tests points at the encoding and not the key.
    ''' </summary>
    Private Const Clave As String = "contraseña"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own new folder from
    ''' CarpetaNueva and no files are shared between tests.
    ''' </summary>
    Private ReadOnly Carpeta As String = CarpetaNueva("cod")

    ''' <summary>
    ''' Funciones keeps these two labels as module state, and the constructor gives them new Label
    ''' instances before any test calls Funciones.
    ''' </summary>
    Public Sub New()
        lblNombreArch = New Label
        lblTmñoArch = New Label
    End Sub

    ''' <summary>Encodes a folder holding aaaaaaaa.txt and sub/b.bin into carpeta.ccod.</summary>
    Private Function CodificarCarpetaDePrueba() As String
        ' The nested sub folder makes the .ccod store a relative path, sub\b.bin, which
        ' LosFantasmasGuardanElTamañoYExtrArchivoSoloEseArchivo later asks for by that path.
        Directory.CreateDirectory(Carpeta & "carpeta\sub")
        ' This twelve-character name is the one UnNombreQueSubeFueraDelDestinoNoSeEscribe
        ' overwrites in place with ..\fuera.txt.
        Escribir(Carpeta & "carpeta\aaaaaaaa.txt", 3000)
        ' The sizes 3000 and 25000 are what the ghost files must report as Int64 values.
        Escribir(Carpeta & "carpeta\sub\b.bin", 25000)
        CodificarCarpeta(Carpeta & "carpeta", Carpeta & "carpeta.ccod", Clave, New ProgressBar, New ProgressBar)
        Return Carpeta & "carpeta.ccod"
    End Function

    <Fact>
    Public Sub UnArchivoCodificadoVuelveConSusBytesYSuExtension()
        ' Also a name without an extension, and over an older, larger .cod and file of the same names.
        For Each Nombre As String In {"nota.txt", "nota"}
            Escribir(Carpeta & "nota.cod", 40000)
            ' Escribir seeds Random with the length, so the 25000 bytes here and the 30000 written
            ' after encoding differ in both length and content.
            Dim Original() As Byte = Escribir(Carpeta & Nombre, 25000)
            CodificarArchivo(Carpeta & Nombre, Carpeta & "nota.cod", Clave, New ProgressBar, New ProgressBar)
            ' From that offset on the .cod must differ from the original, so encoding is more than
            ' a copy of the bytes.
            Assert.NotEqual(Original, File.ReadAllBytes(Carpeta & "nota.cod").Skip(10501).ToArray)
            ' Because the file is replaced with other, longer data, the final check passes only if
            ' DecodificarArchivo rewrites it completely and shrinks it back to 25000 bytes.
            Escribir(Carpeta & Nombre, 30000)

            ' Only a folder is given as the destination; the name, with or without its extension,
            ' has to come from inside the .cod.
            DecodificarArchivo(Carpeta & "nota.cod", Carpeta, Clave, New ProgressBar, New ProgressBar)

            Assert.Equal(Original, File.ReadAllBytes(Carpeta & Nombre))
        Next
    End Sub

    <Fact>
    Public Sub OtraContraseñaDaOtrosBytes()
        Dim Original() As Byte = Escribir(Carpeta & "nota.txt", 2000)
        CodificarArchivo(Carpeta & "nota.txt", Carpeta & "nota.cod", Clave, New ProgressBar, New ProgressBar)
        ' Deleting the source shows that the nota.txt read afterwards was written by the decoding.
        File.Delete(Carpeta & "nota.txt")

        ' A wrong password raises no error here; it yields a file with other bytes.
        DecodificarArchivo(Carpeta & "nota.cod", Carpeta, "otra", New ProgressBar, New ProgressBar)

        Assert.NotEqual(Original, File.ReadAllBytes(Carpeta & "nota.txt"))
    End Sub

    <Fact>
    Public Sub UnaCarpetaCodificadaVuelveEnteraEnSuCarpeta()
        Dim Ccod As String = CodificarCarpetaDePrueba()

        ' False writes the real files; True, as in the ghost test, writes placeholders.
        DecodificarCarpeta(Ccod, Carpeta & "salida", Clave, New ProgressBar, New ProgressBar, False)

        Assert.Equal(File.ReadAllBytes(Carpeta & "carpeta\aaaaaaaa.txt"), File.ReadAllBytes(Carpeta & "salida\aaaaaaaa.txt"))
        Assert.Equal(File.ReadAllBytes(Carpeta & "carpeta\sub\b.bin"), File.ReadAllBytes(Carpeta & "salida\sub\b.bin"))

        ' An empty folder gives an empty folder back.
        Directory.CreateDirectory(Carpeta & "vacia")
        CodificarCarpeta(Carpeta & "vacia", Carpeta & "vacia.ccod", Clave, New ProgressBar, New ProgressBar)
        DecodificarCarpeta(Carpeta & "vacia.ccod", Carpeta & "salida vacia", Clave, New ProgressBar, New ProgressBar, False)
        Assert.Empty(Directory.GetFileSystemEntries(Carpeta & "salida vacia"))
    End Sub

    <Fact>
    Public Sub LosFantasmasGuardanElTamañoYExtrArchivoSoloEseArchivo()
        Dim Ccod As String = CodificarCarpetaDePrueba()

        Directory.CreateDirectory(Carpeta & "uno")
        ' With True each entry becomes an 8-byte file that holds the original size as an Int64,
        ' for example 25000 for sub\b.bin.
        DecodificarCarpeta(Ccod, Carpeta & "fantasmas", Clave, New ProgressBar, New ProgressBar, True)
        ' Naming one stored path writes only that file, and it goes straight into uno without its
        ' sub folder, which is why uno holds a single entry.
        DecodificarCarpeta(Ccod, Carpeta & "uno", Clave, New ProgressBar, New ProgressBar, False, "sub\b.bin")

        Assert.Equal(8, File.ReadAllBytes(Carpeta & "fantasmas\sub\b.bin").Length)
        Assert.Equal(25000L, BitConverter.ToInt64(File.ReadAllBytes(Carpeta & "fantasmas\sub\b.bin"), 0))
        Assert.Equal(3000L, BitConverter.ToInt64(File.ReadAllBytes(Carpeta & "fantasmas\aaaaaaaa.txt"), 0))
        Assert.Equal(File.ReadAllBytes(Carpeta & "carpeta\sub\b.bin"), File.ReadAllBytes(Carpeta & "uno\b.bin"))
        Assert.Single(Directory.GetFileSystemEntries(Carpeta & "uno"))
    End Sub

    <Fact>
    Public Sub UnNombreQueSubeFueraDelDestinoNoSeEscribe()
        Dim Ccod As String = CodificarCarpetaDePrueba()
        ' The stored names are plain: aaaaaaaa.txt becomes ..\fuera.txt, of the same length.
        Dim Bytes() As Byte = File.ReadAllBytes(Ccod)
        ' Code page 28591 maps each byte to exactly one character, so the string index is also the
        ' byte offset in the file.
        Dim Pos As Integer = Text.Encoding.GetEncoding(28591).GetString(Bytes).IndexOf("aaaaaaaa.txt")
        ' The replacement has the same length, so every later offset and length in the .ccod stays
        ' valid.
        Text.Encoding.ASCII.GetBytes("..\fuera.txt").CopyTo(Bytes, Pos)
        File.WriteAllBytes(Ccod, Bytes)

        DecodificarCarpeta(Ccod, Carpeta & "salida", Clave, New ProgressBar, New ProgressBar, False)

        ' The climbing name is not written outside salida, and decoding still goes on to write the
        ' other entry.
        Assert.False(File.Exists(Carpeta & "fuera.txt"))
        Assert.True(File.Exists(Carpeta & "salida\sub\b.bin"))
    End Sub

End Class
