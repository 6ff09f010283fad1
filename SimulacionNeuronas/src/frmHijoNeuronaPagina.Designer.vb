Partial Class frmHijoNeuronaPagina
    Inherits frmHijo

    Private components As System.ComponentModel.IContainer

    Friend WithEvents dlgGrabaFormulario As System.Windows.Forms.SaveFileDialog
    Friend WithEvents prnImprimirDocumento As New System.Drawing.Printing.PrintDocument
    Friend WithEvents dlgOpcionesImpresora As New System.Windows.Forms.PageSetupDialog
    Friend WithEvents dlgVistaPreliminar As New System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssArcGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuardarComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssArcGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssArcGuion03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSimulacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSimInicio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSimCongela As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSimFinaliza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtssGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbInicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbCongela As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbFinaliza As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlBaseObjetos As System.Windows.Forms.Panel
    Friend WithEvents picAyuda As System.Windows.Forms.PictureBox
    Friend WithEvents CntGenerador1 As V11_LibNeuronasVB.cntGenerador
    Friend WithEvents CntGenerador2 As V11_LibNeuronasVB.cntGenerador
    Friend WithEvents CntGenerador3 As V11_LibNeuronasVB.cntGenerador
    Friend WithEvents CntGenerador4 As V11_LibNeuronasVB.cntGenerador
    Friend WithEvents CntGenerador5 As V11_LibNeuronasVB.cntGenerador
    Friend WithEvents CntAxon1 As V11_LibNeuronasVB.cntAxon
    Friend WithEvents CntRegistro1 As V11_LibNeuronasVB.cntRegistro
    Friend WithEvents cntPISP_2 As V11_LibNeuronasVB.cntSinapsis
    Friend WithEvents CntPESP_2 As V11_LibNeuronasVB.cntSinapsis
    Friend WithEvents cntPESP_1 As V11_LibNeuronasVB.cntSinapsis
    Friend WithEvents cntPISP_1 As V11_LibNeuronasVB.cntSinapsis
    Friend WithEvents tmrSimulacionTemporizador As System.Windows.Forms.Timer
    Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerCopiarImagen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHijoNeuronaPagina))
        Me.dlgGrabaFormulario = New System.Windows.Forms.SaveFileDialog()
        Me.prnImprimirDocumento = New System.Drawing.Printing.PrintDocument()
        Me.dlgOpcionesImpresora = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssArcGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuardarComo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssArcGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcImprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssArcGuion03 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSimulacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSimInicio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSimCongela = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSimFinaliza = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerCopiarImagen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.cmdtsbImprimir = New System.Windows.Forms.ToolStripButton()
        Me.cmdtssGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtsbInicia = New System.Windows.Forms.ToolStripButton()
        Me.cmdtsbCongela = New System.Windows.Forms.ToolStripButton()
        Me.cmdtsbFinaliza = New System.Windows.Forms.ToolStripButton()
        Me.pnlBaseObjetos = New System.Windows.Forms.Panel()
        Me.CntGenerador1 = New V11_LibNeuronasVB.cntGenerador()
        Me.CntGenerador2 = New V11_LibNeuronasVB.cntGenerador()
        Me.CntGenerador3 = New V11_LibNeuronasVB.cntGenerador()
        Me.CntGenerador4 = New V11_LibNeuronasVB.cntGenerador()
        Me.CntGenerador5 = New V11_LibNeuronasVB.cntGenerador()
        Me.CntAxon1 = New V11_LibNeuronasVB.cntAxon()
        Me.CntRegistro1 = New V11_LibNeuronasVB.cntRegistro()
        Me.cntPISP_2 = New V11_LibNeuronasVB.cntSinapsis()
        Me.CntPESP_2 = New V11_LibNeuronasVB.cntSinapsis()
        Me.cntPESP_1 = New V11_LibNeuronasVB.cntSinapsis()
        Me.cntPISP_1 = New V11_LibNeuronasVB.cntSinapsis()
        Me.picAyuda = New System.Windows.Forms.PictureBox()
        Me.tmrSimulacionTemporizador = New System.Windows.Forms.Timer(Me.components)
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.pnlBaseObjetos.SuspendLayout()
        CType(Me.picAyuda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dlgGrabaFormulario
        '
        Me.dlgGrabaFormulario.FileName = "doc1"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuSimulacion, Me.mnuHerramientas})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(1042, 24)
        Me.mnuPrincipal.TabIndex = 1
        Me.mnuPrincipal.Text = "MenuStrip1"
        Me.mnuPrincipal.Visible = False
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcCerrar, Me.tssArcGuion01, Me.mnuArcGuardar, Me.mnuArcGuardarComo, Me.tssArcGuion02, Me.mnuArcImprimir, Me.tssArcGuion03})
        Me.mnuArchivo.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuArchivo.MergeIndex = 0
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcCerrar
        '
        Me.mnuArcCerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcCerrar.MergeIndex = 3
        Me.mnuArcCerrar.Name = "mnuArcCerrar"
        Me.mnuArcCerrar.Size = New System.Drawing.Size(169, 22)
        Me.mnuArcCerrar.Text = "&Cerrar"
        '
        'tssArcGuion01
        '
        Me.tssArcGuion01.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tssArcGuion01.MergeIndex = 4
        Me.tssArcGuion01.Name = "tssArcGuion01"
        Me.tssArcGuion01.Size = New System.Drawing.Size(166, 6)
        '
        'mnuArcGuardar
        '
        Me.mnuArcGuardar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuardar.MergeIndex = 5
        Me.mnuArcGuardar.Name = "mnuArcGuardar"
        Me.mnuArcGuardar.Size = New System.Drawing.Size(169, 22)
        Me.mnuArcGuardar.Text = "&Guardar"
        '
        'mnuArcGuardarComo
        '
        Me.mnuArcGuardarComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuardarComo.MergeIndex = 6
        Me.mnuArcGuardarComo.Name = "mnuArcGuardarComo"
        Me.mnuArcGuardarComo.Size = New System.Drawing.Size(169, 22)
        Me.mnuArcGuardarComo.Text = "G&uardar Como ..."
        '
        'tssArcGuion02
        '
        Me.tssArcGuion02.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tssArcGuion02.MergeIndex = 7
        Me.tssArcGuion02.Name = "tssArcGuion02"
        Me.tssArcGuion02.Size = New System.Drawing.Size(166, 6)
        '
        'mnuArcImprimir
        '
        Me.mnuArcImprimir.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcImprimir.MergeIndex = 8
        Me.mnuArcImprimir.Name = "mnuArcImprimir"
        Me.mnuArcImprimir.Size = New System.Drawing.Size(169, 22)
        Me.mnuArcImprimir.Text = "&Imprimir"
        '
        'tssArcGuion03
        '
        Me.tssArcGuion03.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tssArcGuion03.MergeIndex = 9
        Me.tssArcGuion03.Name = "tssArcGuion03"
        Me.tssArcGuion03.Size = New System.Drawing.Size(166, 6)
        '
        'mnuSimulacion
        '
        Me.mnuSimulacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSimInicio, Me.mnuSimCongela, Me.mnuSimFinaliza})
        Me.mnuSimulacion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuSimulacion.MergeIndex = 1
        Me.mnuSimulacion.Name = "mnuSimulacion"
        Me.mnuSimulacion.Size = New System.Drawing.Size(68, 20)
        Me.mnuSimulacion.Text = "&Simulación"
        '
        'mnuSimInicio
        '
        Me.mnuSimInicio.Name = "mnuSimInicio"
        Me.mnuSimInicio.Size = New System.Drawing.Size(124, 22)
        Me.mnuSimInicio.Text = "&Inicio"
        '
        'mnuSimCongela
        '
        Me.mnuSimCongela.Name = "mnuSimCongela"
        Me.mnuSimCongela.Size = New System.Drawing.Size(124, 22)
        Me.mnuSimCongela.Text = "&Congela"
        '
        'mnuSimFinaliza
        '
        Me.mnuSimFinaliza.Name = "mnuSimFinaliza"
        Me.mnuSimFinaliza.Size = New System.Drawing.Size(124, 22)
        Me.mnuSimFinaliza.Text = "&Finaliza"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHerCopiarImagen})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuHerramientas.MergeIndex = 3
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuHerCopiarImagen
        '
        Me.mnuHerCopiarImagen.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuHerCopiarImagen.MergeIndex = 0
        Me.mnuHerCopiarImagen.Name = "mnuHerCopiarImagen"
        Me.mnuHerCopiarImagen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuHerCopiarImagen.Size = New System.Drawing.Size(194, 22)
        Me.mnuHerCopiarImagen.Text = "&Copiar Imagen"
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbImprimir, Me.cmdtssGuion01, Me.cmdtsbInicia, Me.cmdtsbCongela, Me.cmdtsbFinaliza})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(110, 25)
        Me.tsBarraHerramientas.TabIndex = 2
        Me.tsBarraHerramientas.Text = "ToolStrip1"
        '
        'cmdtsbImprimir
        '
        Me.cmdtsbImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbImprimir.Name = "cmdtsbImprimir"
        Me.cmdtsbImprimir.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbImprimir.ToolTipText = "Imprimir"
        '
        'cmdtssGuion01
        '
        Me.cmdtssGuion01.Name = "cmdtssGuion01"
        Me.cmdtssGuion01.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtsbInicia
        '
        Me.cmdtsbInicia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbInicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbInicia.Name = "cmdtsbInicia"
        Me.cmdtsbInicia.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbInicia.Text = "Inicia"
        Me.cmdtsbInicia.ToolTipText = "Inicia la Simulación"
        '
        'cmdtsbCongela
        '
        Me.cmdtsbCongela.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbCongela.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbCongela.Name = "cmdtsbCongela"
        Me.cmdtsbCongela.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbCongela.Text = "Congela"
        Me.cmdtsbCongela.ToolTipText = "Congela la Simulación"
        '
        'cmdtsbFinaliza
        '
        Me.cmdtsbFinaliza.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbFinaliza.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbFinaliza.Name = "cmdtsbFinaliza"
        Me.cmdtsbFinaliza.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbFinaliza.Text = "Finaliza"
        Me.cmdtsbFinaliza.ToolTipText = "Finaliza la Simulación"
        '
        'pnlBaseObjetos
        '
        Me.pnlBaseObjetos.AutoScroll = True
        Me.pnlBaseObjetos.BackColor = System.Drawing.SystemColors.Control
        Me.pnlBaseObjetos.Controls.Add(Me.CntGenerador1)
        Me.pnlBaseObjetos.Controls.Add(Me.CntGenerador2)
        Me.pnlBaseObjetos.Controls.Add(Me.CntGenerador3)
        Me.pnlBaseObjetos.Controls.Add(Me.CntGenerador4)
        Me.pnlBaseObjetos.Controls.Add(Me.CntGenerador5)
        Me.pnlBaseObjetos.Controls.Add(Me.CntAxon1)
        Me.pnlBaseObjetos.Controls.Add(Me.CntRegistro1)
        Me.pnlBaseObjetos.Controls.Add(Me.cntPISP_2)
        Me.pnlBaseObjetos.Controls.Add(Me.CntPESP_2)
        Me.pnlBaseObjetos.Controls.Add(Me.cntPESP_1)
        Me.pnlBaseObjetos.Controls.Add(Me.cntPISP_1)
        Me.pnlBaseObjetos.Controls.Add(Me.picAyuda)
        Me.pnlBaseObjetos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBaseObjetos.Location = New System.Drawing.Point(0, 0)
        Me.pnlBaseObjetos.Name = "pnlBaseObjetos"
        Me.pnlBaseObjetos.Size = New System.Drawing.Size(1042, 646)
        Me.pnlBaseObjetos.TabIndex = 0
        '
        'CntGenerador1
        '
        Me.CntGenerador1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CntGenerador1.Location = New System.Drawing.Point(236, 8)
        Me.CntGenerador1.Name = "CntGenerador1"
        Me.CntGenerador1.proColorTrazo = System.Drawing.Color.Red
        Me.CntGenerador1.proEjeXMarcas = 5
        Me.CntGenerador1.proEjeXUnidadInicial = 0!
        Me.CntGenerador1.proEjeXUnidadFinal = 75!
        Me.CntGenerador1.proModoIconoMinimizado = False
        Me.CntGenerador1.proNumeroGenerador = 1
        Me.CntGenerador1.proPropiedadesActivas = True
        Me.CntGenerador1.proPulsosAnchoEnSg = 0R
        Me.CntGenerador1.proPulsosInhibeSalida = False
        Me.CntGenerador1.proPulsosLargoAltoEnUnidades = 0R
        Me.CntGenerador1.proPulsosLargoBajoEnUnidades = 0R
        Me.CntGenerador1.proPulsosNumeroSegundo = 0
        Me.CntGenerador1.proPulsosRetardoPrimerPulsoEnSg = 0R
        Me.CntGenerador1.proPulsosTiempoAnchoRafagasActivas = 0R
        Me.CntGenerador1.proPulsosTiempoAnchoRafagasParadas = 0R
        Me.CntGenerador1.proPulsosTiempoRafagasActivas = True
        Me.CntGenerador1.proTitulo = "G 1"
        Me.CntGenerador1.Size = New System.Drawing.Size(172, 152)
        Me.CntGenerador1.TabIndex = 18
        '
        'CntGenerador2
        '
        Me.CntGenerador2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CntGenerador2.Location = New System.Drawing.Point(14, 168)
        Me.CntGenerador2.Name = "CntGenerador2"
        Me.CntGenerador2.proColorTrazo = System.Drawing.Color.Red
        Me.CntGenerador2.proEjeXMarcas = 5
        Me.CntGenerador2.proEjeXUnidadInicial = 0!
        Me.CntGenerador2.proEjeXUnidadFinal = 75!
        Me.CntGenerador2.proModoIconoMinimizado = False
        Me.CntGenerador2.proNumeroGenerador = 2
        Me.CntGenerador2.proPropiedadesActivas = True
        Me.CntGenerador2.proPulsosAnchoEnSg = 0R
        Me.CntGenerador2.proPulsosInhibeSalida = False
        Me.CntGenerador2.proPulsosLargoAltoEnUnidades = 0R
        Me.CntGenerador2.proPulsosLargoBajoEnUnidades = 0R
        Me.CntGenerador2.proPulsosNumeroSegundo = 0
        Me.CntGenerador2.proPulsosRetardoPrimerPulsoEnSg = 0R
        Me.CntGenerador2.proPulsosTiempoAnchoRafagasActivas = 0R
        Me.CntGenerador2.proPulsosTiempoAnchoRafagasParadas = 0R
        Me.CntGenerador2.proPulsosTiempoRafagasActivas = True
        Me.CntGenerador2.proTitulo = "G 1"
        Me.CntGenerador2.Size = New System.Drawing.Size(172, 152)
        Me.CntGenerador2.TabIndex = 19
        '
        'CntGenerador3
        '
        Me.CntGenerador3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CntGenerador3.Location = New System.Drawing.Point(12, 328)
        Me.CntGenerador3.Name = "CntGenerador3"
        Me.CntGenerador3.proColorTrazo = System.Drawing.Color.Red
        Me.CntGenerador3.proEjeXMarcas = 5
        Me.CntGenerador3.proEjeXUnidadInicial = 0!
        Me.CntGenerador3.proEjeXUnidadFinal = 75!
        Me.CntGenerador3.proModoIconoMinimizado = False
        Me.CntGenerador3.proNumeroGenerador = 3
        Me.CntGenerador3.proPropiedadesActivas = True
        Me.CntGenerador3.proPulsosAnchoEnSg = 0R
        Me.CntGenerador3.proPulsosInhibeSalida = False
        Me.CntGenerador3.proPulsosLargoAltoEnUnidades = 0R
        Me.CntGenerador3.proPulsosLargoBajoEnUnidades = 0R
        Me.CntGenerador3.proPulsosNumeroSegundo = 0
        Me.CntGenerador3.proPulsosRetardoPrimerPulsoEnSg = 0R
        Me.CntGenerador3.proPulsosTiempoAnchoRafagasActivas = 0R
        Me.CntGenerador3.proPulsosTiempoAnchoRafagasParadas = 0R
        Me.CntGenerador3.proPulsosTiempoRafagasActivas = True
        Me.CntGenerador3.proTitulo = "G 1"
        Me.CntGenerador3.Size = New System.Drawing.Size(172, 152)
        Me.CntGenerador3.TabIndex = 20
        '
        'CntGenerador4
        '
        Me.CntGenerador4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CntGenerador4.Location = New System.Drawing.Point(236, 486)
        Me.CntGenerador4.Name = "CntGenerador4"
        Me.CntGenerador4.proColorTrazo = System.Drawing.Color.Red
        Me.CntGenerador4.proEjeXMarcas = 5
        Me.CntGenerador4.proEjeXUnidadInicial = 0!
        Me.CntGenerador4.proEjeXUnidadFinal = 75!
        Me.CntGenerador4.proModoIconoMinimizado = False
        Me.CntGenerador4.proNumeroGenerador = 4
        Me.CntGenerador4.proPropiedadesActivas = True
        Me.CntGenerador4.proPulsosAnchoEnSg = 0R
        Me.CntGenerador4.proPulsosInhibeSalida = False
        Me.CntGenerador4.proPulsosLargoAltoEnUnidades = 0R
        Me.CntGenerador4.proPulsosLargoBajoEnUnidades = 0R
        Me.CntGenerador4.proPulsosNumeroSegundo = 0
        Me.CntGenerador4.proPulsosRetardoPrimerPulsoEnSg = 0R
        Me.CntGenerador4.proPulsosTiempoAnchoRafagasActivas = 0R
        Me.CntGenerador4.proPulsosTiempoAnchoRafagasParadas = 0R
        Me.CntGenerador4.proPulsosTiempoRafagasActivas = True
        Me.CntGenerador4.proTitulo = "G 1"
        Me.CntGenerador4.Size = New System.Drawing.Size(172, 152)
        Me.CntGenerador4.TabIndex = 21
        '
        'CntGenerador5
        '
        Me.CntGenerador5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CntGenerador5.Location = New System.Drawing.Point(812, 486)
        Me.CntGenerador5.Name = "CntGenerador5"
        Me.CntGenerador5.proColorTrazo = System.Drawing.Color.Red
        Me.CntGenerador5.proEjeXMarcas = 5
        Me.CntGenerador5.proEjeXUnidadInicial = 0!
        Me.CntGenerador5.proEjeXUnidadFinal = 75!
        Me.CntGenerador5.proModoIconoMinimizado = False
        Me.CntGenerador5.proNumeroGenerador = 5
        Me.CntGenerador5.proPropiedadesActivas = False
        Me.CntGenerador5.proPulsosAnchoEnSg = 0R
        Me.CntGenerador5.proPulsosInhibeSalida = False
        Me.CntGenerador5.proPulsosLargoAltoEnUnidades = 0R
        Me.CntGenerador5.proPulsosLargoBajoEnUnidades = 0R
        Me.CntGenerador5.proPulsosNumeroSegundo = 0
        Me.CntGenerador5.proPulsosRetardoPrimerPulsoEnSg = 0R
        Me.CntGenerador5.proPulsosTiempoAnchoRafagasActivas = 0R
        Me.CntGenerador5.proPulsosTiempoAnchoRafagasParadas = 0R
        Me.CntGenerador5.proPulsosTiempoRafagasActivas = False
        Me.CntGenerador5.proTitulo = "G 5"
        Me.CntGenerador5.Size = New System.Drawing.Size(172, 152)
        Me.CntGenerador5.TabIndex = 29
        '
        'CntAxon1
        '
        Me.CntAxon1.BackColor = System.Drawing.SystemColors.Control
        Me.CntAxon1.Location = New System.Drawing.Point(844, 8)
        Me.CntAxon1.Name = "CntAxon1"
        Me.CntAxon1.proColorTrazo = System.Drawing.Color.Red
        Me.CntAxon1.proEjeXUnidadFinal = 75!
        Me.CntAxon1.proEjeXMarcas = 2
        Me.CntAxon1.proEjeXUnidadInicial = 0!
        Me.CntAxon1.proGeneralUmbralEntrada = -74.0R
        Me.CntAxon1.proPropiedadesActivas = False
        Me.CntAxon1.proPulsosAnchoEnSg = 0.0008!
        Me.CntAxon1.proPulsosLargoAltoEnUnidades = 1.0R
        Me.CntAxon1.proPulsosLargoBajoEnUnidades = 0.0R
        Me.CntAxon1.proTitulo = "Axón 1"
        Me.CntAxon1.proTituloTipoLetra = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.CntAxon1.Size = New System.Drawing.Size(172, 152)
        Me.CntAxon1.TabIndex = 27
        '
        'CntRegistro1
        '
        Me.CntRegistro1.BackColor = System.Drawing.SystemColors.Control
        Me.CntRegistro1.Location = New System.Drawing.Point(618, 8)
        Me.CntRegistro1.Name = "CntRegistro1"
        Me.CntRegistro1.proColorTrazo = System.Drawing.Color.Red
        Me.CntRegistro1.proEjeXUnidadInicial = CType(0, Short)
        Me.CntRegistro1.proEjeXUnidadFinal = 75!
        Me.CntRegistro1.proEjeXMarcas = 5
        Me.CntRegistro1.proPropiedadesActivas = False
        Me.CntRegistro1.proTitulo = "Gráfico Dinámico"
        Me.CntRegistro1.proTituloTipoLetra = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.CntRegistro1.Size = New System.Drawing.Size(172, 152)
        Me.CntRegistro1.TabIndex = 26
        '
        'cntPISP_2
        '
        Me.cntPISP_2.BackColor = System.Drawing.SystemColors.Control
        Me.cntPISP_2.Location = New System.Drawing.Point(414, 486)
        Me.cntPISP_2.Name = "cntPISP_2"
        Me.cntPISP_2.proColorTrazo = System.Drawing.Color.Red
        Me.cntPISP_2.proConstanteMembranaBajada = 0R
        Me.cntPISP_2.proConstanteMembranaSubida = 0R
        Me.cntPISP_2.proEjeXUnidadFinal = 75!
        Me.cntPISP_2.proEjeXMarcas = 5
        Me.cntPISP_2.proEjeXUnidadInicial = 0!
        Me.cntPISP_2.proModoIconoMinimizado = False
        Me.cntPISP_2.proNumeroSinapsis = 4
        Me.cntPISP_2.proPropiedadesActivas = True
        Me.cntPISP_2.proTipo = V11_LibNeuronasVB.cntSinapsis.enuSinapsisTipos.PIPS
        Me.cntPISP_2.proTitulo = "S 4"
        Me.cntPISP_2.Size = New System.Drawing.Size(172, 152)
        Me.cntPISP_2.TabIndex = 23
        '
        'CntPESP_2
        '
        Me.CntPESP_2.BackColor = System.Drawing.SystemColors.Control
        Me.CntPESP_2.Location = New System.Drawing.Point(194, 328)
        Me.CntPESP_2.Name = "CntPESP_2"
        Me.CntPESP_2.proColorTrazo = System.Drawing.Color.Red
        Me.CntPESP_2.proConstanteMembranaBajada = 0R
        Me.CntPESP_2.proConstanteMembranaSubida = 0R
        Me.CntPESP_2.proEjeXUnidadFinal = 75!
        Me.CntPESP_2.proEjeXMarcas = 5
        Me.CntPESP_2.proEjeXUnidadInicial = 0!
        Me.CntPESP_2.proModoIconoMinimizado = False
        Me.CntPESP_2.proNumeroSinapsis = 3
        Me.CntPESP_2.proPropiedadesActivas = True
        Me.CntPESP_2.proTipo = V11_LibNeuronasVB.cntSinapsis.enuSinapsisTipos.PEPS
        Me.CntPESP_2.proTitulo = "S 3"
        Me.CntPESP_2.Size = New System.Drawing.Size(172, 152)
        Me.CntPESP_2.TabIndex = 25
        '
        'cntPESP_1
        '
        Me.cntPESP_1.BackColor = System.Drawing.SystemColors.Control
        Me.cntPESP_1.Location = New System.Drawing.Point(414, 8)
        Me.cntPESP_1.Name = "cntPESP_1"
        Me.cntPESP_1.proColorTrazo = System.Drawing.Color.Red
        Me.cntPESP_1.proConstanteMembranaBajada = 0R
        Me.cntPESP_1.proConstanteMembranaSubida = 0R
        Me.cntPESP_1.proEjeXUnidadFinal = 75!
        Me.cntPESP_1.proEjeXMarcas = 5
        Me.cntPESP_1.proEjeXUnidadInicial = 0!
        Me.cntPESP_1.proModoIconoMinimizado = False
        Me.cntPESP_1.proNumeroSinapsis = 1
        Me.cntPESP_1.proPropiedadesActivas = True
        Me.cntPESP_1.proTipo = V11_LibNeuronasVB.cntSinapsis.enuSinapsisTipos.PEPS
        Me.cntPESP_1.proTitulo = "S 1"
        Me.cntPESP_1.Size = New System.Drawing.Size(172, 152)
        Me.cntPESP_1.TabIndex = 22
        '
        'cntPISP_1
        '
        Me.cntPISP_1.BackColor = System.Drawing.SystemColors.Control
        Me.cntPISP_1.Location = New System.Drawing.Point(194, 166)
        Me.cntPISP_1.Name = "cntPISP_1"
        Me.cntPISP_1.proColorTrazo = System.Drawing.Color.Red
        Me.cntPISP_1.proConstanteMembranaBajada = 0R
        Me.cntPISP_1.proConstanteMembranaSubida = 0R
        Me.cntPISP_1.proEjeXUnidadFinal = 75!
        Me.cntPISP_1.proEjeXMarcas = 5
        Me.cntPISP_1.proEjeXUnidadInicial = 0!
        Me.cntPISP_1.proModoIconoMinimizado = False
        Me.cntPISP_1.proNumeroSinapsis = 2
        Me.cntPISP_1.proPropiedadesActivas = True
        Me.cntPISP_1.proTipo = V11_LibNeuronasVB.cntSinapsis.enuSinapsisTipos.PIPS
        Me.cntPISP_1.proTitulo = "S 2"
        Me.cntPISP_1.Size = New System.Drawing.Size(172, 152)
        Me.cntPISP_1.TabIndex = 24
        '
        'picAyuda
        '
        Me.picAyuda.Image = CType(resources.GetObject("picAyuda.Image"), System.Drawing.Image)
        Me.picAyuda.Location = New System.Drawing.Point(370, 162)
        Me.picAyuda.Name = "picAyuda"
        Me.picAyuda.Size = New System.Drawing.Size(646, 322)
        Me.picAyuda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAyuda.TabIndex = 28
        Me.picAyuda.TabStop = False
        '
        'tmrSimulacionTemporizador
        '
        Me.tmrSimulacionTemporizador.Interval = 1
        '
        'frmHijoNeuronaPagina
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1042, 646)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Controls.Add(Me.pnlBaseObjetos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.MinimumSize = New System.Drawing.Size(1050, 680)
        Me.Name = "frmHijoNeuronaPagina"
        Me.Text = "frmHijoTexto"
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.pnlBaseObjetos.ResumeLayout(False)
        CType(Me.picAyuda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
