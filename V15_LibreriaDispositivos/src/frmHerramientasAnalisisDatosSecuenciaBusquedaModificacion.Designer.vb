<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdGuion1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdPrincipio As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdAtras As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdDelante As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbBarraHerramientas As System.Windows.Forms.ToolBar
    Friend WithEvents pnlFiltros As System.Windows.Forms.Panel
    Friend WithEvents dtpFechaInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents txtHora As System.Windows.Forms.TextBox
    Friend WithEvents txtMinutos As System.Windows.Forms.TextBox
    Friend WithEvents txtSegundos As System.Windows.Forms.TextBox
    Friend WithEvents pgbActividad As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrActividad As System.Windows.Forms.Timer
    Friend WithEvents AxF1Book As AxTTF160.AxF1Book
    Friend WithEvents cmdBuscarSecuencia As System.Windows.Forms.Button
    Friend WithEvents txtMinutosGrabacion As System.Windows.Forms.TextBox
    Friend WithEvents lblFicheroDestino As System.Windows.Forms.Label
    Friend WithEvents tooAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents lblEtiqueta02 As System.Windows.Forms.Label
    Friend WithEvents lblMensaje As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion))
        Me.tlbBarraHerramientas = New System.Windows.Forms.ToolBar
        Me.cmdSalir = New System.Windows.Forms.ToolBarButton
        Me.cmdGuion1 = New System.Windows.Forms.ToolBarButton
        Me.cmdPrincipio = New System.Windows.Forms.ToolBarButton
        Me.cmdAtras = New System.Windows.Forms.ToolBarButton
        Me.cmdDelante = New System.Windows.Forms.ToolBarButton
        Me.pnlFiltros = New System.Windows.Forms.Panel
        Me.lblMensaje = New System.Windows.Forms.Label
        Me.lblFicheroDestino = New System.Windows.Forms.Label
        Me.txtMinutosGrabacion = New System.Windows.Forms.TextBox
        Me.cmdBuscarSecuencia = New System.Windows.Forms.Button
        Me.pgbActividad = New System.Windows.Forms.ProgressBar
        Me.txtSegundos = New System.Windows.Forms.TextBox
        Me.txtMinutos = New System.Windows.Forms.TextBox
        Me.txtHora = New System.Windows.Forms.TextBox
        Me.lblEtiqueta02 = New System.Windows.Forms.Label
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.dtpFechaInicio = New System.Windows.Forms.DateTimePicker
        Me.tmrActividad = New System.Windows.Forms.Timer(Me.components)
        Me.AxF1Book = New AxTTF160.AxF1Book
        Me.tooAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlFiltros.SuspendLayout()
        CType(Me.AxF1Book, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlbBarraHerramientas
        '
        Me.tlbBarraHerramientas.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbBarraHerramientas.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.cmdSalir, Me.cmdGuion1, Me.cmdPrincipio, Me.cmdAtras, Me.cmdDelante})
        Me.tlbBarraHerramientas.DropDownArrows = True
        Me.tlbBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tlbBarraHerramientas.Name = "tlbBarraHerramientas"
        Me.tlbBarraHerramientas.ShowToolTips = True
        Me.tlbBarraHerramientas.Size = New System.Drawing.Size(644, 28)
        Me.tlbBarraHerramientas.TabIndex = 0
        '
        'cmdSalir
        '
        Me.cmdSalir.ToolTipText = "Salida"
        '
        'cmdGuion1
        '
        Me.cmdGuion1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'cmdPrincipio
        '
        Me.cmdPrincipio.ToolTipText = "Ir al Principio"
        '
        'cmdAtras
        '
        Me.cmdAtras.ToolTipText = "Atrás"
        '
        'cmdDelante
        '
        Me.cmdDelante.ToolTipText = "Delante"
        '
        'pnlFiltros
        '
        Me.pnlFiltros.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.pnlFiltros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFiltros.Controls.Add(Me.lblMensaje)
        Me.pnlFiltros.Controls.Add(Me.lblFicheroDestino)
        Me.pnlFiltros.Controls.Add(Me.txtMinutosGrabacion)
        Me.pnlFiltros.Controls.Add(Me.cmdBuscarSecuencia)
        Me.pnlFiltros.Controls.Add(Me.pgbActividad)
        Me.pnlFiltros.Controls.Add(Me.txtSegundos)
        Me.pnlFiltros.Controls.Add(Me.txtMinutos)
        Me.pnlFiltros.Controls.Add(Me.txtHora)
        Me.pnlFiltros.Controls.Add(Me.lblEtiqueta02)
        Me.pnlFiltros.Controls.Add(Me.cmdBuscar)
        Me.pnlFiltros.Controls.Add(Me.lblEtiqueta01)
        Me.pnlFiltros.Controls.Add(Me.dtpFechaInicio)
        Me.pnlFiltros.Location = New System.Drawing.Point(0, 30)
        Me.pnlFiltros.Name = "pnlFiltros"
        Me.pnlFiltros.Size = New System.Drawing.Size(644, 56)
        Me.pnlFiltros.TabIndex = 1
        '
        'lblMensaje
        '
        Me.lblMensaje.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblMensaje.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMensaje.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensaje.ForeColor = System.Drawing.Color.Red
        Me.lblMensaje.Location = New System.Drawing.Point(382, 32)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(254, 18)
        Me.lblMensaje.TabIndex = 11
        Me.tooAyuda.SetToolTip(Me.lblMensaje, "Mensajes de los procesos")
        '
        'lblFicheroDestino
        '
        Me.lblFicheroDestino.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFicheroDestino.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFicheroDestino.Location = New System.Drawing.Point(8, 32)
        Me.lblFicheroDestino.Name = "lblFicheroDestino"
        Me.lblFicheroDestino.Size = New System.Drawing.Size(370, 18)
        Me.lblFicheroDestino.TabIndex = 10
        Me.tooAyuda.SetToolTip(Me.lblFicheroDestino, "Fichero Temporal Destino")
        '
        'txtMinutosGrabacion
        '
        Me.txtMinutosGrabacion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinutosGrabacion.Location = New System.Drawing.Point(322, 4)
        Me.txtMinutosGrabacion.MaxLength = 2
        Me.txtMinutosGrabacion.Name = "txtMinutosGrabacion"
        Me.txtMinutosGrabacion.Size = New System.Drawing.Size(26, 22)
        Me.txtMinutosGrabacion.TabIndex = 7
        Me.txtMinutosGrabacion.Text = "01"
        Me.txtMinutosGrabacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooAyuda.SetToolTip(Me.txtMinutosGrabacion, "Periodo de Grabación del Fichero")
        '
        'cmdBuscarSecuencia
        '
        Me.cmdBuscarSecuencia.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscarSecuencia.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdBuscarSecuencia.Location = New System.Drawing.Point(354, 4)
        Me.cmdBuscarSecuencia.Name = "cmdBuscarSecuencia"
        Me.cmdBuscarSecuencia.Size = New System.Drawing.Size(24, 24)
        Me.cmdBuscarSecuencia.TabIndex = 8
        Me.tooAyuda.SetToolTip(Me.cmdBuscarSecuencia, "Inicia Comprobación Secuencia")
        '
        'pgbActividad
        '
        Me.pgbActividad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbActividad.Location = New System.Drawing.Point(580, 4)
        Me.pgbActividad.Maximum = 10
        Me.pgbActividad.Name = "pgbActividad"
        Me.pgbActividad.Size = New System.Drawing.Size(56, 22)
        Me.pgbActividad.TabIndex = 9
        '
        'txtSegundos
        '
        Me.txtSegundos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSegundos.Location = New System.Drawing.Point(250, 4)
        Me.txtSegundos.MaxLength = 2
        Me.txtSegundos.Name = "txtSegundos"
        Me.txtSegundos.Size = New System.Drawing.Size(26, 22)
        Me.txtSegundos.TabIndex = 5
        Me.txtSegundos.Text = "00"
        Me.txtSegundos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooAyuda.SetToolTip(Me.txtSegundos, "Filtro de Segundos")
        '
        'txtMinutos
        '
        Me.txtMinutos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinutos.Location = New System.Drawing.Point(218, 4)
        Me.txtMinutos.MaxLength = 2
        Me.txtMinutos.Name = "txtMinutos"
        Me.txtMinutos.Size = New System.Drawing.Size(26, 22)
        Me.txtMinutos.TabIndex = 4
        Me.txtMinutos.Text = "00"
        Me.txtMinutos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooAyuda.SetToolTip(Me.txtMinutos, "Filtro de Minutos")
        '
        'txtHora
        '
        Me.txtHora.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHora.Location = New System.Drawing.Point(186, 4)
        Me.txtHora.MaxLength = 2
        Me.txtHora.Name = "txtHora"
        Me.txtHora.Size = New System.Drawing.Size(26, 22)
        Me.txtHora.TabIndex = 3
        Me.txtHora.Text = "00"
        Me.txtHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tooAyuda.SetToolTip(Me.txtHora, "Filtro de Hora")
        '
        'lblEtiqueta02
        '
        Me.lblEtiqueta02.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta02.Location = New System.Drawing.Point(144, 8)
        Me.lblEtiqueta02.Name = "lblEtiqueta02"
        Me.lblEtiqueta02.Size = New System.Drawing.Size(38, 16)
        Me.lblEtiqueta02.TabIndex = 2
        Me.lblEtiqueta02.Text = "Hora:"
        Me.lblEtiqueta02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscar.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.cmdBuscar.Location = New System.Drawing.Point(284, 4)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(24, 24)
        Me.cmdBuscar.TabIndex = 6
        Me.tooAyuda.SetToolTip(Me.cmdBuscar, "Búsqueda con los criterios del filtro")
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 8)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(36, 16)
        Me.lblEtiqueta01.TabIndex = 0
        Me.lblEtiqueta01.Text = "Día:"
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpFechaInicio
        '
        Me.dtpFechaInicio.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFechaInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFechaInicio.Location = New System.Drawing.Point(46, 4)
        Me.dtpFechaInicio.Name = "dtpFechaInicio"
        Me.dtpFechaInicio.Size = New System.Drawing.Size(88, 22)
        Me.dtpFechaInicio.TabIndex = 1
        Me.tooAyuda.SetToolTip(Me.dtpFechaInicio, "Filto de Fecha")
        '
        'tmrActividad
        '
        Me.tmrActividad.Interval = 200
        '
        'AxF1Book
        '
        Me.AxF1Book.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxF1Book.Location = New System.Drawing.Point(2, 90)
        Me.AxF1Book.Name = "AxF1Book"
        Me.AxF1Book.OcxState = CType(resources.GetObject("AxF1Book.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxF1Book.Size = New System.Drawing.Size(636, 226)
        Me.AxF1Book.TabIndex = 2
        '
        'frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(644, 321)
        Me.Controls.Add(Me.AxF1Book)
        Me.Controls.Add(Me.pnlFiltros)
        Me.Controls.Add(Me.tlbBarraHerramientas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(652, 348)
        Me.Name = "frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmHerramientas"
        Me.pnlFiltros.ResumeLayout(False)
        CType(Me.AxF1Book, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
