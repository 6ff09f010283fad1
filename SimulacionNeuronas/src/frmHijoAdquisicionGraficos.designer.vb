Partial Class frmHijoAdquisicionGraficos
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHijoAdquisicionGraficos))
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcCerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArcGuardar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcGuardarComo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcGuardarImagenComo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcGuion02 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuArcPresentacionPreliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcPropiedadesImpresion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcImprimir1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuArcImprimir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdicion = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdiCopiarImagen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdiGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEdiPropiedades = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdiPropiedadesCanales = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdiListadoDatos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHerRefresco = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHerGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuVentana = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVenGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuVenContenidoHorizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVenContenidoVertical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVenContenidoMixto = New System.Windows.Forms.ToolStripMenuItem
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip
        Me.cmdtsbImprimir = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbVistaPreliminar = New System.Windows.Forms.ToolStripButton
        Me.cmdtssGuion01 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdtsbPropiedades = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbPropiedadesCanales = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbCursores = New System.Windows.Forms.ToolStripButton
        Me.cmdtsbZoom = New System.Windows.Forms.ToolStripButton
        Me.cmdtssGuion02 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdtsbRefresco = New System.Windows.Forms.ToolStripButton
        Me.pnlGraficos = New System.Windows.Forms.Panel
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuEdicion, Me.mnuHerramientas, Me.mnuVentana})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(754, 24)
        Me.mnuPrincipal.TabIndex = 0
        Me.mnuPrincipal.Text = "MenuStrip1"
        Me.mnuPrincipal.Visible = False
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcCerrar, Me.mnuArcGuion01, Me.mnuArcGuardar, Me.mnuArcGuardarComo, Me.mnuArcGuardarImagenComo, Me.mnuArcGuion02, Me.mnuArcPresentacionPreliminar, Me.mnuArcPropiedadesImpresion, Me.mnuArcImprimir1, Me.mnuArcImprimir})
        Me.mnuArchivo.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuArchivo.MergeIndex = 0
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(55, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcCerrar
        '
        Me.mnuArcCerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcCerrar.MergeIndex = 2
        Me.mnuArcCerrar.Name = "mnuArcCerrar"
        Me.mnuArcCerrar.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcCerrar.Text = "&Cerrar"
        '
        'mnuArcGuion01
        '
        Me.mnuArcGuion01.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuion01.MergeIndex = 3
        Me.mnuArcGuion01.Name = "mnuArcGuion01"
        Me.mnuArcGuion01.Size = New System.Drawing.Size(206, 6)
        '
        'mnuArcGuardar
        '
        Me.mnuArcGuardar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuardar.MergeIndex = 4
        Me.mnuArcGuardar.Name = "mnuArcGuardar"
        Me.mnuArcGuardar.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcGuardar.Text = "&Guardar"
        '
        'mnuArcGuardarComo
        '
        Me.mnuArcGuardarComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuardarComo.MergeIndex = 5
        Me.mnuArcGuardarComo.Name = "mnuArcGuardarComo"
        Me.mnuArcGuardarComo.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcGuardarComo.Text = "G&uardar Como ..."
        '
        'mnuArcGuardarImagenComo
        '
        Me.mnuArcGuardarImagenComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuardarImagenComo.MergeIndex = 6
        Me.mnuArcGuardarImagenComo.Name = "mnuArcGuardarImagenComo"
        Me.mnuArcGuardarImagenComo.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcGuardarImagenComo.Text = "Gua&rdar Imagen Como ..."
        '
        'mnuArcGuion02
        '
        Me.mnuArcGuion02.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuion02.MergeIndex = 7
        Me.mnuArcGuion02.Name = "mnuArcGuion02"
        Me.mnuArcGuion02.Size = New System.Drawing.Size(206, 6)
        '
        'mnuArcPresentacionPreliminar
        '
        Me.mnuArcPresentacionPreliminar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcPresentacionPreliminar.MergeIndex = 8
        Me.mnuArcPresentacionPreliminar.Name = "mnuArcPresentacionPreliminar"
        Me.mnuArcPresentacionPreliminar.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcPresentacionPreliminar.Text = "&Presentación Preliminar"
        '
        'mnuArcPropiedadesImpresion
        '
        Me.mnuArcPropiedadesImpresion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcPropiedadesImpresion.MergeIndex = 9
        Me.mnuArcPropiedadesImpresion.Name = "mnuArcPropiedadesImpresion"
        Me.mnuArcPropiedadesImpresion.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcPropiedadesImpresion.Text = "P&ropiedades de Impresión"
        '
        'mnuArcImprimir1
        '
        Me.mnuArcImprimir1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcImprimir1.MergeIndex = 10
        Me.mnuArcImprimir1.Name = "mnuArcImprimir1"
        Me.mnuArcImprimir1.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcImprimir1.Text = "Imprimir ..."
        '
        'mnuArcImprimir
        '
        Me.mnuArcImprimir.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcImprimir.MergeIndex = 11
        Me.mnuArcImprimir.Name = "mnuArcImprimir"
        Me.mnuArcImprimir.Size = New System.Drawing.Size(209, 22)
        Me.mnuArcImprimir.Text = "&Imprimir"
        '
        'mnuEdicion
        '
        Me.mnuEdicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdiCopiarImagen, Me.mnuEdiGuion01, Me.mnuEdiPropiedades, Me.mnuEdiPropiedadesCanales, Me.mnuEdiListadoDatos})
        Me.mnuEdicion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEdicion.MergeIndex = 1
        Me.mnuEdicion.Name = "mnuEdicion"
        Me.mnuEdicion.Size = New System.Drawing.Size(52, 20)
        Me.mnuEdicion.Text = "&Edición"
        '
        'mnuEdiCopiarImagen
        '
        Me.mnuEdiCopiarImagen.Name = "mnuEdiCopiarImagen"
        Me.mnuEdiCopiarImagen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEdiCopiarImagen.Size = New System.Drawing.Size(194, 22)
        Me.mnuEdiCopiarImagen.Text = "&Copiar Imagen"
        '
        'mnuEdiGuion01
        '
        Me.mnuEdiGuion01.Name = "mnuEdiGuion01"
        Me.mnuEdiGuion01.Size = New System.Drawing.Size(191, 6)
        '
        'mnuEdiPropiedades
        '
        Me.mnuEdiPropiedades.Name = "mnuEdiPropiedades"
        Me.mnuEdiPropiedades.Size = New System.Drawing.Size(194, 22)
        Me.mnuEdiPropiedades.Text = "&Propiedades Gráficas"
        '
        'mnuEdiPropiedadesCanales
        '
        Me.mnuEdiPropiedadesCanales.Name = "mnuEdiPropiedadesCanales"
        Me.mnuEdiPropiedadesCanales.Size = New System.Drawing.Size(194, 22)
        Me.mnuEdiPropiedadesCanales.Text = "P&ropiedades Canales"
        '
        'mnuEdiListadoDatos
        '
        Me.mnuEdiListadoDatos.Name = "mnuEdiListadoDatos"
        Me.mnuEdiListadoDatos.Size = New System.Drawing.Size(194, 22)
        Me.mnuEdiListadoDatos.Text = "&Listado de Datos"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHerRefresco, Me.mnuHerGuion01})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuHerramientas.MergeIndex = 6
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuHerRefresco
        '
        Me.mnuHerRefresco.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuHerRefresco.MergeIndex = 0
        Me.mnuHerRefresco.Name = "mnuHerRefresco"
        Me.mnuHerRefresco.Size = New System.Drawing.Size(165, 22)
        Me.mnuHerRefresco.Text = "&Refresca Gráfico"
        '
        'mnuHerGuion01
        '
        Me.mnuHerGuion01.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuHerGuion01.MergeIndex = 1
        Me.mnuHerGuion01.Name = "mnuHerGuion01"
        Me.mnuHerGuion01.Size = New System.Drawing.Size(162, 6)
        '
        'mnuVentana
        '
        Me.mnuVentana.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVenGuion01, Me.mnuVenContenidoHorizontal, Me.mnuVenContenidoVertical, Me.mnuVenContenidoMixto})
        Me.mnuVentana.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuVentana.MergeIndex = 7
        Me.mnuVentana.Name = "mnuVentana"
        Me.mnuVentana.Size = New System.Drawing.Size(59, 20)
        Me.mnuVentana.Text = "Ve&ntana"
        '
        'mnuVenGuion01
        '
        Me.mnuVenGuion01.Name = "mnuVenGuion01"
        Me.mnuVenGuion01.Size = New System.Drawing.Size(182, 6)
        '
        'mnuVenContenidoHorizontal
        '
        Me.mnuVenContenidoHorizontal.Name = "mnuVenContenidoHorizontal"
        Me.mnuVenContenidoHorizontal.Size = New System.Drawing.Size(185, 22)
        Me.mnuVenContenidoHorizontal.Text = "Contenido &Horizontal"
        '
        'mnuVenContenidoVertical
        '
        Me.mnuVenContenidoVertical.Name = "mnuVenContenidoVertical"
        Me.mnuVenContenidoVertical.Size = New System.Drawing.Size(185, 22)
        Me.mnuVenContenidoVertical.Text = "Contenido &Vertical"
        '
        'mnuVenContenidoMixto
        '
        Me.mnuVenContenidoMixto.Name = "mnuVenContenidoMixto"
        Me.mnuVenContenidoMixto.Size = New System.Drawing.Size(185, 22)
        Me.mnuVenContenidoMixto.Text = "Contenido &Mixto"
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbImprimir, Me.cmdtsbVistaPreliminar, Me.cmdtssGuion01, Me.cmdtsbPropiedades, Me.cmdtsbPropiedadesCanales, Me.cmdtsbCursores, Me.cmdtsbZoom, Me.cmdtssGuion02, Me.cmdtsbRefresco})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(185, 25)
        Me.tsBarraHerramientas.TabIndex = 1
        '
        'cmdtsbImprimir
        '
        Me.cmdtsbImprimir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbImprimir.Image = CType(resources.GetObject("cmdtsbImprimir.Image"), System.Drawing.Image)
        Me.cmdtsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbImprimir.Name = "cmdtsbImprimir"
        Me.cmdtsbImprimir.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbImprimir.ToolTipText = "Imprimir"
        '
        'cmdtsbVistaPreliminar
        '
        Me.cmdtsbVistaPreliminar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbVistaPreliminar.Image = CType(resources.GetObject("cmdtsbVistaPreliminar.Image"), System.Drawing.Image)
        Me.cmdtsbVistaPreliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbVistaPreliminar.Name = "cmdtsbVistaPreliminar"
        Me.cmdtsbVistaPreliminar.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbVistaPreliminar.ToolTipText = "Vista Preliminar"
        '
        'cmdtssGuion01
        '
        Me.cmdtssGuion01.Name = "cmdtssGuion01"
        Me.cmdtssGuion01.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtsbPropiedades
        '
        Me.cmdtsbPropiedades.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbPropiedades.Image = CType(resources.GetObject("cmdtsbPropiedades.Image"), System.Drawing.Image)
        Me.cmdtsbPropiedades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbPropiedades.Name = "cmdtsbPropiedades"
        Me.cmdtsbPropiedades.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbPropiedades.ToolTipText = "Propiedades Gráficas"
        '
        'cmdtsbPropiedadesCanales
        '
        Me.cmdtsbPropiedadesCanales.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbPropiedadesCanales.Image = CType(resources.GetObject("cmdtsbPropiedadesCanales.Image"), System.Drawing.Image)
        Me.cmdtsbPropiedadesCanales.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbPropiedadesCanales.Name = "cmdtsbPropiedadesCanales"
        Me.cmdtsbPropiedadesCanales.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbPropiedadesCanales.ToolTipText = "Propiedades Canales"
        '
        'cmdtsbCursores
        '
        Me.cmdtsbCursores.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbCursores.Image = CType(resources.GetObject("cmdtsbCursores.Image"), System.Drawing.Image)
        Me.cmdtsbCursores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbCursores.Name = "cmdtsbCursores"
        Me.cmdtsbCursores.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbCursores.ToolTipText = "Cursores"
        '
        'cmdtsbZoom
        '
        Me.cmdtsbZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbZoom.Image = CType(resources.GetObject("cmdtsbZoom.Image"), System.Drawing.Image)
        Me.cmdtsbZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbZoom.Name = "cmdtsbZoom"
        Me.cmdtsbZoom.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbZoom.ToolTipText = "Zoom"
        '
        'cmdtssGuion02
        '
        Me.cmdtssGuion02.Name = "cmdtssGuion02"
        Me.cmdtssGuion02.Size = New System.Drawing.Size(6, 25)
        '
        'cmdtsbRefresco
        '
        Me.cmdtsbRefresco.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdtsbRefresco.Image = CType(resources.GetObject("cmdtsbRefresco.Image"), System.Drawing.Image)
        Me.cmdtsbRefresco.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdtsbRefresco.Name = "cmdtsbRefresco"
        Me.cmdtsbRefresco.Size = New System.Drawing.Size(23, 22)
        Me.cmdtsbRefresco.ToolTipText = "Refresca Gráfico"
        '
        'pnlGraficos
        '
        Me.pnlGraficos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGraficos.Location = New System.Drawing.Point(0, 0)
        Me.pnlGraficos.Name = "pnlGraficos"
        Me.pnlGraficos.Size = New System.Drawing.Size(754, 401)
        Me.pnlGraficos.TabIndex = 2
        '
        'frmHijoAdquisicionGraficos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(754, 401)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.pnlGraficos)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "frmHijoAdquisicionGraficos"
        Me.Text = "frmHijoGraficosDinamicos"
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlgVistaPreliminar As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuardarComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuardarImagenComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcPresentacionPreliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcPropiedadesImpresion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcImprimir1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdicion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiCopiarImagen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdiPropiedades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiPropiedadesCanales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiListadoDatos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerRefresco As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuVenContenidoHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenContenidoVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbVistaPreliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtssGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbPropiedades As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbPropiedadesCanales As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbCursores As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtssGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbRefresco As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlGraficos As System.Windows.Forms.Panel
    Friend WithEvents mnuVenContenidoMixto As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
