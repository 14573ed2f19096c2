' Works as a file browser built on a ListView: Explorar lists a folder's subfolders and files with
' shell icons, MiPC lists the logical drives, and the navigation and editing helpers all end by
' re-listing through one of these two. TxtRutDir1 holds the current path, and its text "Mi PC"
' marks the drive list. Its visibility is shared state: opening a .ccod file decodes it into a
' Temp folder beside the executable, hides TxtRutDir1 and shows TxtRutDirF with the path relative
' to Temp, and most toolbar actions stay off until Arriba leaves Temp. A worker thread started in
' Load and the Automatismos timer keep the listing in step with the disk, both running on the UI
' thread. Plugin DLLs from the Plugins folder are listed in a combo box and loaded by reflection
' when one is picked, while CodDecArch encodes or decodes the selected entry behind a progress
' form.
Option Explicit On
Imports System.IO
Imports System.Reflection
Imports System.Resources

Public Class Principal

    ''' <summary>
    ''' Password typed when a .ccod file is opened by double-click; it is used again to pull single
    ''' files out of that same encoded folder.
    ''' </summary>
    Dim PClv As String
    ''' <summary>
    ''' Folder that held the opened .ccod file; fArriba returns here when it leaves the Temp root.
    ''' </summary>
    Dim RutaAnt As String
    ''' <summary>
    ''' Full path of the .ccod file now browsed through Temp; files opened from that listing are
    ''' decoded again from it.
    ''' </summary>
    Dim RutCarpCod As String
    ''' <summary>
    ''' Combo item pairing a DLL's full path (Clave) with its bare file name; ToString makes the
    ''' combo show only the name.
    ''' </summary>
    Private Structure Estructura
        Dim Clave As String
        Dim Descripcion As String
        Overrides Function ToString() As String
            Return Descripcion
        End Function
    End Structure

    Private objPlugin As Interfaz.IPlugin
    ''' <summary>
    ''' Instance made by the latest EjecutarPlugin call and used right after it in the combo's
    ''' change handler.
    ''' </summary>
    Private MiObj As Interfaz.IPlugin
    ''' <summary>
    ''' Appended directly to pathAplicacion, so the application directory must come without a
    ''' trailing backslash.
    ''' </summary>
    Private Const pathPlugins As String = "\Plugins"
    Private FilePlugins() As String
    Private pathAplicacion As String = ""
    ''' <summary>
    ''' Name passed to GetInterface, so a plugin type is matched by interface name, not by the
    ''' Interfaz.IPlugin type itself.
    ''' </summary>
    Private sClaseInterfaz = "Iplugin"

    ''' <summary>
    ''' Declare Auto lets the runtime choose the ANSI or Unicode entry point of the kernel function.
    ''' </summary>
    Private Declare Auto Function GetDriveType Lib "KERNEL32" ( _
        ByVal lpRootPathName As String) As Integer
    ''' <summary>
    ''' Fills FilePlugins with every *.dll in the Plugins folder and returns False only when that
    ''' folder is missing; an empty folder gives True with an empty array.
    ''' </summary>
    Private Function CargarPlugins() As Boolean
        If Directory.Exists(pathAplicacion & pathPlugins) Then
            FilePlugins = Directory.GetFiles(pathAplicacion & pathPlugins, "*.dll")
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Adds one item per DLL path. Estructura is a value type, so each Add stores its own copy and
    ''' reusing Infoplugin across the loop is fine. The result is True when the combo has at least
    ''' one item.
    ''' </summary>
    Private Function CargarComboBox() As Boolean

        Dim Infoplugin As Estructura
        Dim file As FileInfo
        For Each pathPlugin As String In FilePlugins
            file = New FileInfo(pathPlugin)
            Infoplugin.Clave = pathPlugin
            Infoplugin.Descripcion = file.Name
            TbComboPlugins.Items.Add(Infoplugin)
        Next

        If TbComboPlugins.Items.Count > 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Loads the assembly from the selected item's full path. A missing selection, a load failure
    ''' or a type that cannot be created is caught, shown in a message box and reported as False.
    ''' </summary>
    Private Function EjecutarPlugin() As Boolean
        Dim TypeAssembly As System.Type
        Dim Mitype As Type

        Try
            ' Every public, non-abstract type that implements an interface named Iplugin, matched
            ' without regard to case, is created. If there are several, MiObj holds the last one; with
            ' none it stays Nothing and nothing runs.
            MiObj = Nothing
            Dim Ensamblado As Assembly = Assembly.LoadFrom(DirectCast(TbComboPlugins.SelectedItem, Estructura).Clave)

            For Each TypeAssembly In Ensamblado.GetTypes
                If TypeAssembly.IsPublic Then
                    ' Abstract types, which include interfaces, cannot be instantiated and are
                    ' skipped.
                    If (Not ((TypeAssembly.Attributes And _
                       TypeAttributes.Abstract) _
                           = TypeAttributes.Abstract)) Then

                        'Verifica que la clase implemente la interfaz
                        Mitype = TypeAssembly.GetInterface(sClaseInterfaz, _
                                                     True)

                        If (Not (Mitype Is Nothing)) Then
                            'Crea instancia del plugin
                            MiObj = DirectCast(Ensamblado.CreateInstance(TypeAssembly.FullName), Interfaz.IPlugin)

                        End If
                    End If
                End If
            Next

            Return MiObj IsNot Nothing
        Catch exc As Exception
            MsgBox(exc.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Takes the application directory first, because CargarPlugins builds the Plugins path from
    ''' it.
    ''' </summary>
    Private Sub CargarPluging()
        pathAplicacion = My.Application.Info.DirectoryPath

        If Not CargarPlugins() Then
            MsgBox("Compruebe que existe el directorio: " & vbCrLf & pathAplicacion & "\Plugins" & vbCrLf & "La aplicación se cerrará.", MsgBoxStyle.Critical, "Error Inicialiciando la aplicación")
            Me.Close()
        Else
            CargarComboBox()
        End If

    End Sub
    ''' <summary>
    ''' Every change of selection loads the assembly again and calls Accion with the fixed arguments
    ''' "A" and "B".
    ''' </summary>
    Private Sub TbComboPlugins_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbComboPlugins.SelectedIndexChanged
        If EjecutarPlugin() Then
            MiObj.Accion("A", "B")
        End If
    End Sub
    Public Delegate Sub ActualizaAuto()
    ''' <summary>
    ''' Entered from the worker thread. InvokeRequired is true there, so the method re-enters itself
    ''' through Me.Invoke, which waits, and AutoActualizar always runs on the UI thread.
    ''' </summary>
    Private Sub ActualizaAutomatic()
        If Label1.InvokeRequired Then
            Dim d As New ActualizaAuto(AddressOf ActualizaAutomatic)
            Me.Invoke(d)
        Else
            AutoActualizar(Explorador1, TxtRutDir1, IcoExpl1)
        End If
    End Sub
    ''' <summary>
    ''' Created with the form and started once in Load. Its loop never ends by itself, so
    ''' FormClosing aborts it.
    ''' </summary>
    Dim Hilo As New Threading.Thread(AddressOf Actualizando)
    Private Sub Actualizando()
        Do
            ActualizaAutomatic()
            Threading.Thread.Sleep(1000)
        Loop
    End Sub
    Private Sub Explorador1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Explorador1.DoubleClick
        On Error GoTo NoDir

        Dim CarpetaSeleccionada As String = ""
        If TxtRutDir1.Text <> "Mi PC" Then CarpetaSeleccionada = TxtRutDir1.Text
        CarpetaSeleccionada = CarpetaSeleccionada & Explorador1.SelectedItems(0).Text

        If Not ((GetAttr(CarpetaSeleccionada) And FileAttribute.Directory) = FileAttribute.Directory) Then
            ' From here on, failing lines are skipped one by one, so a failed decode or open does
            ' not fall back to the drive list.
            On Error Resume Next
            ' Under the default binary compare this matches only the lower-case .ccod extension.
            If ExtrEXT(CarpetaSeleccionada) = ".ccod" Then

                ' These labels and progress bars are never shown. They only fill
                ' DecodificarCarpeta's parameters and lblNombreArch/lblTmñoArch, and they are
                ' disposed after the call.
                Dim Pass As New frmClave
                Dim lblNombre As New Label
                Dim lblTmño As New Label
                Dim pbTotal As New ProgressBar
                Dim pbParcial As New ProgressBar
                RutaAnt = TxtRutDir1.Text
                Pass.ShowDialog()
                PClv = Pass.TextBox1.Text
                Pass.Dispose()
                Dim Ruta As String = TxtRutDir1.Text & Explorador1.SelectedItems(0).Text
                lblNombreArch = lblNombre
                lblTmñoArch = lblTmño

                DecodificarCarpeta(Ruta, ExtrRutArch(Application.ExecutablePath) & "Temp\", PClv, pbTotal, pbParcial, True, Nothing)


                RutCarpCod = Ruta
                lblNombre.Dispose()
                lblTmño.Dispose()
                pbTotal.Dispose()
                pbParcial.Dispose()
                ' TxtRutDirF takes TxtRutDir1's exact place. Hiding TxtRutDir1 is the flag every
                ' other handler tests for being inside an encoded folder.
                TxtRutDirF.Location = TxtRutDir1.Location
                TxtRutDirF.Size = TxtRutDir1.Size
                TxtRutDirF.Visible = True
                TxtRutDir1.Visible = False

                ' Explorar also rewrites the now hidden TxtRutDir1 with the Temp path, so the
                ' later relative-path math works.
                Explorar(ExtrRutArch(Application.ExecutablePath) & "Temp\", TxtRutDir1, Explorador1, IcoExpl1)
            Else
                ' Inside Temp a file is not opened from Temp. It is decoded again from RutCarpCod,
                ' with the entry named by TxtRutDirF plus the item text (for example "sub\" and
                ' "a.txt" give "sub\a.txt"), and then started from ArchTemp under its bare name.
                If Not TxtRutDir1.Visible = True Then
                    Dim pbTotal As New ProgressBar
                    Dim pbParcial As New ProgressBar
                    CarpetaSeleccionada = ExtrRutArch(Application.ExecutablePath) & "ArchTemp\" & Explorador1.SelectedItems(0).Text
                    Directory.CreateDirectory(ExtrRutArch(Application.ExecutablePath) & "ArchTemp\")
                    ' Any copy with that name left in ArchTemp by an earlier open is deleted
                    ' before decoding.
                    If File.Exists(CarpetaSeleccionada) Then
                        File.Delete(CarpetaSeleccionada)
                    End If
                    DecodificarCarpeta(RutCarpCod, ExtrRutArch(Application.ExecutablePath) & "ArchTemp\", PClv, pbTotal, pbParcial, False, TxtRutDirF.Text & Explorador1.SelectedItems(0).Text)
                    Process.Start(CarpetaSeleccionada)
                    pbTotal.Dispose()
                    pbParcial.Dispose()
                Else
                    ' An ordinary file is handed to the shell, which opens it with its associated
                    ' program.
                    Process.Start(CarpetaSeleccionada)
                End If
            End If
        Else
            Explorar(CarpetaSeleccionada, TxtRutDir1, Explorador1, IcoExpl1)
            ' Inside Temp the visible box shows the path without the Temp prefix. With a Temp path
            ' of C:\App\Temp\ (12 characters), C:\App\Temp\sub\ becomes sub\.
            If Not TxtRutDir1.Visible = True Then
                TxtRutDirF.Text = Mid(TxtRutDir1.Text, Len(ExtrRutArch(Application.ExecutablePath) & "Temp\") + 1)
            End If
        End If
        Exit Sub
NoDir:
        MiPC(Explorador1, IcoExpl1, TxtRutDir1)
    End Sub
    ''' <summary>
    ''' These wrappers bind the generic helpers to this form's one explorer list, path box and image
    ''' list.
    ''' </summary>
    Sub Actualizar()
        fActualizar(TxtRutDir1, Explorador1, IcoExpl1)
    End Sub
    Sub Raiz()
        fRaiz(TxtRutDir1, Explorador1, IcoExpl1)
    End Sub
    Sub Arriba()
        fArriba(TxtRutDir1, TxtRutDirF, Explorador1, IcoExpl1)
    End Sub
    Sub Eliminar()
        fEliminar(TxtRutDir1, Explorador1, IcoExpl1)
    End Sub
    Sub Renombrar()
        fRenombrar(TxtRutDir1, Explorador1, IcoExpl1)
    End Sub
    Sub NuevaCarpeta()
        fNuevaCarpeta(TxtRutDir1, Explorador1, IcoExpl1)
    End Sub
    ''' <summary>
    ''' The timer is paused during the check so a slow rebuild is not re-entered, and Explorar
    ''' pauses it too.
    ''' </summary>
    Private Sub Automatismos_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Automatismos.Tick
        Automatismos.Enabled = False
        AutoActualizar(Explorador1, TxtRutDir1, IcoExpl1)
        Automatismos.Enabled = True
    End Sub
    ''' <summary>
    ''' Rebuilds the list for Ruta and writes Ruta, with a trailing backslash, into the path box.
    ''' Any failure, such as a denied folder, shows a message and falls back to the drive list.
    ''' </summary>
    Public Sub Explorar(ByVal Ruta As String, ByVal TxtRutaActual As TextBox, ByVal Lista As ListView, ByVal IconosExplorador As ImageList)
        On Error GoTo Fallo


        ' Used only as a list whose entries run parallel to the ImageList, one per image added.
        ' Folders add the "?C?" placeholder so later extension lookups keep matching image
        ' indices.
        Dim IconosCargados As New ListBox
        GC.Collect()
        Automatismos.Enabled = False

        ' On Windows DirectorySeparatorChar is also a backslash, so both tests check the same
        ' character.
        If Mid(Ruta, Ruta.Length, 1) <> "\" And Mid(Ruta, Ruta.Length, 1) <> Path.DirectorySeparatorChar Then Ruta = Ruta & "\"
        TxtRutaActual.Text = Ruta
        Dim CD As New DirectoryInfo(Ruta)
        IconosExplorador.Images.Clear()
        Lista.Items.Clear()
        Lista.LabelEdit = True
        IconosCargados.Items.Clear()

        For Each dir As DirectoryInfo In CD.GetDirectories
            ' Icon size follows Explorador1's view even when Lista is another ListView.
            If Explorador1.View = View.LargeIcon Or Explorador1.View = View.Tile Then
                IconosExplorador.Images.Add(Iconos.Extract(Ruta & dir.Name, IconSize.Large))
            Else
                IconosExplorador.Images.Add(Iconos.Extract(Ruta & dir.Name, IconSize.Small))
            End If
            Lista.Items.Add(dir.Name, IconosExplorador.Images.Count - 1)
            IconosCargados.Items.Add("?C?")
        Next
        Lista.Refresh()
        For Each archi As FileInfo In CD.GetFiles
            If UCase(ExtrEXT(archi.Name)) = ".JPG" Or UCase(ExtrEXT(archi.Name)) = ".JPEG" Or UCase(ExtrEXT(archi.Name)) = ".BMP" Or UCase(ExtrEXT(archi.Name)) = ".PNG" Or UCase(ExtrEXT(archi.Name)) = ".GIF" Or UCase(ExtrEXT(archi.Name)) = ".TIF" Then

            End If

            Dim tipo As String = ExtrEXT(Ruta & archi.Name)
            ' Files with no extension share the "SinExt" key and therefore one cached icon.
            If tipo = Nothing Then tipo = "SinExt"
            If Explorador1.View = View.LargeIcon Or Explorador1.View = View.Tile Then

                ' Icons are cached per extension: the first file of a type extracts one, and later
                ' files reuse it. Executables, icon files and shortcuts always extract their own
                ' icon, since each such file has a distinct one.
                If IconosCargados.Items.Contains(tipo) And Not UCase(tipo) = ".EXE" And Not UCase(tipo) = ".ICO" And Not UCase(tipo) = ".LNK" Then
                    ' IndexOf equals the image index because of the parallel lists. With two
                    ' folders, then a.txt and b.txt, images 0 and 1 are folders, a.txt adds image
                    ' 2, and b.txt reuses 2.
                    Lista.Items.Add(archi.Name, IconosCargados.Items.IndexOf(tipo))
                Else
                    IconosExplorador.Images.Add(Iconos.Extract(Ruta & archi.Name, IconSize.Large))
                    Lista.Items.Add(archi.Name, IconosExplorador.Images.Count - 1)
                    IconosCargados.Items.Add(tipo)
                End If
            Else
                If IconosCargados.Items.Contains(tipo) And Not UCase(tipo) = ".EXE" And Not UCase(tipo) = ".ICO" And Not UCase(tipo) = ".LNK" Then
                    Lista.Items.Add(archi.Name, IconosCargados.Items.IndexOf(tipo))
                Else
                    IconosExplorador.Images.Add(Iconos.Extract(Ruta & archi.Name, IconSize.Small))
                    Lista.Items.Add(archi.Name, IconosExplorador.Images.Count - 1)
                    IconosCargados.Items.Add(tipo)
                End If
            End If

        Next
        Automatismos.Enabled = True

        Exit Sub
Fallo:
        MsgBox("Ha surgido un error inesperado la intentar acceder a la ruta deseada", MsgBoxStyle.Critical, "Error")
        Automatismos.Enabled = True
        MiPC(Lista, IconosExplorador, TxtRutaActual)
    End Sub
    ''' <summary>
    ''' Lists every logical drive with its shell icon and sets the path box to "Mi PC", the text all
    ''' helpers test. LabelEdit is turned off so drives cannot be renamed in place.
    ''' </summary>
    Public Sub MiPC(ByVal Lista As ListView, ByVal IconosExplorador As ImageList, ByVal TxtRutaActual As TextBox)
        Lista.Items.Clear()
        Lista.LabelEdit = False

        For Each Letra As String In Directory.GetLogicalDrives
            Dim TipoLetra As Short
            TipoLetra = GetDriveType(Letra)
            If Explorador1.View = View.LargeIcon Or Explorador1.View = View.Tile Then
                IconosExplorador.Images.Add(Iconos.Extract(Letra, IconSize.Large))
            Else
                IconosExplorador.Images.Add(Iconos.Extract(Letra, IconSize.Small))
            End If
            Lista.Items.Add(Letra, IconosExplorador.Images.Count - 1)
        Next
        TxtRutaActual.Text = "Mi PC"
    End Sub

    ''' <summary>
    ''' Paths of three characters or fewer, such as C:\, are already a root.
    ''' </summary>
    Sub fRaiz(ByVal TxtRutaActual As TextBox, ByVal Lista As ListView, ByVal IconosExplorador As ImageList)
        If TxtRutaActual.Text = "Mi PC" Or TxtRutaActual.Text.Length <= 3 Then Exit Sub
        Explorar(Path.GetPathRoot(TxtRutaActual.Text), TxtRutaActual, Lista, IconosExplorador)
    End Sub
    ''' <summary>
    ''' Goes to the parent folder, and from a drive root to the drive list. The trailing backslash
    ''' is removed and the text is cut before the position BuscarCadena returns. For C:\a\b that
    ''' position is 5, giving C:\a.
    ''' </summary>
    Sub fArriba(ByVal TxtRutaActual As TextBox, ByVal TxtRutaFantasma As TextBox, ByVal Lista As ListView, ByVal IconosExplorador As ImageList)
        If TxtRutaActual.Text = "Mi PC" Then Exit Sub
        If TxtRutaActual.Text.Length <= 3 Then
            MiPC(Lista, IconosExplorador, TxtRutaActual)
            Exit Sub
        End If

        If Mid(TxtRutaActual.Text, TxtRutaActual.Text.Length, 1) = "\" Then TxtRutaActual.Text = Mid(TxtRutaActual.Text, 1, TxtRutaActual.Text.Length - 1)
        Dim RutaEspera As String
        ' Inside an encoded folder, going up from the Temp root returns to RutaAnt, shows the
        ' normal path box again and deletes both temporary folders.
        If Not TxtRutDir1.Visible = True Then
            If TxtRutaActual.Text = ExtrRutArch(Application.ExecutablePath) & "Temp" Then
                RutaEspera = RutaAnt
                TxtRutaFantasma.Visible = False
                TxtRutaActual.Visible = True
                EliminarDir(ExtrRutArch(Application.ExecutablePath) & "Temp")
                EliminarDir(ExtrRutArch(Application.ExecutablePath) & "ArchTemp\")
            Else
                RutaEspera = Mid(TxtRutaActual.Text, 1, BuscarCadena(TxtRutaActual.Text, "\", True) - 1)
            End If
        ElseIf BuscarCadena(TxtRutaActual.Text, "\", True) = 0 Then
            ' A first-level folder such as /tmp has no backslash left: its parent is the root.
            RutaEspera = Path.GetPathRoot(TxtRutaActual.Text)
        Else
            RutaEspera = Mid(TxtRutaActual.Text, 1, BuscarCadena(TxtRutaActual.Text, "\", True) - 1)
        End If
        Explorar(RutaEspera, TxtRutaActual, Lista, IconosExplorador)

        If Not TxtRutDir1.Visible = True Then
            TxtRutDirF.Text = Mid(TxtRutDir1.Text, Len(ExtrRutArch(Application.ExecutablePath) & "Temp\") + 1)
        End If
    End Sub
    ''' <summary>
    ''' Re-lists whatever is shown, drives or a folder.
    ''' </summary>
    Sub fActualizar(ByVal TxtRutaActual As TextBox, ByVal Lista As ListView, ByVal IconosExplorador As ImageList)

        If TxtRutaActual.Text = "Mi PC" Then
            MiPC(Lista, IconosExplorador, TxtRutaActual)
        Else
            Explorar(TxtRutaActual.Text, TxtRutaActual, Lista, IconosExplorador)
        End If
    End Sub
    ''' <summary>
    ''' An empty or cancelled InputBox ends without change.
    ''' </summary>
    Sub fRenombrar(ByVal TxtRutaActual As TextBox, ByVal Lista As ListView, ByVal IconosExplorador As ImageList)
        On Error GoTo Cancelar
        If TxtRutaActual.Text = "Mi PC" Then Exit Sub
        Dim NombreN As String = InputBox("Introduzca el nuevo nombre para el archivo", "Renombrar")
        If NombreN = Nothing Then Exit Sub
        Dim Tipo As String
        If Mid(TxtRutaActual.Text, TxtRutaActual.Text.Length, 1) <> "\" And Mid(TxtRutaActual.Text, TxtRutaActual.Text.Length, 1) <> Path.DirectorySeparatorChar Then TxtRutaActual.Text = TxtRutaActual.Text & "\"
        If (GetAttr(TxtRutaActual.Text & Lista.SelectedItems(0).Text) And FileAttribute.Directory) <> FileAttribute.Directory Then
            Tipo = ExtrEXT(TxtRutaActual.Text & Lista.SelectedItems(0).Text)
            ' A file keeps its extension unless the new name already ends with it. Renaming a.txt
            ' to "b" gives b.txt, and "b.txt" also gives b.txt.
            If NombreN.Length >= Tipo.Length AndAlso Mid(NombreN, NombreN.Length - Tipo.Length + 1) = Tipo Then Tipo = ""
            File.Move(TxtRutaActual.Text & Lista.SelectedItems(0).Text, TxtRutaActual.Text & NombreN & Tipo)

        Else
            ' Folders are renamed exactly as typed.
            Directory.Move(TxtRutaActual.Text & Lista.SelectedItems(0).Text, TxtRutaActual.Text & NombreN)
        End If
' Reached both after an error and after success, so the list is refreshed either way.
Cancelar:
        Explorar(TxtRutaActual.Text, TxtRutaActual, Lista, IconosExplorador)
    End Sub
    Sub fEliminar(ByVal TxtRutaActual As TextBox, ByVal Lista As ListView, ByVal IconosExplorador As ImageList)
        On Error GoTo Cancelar
        If TxtRutaActual.Text = "Mi PC" Then Exit Sub
        ' The default button is No, so pressing Enter does not delete.
        If MsgBox("Está seguro de que desea eliminar el archivo o dirctorio seleccionado.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Eliminar") = MsgBoxResult.No Then Exit Sub

        If Mid(TxtRutaActual.Text, TxtRutaActual.Text.Length, 1) <> "\" And Mid(TxtRutaActual.Text, TxtRutaActual.Text.Length, 1) <> Path.DirectorySeparatorChar Then TxtRutaActual.Text = TxtRutaActual.Text & "\"
        If (GetAttr(TxtRutaActual.Text & Lista.SelectedItems(0).Text) And FileAttribute.Directory) <> FileAttribute.Directory Then
            ' Image.FromFile keeps its file locked, so the preview is released before deleting.
            If picImg.Image IsNot Nothing Then picImg.Image.Dispose()
            picImg.Image = Nothing
            File.Delete(TxtRutaActual.Text & Lista.SelectedItems(0).Text)
        Else
            EliminarDir(TxtRutaActual.Text & Lista.SelectedItems(0).Text)
        End If
Cancelar:
        Explorar(TxtRutaActual.Text, TxtRutaActual, Lista, IconosExplorador)
    End Sub
    Sub fNuevaCarpeta(ByVal TxtRutaActual As TextBox, ByVal Lista As ListView, ByVal IconosExplorador As ImageList)
        ' Any error here ends silently without refreshing the list.
        On Error GoTo Cancelar
        If TxtRutaActual.Text = "Mi PC" Then Exit Sub
        If Mid(TxtRutaActual.Text, TxtRutaActual.Text.Length, 1) <> "\" And Mid(TxtRutaActual.Text, TxtRutaActual.Text.Length, 1) <> Path.DirectorySeparatorChar Then TxtRutaActual.Text = TxtRutaActual.Text & "\"
        Dim NombreCarpeta As String = InputBox("Introduzca el nuevo nombre para la nueva carpeta", "Crear carpeta")
        If NombreCarpeta = Nothing Then Exit Sub
        Directory.CreateDirectory(TxtRutaActual.Text & NombreCarpeta)
        Explorar(TxtRutaActual.Text, TxtRutaActual, Lista, IconosExplorador)
        Exit Sub
Cancelar:
    End Sub
    ''' <summary>
    ''' Hands the current folder path to the shell to open it.
    ''' </summary>
    Sub fExplorar(ByVal TxtRutaActual As TextBox)
        If TxtRutaActual.Text = "Mi PC" Then Exit Sub


        Process.Start(TxtRutaActual.Text)
    End Sub
    ''' <summary>
    ''' Lists the folder's names on disk, folders first and then files, the same order Explorar
    ''' uses. A full Explorar runs only when the count or any name differs by position. The check is
    ''' skipped while the form is disabled and for "Mi PC", which is not a directory.
    ''' </summary>
    Public Sub AutoActualizar(ByVal Lista As ListView, ByVal TxtRutaActual As TextBox, ByVal IconosExpl As ImageList)
        On Error GoTo Final
        Dim NombresEnDisco As New ListBox
        If Not Me.Enabled Then Exit Sub
        If Not Directory.Exists(TxtRutaActual.Text) Then Exit Sub
        Dim Ruta As String = TxtRutaActual.Text
        NombresEnDisco.Items.Clear()
        If Mid(Ruta, Ruta.Length, 1) <> "\" And Mid(Ruta, Ruta.Length, 1) <> Path.DirectorySeparatorChar Then Ruta = Ruta & "\"
        Dim CD As New DirectoryInfo(Ruta)
        For Each dir As DirectoryInfo In CD.GetDirectories
            NombresEnDisco.Items.Add(dir.Name)
        Next

        For Each File As FileInfo In CD.GetFiles
            NombresEnDisco.Items.Add(File.Name)
        Next

        If NombresEnDisco.Items.Count <> Lista.Items.Count Then
            Explorar(Ruta, TxtRutaActual, Lista, IconosExpl)
            Exit Sub
        End If
        Dim Indice As Int16 = 0
        ' With both lists empty, Item(0) throws and On Error ends the check with nothing to
        ' refresh.
        Do
            If Lista.Items.Item(Indice).Text <> NombresEnDisco.Items.Item(Indice) Then

                Explorar(Ruta, TxtRutaActual, Lista, IconosExpl)
                Me.Refresh()
                Application.DoEvents()

                Exit Sub
            End If
            Indice = Indice + 1
        Loop Until (Indice = Lista.Items.Count)
Final:
    End Sub

    Private Sub TbRaiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbRaiz.Click
        ' Inside the Temp copy of an encoded folder only Arriba leaves it.
        If TxtRutDir1.Visible Then Raiz()
    End Sub

    Private Sub TbArriba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbArriba.Click
        Arriba()
    End Sub

    Private Sub TbActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbActualizar.Click
        Actualizar()
    End Sub
    Private Sub TbRenombrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbRenombrar.Click
        If TxtRutDir1.Visible Then Renombrar()
    End Sub

    Private Sub TbNuevaCarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbNuevaCarpeta.Click
        If TxtRutDir1.Visible Then NuevaCarpeta()
    End Sub

    Private Sub TbExplorar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbExplorar.Click
        If TxtRutDir1.Visible Then fExplorar(TxtRutDir1)
    End Sub

    Private Sub TbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbEliminar.Click
        If TxtRutDir1.Visible Then Eliminar()
    End Sub

    ''' <summary>
    ''' Encoding needs a selected entry, and it is blocked inside an encoded folder.
    ''' </summary>
    Private Sub TbCodDec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCodDec.Click
        If Explorador1.SelectedItems.Count = 0 Then Exit Sub
        If TxtRutDir1.Visible Then CodDecArch()
    End Sub

    ''' <summary>
    ''' Shows the name, extension and size of the selected file and tries to preview it as an image.
    ''' Non-image files throw, and Resume Next leaves the preview empty. Disposing a preview that is
    ''' Nothing is skipped the same way.
    ''' </summary>
    Private Sub Explorador1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Explorador1.SelectedIndexChanged
        On Error Resume Next

        If Explorador1.SelectedItems.Count <> 0 AndAlso File.Exists(TxtRutDir1.Text & Explorador1.SelectedItems(0).Text) Then
            lblNombre.Text = Explorador1.SelectedItems(0).Text
            lblExt.Text = "Extención: " & ExtrEXT(Explorador1.SelectedItems(0).Text)

            If TxtRutDir1.Visible Then
                lblTmñoArchivo.Text = "Tamaño: " & FileLen(TxtRutDir1.Text & Explorador1.SelectedItems(0).Text) & " Bytes"
            Else
                ' Inside Temp the size shown is the Long stored in the file's first eight bytes,
                ' not the file's length. FileClose with no arguments closes every file opened with
                ' FileOpen.
                Dim FileNum As Byte = FreeFile()
                FileOpen(FileNum, TxtRutDir1.Text & Explorador1.SelectedItems(0).Text, OpenMode.Binary, OpenAccess.Read)
                Dim LenTam As Long
                FileGet(FileNum, LenTam, 1)
                FileClose()
                lblTmñoArchivo.Text = "Tamaño: " & LenTam & " Bytes"
            End If
            picImg.Image.Dispose()
            picImg.Image = Nothing
            picImg.Image = Image.FromFile(Path.GetFullPath(TxtRutDir1.Text & Explorador1.SelectedItems(0).Text))

        Else
            lblNombre.Text = ""
            lblExt.Text = "Extención: "
            lblTmñoArchivo.Text = "Tamaño: "
            picImg.Image.Dispose()
            picImg.Image = Nothing
        End If
    End Sub
    Private Sub picImg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picImg.DoubleClick
        On Error Resume Next
        Explorador1.BackgroundImage.Dispose()
        ' The list keeps a copy of its own, since the preview's image is disposed on the next selection.
        ' An empty preview clears the background.
        If picImg.Image Is Nothing Then Explorador1.BackgroundImage = Nothing Else Explorador1.BackgroundImage = picImg.Image.Clone
    End Sub

    ''' <summary>
    ''' Stops and closes any current playback before opening and playing the selected file. The
    ''' string variables start as "0" through implicit conversion.
    ''' </summary>
    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        If Explorador1.SelectedItems.Count = 0 Then Exit Sub
        Dim result As String
        result = 0
        MP3Stop(result)
        result = 0
        MP3Close(result)
        result = TxtRutDir1.Text & Explorador1.SelectedItems(0).Text
        Dim aux As String
        aux = 0
        MP3Open(result, aux)
        aux = 0
        MP3Play(aux)
        lblTitulo.Text = lblNombre.Text
    End Sub
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Dim result As String
        result = 0
        MP3Stop(result)
        result = 0
        MP3Close(result)
        lblTitulo.Text = Nothing
    End Sub
    ''' <summary>
    ''' Chooses the action by the selected entry. A .cod file is decoded into its own folder. A
    ''' .ccod file is decoded into a folder named after it without the extension. Any other file is
    ''' encoded to the same name with .cod, so C:\d\x.txt gives C:\d\x.cod, and a folder is encoded
    ''' to its name plus .ccod.
    ''' </summary>
    Sub CodDecArch()
        Dim Pass As New frmClave
        Dim Prog As New Procesando
        GC.Collect()
        Pass.ShowDialog()
        Dim PClv2 As String = Pass.TextBox1.Text
        ' Aceptar left disabled by the key dialog counts as a cancel, and both forms are disposed.
        If Pass.btnAceptar.Enabled = False Then Pass.Dispose() : Prog.Dispose() : Exit Sub
        Pass.Dispose()
        Dim Ruta As String = TxtRutDir1.Text & Explorador1.SelectedItems(0).Text
        lblNombreArch = Prog.lblNombre
        lblTmñoArch = Prog.lblTmño
        Prog.Show()
        If File.Exists(Ruta) Then
            If ExtrEXT(Ruta) = ".cod" Then
                Prog.LblProgreso.Text = "Decodificando . . ."
                ' File calls pass the bars as PBPar, PBTot, while the folder calls pass PBTot,
                ' PBPar.
                DecodificarArchivo(Ruta, ExtrRutArch(Ruta), PClv2, Prog.PBPar, Prog.PBTot)
            ElseIf ExtrEXT(Ruta) = ".ccod" Then
                Prog.LblProgreso.Text = "Decodificando . . ."
                DecodificarCarpeta(Ruta, ExtrRutArch(Ruta) & Mid(ExtrNomArch(Ruta), 1, Len(ExtrNomArch(Ruta)) - Len(ExtrEXT(Ruta))), PClv2, Prog.PBTot, Prog.PBPar, False, Nothing)
            Else
                Prog.LblProgreso.Text = "Codificando . . ."
                CodificarArchivo(Ruta, ExtrRutArch(Ruta) & Mid(ExtrNomArch(Ruta), 1, Len(ExtrNomArch(Ruta)) - Len(ExtrEXT(Ruta))) & ".cod", PClv2, Prog.PBPar, Prog.PBTot)
            End If
        ElseIf Directory.Exists(TxtRutDir1.Text & Explorador1.SelectedItems(0).Text) Then
            Prog.LblProgreso.Text = "Codificando . . ."
            CodificarCarpeta(Ruta, ExtrRutArch(Ruta) & ExtrNomArch(Ruta) & ".ccod", PClv2, Prog.PBTot, Prog.PBPar)
        End If
        ' Both bars are forced to full, and the cancel button becomes the close button.
        Prog.PBTot.Value = Prog.PBTot.Maximum
        Prog.PBPar.Value = Prog.PBPar.Maximum
        Prog.LblProgreso.Text = "Proceso finalizado"
        Prog.btnCancelar.Text = "Aceptar"

    End Sub


    ''' <summary>
    ''' The worker is aborted first so it cannot call into controls being torn down. Then the
    ''' decoded copies in Temp and ArchTemp are removed.
    ''' </summary>
    Private Sub Principal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Hilo.IsAlive Then Hilo.Abort()
        EliminarDir(ExtrRutArch(Application.ExecutablePath) & "Temp")
        EliminarDir(ExtrRutArch(Application.ExecutablePath) & "ArchTemp\")
    End Sub

    ''' <summary>
    ''' The order matters: the welcome dialog, then plugins, which may close the form, then the
    ''' drive list and removal of temporary folders left from an earlier run, and last the worker
    ''' thread, given the lowest priority.
    ''' </summary>
    Private Sub Principal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Welcome As New Inicio
        Welcome.ShowDialog()
        Welcome.Dispose()
        CargarPluging()
        ' Without Plugins the window is already closed and disposed, and nothing more starts.
        If IsDisposed Then Exit Sub
        MiPC(Explorador1, IcoExpl1, TxtRutDir1)
        On Error Resume Next
        EliminarDir(ExtrRutArch(Application.ExecutablePath) & "Temp")
        EliminarDir(ExtrRutArch(Application.ExecutablePath) & "ArchTemp\")
        Hilo.Start()
        Hilo.Priority = Threading.ThreadPriority.Lowest
    End Sub

    ''' <summary>
    ''' A right-click opens the shell context menu for the folder shown, or for the selected drive
    ''' or entry. Inside an encoded folder the menu is refused.
    ''' </summary>
    Private Sub Explorador1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Explorador1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Not TxtRutDir1.Visible Then
                MsgBox("No existen opciones contextuales cuando se está explorando una carpeta codificada", MsgBoxStyle.Information, "Perdone las molestias")
                Exit Sub
            End If

            If Explorador1.SelectedItems.Count = 0 Then
                DoExplorerMenu(Handle, TxtRutDir1.Text, Cursor.Position.X, Cursor.Position.Y)
            ElseIf TxtRutDir1.Text = "Mi PC" Then
                DoExplorerMenu(Handle, Explorador1.SelectedItems(0).Text, Cursor.Position.X, Cursor.Position.Y)
            Else
                DoExplorerMenu(Handle, TxtRutDir1.Text & Explorador1.SelectedItems(0).Text, Cursor.Position.X, Cursor.Position.Y)
            End If
        End If
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        MsgBox("Codificador de archivos ValvaFen 2.2.6", MsgBoxStyle.Information)
    End Sub
End Class
