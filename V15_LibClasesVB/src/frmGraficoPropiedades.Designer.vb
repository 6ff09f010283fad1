<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraficoPropiedades
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabPestanas = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.flpGeneral = New System.Windows.Forms.FlowLayoutPanel()
        Me.colFondo = New V10_LibControlesVB.cntColor()
        Me.colMarco = New V10_LibControlesVB.cntColor()
        Me.chkMarcoTrazos = New System.Windows.Forms.CheckBox()
        Me.colMarcoTrazos = New V10_LibControlesVB.cntColor()
        Me.txtTitulo = New V10_LibControlesVB.cntTexto()
        Me.colTitulo = New V10_LibControlesVB.cntColor()
        Me.letTitulo = New V10_LibControlesVB.cntLetra()
        Me.cboScroll = New V10_LibControlesVB.cntCombo()
        Me.tpCursorZoom = New System.Windows.Forms.TabPage()
        Me.flpCursorZoom = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkCursor = New System.Windows.Forms.CheckBox()
        Me.cboCursorTipo = New V10_LibControlesVB.cntCombo()
        Me.cboCursorAncho = New V10_LibControlesVB.cntCombo()
        Me.colCursor = New V10_LibControlesVB.cntColor()
        Me.letCursor = New V10_LibControlesVB.cntLetra()
        Me.chkZoom = New System.Windows.Forms.CheckBox()
        Me.colZoom = New V10_LibControlesVB.cntColor()
        Me.cboEjeCursorX = New V10_LibControlesVB.cntCombo()
        Me.cboEjeCursorY = New V10_LibControlesVB.cntCombo()
        Me.cboEjeZoomX = New V10_LibControlesVB.cntCombo()
        Me.cboEjeZoomY = New V10_LibControlesVB.cntCombo()
        Me.cboEjeGridX = New V10_LibControlesVB.cntCombo()
        Me.cboEjeGridY = New V10_LibControlesVB.cntCombo()
        Me.tpDatosLeyenda = New System.Windows.Forms.TabPage()
        Me.flpDatosLeyenda = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkDatos = New System.Windows.Forms.CheckBox()
        Me.chkDatosColoresTrazo = New System.Windows.Forms.CheckBox()
        Me.colDatosLibre = New V10_LibControlesVB.cntColor()
        Me.cboDatosDigitos = New V10_LibControlesVB.cntCombo()
        Me.cboDatosPosicion = New V10_LibControlesVB.cntCombo()
        Me.cboDatosPintado = New V10_LibControlesVB.cntCombo()
        Me.letDatos = New V10_LibControlesVB.cntLetra()
        Me.chkLeyenda = New System.Windows.Forms.CheckBox()
        Me.cboLeyendaPosicion = New V10_LibControlesVB.cntCombo()
        Me.cboLeyendaPintado = New V10_LibControlesVB.cntCombo()
        Me.letLeyenda = New V10_LibControlesVB.cntLetra()
        Me.colLeyendaMarco = New V10_LibControlesVB.cntColor()
        Me.tpEjesTrazos = New System.Windows.Forms.TabPage()
        Me.flpEjesTrazos = New System.Windows.Forms.FlowLayoutPanel()
        Me.cboEjes = New V10_LibControlesVB.cntCombo()
        Me.cboTrazos = New V10_LibControlesVB.cntCombo()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.tabPestanas.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.flpGeneral.SuspendLayout()
        Me.tpCursorZoom.SuspendLayout()
        Me.flpCursorZoom.SuspendLayout()
        Me.tpDatosLeyenda.SuspendLayout()
        Me.flpDatosLeyenda.SuspendLayout()
        Me.tpEjesTrazos.SuspendLayout()
        Me.flpEjesTrazos.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPestanas
        '
        Me.tabPestanas.Controls.Add(Me.tpGeneral)
        Me.tabPestanas.Controls.Add(Me.tpCursorZoom)
        Me.tabPestanas.Controls.Add(Me.tpDatosLeyenda)
        Me.tabPestanas.Controls.Add(Me.tpEjesTrazos)
        Me.tabPestanas.Location = New System.Drawing.Point(6, 6)
        Me.tabPestanas.Name = "tabPestanas"
        Me.tabPestanas.Size = New System.Drawing.Size(368, 390)
        Me.tabPestanas.TabIndex = 0
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.flpGeneral)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Text = "General"
        '
        'flpGeneral
        '
        Me.flpGeneral.AutoScroll = True
        Me.flpGeneral.Controls.Add(Me.colFondo)
        Me.flpGeneral.Controls.Add(Me.colMarco)
        Me.flpGeneral.Controls.Add(Me.chkMarcoTrazos)
        Me.flpGeneral.Controls.Add(Me.colMarcoTrazos)
        Me.flpGeneral.Controls.Add(Me.txtTitulo)
        Me.flpGeneral.Controls.Add(Me.colTitulo)
        Me.flpGeneral.Controls.Add(Me.letTitulo)
        Me.flpGeneral.Controls.Add(Me.cboScroll)
        Me.flpGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpGeneral.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpGeneral.Name = "flpGeneral"
        Me.flpGeneral.WrapContents = False
        '
        'colFondo
        '
        Me.colFondo.Name = "colFondo"
        Me.colFondo.Size = New System.Drawing.Size(330, 24)
        Me.colFondo.proTexto = "Color de fondo"
        Me.colFondo.TabIndex = 0
        '
        'colMarco
        '
        Me.colMarco.Name = "colMarco"
        Me.colMarco.Size = New System.Drawing.Size(330, 24)
        Me.colMarco.proTexto = "Color del marco"
        Me.colMarco.TabIndex = 1
        '
        'chkMarcoTrazos
        '
        Me.chkMarcoTrazos.Name = "chkMarcoTrazos"
        Me.chkMarcoTrazos.Size = New System.Drawing.Size(330, 24)
        Me.chkMarcoTrazos.Text = "Marco de la zona de trazos"
        Me.chkMarcoTrazos.TabIndex = 2
        '
        'colMarcoTrazos
        '
        Me.colMarcoTrazos.Name = "colMarcoTrazos"
        Me.colMarcoTrazos.Size = New System.Drawing.Size(330, 24)
        Me.colMarcoTrazos.proTexto = "Color del marco de trazos"
        Me.colMarcoTrazos.TabIndex = 3
        '
        'txtTitulo
        '
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(330, 24)
        Me.txtTitulo.proEtiquetaTexto = "Título"
        Me.txtTitulo.proCajaLargoTexto = 200
        Me.txtTitulo.TabIndex = 4
        '
        'colTitulo
        '
        Me.colTitulo.Name = "colTitulo"
        Me.colTitulo.Size = New System.Drawing.Size(330, 24)
        Me.colTitulo.proTexto = "Color del título"
        Me.colTitulo.TabIndex = 5
        '
        'letTitulo
        '
        Me.letTitulo.Name = "letTitulo"
        Me.letTitulo.Size = New System.Drawing.Size(330, 24)
        Me.letTitulo.proTexto = "Letra del título"
        Me.letTitulo.TabIndex = 6
        '
        'cboScroll
        '
        Me.cboScroll.Name = "cboScroll"
        Me.cboScroll.Size = New System.Drawing.Size(330, 24)
        Me.cboScroll.proEtiqueta = "Desplazamiento"
        Me.cboScroll.proCajaLargoTexto = 180
        Me.cboScroll.proBotonVisible = False
        Me.cboScroll.TabIndex = 7
        '
        'tpCursorZoom
        '
        Me.tpCursorZoom.Controls.Add(Me.flpCursorZoom)
        Me.tpCursorZoom.Name = "tpCursorZoom"
        Me.tpCursorZoom.Text = "Cursor y zoom"
        '
        'flpCursorZoom
        '
        Me.flpCursorZoom.AutoScroll = True
        Me.flpCursorZoom.Controls.Add(Me.chkCursor)
        Me.flpCursorZoom.Controls.Add(Me.cboCursorTipo)
        Me.flpCursorZoom.Controls.Add(Me.cboCursorAncho)
        Me.flpCursorZoom.Controls.Add(Me.colCursor)
        Me.flpCursorZoom.Controls.Add(Me.letCursor)
        Me.flpCursorZoom.Controls.Add(Me.chkZoom)
        Me.flpCursorZoom.Controls.Add(Me.colZoom)
        Me.flpCursorZoom.Controls.Add(Me.cboEjeCursorX)
        Me.flpCursorZoom.Controls.Add(Me.cboEjeCursorY)
        Me.flpCursorZoom.Controls.Add(Me.cboEjeZoomX)
        Me.flpCursorZoom.Controls.Add(Me.cboEjeZoomY)
        Me.flpCursorZoom.Controls.Add(Me.cboEjeGridX)
        Me.flpCursorZoom.Controls.Add(Me.cboEjeGridY)
        Me.flpCursorZoom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpCursorZoom.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpCursorZoom.Name = "flpCursorZoom"
        Me.flpCursorZoom.WrapContents = False
        '
        'chkCursor
        '
        Me.chkCursor.Name = "chkCursor"
        Me.chkCursor.Size = New System.Drawing.Size(330, 24)
        Me.chkCursor.Text = "Cursor activo"
        Me.chkCursor.TabIndex = 0
        '
        'cboCursorTipo
        '
        Me.cboCursorTipo.Name = "cboCursorTipo"
        Me.cboCursorTipo.Size = New System.Drawing.Size(330, 24)
        Me.cboCursorTipo.proEtiqueta = "Tipo de cursor"
        Me.cboCursorTipo.proCajaLargoTexto = 180
        Me.cboCursorTipo.proBotonVisible = False
        Me.cboCursorTipo.TabIndex = 1
        '
        'cboCursorAncho
        '
        Me.cboCursorAncho.Name = "cboCursorAncho"
        Me.cboCursorAncho.Size = New System.Drawing.Size(330, 24)
        Me.cboCursorAncho.proEtiqueta = "Ancho"
        Me.cboCursorAncho.proCajaLargoTexto = 180
        Me.cboCursorAncho.proBotonVisible = False
        Me.cboCursorAncho.TabIndex = 2
        '
        'colCursor
        '
        Me.colCursor.Name = "colCursor"
        Me.colCursor.Size = New System.Drawing.Size(330, 24)
        Me.colCursor.proTexto = "Color del cursor"
        Me.colCursor.TabIndex = 3
        '
        'letCursor
        '
        Me.letCursor.Name = "letCursor"
        Me.letCursor.Size = New System.Drawing.Size(330, 24)
        Me.letCursor.proTexto = "Letra de los valores"
        Me.letCursor.TabIndex = 4
        '
        'chkZoom
        '
        Me.chkZoom.Name = "chkZoom"
        Me.chkZoom.Size = New System.Drawing.Size(330, 24)
        Me.chkZoom.Text = "Zoom activo"
        Me.chkZoom.TabIndex = 5
        '
        'colZoom
        '
        Me.colZoom.Name = "colZoom"
        Me.colZoom.Size = New System.Drawing.Size(330, 24)
        Me.colZoom.proTexto = "Color del marco de zoom"
        Me.colZoom.TabIndex = 6
        '
        'cboEjeCursorX
        '
        Me.cboEjeCursorX.Name = "cboEjeCursorX"
        Me.cboEjeCursorX.Size = New System.Drawing.Size(330, 24)
        Me.cboEjeCursorX.proEtiqueta = "Eje X del cursor"
        Me.cboEjeCursorX.proCajaLargoTexto = 180
        Me.cboEjeCursorX.proBotonVisible = False
        Me.cboEjeCursorX.TabIndex = 7
        '
        'cboEjeCursorY
        '
        Me.cboEjeCursorY.Name = "cboEjeCursorY"
        Me.cboEjeCursorY.Size = New System.Drawing.Size(330, 24)
        Me.cboEjeCursorY.proEtiqueta = "Eje Y del cursor"
        Me.cboEjeCursorY.proCajaLargoTexto = 180
        Me.cboEjeCursorY.proBotonVisible = False
        Me.cboEjeCursorY.TabIndex = 8
        '
        'cboEjeZoomX
        '
        Me.cboEjeZoomX.Name = "cboEjeZoomX"
        Me.cboEjeZoomX.Size = New System.Drawing.Size(330, 24)
        Me.cboEjeZoomX.proEtiqueta = "Eje X del zoom"
        Me.cboEjeZoomX.proCajaLargoTexto = 180
        Me.cboEjeZoomX.proBotonVisible = False
        Me.cboEjeZoomX.TabIndex = 9
        '
        'cboEjeZoomY
        '
        Me.cboEjeZoomY.Name = "cboEjeZoomY"
        Me.cboEjeZoomY.Size = New System.Drawing.Size(330, 24)
        Me.cboEjeZoomY.proEtiqueta = "Eje Y del zoom"
        Me.cboEjeZoomY.proCajaLargoTexto = 180
        Me.cboEjeZoomY.proBotonVisible = False
        Me.cboEjeZoomY.TabIndex = 10
        '
        'cboEjeGridX
        '
        Me.cboEjeGridX.Name = "cboEjeGridX"
        Me.cboEjeGridX.Size = New System.Drawing.Size(330, 24)
        Me.cboEjeGridX.proEtiqueta = "Eje X del grid"
        Me.cboEjeGridX.proCajaLargoTexto = 180
        Me.cboEjeGridX.proBotonVisible = False
        Me.cboEjeGridX.TabIndex = 11
        '
        'cboEjeGridY
        '
        Me.cboEjeGridY.Name = "cboEjeGridY"
        Me.cboEjeGridY.Size = New System.Drawing.Size(330, 24)
        Me.cboEjeGridY.proEtiqueta = "Eje Y del grid"
        Me.cboEjeGridY.proCajaLargoTexto = 180
        Me.cboEjeGridY.proBotonVisible = False
        Me.cboEjeGridY.TabIndex = 12
        '
        'tpDatosLeyenda
        '
        Me.tpDatosLeyenda.Controls.Add(Me.flpDatosLeyenda)
        Me.tpDatosLeyenda.Name = "tpDatosLeyenda"
        Me.tpDatosLeyenda.Text = "Datos y leyenda"
        '
        'flpDatosLeyenda
        '
        Me.flpDatosLeyenda.AutoScroll = True
        Me.flpDatosLeyenda.Controls.Add(Me.chkDatos)
        Me.flpDatosLeyenda.Controls.Add(Me.chkDatosColoresTrazo)
        Me.flpDatosLeyenda.Controls.Add(Me.colDatosLibre)
        Me.flpDatosLeyenda.Controls.Add(Me.cboDatosDigitos)
        Me.flpDatosLeyenda.Controls.Add(Me.cboDatosPosicion)
        Me.flpDatosLeyenda.Controls.Add(Me.cboDatosPintado)
        Me.flpDatosLeyenda.Controls.Add(Me.letDatos)
        Me.flpDatosLeyenda.Controls.Add(Me.chkLeyenda)
        Me.flpDatosLeyenda.Controls.Add(Me.cboLeyendaPosicion)
        Me.flpDatosLeyenda.Controls.Add(Me.cboLeyendaPintado)
        Me.flpDatosLeyenda.Controls.Add(Me.letLeyenda)
        Me.flpDatosLeyenda.Controls.Add(Me.colLeyendaMarco)
        Me.flpDatosLeyenda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpDatosLeyenda.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpDatosLeyenda.Name = "flpDatosLeyenda"
        Me.flpDatosLeyenda.WrapContents = False
        '
        'chkDatos
        '
        Me.chkDatos.Name = "chkDatos"
        Me.chkDatos.Size = New System.Drawing.Size(330, 24)
        Me.chkDatos.Text = "Datos instantáneos"
        Me.chkDatos.TabIndex = 0
        '
        'chkDatosColoresTrazo
        '
        Me.chkDatosColoresTrazo.Name = "chkDatosColoresTrazo"
        Me.chkDatosColoresTrazo.Size = New System.Drawing.Size(330, 24)
        Me.chkDatosColoresTrazo.Text = "Con los colores de los trazos"
        Me.chkDatosColoresTrazo.TabIndex = 1
        '
        'colDatosLibre
        '
        Me.colDatosLibre.Name = "colDatosLibre"
        Me.colDatosLibre.Size = New System.Drawing.Size(330, 24)
        Me.colDatosLibre.proTexto = "Color libre"
        Me.colDatosLibre.TabIndex = 2
        '
        'cboDatosDigitos
        '
        Me.cboDatosDigitos.Name = "cboDatosDigitos"
        Me.cboDatosDigitos.Size = New System.Drawing.Size(330, 24)
        Me.cboDatosDigitos.proEtiqueta = "Dígitos de precisión"
        Me.cboDatosDigitos.proCajaLargoTexto = 180
        Me.cboDatosDigitos.proBotonVisible = False
        Me.cboDatosDigitos.TabIndex = 3
        '
        'cboDatosPosicion
        '
        Me.cboDatosPosicion.Name = "cboDatosPosicion"
        Me.cboDatosPosicion.Size = New System.Drawing.Size(330, 24)
        Me.cboDatosPosicion.proEtiqueta = "Posición"
        Me.cboDatosPosicion.proCajaLargoTexto = 180
        Me.cboDatosPosicion.proBotonVisible = False
        Me.cboDatosPosicion.TabIndex = 4
        '
        'cboDatosPintado
        '
        Me.cboDatosPintado.Name = "cboDatosPintado"
        Me.cboDatosPintado.Size = New System.Drawing.Size(330, 24)
        Me.cboDatosPintado.proEtiqueta = "Pintado"
        Me.cboDatosPintado.proCajaLargoTexto = 180
        Me.cboDatosPintado.proBotonVisible = False
        Me.cboDatosPintado.TabIndex = 5
        '
        'letDatos
        '
        Me.letDatos.Name = "letDatos"
        Me.letDatos.Size = New System.Drawing.Size(330, 24)
        Me.letDatos.proTexto = "Letra de los datos"
        Me.letDatos.TabIndex = 6
        '
        'chkLeyenda
        '
        Me.chkLeyenda.Name = "chkLeyenda"
        Me.chkLeyenda.Size = New System.Drawing.Size(330, 24)
        Me.chkLeyenda.Text = "Leyenda"
        Me.chkLeyenda.TabIndex = 7
        '
        'cboLeyendaPosicion
        '
        Me.cboLeyendaPosicion.Name = "cboLeyendaPosicion"
        Me.cboLeyendaPosicion.Size = New System.Drawing.Size(330, 24)
        Me.cboLeyendaPosicion.proEtiqueta = "Posición"
        Me.cboLeyendaPosicion.proCajaLargoTexto = 180
        Me.cboLeyendaPosicion.proBotonVisible = False
        Me.cboLeyendaPosicion.TabIndex = 8
        '
        'cboLeyendaPintado
        '
        Me.cboLeyendaPintado.Name = "cboLeyendaPintado"
        Me.cboLeyendaPintado.Size = New System.Drawing.Size(330, 24)
        Me.cboLeyendaPintado.proEtiqueta = "Pintado"
        Me.cboLeyendaPintado.proCajaLargoTexto = 180
        Me.cboLeyendaPintado.proBotonVisible = False
        Me.cboLeyendaPintado.TabIndex = 9
        '
        'letLeyenda
        '
        Me.letLeyenda.Name = "letLeyenda"
        Me.letLeyenda.Size = New System.Drawing.Size(330, 24)
        Me.letLeyenda.proTexto = "Letra de la leyenda"
        Me.letLeyenda.TabIndex = 10
        '
        'colLeyendaMarco
        '
        Me.colLeyendaMarco.Name = "colLeyendaMarco"
        Me.colLeyendaMarco.Size = New System.Drawing.Size(330, 24)
        Me.colLeyendaMarco.proTexto = "Color del marco"
        Me.colLeyendaMarco.TabIndex = 11
        '
        'tpEjesTrazos
        '
        Me.tpEjesTrazos.Controls.Add(Me.flpEjesTrazos)
        Me.tpEjesTrazos.Name = "tpEjesTrazos"
        Me.tpEjesTrazos.Text = "Ejes y trazos"
        '
        'flpEjesTrazos
        '
        Me.flpEjesTrazos.AutoScroll = True
        Me.flpEjesTrazos.Controls.Add(Me.cboEjes)
        Me.flpEjesTrazos.Controls.Add(Me.cboTrazos)
        Me.flpEjesTrazos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpEjesTrazos.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpEjesTrazos.Name = "flpEjesTrazos"
        Me.flpEjesTrazos.WrapContents = False
        '
        'cboEjes
        '
        Me.cboEjes.Name = "cboEjes"
        Me.cboEjes.Size = New System.Drawing.Size(330, 24)
        Me.cboEjes.proEtiqueta = "Eje"
        Me.cboEjes.proCajaLargoTexto = 180
        Me.cboEjes.proBotonVisible = True
        Me.cboEjes.TabIndex = 0
        '
        'cboTrazos
        '
        Me.cboTrazos.Name = "cboTrazos"
        Me.cboTrazos.Size = New System.Drawing.Size(330, 24)
        Me.cboTrazos.proEtiqueta = "Trazo"
        Me.cboTrazos.proCajaLargoTexto = 180
        Me.cboTrazos.proBotonVisible = True
        Me.cboTrazos.TabIndex = 1
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Location = New System.Drawing.Point(190, 404)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 1
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(286, 404)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 2
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'frmGraficoPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(380, 440)
        Me.Controls.Add(Me.tabPestanas)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraficoPropiedades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propiedades del gráfico"
        Me.tabPestanas.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.flpGeneral.ResumeLayout(False)
        Me.tpCursorZoom.ResumeLayout(False)
        Me.flpCursorZoom.ResumeLayout(False)
        Me.tpDatosLeyenda.ResumeLayout(False)
        Me.flpDatosLeyenda.ResumeLayout(False)
        Me.tpEjesTrazos.ResumeLayout(False)
        Me.flpEjesTrazos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabPestanas As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents flpGeneral As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents colFondo As V10_LibControlesVB.cntColor
    Friend WithEvents colMarco As V10_LibControlesVB.cntColor
    Friend WithEvents chkMarcoTrazos As System.Windows.Forms.CheckBox
    Friend WithEvents colMarcoTrazos As V10_LibControlesVB.cntColor
    Friend WithEvents txtTitulo As V10_LibControlesVB.cntTexto
    Friend WithEvents colTitulo As V10_LibControlesVB.cntColor
    Friend WithEvents letTitulo As V10_LibControlesVB.cntLetra
    Friend WithEvents cboScroll As V10_LibControlesVB.cntCombo
    Friend WithEvents tpCursorZoom As System.Windows.Forms.TabPage
    Friend WithEvents flpCursorZoom As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkCursor As System.Windows.Forms.CheckBox
    Friend WithEvents cboCursorTipo As V10_LibControlesVB.cntCombo
    Friend WithEvents cboCursorAncho As V10_LibControlesVB.cntCombo
    Friend WithEvents colCursor As V10_LibControlesVB.cntColor
    Friend WithEvents letCursor As V10_LibControlesVB.cntLetra
    Friend WithEvents chkZoom As System.Windows.Forms.CheckBox
    Friend WithEvents colZoom As V10_LibControlesVB.cntColor
    Friend WithEvents cboEjeCursorX As V10_LibControlesVB.cntCombo
    Friend WithEvents cboEjeCursorY As V10_LibControlesVB.cntCombo
    Friend WithEvents cboEjeZoomX As V10_LibControlesVB.cntCombo
    Friend WithEvents cboEjeZoomY As V10_LibControlesVB.cntCombo
    Friend WithEvents cboEjeGridX As V10_LibControlesVB.cntCombo
    Friend WithEvents cboEjeGridY As V10_LibControlesVB.cntCombo
    Friend WithEvents tpDatosLeyenda As System.Windows.Forms.TabPage
    Friend WithEvents flpDatosLeyenda As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents chkDatos As System.Windows.Forms.CheckBox
    Friend WithEvents chkDatosColoresTrazo As System.Windows.Forms.CheckBox
    Friend WithEvents colDatosLibre As V10_LibControlesVB.cntColor
    Friend WithEvents cboDatosDigitos As V10_LibControlesVB.cntCombo
    Friend WithEvents cboDatosPosicion As V10_LibControlesVB.cntCombo
    Friend WithEvents cboDatosPintado As V10_LibControlesVB.cntCombo
    Friend WithEvents letDatos As V10_LibControlesVB.cntLetra
    Friend WithEvents chkLeyenda As System.Windows.Forms.CheckBox
    Friend WithEvents cboLeyendaPosicion As V10_LibControlesVB.cntCombo
    Friend WithEvents cboLeyendaPintado As V10_LibControlesVB.cntCombo
    Friend WithEvents letLeyenda As V10_LibControlesVB.cntLetra
    Friend WithEvents colLeyendaMarco As V10_LibControlesVB.cntColor
    Friend WithEvents tpEjesTrazos As System.Windows.Forms.TabPage
    Friend WithEvents flpEjesTrazos As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cboEjes As V10_LibControlesVB.cntCombo
    Friend WithEvents cboTrazos As V10_LibControlesVB.cntCombo
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
