Imports Codificador_de_Archivos

' A plug-in that records its call, so that no message box waits. Its assembly, this one, is what the
' test puts into a Plugins folder.
Public Class PluginDePrueba
    Implements Interfaz.IPlugin

    ''' <summary>
    ''' The joined arguments are stored in the current AppDomain, where the test reads them back
    ''' after the call.
    ''' </summary>
    Public Function Accion(ByVal Parametro1 As String, ByVal Parametro2 As String) As Boolean Implements Interfaz.IPlugin.Accion
        AppDomain.CurrentDomain.SetData("Accion", Parametro1 & Parametro2)
        Return True
    End Function
End Class

Public Class PluginsTests

    <Fact>
    Public Sub UnPluginDeLaCarpetaSeListaYAlElegirloSeLlamaAccion()
        ' The parent of the new Plugins folder acts as the application folder that is given to
        ' Principal.
        Dim Aplicacion As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "app" & Guid.NewGuid.ToString("N"), "Plugins")).Parent.FullName
        ' This test assembly is copied as the plug-in library because it holds PluginDePrueba.
        File.Copy(GetType(PluginDePrueba).Assembly.Location, Path.Combine(Aplicacion, "Plugins", "PluginDePrueba.dll"))
        ' The interface assembly defines IPlugin but has no class that implements it.
        File.Copy(GetType(Interfaz.IPlugin).Assembly.Location, Path.Combine(Aplicacion, "Plugins", "SinPlugin.dll"))
        Using Ventana As New Principal
            Dim Privado As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
            ' The private field is set by reflection so that CargarPlugins reads the temporary
            ' Plugins folder; plug-ins are loaded before the combo is filled.
            GetType(Principal).GetField("pathAplicacion", Privado).SetValue(Ventana, Aplicacion)
            Assert.True(GetType(Principal).GetMethod("CargarPlugins", Privado).Invoke(Ventana, Nothing))
            Assert.True(GetType(Principal).GetMethod("CargarComboBox", Privado).Invoke(Ventana, Nothing))
            ' Setting SelectedItem is the only step between loading and the Accion check, so the
            ' selection is what runs the plug-in.
            Dim Elegir = Sub(Nombre As String) Ventana.TbComboPlugins.SelectedItem = Ventana.TbComboPlugins.Items.Cast(Of Object).Single(Function(i) i.ToString = Nombre)

            Elegir("PluginDePrueba.dll")
            Assert.Equal("AB", AppDomain.CurrentDomain.GetData("Accion"))

            ' A library with no plug-in in it runs nothing, not the one chosen before.
            AppDomain.CurrentDomain.SetData("Accion", Nothing)
            Elegir("SinPlugin.dll")
        End Using

        ' This is checked after the window is disposed, so nothing from the selection of
        ' SinPlugin.dll can still run later.
        Assert.Null(AppDomain.CurrentDomain.GetData("Accion"))
    End Sub

End Class

Public Class ClaveTests

    <Fact>
    Public Sub AceptarSoloSeHabilitaConUnaContraseña()
        Using Clave As New frmClave
            ' TextChanged has not fired yet, so the button starts out disabled from the form's own
            ' setup.
            Assert.False(Clave.btnAceptar.Enabled)
            Clave.TextBox1.Text = "x"
            Assert.True(Clave.btnAceptar.Enabled)
            Clave.TextBox1.Text = ""
            Assert.False(Clave.btnAceptar.Enabled)
        End Using
    End Sub

End Class
