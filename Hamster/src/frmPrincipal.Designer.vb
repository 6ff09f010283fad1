Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.mnuViModo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViMoFondoOscuro = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViMoFondoClaro = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVisualizacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViPropiedades = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuViCursores = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViZoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViValores = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqPropiedades = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGrabaciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerMotorAnalisis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerMotorAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGraba = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqNavAtrasX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqInicia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivoTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdqPara = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdqNavDelanteX = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqNavAtras = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqNavDelante = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdtbNavAtras = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbNavDelante = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbNavAtrasX = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAquisicionInicia = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbVisualizaCursores = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbVisualizaValores = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbNavDelanteX = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbAquisicionPara = New System.Windows.Forms.ToolStripButton()
        Me.mnuAydGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAydBorrarLicencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAydAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdtbAquisicionPropiedades = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbGuion1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlbBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.cmdtbSalida = New System.Windows.Forms.ToolStripButton()
        Me.tsdbVisualizaJaulas = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsdbVisualizaJaulasJaula1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsdbVisualizaJaulasJaula2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsdbVisualizaJaulasGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsdbVisualizaJaulasJaulaTodas = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdtbGuion4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbVisualizaComida = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbVisualizaRueda = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbVisualizaBebida = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbVisualizaTemperatura = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbVisualizaLuz = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbVisualizaHumedad = New System.Windows.Forms.ToolStripButton()
        Me.cmdtbGuion6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtbVisualizaZoom = New System.Windows.Forms.ToolStripButton()
        Me.dlgAbrirFichero = New System.Windows.Forms.OpenFileDialog()
        Me.dlgGrabaBuffer = New System.Windows.Forms.SaveFileDialog()
        Me.mnuArcGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuardaConfiguracion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAdqDispositivoSerie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivoGrabacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdquisicion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdqDispositivoActual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrUSBDRVRapidosMuestra = New System.Windows.Forms.Timer(Me.components)
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuardarImagenComo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcPresentacionPreliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcPropiedadesImpresion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcImprimirDialogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcAutoIniciado = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBarraEstado = New System.Windows.Forms.StatusStrip()
        Me.tsslDispositivoActual = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionEstado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslAdquisicionDemamandaProximoDato = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslMensajes = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tcGraficos = New System.Windows.Forms.TabControl()
        Me.tpContadores = New System.Windows.Forms.TabPage()
        Me.tpSenales = New System.Windows.Forms.TabPage()
        Me.tmrAdquisicionDemandaTemporizadorActividad = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAdquisicionAutoInicioActiva = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAdquisicionDemandaActivaTareas = New System.Windows.Forms.Timer(Me.components)
        Me.ilIconos32 = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbBarraHerramientas.SuspendLayout()
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraEstado.SuspendLayout()
        Me.tcGraficos.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuViModo
        '
        Me.mnuViModo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViMoFondoOscuro, Me.mnuViMoFondoClaro})
        Me.mnuViModo.Name = "mnuViModo"
        Me.mnuViModo.Size = New System.Drawing.Size(144, 22)
        Me.mnuViModo.Text = "&Modo"
        '
        'mnuViMoFondoOscuro
        '
        Me.mnuViMoFondoOscuro.Name = "mnuViMoFondoOscuro"
        Me.mnuViMoFondoOscuro.Size = New System.Drawing.Size(152, 22)
        Me.mnuViMoFondoOscuro.Text = "&Fondo Oscuro"
        '
        'mnuViMoFondoClaro
        '
        Me.mnuViMoFondoClaro.Name = "mnuViMoFondoClaro"
        Me.mnuViMoFondoClaro.Size = New System.Drawing.Size(152, 22)
        Me.mnuViMoFondoClaro.Text = "F&ondo Claro"
        '
        'mnuVisualizacion
        '
        Me.mnuVisualizacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViModo, Me.mnuViPropiedades, Me.mnuViGuion01, Me.mnuViCursores, Me.mnuViZoom, Me.mnuViValores})
        Me.mnuVisualizacion.Name = "mnuVisualizacion"
        Me.mnuVisualizacion.Size = New System.Drawing.Size(78, 20)
        Me.mnuVisualizacion.Text = "&Visualización"
        '
        'mnuViPropiedades
        '
        Me.mnuViPropiedades.Name = "mnuViPropiedades"
        Me.mnuViPropiedades.Size = New System.Drawing.Size(144, 22)
        Me.mnuViPropiedades.Text = "&Propiedades"
        '
        'mnuViGuion01
        '
        Me.mnuViGuion01.Name = "mnuViGuion01"
        Me.mnuViGuion01.Size = New System.Drawing.Size(141, 6)
        '
        'mnuViCursores
        '
        Me.mnuViCursores.Name = "mnuViCursores"
        Me.mnuViCursores.Size = New System.Drawing.Size(144, 22)
        Me.mnuViCursores.Text = "&Cursores"
        '
        'mnuViZoom
        '
        Me.mnuViZoom.Name = "mnuViZoom"
        Me.mnuViZoom.Size = New System.Drawing.Size(144, 22)
        Me.mnuViZoom.Text = "&Zoom"
        '
        'mnuViValores
        '
        Me.mnuViValores.Name = "mnuViValores"
        Me.mnuViValores.Size = New System.Drawing.Size(144, 22)
        Me.mnuViValores.Text = "V&alores"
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
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuHerMotorAnalisis
        '
        Me.mnuHerMotorAnalisis.Name = "mnuHerMotorAnalisis"
        Me.mnuHerMotorAnalisis.Size = New System.Drawing.Size(204, 22)
        Me.mnuHerMotorAnalisis.Text = "&Análisis Fichero Datos"
        '
        'mnuHerMotorAccess
        '
        Me.mnuHerMotorAccess.Name = "mnuHerMotorAccess"
        Me.mnuHerMotorAccess.Size = New System.Drawing.Size(204, 22)
        Me.mnuHerMotorAccess.Text = "&Grabación <> BD Access"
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
        'mnuAdqInicia
        '
        Me.mnuAdqInicia.Name = "mnuAdqInicia"
        Me.mnuAdqInicia.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuAdqInicia.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqInicia.Text = "&Inicia"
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
        'mnuAdqNavDelanteX
        '
        Me.mnuAdqNavDelanteX.Name = "mnuAdqNavDelanteX"
        Me.mnuAdqNavDelanteX.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqNavDelanteX.Text = "Delante X"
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
        'cmdtbNavAtras
        '
        Me.cmdtbNavAtras.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavAtras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavAtras.Name = "cmdtbNavAtras"
        Me.cmdtbNavAtras.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavAtras.Text = "7"
        '
        'cmdtbNavDelante
        '
        Me.cmdtbNavDelante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavDelante.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavDelante.Name = "cmdtbNavDelante"
        Me.cmdtbNavDelante.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavDelante.Text = "8"
        '
        'cmdtbNavAtrasX
        '
        Me.cmdtbNavAtrasX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavAtrasX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavAtrasX.Name = "cmdtbNavAtrasX"
        Me.cmdtbNavAtrasX.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavAtrasX.Text = "6"
        '
        'cmdtbAquisicionInicia
        '
        Me.cmdtbAquisicionInicia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAquisicionInicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAquisicionInicia.Name = "cmdtbAquisicionInicia"
        Me.cmdtbAquisicionInicia.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAquisicionInicia.Text = "4"
        Me.cmdtbAquisicionInicia.ToolTipText = "Inicia Adquisición"
        '
        'cmdtbVisualizaCursores
        '
        Me.cmdtbVisualizaCursores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaCursores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaCursores.Name = "cmdtbVisualizaCursores"
        Me.cmdtbVisualizaCursores.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaCursores.Text = "12"
        Me.cmdtbVisualizaCursores.ToolTipText = "Visualiza Cursores"
        '
        'cmdtbVisualizaValores
        '
        Me.cmdtbVisualizaValores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaValores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaValores.Name = "cmdtbVisualizaValores"
        Me.cmdtbVisualizaValores.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaValores.Text = "13"
        Me.cmdtbVisualizaValores.ToolTipText = "Muestra los Valores del Gráfico"
        '
        'cmdtbGuion3
        '
        Me.cmdtbGuion3.Name = "cmdtbGuion3"
        Me.cmdtbGuion3.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbNavDelanteX
        '
        Me.cmdtbNavDelanteX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbNavDelanteX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbNavDelanteX.Name = "cmdtbNavDelanteX"
        Me.cmdtbNavDelanteX.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbNavDelanteX.Text = "9"
        '
        'cmdtbAquisicionPara
        '
        Me.cmdtbAquisicionPara.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAquisicionPara.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAquisicionPara.Name = "cmdtbAquisicionPara"
        Me.cmdtbAquisicionPara.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAquisicionPara.Text = "10"
        Me.cmdtbAquisicionPara.ToolTipText = "Para Adquisición"
        '
        'mnuAydGuion01
        '
        Me.mnuAydGuion01.Name = "mnuAydGuion01"
        Me.mnuAydGuion01.Size = New System.Drawing.Size(152, 6)
        '
        'mnuAydBorrarLicencia
        '
        Me.mnuAydBorrarLicencia.Name = "mnuAydBorrarLicencia"
        Me.mnuAydBorrarLicencia.Size = New System.Drawing.Size(155, 22)
        Me.mnuAydBorrarLicencia.Text = "&Borrar Licencia"
        '
        'mnuAydAcercaDe
        '
        Me.mnuAydAcercaDe.Name = "mnuAydAcercaDe"
        Me.mnuAydAcercaDe.Size = New System.Drawing.Size(155, 22)
        Me.mnuAydAcercaDe.Text = "Acerca &de ..."
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAydAcercaDe, Me.mnuAydGuion01, Me.mnuAydBorrarLicencia})
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(50, 20)
        Me.mnuAyuda.Text = "Ay&uda"
        '
        'cmdtbAquisicionPropiedades
        '
        Me.cmdtbAquisicionPropiedades.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbAquisicionPropiedades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbAquisicionPropiedades.Name = "cmdtbAquisicionPropiedades"
        Me.cmdtbAquisicionPropiedades.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbAquisicionPropiedades.Text = "2"
        Me.cmdtbAquisicionPropiedades.ToolTipText = "Propiedades de la Aquisición"
        '
        'cmdtbGuion2
        '
        Me.cmdtbGuion2.Name = "cmdtbGuion2"
        Me.cmdtbGuion2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbGuion1
        '
        Me.cmdtbGuion1.Name = "cmdtbGuion1"
        Me.cmdtbGuion1.Size = New System.Drawing.Size(6, 25)
        '
        'tlbBarraHerramientas
        '
        Me.tlbBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtbSalida, Me.cmdtbGuion1, Me.cmdtbAquisicionPropiedades, Me.cmdtbGuion2, Me.cmdtbAquisicionInicia, Me.cmdtbNavAtrasX, Me.cmdtbNavAtras, Me.cmdtbNavDelante, Me.cmdtbNavDelanteX, Me.cmdtbAquisicionPara, Me.cmdtbGuion3, Me.tsdbVisualizaJaulas, Me.cmdtbGuion4, Me.cmdtbVisualizaComida, Me.cmdtbVisualizaRueda, Me.cmdtbVisualizaBebida, Me.cmdtbGuion5, Me.cmdtbVisualizaTemperatura, Me.cmdtbVisualizaLuz, Me.cmdtbVisualizaHumedad, Me.cmdtbGuion6, Me.cmdtbVisualizaCursores, Me.cmdtbVisualizaZoom, Me.cmdtbVisualizaValores})
        Me.tlbBarraHerramientas.Location = New System.Drawing.Point(0, 24)
        Me.tlbBarraHerramientas.Name = "tlbBarraHerramientas"
        Me.tlbBarraHerramientas.Size = New System.Drawing.Size(855, 25)
        Me.tlbBarraHerramientas.TabIndex = 15
        Me.tlbBarraHerramientas.Text = "tlbBarraHerramientas"
        '
        'cmdtbSalida
        '
        Me.cmdtbSalida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbSalida.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbSalida.Name = "cmdtbSalida"
        Me.cmdtbSalida.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbSalida.Text = "0"
        Me.cmdtbSalida.ToolTipText = "Salir de la Aplicación"
        '
        'tsdbVisualizaJaulas
        '
        Me.tsdbVisualizaJaulas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsdbVisualizaJaulasJaula1, Me.tsdbVisualizaJaulasJaula2, Me.tsdbVisualizaJaulasGuion01, Me.tsdbVisualizaJaulasJaulaTodas})
        Me.tsdbVisualizaJaulas.Image = CType(resources.GetObject("tsdbVisualizaJaulas.Image"), System.Drawing.Image)
        Me.tsdbVisualizaJaulas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdbVisualizaJaulas.Name = "tsdbVisualizaJaulas"
        Me.tsdbVisualizaJaulas.Size = New System.Drawing.Size(102, 22)
        Me.tsdbVisualizaJaulas.Text = "&Jaulas: Todas"
        '
        'tsdbVisualizaJaulasJaula1
        '
        Me.tsdbVisualizaJaulasJaula1.Name = "tsdbVisualizaJaulasJaula1"
        Me.tsdbVisualizaJaulasJaula1.Size = New System.Drawing.Size(119, 22)
        Me.tsdbVisualizaJaulasJaula1.Text = "&Jaula 1"
        '
        'tsdbVisualizaJaulasJaula2
        '
        Me.tsdbVisualizaJaulasJaula2.Name = "tsdbVisualizaJaulasJaula2"
        Me.tsdbVisualizaJaulasJaula2.Size = New System.Drawing.Size(119, 22)
        Me.tsdbVisualizaJaulasJaula2.Text = "J&aula 2"
        '
        'tsdbVisualizaJaulasGuion01
        '
        Me.tsdbVisualizaJaulasGuion01.Name = "tsdbVisualizaJaulasGuion01"
        Me.tsdbVisualizaJaulasGuion01.Size = New System.Drawing.Size(116, 6)
        '
        'tsdbVisualizaJaulasJaulaTodas
        '
        Me.tsdbVisualizaJaulasJaulaTodas.Name = "tsdbVisualizaJaulasJaulaTodas"
        Me.tsdbVisualizaJaulasJaulaTodas.Size = New System.Drawing.Size(119, 22)
        Me.tsdbVisualizaJaulasJaulaTodas.Text = "&Todas"
        '
        'cmdtbGuion4
        '
        Me.cmdtbGuion4.Name = "cmdtbGuion4"
        Me.cmdtbGuion4.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbVisualizaComida
        '
        Me.cmdtbVisualizaComida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaComida.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaComida.Name = "cmdtbVisualizaComida"
        Me.cmdtbVisualizaComida.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaComida.Text = "ToolStripButton1"
        '
        'cmdtbVisualizaRueda
        '
        Me.cmdtbVisualizaRueda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaRueda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaRueda.Name = "cmdtbVisualizaRueda"
        Me.cmdtbVisualizaRueda.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaRueda.Text = "ToolStripButton2"
        '
        'cmdtbVisualizaBebida
        '
        Me.cmdtbVisualizaBebida.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaBebida.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaBebida.Name = "cmdtbVisualizaBebida"
        Me.cmdtbVisualizaBebida.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaBebida.Text = "ToolStripButton3"
        '
        'cmdtbGuion5
        '
        Me.cmdtbGuion5.Name = "cmdtbGuion5"
        Me.cmdtbGuion5.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbVisualizaTemperatura
        '
        Me.cmdtbVisualizaTemperatura.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaTemperatura.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaTemperatura.Name = "cmdtbVisualizaTemperatura"
        Me.cmdtbVisualizaTemperatura.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaTemperatura.Text = "ToolStripButton4"
        Me.cmdtbVisualizaTemperatura.ToolTipText = "Datos Temperatura Visibles/Ocultos"
        '
        'cmdtbVisualizaLuz
        '
        Me.cmdtbVisualizaLuz.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaLuz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaLuz.Name = "cmdtbVisualizaLuz"
        Me.cmdtbVisualizaLuz.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaLuz.Text = "ToolStripButton5"
        Me.cmdtbVisualizaLuz.ToolTipText = "Datos Luz Visibles/Ocultos"
        '
        'cmdtbVisualizaHumedad
        '
        Me.cmdtbVisualizaHumedad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaHumedad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaHumedad.Name = "cmdtbVisualizaHumedad"
        Me.cmdtbVisualizaHumedad.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaHumedad.Text = "ToolStripButton6"
        Me.cmdtbVisualizaHumedad.ToolTipText = "Datos Humedad Visibles/Ocultos"
        '
        'cmdtbGuion6
        '
        Me.cmdtbGuion6.Name = "cmdtbGuion6"
        Me.cmdtbGuion6.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtbVisualizaZoom
        '
        Me.cmdtbVisualizaZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtbVisualizaZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtbVisualizaZoom.Name = "cmdtbVisualizaZoom"
        Me.cmdtbVisualizaZoom.Size = New System.Drawing.Size(23, 22)
        Me.cmdtbVisualizaZoom.Text = "ToolStripButton1"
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
        'mnuArcGuion02
        '
        Me.mnuArcGuion02.Name = "mnuArcGuion02"
        Me.mnuArcGuion02.Size = New System.Drawing.Size(200, 6)
        '
        'mnuArcSalir
        '
        Me.mnuArcSalir.Name = "mnuArcSalir"
        Me.mnuArcSalir.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcSalir.Text = "&Salir"
        '
        'mnuArcGuardaConfiguracion
        '
        Me.mnuArcGuardaConfiguracion.Name = "mnuArcGuardaConfiguracion"
        Me.mnuArcGuardaConfiguracion.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcGuardaConfiguracion.Text = "&Guarda Configuración"
        '
        'mnuArcImprimir
        '
        Me.mnuArcImprimir.Name = "mnuArcImprimir"
        Me.mnuArcImprimir.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcImprimir.Text = "&Imprimir"
        '
        'mnuArcGuion01
        '
        Me.mnuArcGuion01.Name = "mnuArcGuion01"
        Me.mnuArcGuion01.Size = New System.Drawing.Size(200, 6)
        '
        'mnuAdqDispositivoSerie
        '
        Me.mnuAdqDispositivoSerie.Name = "mnuAdqDispositivoSerie"
        Me.mnuAdqDispositivoSerie.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoSerie.Text = "&Serie"
        '
        'mnuAdqDispositivoGrabacion
        '
        Me.mnuAdqDispositivoGrabacion.Name = "mnuAdqDispositivoGrabacion"
        Me.mnuAdqDispositivoGrabacion.Size = New System.Drawing.Size(133, 22)
        Me.mnuAdqDispositivoGrabacion.Text = "&Grabación"
        '
        'mnuAdquisicion
        '
        Me.mnuAdquisicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdqDispositivoActual, Me.mnuAdqDispositivoTest, Me.mnuAdqGuion01, Me.mnuAdqInicia, Me.mnuAdqGraba, Me.mnuAdqNavAtrasX, Me.mnuAdqNavAtras, Me.mnuAdqNavDelante, Me.mnuAdqNavDelanteX, Me.mnuAdqPara, Me.mnuAdqGuion02, Me.mnuAdqPropiedades, Me.mnuAdqGrabaciones})
        Me.mnuAdquisicion.Name = "mnuAdquisicion"
        Me.mnuAdquisicion.Size = New System.Drawing.Size(66, 20)
        Me.mnuAdquisicion.Text = "A&quisición"
        '
        'mnuAdqDispositivoActual
        '
        Me.mnuAdqDispositivoActual.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdqDispositivoGrabacion, Me.mnuAdqDispositivoSerie})
        Me.mnuAdqDispositivoActual.Name = "mnuAdqDispositivoActual"
        Me.mnuAdqDispositivoActual.Size = New System.Drawing.Size(160, 22)
        Me.mnuAdqDispositivoActual.Text = "&Dispositivo"
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuAdquisicion, Me.mnuVisualizacion, Me.mnuHerramientas, Me.mnuAyuda})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuPrincipal.Size = New System.Drawing.Size(855, 24)
        Me.mnuPrincipal.TabIndex = 14
        Me.mnuPrincipal.Text = "MenuStrip1"
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcGuardarImagenComo, Me.mnuArcPresentacionPreliminar, Me.mnuArcPropiedadesImpresion, Me.mnuArcImprimirDialogo, Me.mnuArcImprimir, Me.mnuArcGuion01, Me.mnuArcGuardaConfiguracion, Me.mnuArcAutoIniciado, Me.mnuArcGuion02, Me.mnuArcSalir})
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcGuardarImagenComo
        '
        Me.mnuArcGuardarImagenComo.Name = "mnuArcGuardarImagenComo"
        Me.mnuArcGuardarImagenComo.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcGuardarImagenComo.Text = "Gua&rdar Imagen como..."
        '
        'mnuArcPresentacionPreliminar
        '
        Me.mnuArcPresentacionPreliminar.Name = "mnuArcPresentacionPreliminar"
        Me.mnuArcPresentacionPreliminar.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcPresentacionPreliminar.Text = "&Presentación Preliminar"
        '
        'mnuArcPropiedadesImpresion
        '
        Me.mnuArcPropiedadesImpresion.Name = "mnuArcPropiedadesImpresion"
        Me.mnuArcPropiedadesImpresion.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcPropiedadesImpresion.Text = "P&ropiedades Impresión"
        '
        'mnuArcImprimirDialogo
        '
        Me.mnuArcImprimirDialogo.Name = "mnuArcImprimirDialogo"
        Me.mnuArcImprimirDialogo.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcImprimirDialogo.Text = "I&mprimir..."
        '
        'mnuArcAutoIniciado
        '
        Me.mnuArcAutoIniciado.Name = "mnuArcAutoIniciado"
        Me.mnuArcAutoIniciado.Size = New System.Drawing.Size(203, 22)
        Me.mnuArcAutoIniciado.Text = "&Auto Iniciado"
        '
        'tsBarraEstado
        '
        Me.tsBarraEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslDispositivoActual, Me.tsslAdquisicionEstado, Me.tsslAdquisicionDemamandaProximoDato, Me.tsslMensajes})
        Me.tsBarraEstado.Location = New System.Drawing.Point(0, 546)
        Me.tsBarraEstado.Name = "tsBarraEstado"
        Me.tsBarraEstado.ShowItemToolTips = True
        Me.tsBarraEstado.Size = New System.Drawing.Size(855, 22)
        Me.tsBarraEstado.TabIndex = 23
        '
        'tsslDispositivoActual
        '
        Me.tsslDispositivoActual.AutoSize = False
        Me.tsslDispositivoActual.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslDispositivoActual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslDispositivoActual.Name = "tsslDispositivoActual"
        Me.tsslDispositivoActual.Size = New System.Drawing.Size(22, 17)
        Me.tsslDispositivoActual.ToolTipText = "Dispositivo Actual"
        '
        'tsslAdquisicionEstado
        '
        Me.tsslAdquisicionEstado.AutoSize = False
        Me.tsslAdquisicionEstado.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslAdquisicionEstado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsslAdquisicionEstado.Name = "tsslAdquisicionEstado"
        Me.tsslAdquisicionEstado.Size = New System.Drawing.Size(22, 17)
        Me.tsslAdquisicionEstado.ToolTipText = "Estado Adquisición"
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
        Me.tsslMensajes.Size = New System.Drawing.Size(686, 17)
        Me.tsslMensajes.Spring = True
        Me.tsslMensajes.ToolTipText = "Mensajes"
        '
        'tcGraficos
        '
        Me.tcGraficos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcGraficos.Controls.Add(Me.tpContadores)
        Me.tcGraficos.Controls.Add(Me.tpSenales)
        Me.tcGraficos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcGraficos.ImageList = Me.ilIconos32
        Me.tcGraficos.Location = New System.Drawing.Point(3, 52)
        Me.tcGraficos.Name = "tcGraficos"
        Me.tcGraficos.SelectedIndex = 0
        Me.tcGraficos.Size = New System.Drawing.Size(852, 490)
        Me.tcGraficos.TabIndex = 25
        '
        'tpContadores
        '
        Me.tpContadores.ImageIndex = 0
        Me.tpContadores.Location = New System.Drawing.Point(4, 39)
        Me.tpContadores.Name = "tpContadores"
        Me.tpContadores.Padding = New System.Windows.Forms.Padding(3)
        Me.tpContadores.Size = New System.Drawing.Size(844, 447)
        Me.tpContadores.TabIndex = 0
        Me.tpContadores.Text = "Contadores"
        Me.tpContadores.UseVisualStyleBackColor = True
        '
        'tpSenales
        '
        Me.tpSenales.ImageIndex = 1
        Me.tpSenales.Location = New System.Drawing.Point(4, 39)
        Me.tpSenales.Name = "tpSenales"
        Me.tpSenales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSenales.Size = New System.Drawing.Size(844, 447)
        Me.tpSenales.TabIndex = 1
        Me.tpSenales.Text = "Señales Ambientales"
        Me.tpSenales.UseVisualStyleBackColor = True
        '
        'tmrAdquisicionDemandaTemporizadorActividad
        '
        Me.tmrAdquisicionDemandaTemporizadorActividad.Interval = 1000
        '
        'tmrAdquisicionAutoInicioActiva
        '
        Me.tmrAdquisicionAutoInicioActiva.Interval = 2000
        '
        'ilIconos32
        '
        Me.ilIconos32.ImageStream = CType(resources.GetObject("ilIconos32.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilIconos32.TransparentColor = System.Drawing.Color.Transparent
        Me.ilIconos32.Images.SetKeyName(0, "ICO32011.ICO")
        Me.ilIconos32.Images.SetKeyName(1, "ICO32012.ICO")
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 568)
        Me.Controls.Add(Me.tcGraficos)
        Me.Controls.Add(Me.tlbBarraHerramientas)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Controls.Add(Me.tsBarraEstado)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmPrincipal"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "frmPrincipal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tlbBarraHerramientas.ResumeLayout(False)
        Me.tlbBarraHerramientas.PerformLayout()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.tsBarraEstado.ResumeLayout(False)
        Me.tsBarraEstado.PerformLayout()
        Me.tcGraficos.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
