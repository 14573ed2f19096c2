Module Esteganografia

    'Marca que indica que los datos fueron esteganografiados por este programa
    Private Const Marca As String = "Estega"

    'Lee los bytes de la imagen, desde el inicio de los pixeles (bytes 10 a 13 de la cabecera) hasta el final
    Private Function LeerPixeles(ByVal FileNum As Integer, ByRef Inicio As Integer) As Byte()
        FileGet(FileNum, Inicio, 11)
        Dim Pixeles(LOF(FileNum) - Inicio - 1) As Byte
        FileGet(FileNum, Pixeles, Inicio + 1)
        Return Pixeles
    End Function

    ''' <summary>
    ''' Oculta Archivo en ArchivoBMP, que se reescribe: cada byte de la imagen lleva Bits bits de
    ''' la marca, el nombre del archivo, su largo y sus bytes.
    ''' </summary>
    Sub Esteganografiar(ByVal ArchivoBMP As String, ByVal Archivo As String, ByVal Bits As Integer, ByVal PB As ProgressBar)
        Dim Datos As New IO.MemoryStream
        Dim Escritor As New IO.BinaryWriter(Datos)
        Escritor.Write(Text.Encoding.ASCII.GetBytes(Marca))
        Escritor.Write(IO.Path.GetFileName(Archivo))
        Dim Contenido() As Byte = IO.File.ReadAllBytes(Archivo)
        Escritor.Write(CLng(Contenido.Length))
        Escritor.Write(Contenido)
        Dim Carga() As Byte = Datos.ToArray

        Dim Inicio As Integer
        Dim FileNum As Integer = FreeFile()
        FileOpen(FileNum, ArchivoBMP, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
        Dim Pixeles() As Byte = LeerPixeles(FileNum, Inicio)
        If CLng(Carga.Length) * 8 > CLng(Pixeles.Length) * Bits Then
            FileClose(FileNum)
            Throw New Exception("El archivo es demasiado grande para ocultarlo en el BMP elegido con este nivel.")
        End If

        Dim Mascara As Integer = (1 << Bits) - 1
        Dim Pos As Integer = 0
        PB.Maximum = Carga.Length
        PB.Value = 0
        For Each B As Byte In Carga
            'Los bits altos de cada byte van primero
            For Desp As Integer = 8 - Bits To 0 Step -Bits
                Pixeles(Pos) = (Pixeles(Pos) And Not Mascara) Or ((B >> Desp) And Mascara)
                Pos += 1
            Next
            PB.Value += 1
        Next
        FilePut(FileNum, Pixeles, Inicio + 1)
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Recupera el archivo oculto en ArchivoBMP con el mismo número de Bits y lo escribe en
    ''' RutaDestino con su nombre. Si no se encuentra la marca se produce un error.
    ''' </summary>
    Sub Desesteganografiar(ByVal ArchivoBMP As String, ByVal RutaDestino As String, ByVal Bits As Integer, ByVal PB As ProgressBar)
        Dim Inicio As Integer
        Dim FileNum As Integer = FreeFile()
        FileOpen(FileNum, ArchivoBMP, OpenMode.Binary, OpenAccess.Read, OpenShare.LockWrite)
        Dim Pixeles() As Byte = LeerPixeles(FileNum, Inicio)
        FileClose(FileNum)

        Dim Mascara As Integer = (1 << Bits) - 1
        Dim Carga(CLng(Pixeles.Length) * Bits \ 8 - 1) As Byte
        Dim Pos As Integer = 0
        PB.Maximum = Carga.Length
        PB.Value = 0
        For i As Integer = 0 To Carga.Length - 1
            Dim B As Integer = 0
            For Desp As Integer = 8 - Bits To 0 Step -Bits
                B = B Or ((Pixeles(Pos) And Mascara) << Desp)
                Pos += 1
            Next
            Carga(i) = B
            PB.Value += 1
        Next

        Dim Lector As New IO.BinaryReader(New IO.MemoryStream(Carga))
        If Text.Encoding.ASCII.GetString(Lector.ReadBytes(Marca.Length)) <> Marca Then
            Throw New Exception("No se encuentran datos esteganografiados.")
        End If
        Dim Nombre As String = Lector.ReadString
        Dim Largo As Long = Lector.ReadInt64
        IO.File.WriteAllBytes(RutaDestino & Nombre, Lector.ReadBytes(Largo))
    End Sub

End Module
