Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIPrincipal))
        Me.dlgAbrirFichero = New System.Windows.Forms.OpenFileDialog()
        Me.dlgGrabaBuffer = New System.Windows.Forms.SaveFileDialog()
        Me.tmrAdquisicionDemandaActivaTareas = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAdquisicionAutoInicioActiva = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUSBDRVRapidosMuestra = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAdquisicionDemandaTemporizadorActividad = New System.Windows.Forms.Timer(Me.components)
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.cmdtbSalida = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAbrir = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbAdqPropiedades = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbAdqInicia = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAdqGraba = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAdqNavAtrasX = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAdqNavAtras = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAdqNavDelante = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAdqNavDelanteX = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAdqPara = New System.Windows.Forms.ToolStripButton()
        Me.tscPrincipal = New System.Windows.Forms.ToolStripContainer()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcAbrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcGuardaConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcAperturaAutomatica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdquisicion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqModo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqModoInstantaneo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqModoDemanda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivoGrabacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivoSerie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivoUSBDRV = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivoTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdqInicia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGraba = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqNavAtrasX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqNavAtras = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqNavDelante = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqNavDelanteX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqPara = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdqPropiedades = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGrabaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerMotorAnalisis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerMotorAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVentana = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenTituloHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenTituloVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenCascada = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVenArrastre = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAyuBorrarLicencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssBarraEstado = New System.Windows.Forms.StatusStrip()
        Me.tsslAdquisicionModo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionDispositivo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionEstado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionInstantaneoMuestrasMaximas = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionInstantaneoMuestrasReales = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionDemamandaProximoDato = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslMensajes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.tscPrincipal.ContentPanel.SuspendLayout()
        Me.tscPrincipal.TopToolStripPanel.SuspendLayout()
        Me.tscPrincipal.SuspendLayout()
        Me.mnuPrincipal.SuspendLayout()
        Me.ssBarraEstado.SuspendLayout()
        Me.SuspendLayout()
        '
        'dlgAbrirFichero
        '
        Me.dlgAbrirFichero.CheckFileExists = False
        Me.dlgAbrirFichero.RestoreDirectory = True
        '
        'dlgGrabaBuffer
        '
        Me.dlgGrabaBuffer.FileName = "doc1"
        '
        'tmrAdquisicionAutoInicioActiva
        '
        Me.tmrAdquisicionAutoInicioActiva.Interval = 2000
        '
        'tmrAdquisicionDemandaTemporizadorActividad
        '
        Me.tmrAdquisicionDemandaTemporizadorActividad.Interval = 1000
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtbSalida, Me.cmdtbGuion1, Me.cmdtbNuevo, Me.cmdtbAbrir, Me.cmdtbGuion2, Me.cmdtbAdqPropiedades, Me.cmdtbGuion3, Me.cmdtbAdqInicia, Me.cmdtbAdqGraba, Me.cmdtbAdqNavAtrasX, Me.cmdtbAdqNavAtras, Me.cmdtbAdqNavDelante, Me.cmdtbAdqNavDelanteX, Me.cmdtbAdqPara})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(283, 25)
        Me.tsBarraHerramientas.TabIndex = 9
        '
        'cmdtbSalida
        '
        Me.cmdtbSalida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbSalida.Image = CType(resources.GetObject("cmdtbSalida.Image"), System.Drawing.Image)
        Me.cmdtbSalida.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbSalida.Name = "cmdtbSalida"
        Me.cmdtbSalida.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbSalida.Text = "cmdtbSalida"
        Me.cmdtbSalida.ToolTipText = "Salir Aplicación"
        '
        'cmdtbGuion1
        '
        Me.cmdtbGuion1.Name = "cmdtbGuion1"
        Me.cmdtbGuion1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbNuevo
        '
        Me.cmdtbNuevo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNuevo.Image = CType(resources.GetObject("cmdtbNuevo.Image"), System.Drawing.Image)
        Me.cmdtbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNuevo.Name = "cmdtbNuevo"
        Me.cmdtbNuevo.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNuevo.Text = "ToolStripButton2"
        Me.cmdtbNuevo.ToolTipText = "Documento Nuevo"
        '
        'cmdtbAbrir
        '
        Me.cmdtbAbrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAbrir.Image = CType(resources.GetObject("cmdtbAbrir.Image"), System.Drawing.Image)
        Me.cmdtbAbrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAbrir.Name = "cmdtbAbrir"
        Me.cmdtbAbrir.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAbrir.Text = "ToolStripButton3"
        Me.cmdtbAbrir.ToolTipText = "Abrir"
        '
        'cmdtbGuion2
        '
        Me.cmdtbGuion2.Name = "cmdtbGuion2"
        Me.cmdtbGuion2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbAdqPropiedades
        '
        Me.cmdtbAdqPropiedades.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqPropiedades.Image = CType(resources.GetObject("cmdtbAdqPropiedades.Image"), System.Drawing.Image)
        Me.cmdtbAdqPropiedades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqPropiedades.Name = "cmdtbAdqPropiedades"
        Me.cmdtbAdqPropiedades.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqPropiedades.Text = "ToolStripButton4"
        Me.cmdtbAdqPropiedades.ToolTipText = "Propiedades Adquisición"
        '
        'cmdtbGuion3
        '
        Me.cmdtbGuion3.Name = "cmdtbGuion3"
        Me.cmdtbGuion3.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbAdqInicia
        '
        Me.cmdtbAdqInicia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqInicia.Image = CType(resources.GetObject("cmdtbAdqInicia.Image"), System.Drawing.Image)
        Me.cmdtbAdqInicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqInicia.Name = "cmdtbAdqInicia"
        Me.cmdtbAdqInicia.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqInicia.ToolTipText = "Inicia Adquisición"
        '
        'cmdtbAdqGraba
        '
        Me.cmdtbAdqGraba.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqGraba.Image = CType(resources.GetObject("cmdtbAdqGraba.Image"), System.Drawing.Image)
        Me.cmdtbAdqGraba.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqGraba.Name = "cmdtbAdqGraba"
        Me.cmdtbAdqGraba.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqGraba.ToolTipText = "Graba Adquisición"
        '
        'cmdtbAdqNavAtrasX
        '
        Me.cmdtbAdqNavAtrasX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqNavAtrasX.Image = CType(resources.GetObject("cmdtbAdqNavAtrasX.Image"), System.Drawing.Image)
        Me.cmdtbAdqNavAtrasX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqNavAtrasX.Name = "cmdtbAdqNavAtrasX"
        Me.cmdtbAdqNavAtrasX.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqNavAtrasX.ToolTipText = "x"
        '
        'cmdtbAdqNavAtras
        '
        Me.cmdtbAdqNavAtras.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqNavAtras.Image = CType(resources.GetObject("cmdtbAdqNavAtras.Image"), System.Drawing.Image)
        Me.cmdtbAdqNavAtras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqNavAtras.Name = "cmdtbAdqNavAtras"
        Me.cmdtbAdqNavAtras.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqNavAtras.ToolTipText = "x"
        '
        'cmdtbAdqNavDelante
        '
        Me.cmdtbAdqNavDelante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqNavDelante.Image = CType(resources.GetObject("cmdtbAdqNavDelante.Image"), System.Drawing.Image)
        Me.cmdtbAdqNavDelante.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqNavDelante.Name = "cmdtbAdqNavDelante"
        Me.cmdtbAdqNavDelante.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqNavDelante.ToolTipText = "x"
        '
        'cmdtbAdqNavDelanteX
        '
        Me.cmdtbAdqNavDelanteX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqNavDelanteX.Image = CType(resources.GetObject("cmdtbAdqNavDelanteX.Image"), System.Drawing.Image)
        Me.cmdtbAdqNavDelanteX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqNavDelanteX.Name = "cmdtbAdqNavDelanteX"
        Me.cmdtbAdqNavDelanteX.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqNavDelanteX.ToolTipText = "x"
        '
        'cmdtbAdqPara
        '
        Me.cmdtbAdqPara.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAdqPara.Image = CType(resources.GetObject("cmdtbAdqPara.Image"), System.Drawing.Image)
        Me.cmdtbAdqPara.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAdqPara.Name = "cmdtbAdqPara"
        Me.cmdtbAdqPara.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAdqPara.ToolTipText = "Para Adquisición"
        '
        'tscPrincipal
        '
        '
        'tscPrincipal.ContentPanel
        '
        Me.tscPrincipal.ContentPanel.Controls.Add(Me.tsBarraHerramientas)
        Me.tscPrincipal.ContentPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.tscPrincipal.ContentPanel.Size = New System.Drawing.Size(802, 26)
        Me.tscPrincipal.Dock = System.Windows.Forms.DockStyle.Top
        Me.tscPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tscPrincipal.Name = "tscPrincipal"
        Me.tscPrincipal.Size = New System.Drawing.Size(802, 50)
        Me.tscPrincipal.TabIndex = 15
        '
        'tscPrincipal.TopToolStripPanel
        '
        Me.tscPrincipal.TopToolStripPanel.Controls.Add(Me.mnuPrincipal)
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuAdquisicion, Me.mnuHerramientas, Me.mnuVentana, Me.mnuAyuda})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.MdiWindowListItem = Me.mnuVentana
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(802, 24)
        Me.mnuPrincipal.TabIndex = 13
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcAbrir, Me.mnuArcNuevo, Me.mnuArcGuion01, Me.mnuArcGuardaConfiguracion, Me.mnuArcAperturaAutomatica, Me.mnuArcGuion02, Me.mnuArcSalir})
        Me.mnuArchivo.MergeIndex = 0
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcAbrir
        '
        Me.mnuArcAbrir.MergeIndex = 0
        Me.mnuArcAbrir.Name = "mnuArcAbrir"
        Me.mnuArcAbrir.Size = New System.Drawing.Size(187, 22)
        Me.mnuArcAbrir.Text = "&Abrir"
        '
        'mnuArcNuevo
        '
        Me.mnuArcNuevo.MergeIndex = 1
        Me.mnuArcNuevo.Name = "mnuArcNuevo"
        Me.mnuArcNuevo.Size = New System.Drawing.Size(187, 22)
        Me.mnuArcNuevo.Text = "&Nuevo"
        '
        'mnuArcGuion01
        '
        Me.mnuArcGuion01.MergeIndex = 20
        Me.mnuArcGuion01.Name = "mnuArcGuion01"
        Me.mnuArcGuion01.Size = New System.Drawing.Size(184, 6)
        '
        'mnuArcGuardaConfiguracion
        '
        Me.mnuArcGuardaConfiguracion.MergeIndex = 21
        Me.mnuArcGuardaConfiguracion.Name = "mnuArcGuardaConfiguracion"
        Me.mnuArcGuardaConfiguracion.Size = New System.Drawing.Size(187, 22)
        Me.mnuArcGuardaConfiguracion.Text = "&Guarda configuración"
        '
        'mnuArcAperturaAutomatica
        '
        Me.mnuArcAperturaAutomatica.MergeIndex = 22
        Me.mnuArcAperturaAutomatica.Name = "mnuArcAperturaAutomatica"
        Me.mnuArcAperturaAutomatica.Size = New System.Drawing.Size(187, 22)
        Me.mnuArcAperturaAutomatica.Text = "Ap&ertura Automática"
        '
        'mnuArcGuion02
        '
        Me.mnuArcGuion02.BackColor = System.Drawing.SystemColors.Control
        Me.mnuArcGuion02.MergeIndex = 23
        Me.mnuArcGuion02.Name = "mnuArcGuion02"
        Me.mnuArcGuion02.Size = New System.Drawing.Size(184, 6)
        '
        'mnuArcSalir
        '
        Me.mnuArcSalir.MergeIndex = 24
        Me.mnuArcSalir.Name = "mnuArcSalir"
        Me.mnuArcSalir.Size = New System.Drawing.Size(187, 22)
        Me.mnuArcSalir.Text = "&Salir"
        '
        'mnuAdquisicion
        '
        Me.mnuAdquisicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdqModo, Me.mnuAdqDispositivo, Me.mnuAdqDispositivoTest, Me.mnuAdqGuion01, Me.mnuAdqInicia, Me.mnuAdqGraba, Me.mnuAdqNavAtrasX, Me.mnuAdqNavAtras, Me.mnuAdqNavDelante, Me.mnuAdqNavDelanteX, Me.mnuAdqPara, Me.mnuAdqGuion02, Me.mnuAdqPropiedades, Me.mnuAdqGrabaciones})
        Me.mnuAdquisicion.MergeIndex = 1
        Me.mnuAdquisicion.Name = "mnuAdquisicion"
        Me.mnuAdquisicion.Size = New System.Drawing.Size(72, 20)
        Me.mnuAdquisicion.Text = "&Adquisición"
        '
        'mnuAdqModo
        '
        Me.mnuAdqModo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdqModoInstantaneo, Me.mnuAdqModoDemanda})
        Me.mnuAdqModo.Name = "mnuAdqModo"
        Me.mnuAdqModo.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqModo.Text = "&Modo"
        '
        'mnuAdqModoInstantaneo
        '
        Me.mnuAdqModoInstantaneo.Name = "mnuAdqModoInstantaneo"
        Me.mnuAdqModoInstantaneo.Size = New System.Drawing.Size(144, 22)
        Me.mnuAdqModoInstantaneo.Text = "&Instantáneo"
        '
        'mnuAdqModoDemanda
        '
        Me.mnuAdqModoDemanda.Name = "mnuAdqModoDemanda"
        Me.mnuAdqModoDemanda.Size = New System.Drawing.Size(144, 22)
        Me.mnuAdqModoDemanda.Text = "&Demanda"
        '
        'mnuAdqDispositivo
        '
        Me.mnuAdqDispositivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdqDispositivoGrabacion, Me.mnuAdqDispositivoSerie, Me.mnuAdqDispositivoUSBDRV})
        Me.mnuAdqDispositivo.Name = "mnuAdqDispositivo"
        Me.mnuAdqDispositivo.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqDispositivo.Text = "&Dispositivo"
        '
        'mnuAdqDispositivoGrabacion
        '
        Me.mnuAdqDispositivoGrabacion.Name = "mnuAdqDispositivoGrabacion"
        Me.mnuAdqDispositivoGrabacion.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoGrabacion.Text = "&Grabación"
        '
        'mnuAdqDispositivoSerie
        '
        Me.mnuAdqDispositivoSerie.Name = "mnuAdqDispositivoSerie"
        Me.mnuAdqDispositivoSerie.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoSerie.Text = "&Serie"
        '
        'mnuAdqDispositivoUSBDRV
        '
        Me.mnuAdqDispositivoUSBDRV.Name = "mnuAdqDispositivoUSBDRV"
        Me.mnuAdqDispositivoUSBDRV.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoUSBDRV.Text = "US&B-DRV"
        '
        'mnuAdqDispositivoTest
        '
        Me.mnuAdqDispositivoTest.Name = "mnuAdqDispositivoTest"
        Me.mnuAdqDispositivoTest.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqDispositivoTest.Text = "&Test Dispositivo"
        '
        'mnuAdqGuion01
        '
        Me.mnuAdqGuion01.Name = "mnuAdqGuion01"
        Me.mnuAdqGuion01.Size = New System.Drawing.Size(157, 6)
        '
        'mnuAdqInicia
        '
        Me.mnuAdqInicia.Name = "mnuAdqInicia"
        Me.mnuAdqInicia.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuAdqInicia.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqInicia.Text = "&Inicia"
        '
        'mnuAdqGraba
        '
        Me.mnuAdqGraba.Name = "mnuAdqGraba"
        Me.mnuAdqGraba.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuAdqGraba.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqGraba.Text = "&Graba"
        '
        'mnuAdqNavAtrasX
        '
        Me.mnuAdqNavAtrasX.Name = "mnuAdqNavAtrasX"
        Me.mnuAdqNavAtrasX.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavAtrasX.Text = "&Atrás X"
        '
        'mnuAdqNavAtras
        '
        Me.mnuAdqNavAtras.Name = "mnuAdqNavAtras"
        Me.mnuAdqNavAtras.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavAtras.Text = "A&trás"
        '
        'mnuAdqNavDelante
        '
        Me.mnuAdqNavDelante.Name = "mnuAdqNavDelante"
        Me.mnuAdqNavDelante.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavDelante.Text = "Delante"
        '
        'mnuAdqNavDelanteX
        '
        Me.mnuAdqNavDelanteX.Name = "mnuAdqNavDelanteX"
        Me.mnuAdqNavDelanteX.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavDelanteX.Text = "Delante X"
        '
        'mnuAdqPara
        '
        Me.mnuAdqPara.Name = "mnuAdqPara"
        Me.mnuAdqPara.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuAdqPara.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqPara.Text = "&Para"
        '
        'mnuAdqGuion02
        '
        Me.mnuAdqGuion02.Name = "mnuAdqGuion02"
        Me.mnuAdqGuion02.Size = New System.Drawing.Size(157, 6)
        '
        'mnuAdqPropiedades
        '
        Me.mnuAdqPropiedades.Name = "mnuAdqPropiedades"
        Me.mnuAdqPropiedades.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqPropiedades.Text = "&Propiedades"
        '
        'mnuAdqGrabaciones
        '
        Me.mnuAdqGrabaciones.Name = "mnuAdqGrabaciones"
        Me.mnuAdqGrabaciones.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqGrabaciones.Text = "G&rabaciones"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHerMotorAnalisis, Me.mnuHerMotorAccess})
        Me.mnuHerramientas.MergeIndex = 6
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuHerMotorAnalisis
        '
        Me.mnuHerMotorAnalisis.MergeIndex = 20
        Me.mnuHerMotorAnalisis.Name = "mnuHerMotorAnalisis"
        Me.mnuHerMotorAnalisis.Size = New System.Drawing.Size(204, 22)
        Me.mnuHerMotorAnalisis.Text = "&Análisis Fichero Datos"
        '
        'mnuHerMotorAccess
        '
        Me.mnuHerMotorAccess.MergeIndex = 221
        Me.mnuHerMotorAccess.Name = "mnuHerMotorAccess"
        Me.mnuHerMotorAccess.Size = New System.Drawing.Size(204, 22)
        Me.mnuHerMotorAccess.Text = "&Grabación <> BD Access"
        '
        'mnuVentana
        '
        Me.mnuVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVenTituloHorizontal, Me.mnuVenTituloVertical, Me.mnuVenCascada, Me.mnuVenArrastre})
        Me.mnuVentana.MergeIndex = 7
        Me.mnuVentana.Name = "mnuVentana"
        Me.mnuVentana.Size = New System.Drawing.Size(59, 20)
        Me.mnuVentana.Text = "Ve&ntana"
        '
        'mnuVenTituloHorizontal
        '
        Me.mnuVenTituloHorizontal.Name = "mnuVenTituloHorizontal"
        Me.mnuVenTituloHorizontal.Size = New System.Drawing.Size(162, 22)
        Me.mnuVenTituloHorizontal.Text = "&Título Horizontal"
        '
        'mnuVenTituloVertical
        '
        Me.mnuVenTituloVertical.Name = "mnuVenTituloVertical"
        Me.mnuVenTituloVertical.Size = New System.Drawing.Size(162, 22)
        Me.mnuVenTituloVertical.Text = "T&ítulo Vertical"
        '
        'mnuVenCascada
        '
        Me.mnuVenCascada.Name = "mnuVenCascada"
        Me.mnuVenCascada.Size = New System.Drawing.Size(162, 22)
        Me.mnuVenCascada.Text = "&Cascada"
        '
        'mnuVenArrastre
        '
        Me.mnuVenArrastre.Name = "mnuVenArrastre"
        Me.mnuVenArrastre.Size = New System.Drawing.Size(162, 22)
        Me.mnuVenArrastre.Text = "&Arrastre"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAyuAcercaDe, Me.mnuAyuGuion01, Me.mnuAyuBorrarLicencia})
        Me.mnuAyuda.MergeIndex = 8
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(50, 20)
        Me.mnuAyuda.Text = "Ay&uda"
        '
        'mnuAyuAcercaDe
        '
        Me.mnuAyuAcercaDe.Name = "mnuAyuAcercaDe"
        Me.mnuAyuAcercaDe.Size = New System.Drawing.Size(155, 22)
        Me.mnuAyuAcercaDe.Text = "Acerca &de ..."
        '
        'mnuAyuGuion01
        '
        Me.mnuAyuGuion01.Name = "mnuAyuGuion01"
        Me.mnuAyuGuion01.Size = New System.Drawing.Size(152, 6)
        '
        'mnuAyuBorrarLicencia
        '
        Me.mnuAyuBorrarLicencia.Name = "mnuAyuBorrarLicencia"
        Me.mnuAyuBorrarLicencia.Size = New System.Drawing.Size(155, 22)
        Me.mnuAyuBorrarLicencia.Text = "&Borrar Licencia"
        '
        'ssBarraEstado
        '
        Me.ssBarraEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslAdquisicionModo, Me.tsslAdquisicionDispositivo, Me.tsslAdquisicionEstado, Me.tsslAdquisicionInstantaneoMuestrasMaximas, Me.tsslAdquisicionInstantaneoMuestrasReales, Me.tsslAdquisicionDemamandaProximoDato, Me.tsslMensajes})
        Me.ssBarraEstado.Location = New System.Drawing.Point(0, 363)
        Me.ssBarraEstado.Name = "ssBarraEstado"
        Me.ssBarraEstado.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.ssBarraEstado.ShowItemToolTips = True
        Me.ssBarraEstado.Size = New System.Drawing.Size(802, 22)
        Me.ssBarraEstado.TabIndex = 17
        '
        'tsslAdquisicionModo
        '
        Me.tsslAdquisicionModo.AutoSize = False
        Me.tsslAdquisicionModo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionModo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionModo.Name = "tsslAdquisicionModo"
        Me.tsslAdquisicionModo.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionModo.Text = "0"
        Me.tsslAdquisicionModo.ToolTipText = "Adquisición: Modo Actual"
        '
        'tsslAdquisicionDispositivo
        '
        Me.tsslAdquisicionDispositivo.AutoSize = False
        Me.tsslAdquisicionDispositivo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionDispositivo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionDispositivo.Name = "tsslAdquisicionDispositivo"
        Me.tsslAdquisicionDispositivo.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionDispositivo.Text = "1"
        Me.tsslAdquisicionDispositivo.ToolTipText = "Adquisición: Dispositivo Actual"
        '
        'tsslAdquisicionEstado
        '
        Me.tsslAdquisicionEstado.AutoSize = False
        Me.tsslAdquisicionEstado.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionEstado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionEstado.Name = "tsslAdquisicionEstado"
        Me.tsslAdquisicionEstado.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionEstado.Text = "2"
        Me.tsslAdquisicionEstado.ToolTipText = "Adquisición: Estado"
        '
        'tsslAdquisicionInstantaneoMuestrasMaximas
        '
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.AutoSize = False
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.Name = "tsslAdquisicionInstantaneoMuestrasMaximas"
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.Size = New System.Drawing.Size(60, 17)
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.Text = "0"
        Me.tsslAdquisicionInstantaneoMuestrasMaximas.ToolTipText = "Adquisición: Modo Instantáneo -> Muestras Máximas"
        '
        'tsslAdquisicionInstantaneoMuestrasReales
        '
        Me.tsslAdquisicionInstantaneoMuestrasReales.AutoSize = False
        Me.tsslAdquisicionInstantaneoMuestrasReales.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionInstantaneoMuestrasReales.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsslAdquisicionInstantaneoMuestrasReales.Name = "tsslAdquisicionInstantaneoMuestrasReales"
        Me.tsslAdquisicionInstantaneoMuestrasReales.Size = New System.Drawing.Size(60, 17)
        Me.tsslAdquisicionInstantaneoMuestrasReales.Text = "0"
        Me.tsslAdquisicionInstantaneoMuestrasReales.ToolTipText = "Adquisición: Modo Instantáneo -> Muestras Máximas Reales"
        '
        'tsslAdquisicionDemamandaProximoDato
        '
        Me.tsslAdquisicionDemamandaProximoDato.AutoSize = False
        Me.tsslAdquisicionDemamandaProximoDato.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionDemamandaProximoDato.Name = "tsslAdquisicionDemamandaProximoDato"
        Me.tsslAdquisicionDemamandaProximoDato.Size = New System.Drawing.Size(110, 17)
        Me.tsslAdquisicionDemamandaProximoDato.ToolTipText = "Adquisición: Modo Demanda -> Próximo Dato"
        '
        'tsslMensajes
        '
        Me.tsslMensajes.Name = "tsslMensajes"
        Me.tsslMensajes.Size = New System.Drawing.Size(460, 17)
        Me.tsslMensajes.Spring = True
        '
        'frmMDIPrincipal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(802, 385)
        Me.Controls.Add(Me.ssBarraEstado)
        Me.Controls.Add(Me.tscPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmMDIPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aplicación"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.tscPrincipal.ContentPanel.ResumeLayout(False)
        Me.tscPrincipal.ContentPanel.PerformLayout()
        Me.tscPrincipal.TopToolStripPanel.ResumeLayout(False)
        Me.tscPrincipal.TopToolStripPanel.PerformLayout()
        Me.tscPrincipal.ResumeLayout(False)
        Me.tscPrincipal.PerformLayout()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.ssBarraEstado.ResumeLayout(False)
        Me.ssBarraEstado.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
