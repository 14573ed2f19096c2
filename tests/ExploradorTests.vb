Imports Codificador_de_Archivos

' The browser of the main window, on a Principal that is created but not shown. Paths are built
' as the program builds them from the drive list: the root, then names joined by backslashes.
Public Class ExploradorTests
    Implements IDisposable

    Private ReadOnly Ventana As New Principal
    Private ReadOnly Carpeta As String = CarpetaNueva("explorador")

    Public Sub New()
        ' In the shown window the path box is visible, which fArriba tests to tell that it is not
        ' inside an encoded folder. A control of a window that is not shown isn't, so the box is
        ' taken out of the window, where Visible answers its own state.
        Ventana.Controls.Remove(Ventana.TxtRutDir1)
        Directory.CreateDirectory(Carpeta & "zcarpeta")
        File.WriteAllText(Carpeta & "a.txt", "a")
        File.WriteAllText(Carpeta & "b.txt", "b")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ventana.Dispose()
    End Sub

    Private Function Elementos() As String()
        Return Ventana.Explorador1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    <Fact>
    Public Sub ExplorarListaCarpetasYLuegoArchivosConSuIcono()
        Ventana.Explorar(Carpeta & "zcarpeta", Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        Ventana.fArriba(Ventana.TxtRutDir1, Ventana.TxtRutDirF, Ventana.Explorador1, Ventana.IcoExpl1)

        Assert.Equal(Carpeta, Ventana.TxtRutDir1.Text)
        Assert.Equal({"zcarpeta"}, Elementos.Take(1))
        Assert.Equal({"a.txt", "b.txt"}, Elementos.Skip(1).OrderBy(Function(n) n))
        ' Files of one extension share an icon; every item has one.
        Assert.Equal(2, Ventana.IcoExpl1.Images.Count)
        Assert.All(Ventana.Explorador1.Items.Cast(Of ListViewItem), Sub(i) Assert.InRange(i.ImageIndex, 0, 1))
    End Sub

    <Fact>
    Public Sub RaizYArribaDesdeElPrimerNivelListanLaRaiz()
        Dim PrimerNivel As String = Carpeta.Substring(0, Carpeta.IndexOf("\") + 1)
        Ventana.Explorar(Carpeta, Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        Ventana.fRaiz(Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        Assert.Equal("/", Ventana.TxtRutDir1.Text)

        Ventana.Explorar(PrimerNivel, Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        Ventana.fArriba(Ventana.TxtRutDir1, Ventana.TxtRutDirF, Ventana.Explorador1, Ventana.IcoExpl1)

        Assert.Equal("/", Ventana.TxtRutDir1.Text)
        Assert.Contains(PrimerNivel.Trim("/"c, "\"c), Elementos)

        ' Inside an encoded folder, where the path box is hidden, Raiz stays where it is.
        Ventana.Explorar(Carpeta & "zcarpeta", Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        Ventana.TxtRutDir1.Visible = False
        Ventana.TbRaiz.PerformClick()
        Assert.Equal(Carpeta & "zcarpeta\", Ventana.TxtRutDir1.Text)
    End Sub

    <Fact>
    Public Sub EliminarBorraLaCarpetaElegidaAunqueEsteOculta()
        Directory.CreateDirectory(Carpeta & ".oculta")
        File.WriteAllText(Carpeta & ".oculta\c.txt", "c")
        Ventana.Explorar(Carpeta, Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        ' A list keeps a selection once it has its window handle.
        Assert.NotEqual(IntPtr.Zero, Ventana.Explorador1.Handle)
        Ventana.Explorador1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = ".oculta").Selected = True

        Using Responder(DialogResult.Yes)
            Ventana.fEliminar(Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        End Using

        Assert.False(Directory.Exists(Carpeta & ".oculta"))
        Assert.DoesNotContain(".oculta", Elementos)
    End Sub

    <Fact>
    Public Sub MiPCListaLasUnidades()
        Ventana.MiPC(Ventana.Explorador1, Ventana.IcoExpl1, Ventana.TxtRutDir1)

        Assert.Equal("Mi PC", Ventana.TxtRutDir1.Text)
        Assert.Equal(Directory.GetLogicalDrives, Elementos)
    End Sub

    <Fact>
    Public Sub AutoActualizarVeUnArchivoNuevo()
        Ventana.Explorar(Carpeta, Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        File.WriteAllText(Carpeta & "c.txt", "c")

        Ventana.AutoActualizar(Ventana.Explorador1, Ventana.TxtRutDir1, Ventana.IcoExpl1)

        Assert.Contains("c.txt", Elementos)
    End Sub

    <Fact>
    Public Sub AlElegirUnaImagenSeVeEnLaVistaPrevia()
        Using Imagen As New Bitmap(4, 4)
            Imagen.Save(Path.GetFullPath(Carpeta & "foto.png"), Imaging.ImageFormat.Png)
        End Using
        Ventana.Explorar(Carpeta, Ventana.TxtRutDir1, Ventana.Explorador1, Ventana.IcoExpl1)
        ' A list raises SelectedIndexChanged once it has its window handle.
        Assert.NotEqual(IntPtr.Zero, Ventana.Explorador1.Handle)

        Ventana.Explorador1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "foto.png").Selected = True

        Assert.Equal("foto.png", Ventana.lblNombre.Text)
        Assert.NotNull(Ventana.picImg.Image)

        ' A double click on the preview gives the list a copy of its image as background, and on
        ' an empty preview, after a text file is chosen, clears it.
        Dim DobleClic = Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ventana.picImg, {EventArgs.Empty})
        DobleClic()
        Assert.NotNull(Ventana.Explorador1.BackgroundImage)
        Assert.NotSame(Ventana.picImg.Image, Ventana.Explorador1.BackgroundImage)
        Ventana.Explorador1.SelectedItems(0).Selected = False
        Ventana.Explorador1.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "a.txt").Selected = True
        Assert.Null(Ventana.picImg.Image)
        DobleClic()
        Assert.Null(Ventana.Explorador1.BackgroundImage)
    End Sub

End Class
