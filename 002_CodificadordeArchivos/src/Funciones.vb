Imports System.IO

''' <summary>
''' Several loops below call Application.DoEvents so progress bars repaint and a handler can set
''' Abortar while a long run is in progress.
''' </summary>
Module Funciones

    ''' <summary>
    ''' Both labels must be assigned before any Codificar or Decodificar routine runs, because those
    ''' routines write the current file name and size into them.
    ''' </summary>
    Public lblNombreArch, lblTmñoArch As Label
    Public Declare Function DoExplorerMenu Lib "cfexpmnu.dll" (ByVal hWnd As IntPtr, ByVal sFilePath As String, ByVal x As Integer, ByVal y As Integer) As Boolean

    ''' <summary>
    ''' Adds two byte values modulo 256, with inputs expected in 0–255; for example 200 + 100 = 300
    ''' gives 44.
    ''' </summary>
    Private Function Suma(ByVal A As Integer, ByVal B As Integer) As Byte
        Dim res As Integer = A + B
        If res > 255 Then
            Return res - 256
        Else
            Return res
        End If
    End Function
    ''' <summary>
    ''' Subtracts modulo 256 and is the inverse of Suma: 10 − 20 = −10 gives 246, and Suma(246, 20)
    ''' returns 10.
    ''' </summary>
    Private Function Resta(ByVal A As Integer, ByVal B As Integer) As Byte
        Dim res As Long = A - B
        If res < 0 Then
            Return res + 256
        Else
            Return res
        End If
    End Function
    ''' <summary>
    ''' Multiplies modulo 256 by removing whole multiples of 256; for example 20 × 30 = 600,
    ''' Int(600/256) = 2, and 600 − 512 = 88.
    ''' </summary>
    Private Function Multiplicacion(ByVal A As Integer, ByVal B As Integer) As Byte
        Dim res As Integer = A * B
        Dim Int As Short
        If res > 255 Then
            Int = Conversion.Int(res / 256)
            res -= 256 * Int
        End If
        Return res
    End Function
    ''' <summary>
    ''' Turns password bytes into the working key. Primer is the byte sum modulo 256, and each byte
    ''' is then multiplied by it modulo 256. For {1, 2, 3}, Primer = 6 and the result is {6, 12,
    ''' 18}, the same length as the input.
    ''' </summary>
    Function CalcClv(ByVal Clave() As Byte) As Byte()
        Dim res(Clave.Length - 1) As Byte
        Dim Primer As Byte = 0
        Dim CA As Integer = 0
        For Each CB As Byte In Clave
            Primer = Suma(Primer, CB)
        Next
        For Each CB As Byte In Clave
            res(CA) = Multiplicacion(CB, Primer)
            CA += 1
        Next
        Return res
    End Function
    ''' <summary>
    ''' Returns the 1-based position of Buscar in Cadena, or 0 when there is no match. It scans from
    ''' the right for the last match when BuscDesDer is True, otherwise from the left for the first.
    ''' In "a.b.c" a dot is found at 4 from the right and at 2 from the left.
    ''' </summary>
    Function BuscarCadena(ByVal Cadena As String, ByVal Buscar As String, ByVal BuscDesDer As Boolean) As Short
        Dim i As Integer
        If BuscDesDer = True Then
            ' Starts at the last position where Buscar still fits entirely inside Cadena.
            i = Len(Cadena) - Len(Buscar) + 1
            Do Until i = 0
                If Mid(Cadena, i, Len(Buscar)) = Buscar Then Exit Do
                i = i - 1
            Loop
        Else
            i = 1
            Do
                ' Stops with 0 once a match starting at i would run past the end of Cadena.
                If i - 1 + Len(Buscar) > Len(Cadena) Then
                    i = 0
                    Exit Do
                End If
                If Mid(Cadena, i, Len(Buscar)) = Buscar Then Exit Do
                i = i + 1
            Loop
        End If
        Return CShort(i) 'Si no encuentra nada Devuelve 0
    End Function
    ''' <summary>
    ''' Returns the extension including its dot. For "C:\a\f.txt" the dot is at 7 and the folder
    ''' part is 5 long, so ".txt" is returned. For "C:\d.x\file" the dot at 5 lies inside the
    ''' 7-character folder part, so "" is returned.
    ''' </summary>
    Function ExtrEXT(ByVal Archivo As String) As String
        If BuscarCadena(Archivo, ".", True) > Len(ExtrRutArch(Archivo)) Then 'Solo un punto del nombre, no de la ruta
            Return Mid(Archivo, BuscarCadena(Archivo, ".", True))
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Returns the text after the last backslash, or the whole string when there is none; forward
    ''' slashes are not treated as separators here.
    ''' </summary>
    Function ExtrNomArch(ByVal Ruta As String) As Object
        If BuscarCadena(Ruta, "\", True) <> 0 Then
            Return Mid(Ruta, BuscarCadena(Ruta, "\", True) + 1)
        Else
            Return Ruta
        End If
    End Function
    ''' <summary>
    ''' Returns the folder part including its trailing separator, cut at whichever of "\" or "/"
    ''' occurs last; with neither, Mid is asked for 0 characters and "" results.
    ''' </summary>
    Function ExtrRutArch(ByVal Ruta As String) As Object
        Return Mid(Ruta, 1, Math.Max(BuscarCadena(Ruta, "\", True), BuscarCadena(Ruta, "/", True)))
    End Function
    ''' <summary>
    ''' Fills ListBox1 with every subfolder and ListBox2 with every non-empty file below Ruta, as
    ''' paths relative to Ruta. Zero-length files are left out because FileLen must be non-zero.
    ''' </summary>
    Sub EnumFiles(ByVal ListBox1 As ListBox, ByVal ListBox2 As ListBox, ByVal Ruta As String)
        FileClose()
        Dim Buscar As String
        Dim RutaRelativa As String
        ' A trailing backslash is required because relative paths are cut by dropping exactly
        ' Len(Buscar) characters.
        If Right(Ruta, 1) <> "\" Then
            Buscar = Ruta & "\"
        Else
            Buscar = Ruta
        End If
        Dim dirInfo As IO.DirectoryInfo
        Dim fileInfo As IO.FileInfo
        Dim dirInfop As IO.DirectoryInfo
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        dirInfo = New IO.DirectoryInfo(Buscar)
        Dim Num As Integer = 0
        For Each fileInfo In dirInfo.GetFiles
            Dim ALen As Short = Len(Buscar) + 1
            RutaRelativa = Buscar & fileInfo.Name
            ' Drops the Buscar prefix: Buscar "C:\d\" has 5 characters, so ALen is 6 and
            ' "C:\d\x.txt" becomes "x.txt".
            RutaRelativa = Mid(RutaRelativa, ALen, Len(RutaRelativa) - ALen + 1)
            If FileLen(Buscar & fileInfo.Name) <> 0 Then ListBox2.Items.Add(RutaRelativa)
            Num = Num + 1
        Next
        Application.DoEvents()
        Num = 0
        For Each dirInfop In dirInfo.GetDirectories
            Dim ALen As Short = Len(Buscar) + 1
            RutaRelativa = Buscar & dirInfop.Name
            RutaRelativa = Mid(RutaRelativa, ALen, Len(RutaRelativa) - ALen + 1)
            ListBox1.Items.Add(RutaRelativa)
            Num = Num + 1
        Next
        Application.DoEvents()
        ' Runs only when the top level had subfolders; at this point Num counts the folders just
        ' added.
        If Num <> 0 Then
            Dim CoA As Integer = 0
            Dim RutaCarpeta As String
            ' Subfolders are walked breadth-first by reading ListBox1 while appending to it, so a
            ' parent always comes before its children. The loop keeps going until every folder
            ' found has been scanned.
            Do
                RutaCarpeta = Buscar & ListBox1.Items.Item(CoA) & "\"
                dirInfo = New IO.DirectoryInfo(RutaCarpeta)
                Num = 0
                For Each dirInfop In dirInfo.GetDirectories
                    Dim ALen As Short = Len(Buscar) + 1
                    RutaRelativa = RutaCarpeta & dirInfop.Name
                    RutaRelativa = Mid(RutaRelativa, ALen, Len(RutaRelativa) - ALen + 1)
                    ListBox1.Items.Add(RutaRelativa)
                    Num = Num + 1
                Next
                Application.DoEvents()
                Num = 0
                For Each fileInfo In dirInfo.GetFiles
                    Dim ALen As Short = Len(Buscar) + 1
                    RutaRelativa = RutaCarpeta & fileInfo.Name
                    RutaRelativa = Mid(RutaRelativa, ALen, Len(RutaRelativa) - ALen + 1)
                    If FileLen(RutaCarpeta & fileInfo.Name) <> 0 Then ListBox2.Items.Add(RutaRelativa)
                    Num = Num + 1
                Next
                CoA += 1
                Application.DoEvents()
            Loop Until CoA >= ListBox1.Items.Count
        End If
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Deletes a folder tree with all errors ignored through On Error Resume Next, so one file that
    ''' cannot be deleted does not stop the rest.
    ''' </summary>
    Public Sub EliminarDir(ByVal Directorio As String)
        On Error Resume Next
        Dim Archivos As New ListBox
        Dim Carpetas As New ListBox
        Dim i As Integer
        EnumFiles(Carpetas, Archivos, Directorio)
        i = 0
        Do Until i = Archivos.Items.Count
            File.Delete(Directorio & "\" & Archivos.Items(i))
            i += 1
        Loop
        ' Folders are deleted in reverse list order, so children, which EnumFiles lists after
        ' their parents, are removed first.
        i = Carpetas.Items.Count - 1
        Do Until i < 0
            Directory.Delete(Directorio & "\" & Carpetas.Items(i))
            i -= 1
        Loop
        Directory.Delete(Directorio, True) 'También lo que EnumFiles no lista, como los archivos vacíos
    End Sub
    ''' <summary>
    ''' Encodes by subtracting the key from each byte modulo 256, cycling through the key; Clave
    ''' must be non-empty. Progress advances one key length after each full pass over the key, so a
    ''' trailing partial pass is not counted.
    ''' </summary>
    Function CodificarBytes(ByVal Bytes() As Byte, ByVal Clave() As Byte, ByVal PB As ProgressBar) As Byte()
        Dim ByteArray(Bytes.Length - 1) As Byte
        Dim ClaveLen As Integer = Clave.Length
        Dim Count As Integer = 0
        Dim Count2 As Integer = 0
        For Each CB As Byte In Bytes
            ByteArray(Count) = Resta(CB, Clave(Count2))
            Count += 1
            Count2 += 1
            If Count2 = ClaveLen Then
                Count2 = 0
                PB.Value += ClaveLen
                Application.DoEvents()
            End If
        Next
        Return ByteArray
    End Function
    ''' <summary>
    ''' Exact inverse of CodificarBytes: it adds the same cycling key back modulo 256, so the same
    ''' key and the same starting alignment must be used. Unlike the encoder, it does not pump
    ''' messages.
    ''' </summary>
    Function DecodificarBytes(ByVal Bytes() As Byte, ByVal Clave() As Byte, ByVal PB As ProgressBar) As Byte()
        Dim ByteArray(Bytes.Length - 1) As Byte
        Dim ClaveLen As Integer = Clave.Length
        Dim Count As Integer = 0
        Dim Count2 As Integer = 0
        For Each CB As Byte In Bytes
            ByteArray(Count) = Suma(CB, Clave(Count2))
            Count += 1
            Count2 += 1
            If Count2 = ClaveLen Then
                Count2 = 0
                PB.Value += ClaveLen
            End If
        Next
        Return ByteArray
    End Function
    ''' <summary>
    ''' True when Ruta resolves to Carpeta itself or to a path below it. Both are made absolute, so
    ''' ".." segments are resolved first, and both get a trailing separator so "C:\ab" does not
    ''' count as inside "C:\a". Any exception from GetFullPath yields False.
    ''' </summary>
    Private Function DentroDeCarpeta(ByVal Carpeta As String, ByVal Ruta As String) As Boolean
        Try
            Dim Base As String = Path.GetFullPath(Carpeta)
            Dim Completa As String = Path.GetFullPath(Ruta)
            If Not Base.EndsWith(Path.DirectorySeparatorChar) Then Base &= Path.DirectorySeparatorChar
            If Not Completa.EndsWith(Path.DirectorySeparatorChar) Then Completa &= Path.DirectorySeparatorChar
            Return Completa.StartsWith(Base, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shared stop flag: the copy loops check it after each block or record and exit early, and
    ''' callers reset it to False before starting.
    ''' </summary>
    Public Abortar As Boolean
    ''' <summary>
    ''' Encodes Archivo into Destino block by block, writing from the start or, with Añadir, after
    ''' Destino's current end. Each Buffer-sized block uses the previous block's key with every byte
    ''' decreased by 1. Buffer and block boundaries must therefore match the ones ExtraerArchivo
    ''' uses to decode.
    ''' </summary>
    Public Sub GuardarArchivo(ByVal Archivo As String, ByVal Destino As String, ByVal Clave() As Byte, ByVal PB As ProgressBar, Optional ByVal Añadir As Boolean = False, Optional ByVal Buffer As Integer = 10240)
        Dim FileStream As New FileStream(Archivo, FileMode.Open, FileAccess.Read)
        Dim BinReader As New BinaryReader(FileStream)
        Dim FileStream2 As New FileStream(Destino, FileMode.OpenOrCreate, FileAccess.Write)
        Dim BinWritter As New BinaryWriter(FileStream2)
        Dim OrigByteArray(Buffer - 1) As Byte
        Dim ReadByteArray(Buffer - 1) As Byte
        ' The working key is Buffer bytes long. Clave must not be longer than Buffer, and any
        ' positions beyond Clave's length start as zero.
        Dim ClaveAux(Buffer - 1) As Byte
        If Not Añadir Then
            FileStream2.Position = 0
        Else
            FileStream2.Position = FileLen(Destino)
        End If
        FileStream.Position = 0
        Dim Largo As Long = FileLen(Archivo)
        PB.Maximum = Largo
        PB.Value = 0
        Clave.CopyTo(ClaveAux, 0)
        Do
            ' ReadBytes returns a short array at end of file and an empty one for an empty source;
            ' in that case nothing is written and the loop ends at once.
            OrigByteArray = BinReader.ReadBytes(Buffer)
            ReadByteArray = CodificarBytes(OrigByteArray, ClaveAux, PB)
            BinWritter.Write(ReadByteArray)
            ' Advances the key for the next block, so block k uses the original key minus k modulo
            ' 256.
            ModificarClave(ClaveAux, 1).CopyTo(ClaveAux, 0)
            PB.Value = FileStream.Position
            If FileStream.Position >= Largo Or Abortar = True Then Exit Do
        Loop
        FileStream.Close()
        FileStream2.Close()
    End Sub
    ''' <summary>
    ''' Decodes Tamaño bytes starting at zero-based offset Index of Archivo into a newly created
    ''' Destino. It mirrors GuardarArchivo's blocks and per-block key step; an omitted Index is 0.
    ''' </summary>
    Public Sub ExtraerArchivo(ByVal Archivo As String, ByVal Destino As String, ByVal Clave() As Byte, ByVal Tamaño As Long, ByVal PB As ProgressBar, Optional ByVal Index As Long = Nothing, Optional ByVal Buffer As Integer = 10240)
        Dim FileStream As New FileStream(Archivo, FileMode.Open, FileAccess.Read)
        Dim BinReader As New BinaryReader(FileStream)
        Dim FileStream2 As New FileStream(Destino, FileMode.Create, FileAccess.Write)
        Dim BinWritter As New BinaryWriter(FileStream2)
        Dim OrigByteArray(Buffer - 1) As Byte
        Dim ReadByteArray(Buffer - 1) As Byte
        Dim ClAux(Buffer - 1) As Byte
        FileStream2.Position = 0
        FileStream.Position = Index
        Dim Largo As Long = Tamaño
        PB.Maximum = Largo
        PB.Value = 0
        Clave.CopyTo(ClAux, 0)
        Do
            If Abortar Then Exit Do
            ' When the remainder fits in one block, even exactly one full block, only what remains
            ' is read, decoded and written, and the loop stops. A Tamaño of 0 produces an empty
            ' file.
            If FileStream2.Position + Buffer >= Largo Then
                OrigByteArray = BinReader.ReadBytes(Largo - FileStream2.Position)
                ReadByteArray = DecodificarBytes(OrigByteArray, ClAux, PB)
                BinWritter.Write(ReadByteArray)
                Exit Do
            Else
                OrigByteArray = BinReader.ReadBytes(Buffer)
            End If
            ReadByteArray = DecodificarBytes(OrigByteArray, ClAux, PB)
            BinWritter.Write(ReadByteArray)
            ModificarClave(ClAux, 1).CopyTo(ClAux, 0)
            ' Progress is measured from Index, so it counts only the bytes of this entry.
            PB.Value = FileStream.Position - Index
        Loop
        FileStream.Close()
        FileStream2.Close()
    End Sub
    ''' <summary>
    ''' Returns Tamaño cryptographically random bytes, each in 1–255: Azar Mod 255 + 1 maps 0 to 1,
    ''' 254 to 255 and 255 to 1, so no byte is zero.
    ''' </summary>
    Function RndClv(ByVal Tamaño As Integer) As Byte()
        Dim res(Tamaño - 1) As Byte
        Dim Con As Short = 0
        Dim Azar(0) As Byte
        Using Generador As New System.Security.Cryptography.RNGCryptoServiceProvider
            Do Until Con >= Tamaño
                Generador.GetBytes(Azar)
                res(Con) = CByte((Azar(0) Mod 255) + 1)
                Con += 1
            Loop
        End Using
        Return res
    End Function
    'Funciones para trabajar con un archivo *.cod
    Function Vercion() As String
        ' This five-character string fills positions 1–5 of each header, which is why the
        ' extension length sits at position 6.
        Return "2.2.4"
    End Function
    ''' <summary>
    ''' Recreates Archivo with a header and returns its 10240 random bytes. Layout, in 1-based
    ''' positions: version 1–5, extension length 6, extension from 7, random bytes 262–10501, for a
    ''' 10501-byte header. The extension must be at most 255 characters. Callers derive the body key
    ''' by encoding these bytes with the password key.
    ''' </summary>
    Function CrearCabecera(ByVal Archivo As String, ByVal Extencion As String) As Byte()
        Dim ByteAux As Byte
        Dim Basura() As Byte = RndClv(10240)
        Dim FileNum As Byte = FreeFile()
        File.Delete(Archivo) 'Un archivo anterior con el mismo nombre se reemplaza entero
        FileOpen(FileNum, Archivo, OpenMode.Binary, OpenAccess.Write, OpenShare.LockReadWrite)
        FilePut(FileNum, Vercion, 1) 'Escritura de la Vercion
        ByteAux = Extencion.Length
        FilePut(FileNum, ByteAux, 6) 'Escritura del largo de la Extencion:1Byte
        FilePut(FileNum, Extencion, 7)
        FilePut(FileNum, Basura, 262)
        FileClose()
        Return Basura
    End Function
    ''' <summary>
    ''' Reads the 10240 random header bytes from position 262. Only the array's length matters,
    ''' since it decides how many bytes FileGet reads and FileGet overwrites the contents.
    ''' </summary>
    Function ExtraerRndClv(ByVal Archivo As String) As Byte()
        Dim bArray() As Byte = RndClv(10240)
        Dim FileNum As Byte = FreeFile()
        FileOpen(FileNum, Archivo, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)
        FileGet(FileNum, bArray, 262)
        FileClose()
        Return bArray
    End Function
    ''' <summary>
    ''' The length byte at position 6 sizes a blank string, which FileGet then fills from position
    ''' 7.
    ''' </summary>
    Function ExtraerExtencion(ByVal Archivo As String) As String
        Dim BAux As Byte
        Dim Extencion As String
        Dim FileNum As Byte = FreeFile()
        FileOpen(FileNum, Archivo, OpenMode.Binary, OpenAccess.Read, OpenShare.LockReadWrite)
        FileGet(FileNum, BAux, 6)
        Extencion = Space(BAux)
        FileGet(FileNum, Extencion, 7)
        FileClose()
        Return Extencion
    End Function
    ''' <summary>
    ''' Returns a new key with Factor subtracted from each byte modulo 256; with Factor 1, {0, 5}
    ''' becomes {255, 4}.
    ''' </summary>
    Function ModificarClave(ByVal Clave() As Byte, ByVal Factor As Byte) As Byte()
        Dim ClvAux(Clave.Length - 1) As Byte
        Dim ClaveLen As Integer = Clave.Length
        Dim Count As Integer = 0
        For Each CB As Byte In Clave
            ClvAux(Count) = Resta(CB, Factor)
            Count += 1
        Next
        Return ClvAux
    End Function
    ''' <summary>
    ''' Writes a .cod file. The password becomes a key through Asc and CalcClv, the header is
    ''' created, and the body is encoded with a key made by encoding the header's random bytes with
    ''' the password key. The password must be non-empty, because the Do loop reads BAux(0) before
    ''' checking the length.
    ''' </summary>
    Sub CodificarArchivo(ByVal Archivo As String, ByVal Destino As String, ByVal Clave As String, ByVal PBPar As ProgressBar, ByVal PBTot As ProgressBar)
        Dim BAux(Clave.Length - 1) As Char
        Dim ClvByte2(Clave.Length - 1) As Byte
        Dim ByteArray(10239) As Byte
        Dim PBAux As New ProgressBar
        Dim Count As Integer = 0
        BAux = Clave.ToCharArray
        Do
            ClvByte2(Count) = Asc(BAux(Count))
            Count += 1
        Loop Until Count >= BAux.Length
        CalcClv(ClvByte2).CopyTo(ClvByte2, 0)

        PBTot.Value = PBTot.Maximum
        ' A hidden progress bar absorbs the header encoding's progress; 20000 leaves room for its
        ' single 10240-byte step.
        PBAux.Maximum = 20000
        ' The header must exist before GuardarArchivo appends to it. The resulting 10240-byte body
        ' key matches the default Buffer.
        CodificarBytes(CrearCabecera(Destino, ExtrEXT(Archivo)), ClvByte2, PBAux).CopyTo(ByteArray, 0)
        FileClose()
        lblNombreArch.Text = ExtrNomArch(Archivo)
        lblTmñoArch.Text = FileLen(Archivo)
        Abortar = False
        GuardarArchivo(Archivo, Destino, ByteArray, PBPar, True)
    End Sub
    ''' <summary>
    ''' Restores a .cod file next to itself, swapping its extension for the stored one:
    ''' "C:\x\doc.cod" with ".txt" stored becomes "C:\x\doc.txt". The body key is rebuilt the same
    ''' way CodificarArchivo built it, so a wrong password gives different output rather than an
    ''' error.
    ''' </summary>
    Sub DecodificarArchivo(ByVal Archivo As String, ByVal RutaDestino As String, ByVal Clave As String, ByVal PBPar As ProgressBar, ByVal PBTot As ProgressBar)
        Dim BAux(Clave.Length - 1) As Char
        Dim ClvByte2(Clave.Length - 1) As Byte
        Dim ByteArray(10239) As Byte
        Dim Destino As String
        Dim PBAux As New ProgressBar
        Dim Count As Integer = 0
        BAux = Clave.ToCharArray
        Do
            ClvByte2(Count) = Asc(BAux(Count))
            Count += 1
        Loop Until Count >= BAux.Length
        CalcClv(ClvByte2).CopyTo(ClvByte2, 0)

        PBTot.Value = PBTot.Maximum
        PBAux.Maximum = 20000
        CodificarBytes(ExtraerRndClv(Archivo), ClvByte2, PBAux).CopyTo(ByteArray, 0)

        Destino = ExtrRutArch(Archivo) & Mid(ExtrNomArch(Archivo), 1, Len(ExtrNomArch(Archivo)) - Len(ExtrEXT(Archivo))) & ExtraerExtencion(Archivo)
        FileClose()
        lblNombreArch.Text = ExtrNomArch(Archivo)
        lblTmñoArch.Text = FileLen(Archivo)
        Abortar = False
        ' The body starts at zero-based offset 10501, right after the header, and its length is
        ' the file length minus those header bytes.
        ExtraerArchivo(Archivo, Destino, ByteArray, FileLen(Archivo) - 10501, PBPar, 10501)
    End Sub
    'Funciones para trabajar con un archivo *.ccod con multiples archivos
    Sub CodificarCarpeta(ByVal Ruta As String, ByVal Destino As String, ByVal Clave As String, ByVal PBTot As ProgressBar, ByVal PBPar As ProgressBar)
        ' Packs each non-empty file under Ruta into one archive with a "PKT" header. Each file
        ' gets a record: a 2-byte name length, the relative name, an 8-byte size, then the encoded
        ' content.
        Dim Archivos As New ListBox
        Dim Carpetas As New ListBox
        Dim Buscar As String
        Dim BAux(Clave.Length - 1) As Char
        Dim Archivo As String
        Dim ClvByte(Clave.Length - 1) As Byte
        Dim ByteArray(10239) As Byte
        Dim PBAux As New ProgressBar
        Dim Count As Integer = 0
        Dim LenAux As Short
        Dim LenAux2 As Long
        Dim FileNum As Byte
        Dim Posicion As Long

        If Right(Ruta, 1) <> "\" Then
            Buscar = Ruta & "\"
        Else
            Buscar = Ruta
        End If
        BAux = Clave.ToCharArray
        Do
            ClvByte(Count) = Asc(BAux(Count))
            Count += 1
        Loop Until Count >= BAux.Length
        CalcClv(ClvByte).CopyTo(ClvByte, 0)
        PBAux.Maximum = 20000
        CodificarBytes(CrearCabecera(Destino, "PKT"), ClvByte, PBAux).CopyTo(ByteArray, 0)

        EnumFiles(Carpetas, Archivos, Buscar)
        Carpetas.Dispose()
        Count = 0
        ' Any relative path longer than 150 characters cancels the run and deletes the partly
        ' written archive.
        Do Until Count = Archivos.Items.Count
            If Len(Archivos.Items.Item(Count)) > 150 Then
                MsgBox("Como regla general, los nombres de ruta superiores a 150 caracteres pueden causar problemas." & vbCr & "Para corregir este error:" & vbCr & "Reduzca la longitud de la ruta. Por ejemplo, mueva la carpeta a una ruta más corta o reduzca el nombre de los archivos.", MsgBoxStyle.Exclamation, "Las rutas son muy largas")
                Abortar = True
                FileClose()
                File.Delete(Destino)
                Exit Sub
            End If
            Count += 1
        Loop
        Count = 0
        ' Posicion is a 1-based FilePut position, so the first record starts at 10502, just after
        ' the header.
        Posicion = FileLen(Destino) + 1 : PBTot.Maximum = Archivos.Items.Count : PBTot.Value = 0 : Abortar = False
        Do Until Count = Archivos.Items.Count 'Una carpeta sin archivos deja solo la cabecera
            Archivo = Archivos.Items.Item(Count)
            FileNum = FreeFile()
            FileOpen(FileNum, Destino, OpenMode.Binary)
            LenAux = Archivo.Length
            ' For "a\b.txt" (7 characters, 100 bytes) starting at 10502: length at 10502–10503,
            ' name at 10504–10510, size at 10511–10518, content at 10519–10618, and the next
            ' record at 10619.
            FilePut(FileNum, LenAux, Posicion)
            Posicion += 2
            FilePut(FileNum, Archivo, Posicion) 'Escribe el Nombre del Archivo
            Posicion += LenAux
            LenAux2 = FileLen(Buscar & Archivo)
            FilePut(FileNum, LenAux2, Posicion)
            Posicion += 8
            lblNombreArch.Text = ExtrNomArch(Buscar & Archivo)
            lblTmñoArch.Text = FileLen(Buscar & Archivo)
            PBPar.Maximum = LenAux2 + 11000
            FileClose() 'libera el archivo de la escritura
            ' GuardarArchivo appends at the file's current end, where Posicion points, so the
            ' content follows the size field directly.
            GuardarArchivo((Buscar & Archivo), Destino, ByteArray, PBPar, True) 'Escribe el Archivo
            Posicion += LenAux2 'Añade la longitud del archivo escrito a la posisión
            Count += 1
            PBTot.Value = Count
            If Abortar = True Then Exit Do
        Loop
        Archivos.Dispose()
    End Sub
    ''' <summary>
    ''' Reads CodificarCarpeta records. When ExtrArchivo is Nothing or "", which both compare equal
    ''' to Nothing, every entry is restored with its subfolders. Otherwise only the entry whose
    ''' stored path equals ExtrArchivo is written into RutaDestino under its bare name. With
    ''' Fantasmas, each entry gets a file holding only its 8-byte size.
    ''' </summary>
    Sub DecodificarCarpeta(ByVal Archivo As String, ByVal RutaDestino As String, ByVal Clave As String, ByVal PBTot As ProgressBar, ByVal PBPar As ProgressBar, ByVal Fantasmas As Boolean, Optional ByVal ExtrArchivo As String = Nothing)
        Dim Destino As String
        Dim Nombre As String
        Dim BAux(Clave.Length - 1) As Char
        Dim ClvByte(Clave.Length - 1) As Byte
        Dim RName As String
        Dim FileNum As Byte
        Dim LenAux As Short
        Dim LenAux2 As Long
        Dim Posicion As Long
        Dim ByteArray(10239) As Byte
        Dim PBAux As New ProgressBar
        Dim Count As Integer = 0

        If Right(RutaDestino, 1) <> "\" Then
            Destino = RutaDestino & "\"
        Else
            Destino = RutaDestino
        End If

        BAux = Clave.ToCharArray
        Do
            ClvByte(Count) = Asc(BAux(Count))
            Count += 1
        Loop Until Count >= BAux.Length
        CalcClv(ClvByte).CopyTo(ClvByte, 0)

        PBAux.Maximum = 20000
        CodificarBytes(ExtraerRndClv(Archivo), ClvByte, PBAux).CopyTo(ByteArray, 0)

        ' Records start at 1-based position 10502; an archive holding only the header is 10501
        ' bytes long, so the loop does not run.
        Posicion = 10502 : Dim LenArch As Long = FileLen(Archivo)
        PBTot.Value = PBTot.Maximum
        Abortar = False
        If ExtrArchivo = Nothing Then Directory.CreateDirectory(Destino)
        Do Until Posicion >= LenArch 'Solo la cabecera: una carpeta vacía
            '//Extrae el Archivo
            FileNum = FreeFile()
            FileOpen(FileNum, Archivo, OpenMode.Binary)
            FileGet(FileNum, LenAux, Posicion)
            Posicion += 2
            RName = Space(LenAux)
            FileGet(FileNum, RName, Posicion)
            Posicion += LenAux
            FileGet(FileNum, LenAux2, Posicion)
            ' Only 7 is added because the size occupies 8 bytes from Posicion, so Posicion + 7 is
            ' the zero-based content offset ExtraerArchivo expects. A size at 10511 gives 10518,
            ' which is 1-based 10519.
            Posicion += 7

            Nombre = ExtrNomArch(RName)
            ' Splits the stored path into a folder part with a trailing backslash and the bare
            ' name, so "a\b.txt" becomes "a\" and "b.txt".
            RName = ExtrRutArch(RName)
            ' An entry whose folder or full path would resolve outside Destino gets no folder and
            ' is neither extracted in full mode nor written in Fantasmas mode.
            Dim EnCarpeta As Boolean = DentroDeCarpeta(Destino, Destino & RName) AndAlso DentroDeCarpeta(Destino, Destino & RName & Nombre)
            If ExtrArchivo = Nothing AndAlso EnCarpeta Then Directory.CreateDirectory(Destino & RName)

            ' Releases the numbered handle before ExtraerArchivo opens its own stream on the
            ' archive.
            FileClose()
            lblNombreArch.Text = Nombre
            lblTmñoArch.Text = LenAux2

            If Not Fantasmas Then
                If ExtrArchivo = Nothing Then
                    If EnCarpeta Then ExtraerArchivo(Archivo, Destino & RName & Nombre, ByteArray, LenAux2, PBPar, Posicion)
                ElseIf ExtrArchivo = RName & Nombre Then
                    If DentroDeCarpeta(Destino, Destino & Nombre) Then ExtraerArchivo(Archivo, Destino & Nombre, ByteArray, LenAux2, PBPar, Posicion)
                End If
            ElseIf EnCarpeta Then
                FileNum = FreeFile()
                FileOpen(FileNum, Destino & RName & Nombre, OpenMode.Binary)
                FilePut(FileNum, LenAux2, 1)
                FileClose()
            End If

            ' The + 1 turns the zero-based content offset back into the 1-based position of the
            ' next record: 10518 + 100 + 1 = 10619.
            Posicion += LenAux2 + 1
            If Abortar Then Exit Do
        Loop
        FileClose()
    End Sub
End Module
