<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Principal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principal))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ContainerBar1 = New TD.SandBar.ContainerBar
        Me.ContainerBarClientPanel1 = New TD.SandBar.ContainerBarClientPanel
        Me.ListPortapales = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtCopiar = New System.Windows.Forms.RadioButton
        Me.rbtCortar = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTmñoArchivo = New System.Windows.Forms.Label
        Me.lblExt = New System.Windows.Forms.Label
        Me.imgCD = New System.Windows.Forms.PictureBox
        Me.btnStop = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblTitulo = New System.Windows.Forms.Label
        Me.btnPlay = New System.Windows.Forms.Button
        Me.lblNombre = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PanelTareas = New System.Windows.Forms.Panel
        Me.ContainerBar2 = New TD.SandBar.ContainerBar
        Me.ContainerBarClientPanel2 = New TD.SandBar.ContainerBarClientPanel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.picImg = New System.Windows.Forms.PictureBox
        Me.TxtRutDir1 = New System.Windows.Forms.TextBox
        Me.tmrReproductor = New System.Windows.Forms.Timer(Me.components)
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.BarradeHerramientas = New System.Windows.Forms.ImageList(Me.components)
        Me.Reloj = New System.Windows.Forms.Timer(Me.components)
        Me.Automatismos = New System.Windows.Forms.Timer(Me.components)
        Me.ArchCcod = New System.Windows.Forms.TextBox
        Me.leftSandBarDock = New TD.SandBar.ToolBarContainer
        Me.SandBarManager1 = New TD.SandBar.SandBarManager
        Me.bottomSandBarDock = New TD.SandBar.ToolBarContainer
        Me.rightSandBarDock = New TD.SandBar.ToolBarContainer
        Me.topSandBarDock = New TD.SandBar.ToolBarContainer
        Me.Explorador1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.IcoExpl1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenúContextualExplorador0 = New System.Windows.Forms.ContextMenu
        Me.cmnuCodDec0 = New System.Windows.Forms.MenuItem
        Me.cmnuCambiarNombre0 = New System.Windows.Forms.MenuItem
        Me.cmnuNuevaCarpeta0 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.cmnuEliminar0 = New System.Windows.Forms.MenuItem
        Me.TxtRutDirF = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PluginsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TbComboPlugins = New System.Windows.Forms.ToolStripComboBox
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TbRaiz = New System.Windows.Forms.ToolStripButton
        Me.TbArriba = New System.Windows.Forms.ToolStripButton
        Me.TbActualizar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TbRenombrar = New System.Windows.Forms.ToolStripButton
        Me.TbNuevaCarpeta = New System.Windows.Forms.ToolStripButton
        Me.TbExplorar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TbEliminar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TbCodDec = New System.Windows.Forms.ToolStripButton
        Me.SeleccioneElPluginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        Me.ContainerBar1.SuspendLayout()
        Me.ContainerBarClientPanel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.imgCD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelTareas.SuspendLayout()
        Me.ContainerBar2.SuspendLayout()
        Me.ContainerBarClientPanel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.ContainerBar1)
        Me.Panel1.Location = New System.Drawing.Point(772, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(16, 444)
        Me.Panel1.TabIndex = 23
        Me.Panel1.Visible = False
        '
        'ContainerBar1
        '
        Me.ContainerBar1.AddRemoveButtonsVisible = False
        Me.ContainerBar1.Closable = False
        Me.ContainerBar1.Controls.Add(Me.ContainerBarClientPanel1)
        Me.ContainerBar1.DrawActionsButton = False
        Me.ContainerBar1.Guid = New System.Guid("286ebdaa-a23e-428e-9447-ad8fff9f325e")
        Me.ContainerBar1.Location = New System.Drawing.Point(6, 0)
        Me.ContainerBar1.Movable = False
        Me.ContainerBar1.Name = "ContainerBar1"
        Me.ContainerBar1.Resizable = False
        Me.ContainerBar1.Size = New System.Drawing.Size(10, 444)
        Me.ContainerBar1.TabIndex = 0
        Me.ContainerBar1.Text = "Herramientas"
        '
        'ContainerBarClientPanel1
        '
        Me.ContainerBarClientPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.ContainerBarClientPanel1.Controls.Add(Me.ListPortapales)
        Me.ContainerBarClientPanel1.Controls.Add(Me.GroupBox2)
        Me.ContainerBarClientPanel1.Location = New System.Drawing.Point(3, 28)
        Me.ContainerBarClientPanel1.Name = "ContainerBarClientPanel1"
        Me.ContainerBarClientPanel1.Size = New System.Drawing.Size(4, 413)
        Me.ContainerBarClientPanel1.TabIndex = 0
        '
        'ListPortapales
        '
        Me.ListPortapales.AllowDrop = True
        Me.ListPortapales.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListPortapales.HorizontalScrollbar = True
        Me.ListPortapales.Location = New System.Drawing.Point(4, 8)
        Me.ListPortapales.Name = "ListPortapales"
        Me.ListPortapales.Size = New System.Drawing.Size(0, 264)
        Me.ListPortapales.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.rbtCopiar)
        Me.GroupBox2.Controls.Add(Me.rbtCortar)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 274)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(0, 128)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opciones:"
        '
        'rbtCopiar
        '
        Me.rbtCopiar.Checked = True
        Me.rbtCopiar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtCopiar.Location = New System.Drawing.Point(8, 60)
        Me.rbtCopiar.Name = "rbtCopiar"
        Me.rbtCopiar.Size = New System.Drawing.Size(140, 28)
        Me.rbtCopiar.TabIndex = 2
        Me.rbtCopiar.TabStop = True
        Me.rbtCopiar.Text = "Copiar del origen al destino (copiar y pegar)"
        '
        'rbtCortar
        '
        Me.rbtCortar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtCortar.Location = New System.Drawing.Point(8, 92)
        Me.rbtCortar.Name = "rbtCortar"
        Me.rbtCortar.Size = New System.Drawing.Size(140, 28)
        Me.rbtCortar.TabIndex = 1
        Me.rbtCortar.Text = "Mover del origen al destino (cortar y pegar)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Indique que desea que suceda al mover los archivos desde el portapapeles:"
        '
        'lblTmñoArchivo
        '
        Me.lblTmñoArchivo.Location = New System.Drawing.Point(8, 68)
        Me.lblTmñoArchivo.Name = "lblTmñoArchivo"
        Me.lblTmñoArchivo.Size = New System.Drawing.Size(136, 48)
        Me.lblTmñoArchivo.TabIndex = 3
        Me.lblTmñoArchivo.Text = "Tamaño:"
        '
        'lblExt
        '
        Me.lblExt.Location = New System.Drawing.Point(8, 48)
        Me.lblExt.Name = "lblExt"
        Me.lblExt.Size = New System.Drawing.Size(136, 16)
        Me.lblExt.TabIndex = 2
        Me.lblExt.Text = "Extención:"
        '
        'imgCD
        '
        Me.imgCD.Location = New System.Drawing.Point(8, 20)
        Me.imgCD.Name = "imgCD"
        Me.imgCD.Size = New System.Drawing.Size(32, 32)
        Me.imgCD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCD.TabIndex = 4
        Me.imgCD.TabStop = False
        Me.imgCD.Visible = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.SystemColors.Control
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStop.Location = New System.Drawing.Point(72, 56)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(56, 24)
        Me.btnStop.TabIndex = 2
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblTitulo)
        Me.GroupBox4.Controls.Add(Me.imgCD)
        Me.GroupBox4.Controls.Add(Me.btnStop)
        Me.GroupBox4.Controls.Add(Me.btnPlay)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 20)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(136, 88)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Audio:"
        '
        'lblTitulo
        '
        Me.lblTitulo.Location = New System.Drawing.Point(8, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(124, 32)
        Me.lblTitulo.TabIndex = 3
        '
        'btnPlay
        '
        Me.btnPlay.BackColor = System.Drawing.SystemColors.Control
        Me.btnPlay.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPlay.Location = New System.Drawing.Point(8, 56)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(56, 24)
        Me.btnPlay.TabIndex = 1
        Me.btnPlay.Text = "Play"
        Me.btnPlay.UseVisualStyleBackColor = False
        '
        'lblNombre
        '
        Me.lblNombre.Location = New System.Drawing.Point(8, 20)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(136, 24)
        Me.lblNombre.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblTmñoArchivo)
        Me.GroupBox1.Controls.Add(Me.lblExt)
        Me.GroupBox1.Controls.Add(Me.lblNombre)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(152, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Propiedades:"
        '
        'PanelTareas
        '
        Me.PanelTareas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelTareas.Controls.Add(Me.ContainerBar2)
        Me.PanelTareas.Location = New System.Drawing.Point(8, 96)
        Me.PanelTareas.Name = "PanelTareas"
        Me.PanelTareas.Size = New System.Drawing.Size(168, 446)
        Me.PanelTareas.TabIndex = 25
        '
        'ContainerBar2
        '
        Me.ContainerBar2.AddRemoveButtonsVisible = False
        Me.ContainerBar2.Closable = False
        Me.ContainerBar2.Controls.Add(Me.ContainerBarClientPanel2)
        Me.ContainerBar2.DrawActionsButton = False
        Me.ContainerBar2.Guid = New System.Guid("4bb94684-38ec-4e17-8c7f-3cc72d7f8e4c")
        Me.ContainerBar2.Location = New System.Drawing.Point(4, 0)
        Me.ContainerBar2.Movable = False
        Me.ContainerBar2.Name = "ContainerBar2"
        Me.ContainerBar2.Size = New System.Drawing.Size(164, 446)
        Me.ContainerBar2.TabIndex = 1
        Me.ContainerBar2.Text = "Tareas"
        '
        'ContainerBarClientPanel2
        '
        Me.ContainerBarClientPanel2.Controls.Add(Me.GroupBox3)
        Me.ContainerBarClientPanel2.Controls.Add(Me.GroupBox1)
        Me.ContainerBarClientPanel2.Location = New System.Drawing.Point(3, 28)
        Me.ContainerBarClientPanel2.Name = "ContainerBarClientPanel2"
        Me.ContainerBarClientPanel2.Size = New System.Drawing.Size(158, 415)
        Me.ContainerBarClientPanel2.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 136)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(152, 256)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Multimedia:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.picImg)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 116)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(136, 132)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Imagen:"
        '
        'picImg
        '
        Me.picImg.Location = New System.Drawing.Point(8, 16)
        Me.picImg.Name = "picImg"
        Me.picImg.Size = New System.Drawing.Size(124, 112)
        Me.picImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImg.TabIndex = 0
        Me.picImg.TabStop = False
        '
        'TxtRutDir1
        '
        Me.TxtRutDir1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRutDir1.Location = New System.Drawing.Point(8, 72)
        Me.TxtRutDir1.Name = "TxtRutDir1"
        Me.TxtRutDir1.Size = New System.Drawing.Size(780, 20)
        Me.TxtRutDir1.TabIndex = 16
        '
        'tmrReproductor
        '
        Me.tmrReproductor.Interval = 1000
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 548)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(792, 18)
        Me.StatusBar1.TabIndex = 24
        '
        'BarradeHerramientas
        '
        Me.BarradeHerramientas.ImageStream = CType(resources.GetObject("BarradeHerramientas.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.BarradeHerramientas.TransparentColor = System.Drawing.Color.Empty
        Me.BarradeHerramientas.Images.SetKeyName(0, "")
        Me.BarradeHerramientas.Images.SetKeyName(1, "")
        Me.BarradeHerramientas.Images.SetKeyName(2, "")
        Me.BarradeHerramientas.Images.SetKeyName(3, "")
        Me.BarradeHerramientas.Images.SetKeyName(4, "")
        Me.BarradeHerramientas.Images.SetKeyName(5, "")
        Me.BarradeHerramientas.Images.SetKeyName(6, "")
        Me.BarradeHerramientas.Images.SetKeyName(7, "")
        '
        'Reloj
        '
        Me.Reloj.Enabled = True
        Me.Reloj.Interval = 1000
        '
        'Automatismos
        '
        Me.Automatismos.Interval = 5000
        '
        'ArchCcod
        '
        Me.ArchCcod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ArchCcod.Location = New System.Drawing.Point(680, 72)
        Me.ArchCcod.Name = "ArchCcod"
        Me.ArchCcod.Size = New System.Drawing.Size(108, 20)
        Me.ArchCcod.TabIndex = 18
        Me.ArchCcod.Visible = False
        '
        'leftSandBarDock
        '
        Me.leftSandBarDock.Dock = System.Windows.Forms.DockStyle.Left
        Me.leftSandBarDock.Location = New System.Drawing.Point(0, 24)
        Me.leftSandBarDock.Manager = Me.SandBarManager1
        Me.leftSandBarDock.Name = "leftSandBarDock"
        Me.leftSandBarDock.Size = New System.Drawing.Size(0, 542)
        Me.leftSandBarDock.TabIndex = 19
        '
        'SandBarManager1
        '
        Me.SandBarManager1.BottomContainer = Me.bottomSandBarDock
        Me.SandBarManager1.LeftContainer = Me.leftSandBarDock
        Me.SandBarManager1.OwnerForm = Me
        Me.SandBarManager1.RightContainer = Me.rightSandBarDock
        Me.SandBarManager1.TopContainer = Me.topSandBarDock
        '
        'bottomSandBarDock
        '
        Me.bottomSandBarDock.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bottomSandBarDock.Location = New System.Drawing.Point(0, 566)
        Me.bottomSandBarDock.Manager = Me.SandBarManager1
        Me.bottomSandBarDock.Name = "bottomSandBarDock"
        Me.bottomSandBarDock.Size = New System.Drawing.Size(792, 0)
        Me.bottomSandBarDock.TabIndex = 21
        '
        'rightSandBarDock
        '
        Me.rightSandBarDock.Dock = System.Windows.Forms.DockStyle.Right
        Me.rightSandBarDock.Location = New System.Drawing.Point(792, 24)
        Me.rightSandBarDock.Manager = Me.SandBarManager1
        Me.rightSandBarDock.Name = "rightSandBarDock"
        Me.rightSandBarDock.Size = New System.Drawing.Size(0, 542)
        Me.rightSandBarDock.TabIndex = 20
        '
        'topSandBarDock
        '
        Me.topSandBarDock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.topSandBarDock.Location = New System.Drawing.Point(0, 0)
        Me.topSandBarDock.Manager = Me.SandBarManager1
        Me.topSandBarDock.Name = "topSandBarDock"
        Me.topSandBarDock.Size = New System.Drawing.Size(792, 0)
        Me.topSandBarDock.TabIndex = 22
        '
        'Explorador1
        '
        Me.Explorador1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Explorador1.BackgroundImageTiled = True
        Me.Explorador1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.Explorador1.LargeImageList = Me.IcoExpl1
        Me.Explorador1.Location = New System.Drawing.Point(180, 96)
        Me.Explorador1.Name = "Explorador1"
        Me.Explorador1.Size = New System.Drawing.Size(607, 444)
        Me.Explorador1.SmallImageList = Me.IcoExpl1
        Me.Explorador1.TabIndex = 26
        Me.Explorador1.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nombre"
        Me.ColumnHeader1.Width = 200
        '
        'IcoExpl1
        '
        Me.IcoExpl1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.IcoExpl1.ImageSize = New System.Drawing.Size(32, 32)
        Me.IcoExpl1.TransparentColor = System.Drawing.Color.Empty
        '
        'MenúContextualExplorador0
        '
        Me.MenúContextualExplorador0.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCodDec0, Me.cmnuCambiarNombre0, Me.cmnuNuevaCarpeta0, Me.MenuItem5, Me.cmnuEliminar0})
        '
        'cmnuCodDec0
        '
        Me.cmnuCodDec0.Index = 0
        Me.cmnuCodDec0.Text = "Codificar / Decodificar"
        '
        'cmnuCambiarNombre0
        '
        Me.cmnuCambiarNombre0.Index = 1
        Me.cmnuCambiarNombre0.Text = "Cambiar Nombre"
        '
        'cmnuNuevaCarpeta0
        '
        Me.cmnuNuevaCarpeta0.Index = 2
        Me.cmnuNuevaCarpeta0.Text = "Nueva Carpeta"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'cmnuEliminar0
        '
        Me.cmnuEliminar0.Index = 4
        Me.cmnuEliminar0.Text = "Eliminar"
        '
        'TxtRutDirF
        '
        Me.TxtRutDirF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRutDirF.Location = New System.Drawing.Point(76, 72)
        Me.TxtRutDirF.Name = "TxtRutDirF"
        Me.TxtRutDirF.Size = New System.Drawing.Size(100, 20)
        Me.TxtRutDirF.TabIndex = 27
        Me.TxtRutDirF.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HerramientasToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 28
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PluginsToolStripMenuItem})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.HerramientasToolStripMenuItem.Text = "Herramientas"
        '
        'PluginsToolStripMenuItem
        '
        Me.PluginsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeleccioneElPluginToolStripMenuItem, Me.TbComboPlugins})
        Me.PluginsToolStripMenuItem.Name = "PluginsToolStripMenuItem"
        Me.PluginsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PluginsToolStripMenuItem.Text = "Plugins"
        '
        'TbComboPlugins
        '
        Me.TbComboPlugins.Name = "TbComboPlugins"
        Me.TbComboPlugins.Size = New System.Drawing.Size(200, 21)
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcercaDeToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de ..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbRaiz, Me.TbArriba, Me.TbActualizar, Me.ToolStripSeparator1, Me.TbRenombrar, Me.TbNuevaCarpeta, Me.TbExplorar, Me.ToolStripSeparator2, Me.TbEliminar, Me.ToolStripSeparator3, Me.TbCodDec})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 39)
        Me.ToolStrip1.TabIndex = 29
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TbRaiz
        '
        Me.TbRaiz.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbRaiz.Image = CType(resources.GetObject("TbRaiz.Image"), System.Drawing.Image)
        Me.TbRaiz.ImageTransparentColor = System.Drawing.Color.Black
        Me.TbRaiz.Name = "TbRaiz"
        Me.TbRaiz.Size = New System.Drawing.Size(36, 36)
        Me.TbRaiz.Text = "Raiz"
        '
        'TbArriba
        '
        Me.TbArriba.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbArriba.Image = CType(resources.GetObject("TbArriba.Image"), System.Drawing.Image)
        Me.TbArriba.ImageTransparentColor = System.Drawing.Color.White
        Me.TbArriba.Name = "TbArriba"
        Me.TbArriba.Size = New System.Drawing.Size(36, 36)
        Me.TbArriba.Text = "Arriba"
        '
        'TbActualizar
        '
        Me.TbActualizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbActualizar.Image = CType(resources.GetObject("TbActualizar.Image"), System.Drawing.Image)
        Me.TbActualizar.ImageTransparentColor = System.Drawing.Color.Black
        Me.TbActualizar.Name = "TbActualizar"
        Me.TbActualizar.Size = New System.Drawing.Size(36, 36)
        Me.TbActualizar.Text = "Actualizar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'TbRenombrar
        '
        Me.TbRenombrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbRenombrar.Image = CType(resources.GetObject("TbRenombrar.Image"), System.Drawing.Image)
        Me.TbRenombrar.ImageTransparentColor = System.Drawing.Color.Black
        Me.TbRenombrar.Name = "TbRenombrar"
        Me.TbRenombrar.Size = New System.Drawing.Size(36, 36)
        Me.TbRenombrar.Text = "Cambiar Nombre"
        '
        'TbNuevaCarpeta
        '
        Me.TbNuevaCarpeta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbNuevaCarpeta.Image = CType(resources.GetObject("TbNuevaCarpeta.Image"), System.Drawing.Image)
        Me.TbNuevaCarpeta.ImageTransparentColor = System.Drawing.Color.Black
        Me.TbNuevaCarpeta.Name = "TbNuevaCarpeta"
        Me.TbNuevaCarpeta.Size = New System.Drawing.Size(36, 36)
        Me.TbNuevaCarpeta.Text = "Crear carpeta"
        '
        'TbExplorar
        '
        Me.TbExplorar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbExplorar.Image = CType(resources.GetObject("TbExplorar.Image"), System.Drawing.Image)
        Me.TbExplorar.ImageTransparentColor = System.Drawing.Color.Black
        Me.TbExplorar.Name = "TbExplorar"
        Me.TbExplorar.Size = New System.Drawing.Size(36, 36)
        Me.TbExplorar.Text = "Explorar con windows"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TbEliminar
        '
        Me.TbEliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbEliminar.Image = CType(resources.GetObject("TbEliminar.Image"), System.Drawing.Image)
        Me.TbEliminar.ImageTransparentColor = System.Drawing.Color.Black
        Me.TbEliminar.Name = "TbEliminar"
        Me.TbEliminar.Size = New System.Drawing.Size(36, 36)
        Me.TbEliminar.Text = "Eliminar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'TbCodDec
        '
        Me.TbCodDec.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbCodDec.Image = CType(resources.GetObject("TbCodDec.Image"), System.Drawing.Image)
        Me.TbCodDec.ImageTransparentColor = System.Drawing.Color.Black
        Me.TbCodDec.Name = "TbCodDec"
        Me.TbCodDec.Size = New System.Drawing.Size(36, 36)
        Me.TbCodDec.Text = "Codificar / Decodificar"
        '
        'SeleccioneElPluginToolStripMenuItem
        '
        Me.SeleccioneElPluginToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SeleccioneElPluginToolStripMenuItem.Name = "SeleccioneElPluginToolStripMenuItem"
        Me.SeleccioneElPluginToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.SeleccioneElPluginToolStripMenuItem.Text = "Seleccione el plugin que quiere iniciar:"
        '
        'Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtRutDirF)
        Me.Controls.Add(Me.Explorador1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelTareas)
        Me.Controls.Add(Me.TxtRutDir1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ArchCcod)
        Me.Controls.Add(Me.leftSandBarDock)
        Me.Controls.Add(Me.rightSandBarDock)
        Me.Controls.Add(Me.topSandBarDock)
        Me.Controls.Add(Me.bottomSandBarDock)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Codificador de archivos ValvaFen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.ContainerBar1.ResumeLayout(False)
        Me.ContainerBarClientPanel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.imgCD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelTareas.ResumeLayout(False)
        Me.ContainerBar2.ResumeLayout(False)
        Me.ContainerBarClientPanel2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.picImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ContainerBar1 As TD.SandBar.ContainerBar
    Friend WithEvents ContainerBarClientPanel1 As TD.SandBar.ContainerBarClientPanel
    Friend WithEvents ListPortapales As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtCopiar As System.Windows.Forms.RadioButton
    Friend WithEvents rbtCortar As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTmñoArchivo As System.Windows.Forms.Label
    Friend WithEvents lblExt As System.Windows.Forms.Label
    Friend WithEvents imgCD As System.Windows.Forms.PictureBox
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelTareas As System.Windows.Forms.Panel
    Friend WithEvents ContainerBar2 As TD.SandBar.ContainerBar
    Friend WithEvents ContainerBarClientPanel2 As TD.SandBar.ContainerBarClientPanel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents picImg As System.Windows.Forms.PictureBox
    Friend WithEvents TxtRutDir1 As System.Windows.Forms.TextBox
    Friend WithEvents tmrReproductor As System.Windows.Forms.Timer
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents BarradeHerramientas As System.Windows.Forms.ImageList
    Friend WithEvents Reloj As System.Windows.Forms.Timer
    Friend WithEvents Automatismos As System.Windows.Forms.Timer
    Friend WithEvents ArchCcod As System.Windows.Forms.TextBox
    Friend WithEvents leftSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents SandBarManager1 As TD.SandBar.SandBarManager
    Friend WithEvents bottomSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents rightSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents topSandBarDock As TD.SandBar.ToolBarContainer
    Friend WithEvents MenúContextualExplorador0 As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnuCodDec0 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuCambiarNombre0 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuNuevaCarpeta0 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuEliminar0 As System.Windows.Forms.MenuItem
    Friend WithEvents IcoExpl1 As System.Windows.Forms.ImageList
    Friend WithEvents Explorador1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtRutDirF As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TbArriba As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbActualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbRenombrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbNuevaCarpeta As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbExplorar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TbCodDec As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbRaiz As System.Windows.Forms.ToolStripButton
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PluginsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbComboPlugins As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents SeleccioneElPluginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
