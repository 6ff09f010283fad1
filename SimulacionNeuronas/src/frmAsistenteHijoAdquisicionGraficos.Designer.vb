Partial Class frmAsistenteHijoAdquisicionGraficos
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
        MyBase.Dispose(Disposing)
    End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents lblTituloPaso As System.Windows.Forms.Label
    Public WithEvents txtTituloGrafico As System.Windows.Forms.TextBox
    Public WithEvents txtAmplitudMaxima As System.Windows.Forms.TextBox
    Public WithEvents txtAmplitudMinima As System.Windows.Forms.TextBox
    Public WithEvents lblPasoAsistente As System.Windows.Forms.Label
	Public WithEvents cmdAtras As System.Windows.Forms.Button
	Public WithEvents cmdFinalizar As System.Windows.Forms.Button
	Public WithEvents cmdCancelar As System.Windows.Forms.Button
	Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
	Public WithEvents picAsistente As System.Windows.Forms.PictureBox
	Public WithEvents fraPasosAsistente1 As System.Windows.Forms.GroupBox
	Public WithEvents lblEtiqueta4 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta3 As System.Windows.Forms.Label
    Public WithEvents fraPasosAsistente0 As System.Windows.Forms.GroupBox
    Public WithEvents cboNumeroGrafos As System.Windows.Forms.ComboBox
    Friend WithEvents fraTrazos As System.Windows.Forms.GroupBox
    Friend WithEvents tltAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents cmdTrazoSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdTrazoAnterior As System.Windows.Forms.Button
    Friend WithEvents cmdTrazoMenos As System.Windows.Forms.Button
    Friend WithEvents cmdTrazoNuevo As System.Windows.Forms.Button
    Public WithEvents lblAmplitudMaxima As System.Windows.Forms.Label
    Public WithEvents lblAmplitudMinima As System.Windows.Forms.Label
    Public WithEvents cboUnidadesEjeTemporal As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPropiedadesGrafico As System.Windows.Forms.Button
    Friend WithEvents fraMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco06 As System.Windows.Forms.GroupBox
    Friend WithEvents cboTamanoBloque As System.Windows.Forms.ComboBox
    Friend WithEvents fraMarco05 As System.Windows.Forms.GroupBox
    Friend WithEvents cboTipoTrazo As System.Windows.Forms.ComboBox
    Friend WithEvents fraMarco02 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorBloque As System.Windows.Forms.Button
    Friend WithEvents lblColorBloque As System.Windows.Forms.Label
    Friend WithEvents fraCanal As System.Windows.Forms.GroupBox
    Friend WithEvents cboCanal As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPropiedadesTrazo As System.Windows.Forms.Button
    Friend WithEvents cmdColorTrazo As System.Windows.Forms.Button
    Friend WithEvents lblColorTrazo As System.Windows.Forms.Label
    Friend WithEvents cmdCambioCanalCompuesto As System.Windows.Forms.Button
    Friend WithEvents txtCanalCompuesto As System.Windows.Forms.TextBox
    Public WithEvents lblNumeroGraficos As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta2 As System.Windows.Forms.Label
    Public WithEvents cboModalidad As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAsistenteHijoAdquisicionGraficos))
        Me.picAsistente = New System.Windows.Forms.PictureBox
        Me.lblTituloPaso = New System.Windows.Forms.Label
        Me.fraPasosAsistente1 = New System.Windows.Forms.GroupBox
        Me.cmdPropiedadesGrafico = New System.Windows.Forms.Button
        Me.fraTrazos = New System.Windows.Forms.GroupBox
        Me.cmdPropiedadesTrazo = New System.Windows.Forms.Button
        Me.fraCanal = New System.Windows.Forms.GroupBox
        Me.txtCanalCompuesto = New System.Windows.Forms.TextBox
        Me.cmdCambioCanalCompuesto = New System.Windows.Forms.Button
        Me.cboCanal = New System.Windows.Forms.ComboBox
        Me.fraMarco06 = New System.Windows.Forms.GroupBox
        Me.cboTamanoBloque = New System.Windows.Forms.ComboBox
        Me.fraMarco05 = New System.Windows.Forms.GroupBox
        Me.cboTipoTrazo = New System.Windows.Forms.ComboBox
        Me.fraMarco02 = New System.Windows.Forms.GroupBox
        Me.cmdColorBloque = New System.Windows.Forms.Button
        Me.lblColorBloque = New System.Windows.Forms.Label
        Me.fraMarco03 = New System.Windows.Forms.GroupBox
        Me.cmdColorTrazo = New System.Windows.Forms.Button
        Me.lblColorTrazo = New System.Windows.Forms.Label
        Me.cmdTrazoSiguiente = New System.Windows.Forms.Button
        Me.cmdTrazoAnterior = New System.Windows.Forms.Button
        Me.cmdTrazoMenos = New System.Windows.Forms.Button
        Me.cmdTrazoNuevo = New System.Windows.Forms.Button
        Me.cboUnidadesEjeTemporal = New System.Windows.Forms.ComboBox
        Me.txtTituloGrafico = New System.Windows.Forms.TextBox
        Me.txtAmplitudMaxima = New System.Windows.Forms.TextBox
        Me.txtAmplitudMinima = New System.Windows.Forms.TextBox
        Me.lblEtiqueta4 = New System.Windows.Forms.Label
        Me.lblAmplitudMaxima = New System.Windows.Forms.Label
        Me.lblAmplitudMinima = New System.Windows.Forms.Label
        Me.lblEtiqueta3 = New System.Windows.Forms.Label
        Me.lblPasoAsistente = New System.Windows.Forms.Label
        Me.cmdAtras = New System.Windows.Forms.Button
        Me.cmdFinalizar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.lblEtiqueta = New System.Windows.Forms.Label
        Me.fraPasosAsistente0 = New System.Windows.Forms.GroupBox
        Me.cboModalidad = New System.Windows.Forms.ComboBox
        Me.lblEtiqueta2 = New System.Windows.Forms.Label
        Me.cboNumeroGrafos = New System.Windows.Forms.ComboBox
        Me.lblNumeroGraficos = New System.Windows.Forms.Label
        Me.tltAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraPasosAsistente1.SuspendLayout()
        Me.fraTrazos.SuspendLayout()
        Me.fraCanal.SuspendLayout()
        Me.fraMarco06.SuspendLayout()
        Me.fraMarco05.SuspendLayout()
        Me.fraMarco02.SuspendLayout()
        Me.fraMarco03.SuspendLayout()
        Me.fraPasosAsistente0.SuspendLayout()
        Me.SuspendLayout()
        '
        'picAsistente
        '
        Me.picAsistente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAsistente.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAsistente.Location = New System.Drawing.Point(10, 14)
        Me.picAsistente.Name = "picAsistente"
        Me.picAsistente.Size = New System.Drawing.Size(146, 300)
        Me.picAsistente.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picAsistente.TabIndex = 21
        Me.picAsistente.TabStop = False
        '
        'lblTituloPaso
        '
        Me.lblTituloPaso.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloPaso.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTituloPaso.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloPaso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloPaso.Location = New System.Drawing.Point(236, 14)
        Me.lblTituloPaso.Name = "lblTituloPaso"
        Me.lblTituloPaso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTituloPaso.Size = New System.Drawing.Size(316, 63)
        Me.lblTituloPaso.TabIndex = 1
        Me.lblTituloPaso.Text = "Fijamos los parámetros generales de la ventana de Adquisición"
        '
        'fraPasosAsistente1
        '
        Me.fraPasosAsistente1.BackColor = System.Drawing.SystemColors.Control
        Me.fraPasosAsistente1.Controls.Add(Me.cmdPropiedadesGrafico)
        Me.fraPasosAsistente1.Controls.Add(Me.fraTrazos)
        Me.fraPasosAsistente1.Controls.Add(Me.cboUnidadesEjeTemporal)
        Me.fraPasosAsistente1.Controls.Add(Me.txtTituloGrafico)
        Me.fraPasosAsistente1.Controls.Add(Me.txtAmplitudMaxima)
        Me.fraPasosAsistente1.Controls.Add(Me.txtAmplitudMinima)
        Me.fraPasosAsistente1.Controls.Add(Me.lblEtiqueta4)
        Me.fraPasosAsistente1.Controls.Add(Me.lblAmplitudMaxima)
        Me.fraPasosAsistente1.Controls.Add(Me.lblAmplitudMinima)
        Me.fraPasosAsistente1.Controls.Add(Me.lblEtiqueta3)
        Me.fraPasosAsistente1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPasosAsistente1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.fraPasosAsistente1.Location = New System.Drawing.Point(164, 84)
        Me.fraPasosAsistente1.Name = "fraPasosAsistente1"
        Me.fraPasosAsistente1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPasosAsistente1.Size = New System.Drawing.Size(390, 230)
        Me.fraPasosAsistente1.TabIndex = 2
        Me.fraPasosAsistente1.TabStop = False
        '
        'cmdPropiedadesGrafico
        '
        Me.cmdPropiedadesGrafico.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPropiedadesGrafico.Image = CType(resources.GetObject("cmdPropiedadesGrafico.Image"), System.Drawing.Image)
        Me.cmdPropiedadesGrafico.Location = New System.Drawing.Point(328, 12)
        Me.cmdPropiedadesGrafico.Name = "cmdPropiedadesGrafico"
        Me.cmdPropiedadesGrafico.Size = New System.Drawing.Size(52, 72)
        Me.cmdPropiedadesGrafico.TabIndex = 8
        Me.cmdPropiedadesGrafico.Text = "..."
        Me.tltAyuda.SetToolTip(Me.cmdPropiedadesGrafico, "Propiedades Gráfico")
        '
        'fraTrazos
        '
        Me.fraTrazos.Controls.Add(Me.cmdPropiedadesTrazo)
        Me.fraTrazos.Controls.Add(Me.fraCanal)
        Me.fraTrazos.Controls.Add(Me.fraMarco06)
        Me.fraTrazos.Controls.Add(Me.fraMarco05)
        Me.fraTrazos.Controls.Add(Me.fraMarco02)
        Me.fraTrazos.Controls.Add(Me.fraMarco03)
        Me.fraTrazos.Controls.Add(Me.cmdTrazoSiguiente)
        Me.fraTrazos.Controls.Add(Me.cmdTrazoAnterior)
        Me.fraTrazos.Controls.Add(Me.cmdTrazoMenos)
        Me.fraTrazos.Controls.Add(Me.cmdTrazoNuevo)
        Me.fraTrazos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTrazos.Location = New System.Drawing.Point(8, 88)
        Me.fraTrazos.Name = "fraTrazos"
        Me.fraTrazos.Size = New System.Drawing.Size(374, 134)
        Me.fraTrazos.TabIndex = 9
        Me.fraTrazos.TabStop = False
        Me.fraTrazos.Text = "Trazo: 1/1"
        '
        'cmdPropiedadesTrazo
        '
        Me.cmdPropiedadesTrazo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPropiedadesTrazo.Image = CType(resources.GetObject("cmdPropiedadesTrazo.Image"), System.Drawing.Image)
        Me.cmdPropiedadesTrazo.Location = New System.Drawing.Point(304, 42)
        Me.cmdPropiedadesTrazo.Name = "cmdPropiedadesTrazo"
        Me.cmdPropiedadesTrazo.Size = New System.Drawing.Size(28, 28)
        Me.cmdPropiedadesTrazo.TabIndex = 5
        Me.tltAyuda.SetToolTip(Me.cmdPropiedadesTrazo, "Propiedades Trazo")
        '
        'fraCanal
        '
        Me.fraCanal.Controls.Add(Me.txtCanalCompuesto)
        Me.fraCanal.Controls.Add(Me.cmdCambioCanalCompuesto)
        Me.fraCanal.Controls.Add(Me.cboCanal)
        Me.fraCanal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCanal.Location = New System.Drawing.Point(212, 78)
        Me.fraCanal.Name = "fraCanal"
        Me.fraCanal.Size = New System.Drawing.Size(126, 50)
        Me.fraCanal.TabIndex = 4
        Me.fraCanal.TabStop = False
        Me.fraCanal.Text = "------"
        '
        'txtCanalCompuesto
        '
        Me.txtCanalCompuesto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCanalCompuesto.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.txtCanalCompuesto.Location = New System.Drawing.Point(4, 14)
        Me.txtCanalCompuesto.Multiline = True
        Me.txtCanalCompuesto.Name = "txtCanalCompuesto"
        Me.txtCanalCompuesto.ReadOnly = True
        Me.txtCanalCompuesto.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCanalCompuesto.Size = New System.Drawing.Size(90, 32)
        Me.txtCanalCompuesto.TabIndex = 2
        Me.txtCanalCompuesto.Text = ""
        '
        'cmdCambioCanalCompuesto
        '
        Me.cmdCambioCanalCompuesto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCambioCanalCompuesto.Image = CType(resources.GetObject("cmdCambioCanalCompuesto.Image"), System.Drawing.Image)
        Me.cmdCambioCanalCompuesto.Location = New System.Drawing.Point(96, 20)
        Me.cmdCambioCanalCompuesto.Name = "cmdCambioCanalCompuesto"
        Me.cmdCambioCanalCompuesto.Size = New System.Drawing.Size(26, 20)
        Me.cmdCambioCanalCompuesto.TabIndex = 0
        '
        'cboCanal
        '
        Me.cboCanal.BackColor = System.Drawing.SystemColors.Window
        Me.cboCanal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCanal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCanal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCanal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCanal.ItemHeight = 14
        Me.cboCanal.Location = New System.Drawing.Point(10, 22)
        Me.cboCanal.Name = "cboCanal"
        Me.cboCanal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCanal.Size = New System.Drawing.Size(106, 22)
        Me.cboCanal.TabIndex = 1
        '
        'fraMarco06
        '
        Me.fraMarco06.Controls.Add(Me.cboTamanoBloque)
        Me.fraMarco06.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco06.Location = New System.Drawing.Point(212, 22)
        Me.fraMarco06.Name = "fraMarco06"
        Me.fraMarco06.Size = New System.Drawing.Size(80, 50)
        Me.fraMarco06.TabIndex = 2
        Me.fraMarco06.TabStop = False
        Me.fraMarco06.Text = "Tam. Blq."
        '
        'cboTamanoBloque
        '
        Me.cboTamanoBloque.BackColor = System.Drawing.SystemColors.Window
        Me.cboTamanoBloque.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTamanoBloque.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTamanoBloque.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTamanoBloque.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTamanoBloque.ItemHeight = 14
        Me.cboTamanoBloque.Location = New System.Drawing.Point(18, 20)
        Me.cboTamanoBloque.Name = "cboTamanoBloque"
        Me.cboTamanoBloque.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTamanoBloque.Size = New System.Drawing.Size(46, 22)
        Me.cboTamanoBloque.TabIndex = 0
        '
        'fraMarco05
        '
        Me.fraMarco05.Controls.Add(Me.cboTipoTrazo)
        Me.fraMarco05.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco05.Location = New System.Drawing.Point(10, 78)
        Me.fraMarco05.Name = "fraMarco05"
        Me.fraMarco05.Size = New System.Drawing.Size(198, 50)
        Me.fraMarco05.TabIndex = 3
        Me.fraMarco05.TabStop = False
        Me.fraMarco05.Text = "Tipo Trazo"
        '
        'cboTipoTrazo
        '
        Me.cboTipoTrazo.BackColor = System.Drawing.SystemColors.Window
        Me.cboTipoTrazo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTipoTrazo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoTrazo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoTrazo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTipoTrazo.ItemHeight = 14
        Me.cboTipoTrazo.Location = New System.Drawing.Point(12, 20)
        Me.cboTipoTrazo.Name = "cboTipoTrazo"
        Me.cboTipoTrazo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTipoTrazo.Size = New System.Drawing.Size(176, 22)
        Me.cboTipoTrazo.TabIndex = 0
        '
        'fraMarco02
        '
        Me.fraMarco02.Controls.Add(Me.cmdColorBloque)
        Me.fraMarco02.Controls.Add(Me.lblColorBloque)
        Me.fraMarco02.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco02.Location = New System.Drawing.Point(110, 22)
        Me.fraMarco02.Name = "fraMarco02"
        Me.fraMarco02.Size = New System.Drawing.Size(98, 50)
        Me.fraMarco02.TabIndex = 1
        Me.fraMarco02.TabStop = False
        Me.fraMarco02.Text = "Color Bloque"
        '
        'cmdColorBloque
        '
        Me.cmdColorBloque.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColorBloque.Image = CType(resources.GetObject("cmdColorBloque.Image"), System.Drawing.Image)
        Me.cmdColorBloque.Location = New System.Drawing.Point(62, 22)
        Me.cmdColorBloque.Name = "cmdColorBloque"
        Me.cmdColorBloque.Size = New System.Drawing.Size(26, 20)
        Me.cmdColorBloque.TabIndex = 1
        '
        'lblColorBloque
        '
        Me.lblColorBloque.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblColorBloque.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorBloque.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorBloque.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblColorBloque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblColorBloque.Location = New System.Drawing.Point(16, 22)
        Me.lblColorBloque.Name = "lblColorBloque"
        Me.lblColorBloque.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorBloque.Size = New System.Drawing.Size(40, 18)
        Me.lblColorBloque.TabIndex = 0
        Me.lblColorBloque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraMarco03
        '
        Me.fraMarco03.Controls.Add(Me.cmdColorTrazo)
        Me.fraMarco03.Controls.Add(Me.lblColorTrazo)
        Me.fraMarco03.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco03.Location = New System.Drawing.Point(10, 22)
        Me.fraMarco03.Name = "fraMarco03"
        Me.fraMarco03.Size = New System.Drawing.Size(98, 50)
        Me.fraMarco03.TabIndex = 0
        Me.fraMarco03.TabStop = False
        Me.fraMarco03.Text = "Color"
        '
        'cmdColorTrazo
        '
        Me.cmdColorTrazo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColorTrazo.Image = CType(resources.GetObject("cmdColorTrazo.Image"), System.Drawing.Image)
        Me.cmdColorTrazo.Location = New System.Drawing.Point(62, 22)
        Me.cmdColorTrazo.Name = "cmdColorTrazo"
        Me.cmdColorTrazo.Size = New System.Drawing.Size(26, 20)
        Me.cmdColorTrazo.TabIndex = 1
        '
        'lblColorTrazo
        '
        Me.lblColorTrazo.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblColorTrazo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorTrazo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorTrazo.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblColorTrazo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblColorTrazo.Location = New System.Drawing.Point(16, 22)
        Me.lblColorTrazo.Name = "lblColorTrazo"
        Me.lblColorTrazo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorTrazo.Size = New System.Drawing.Size(40, 18)
        Me.lblColorTrazo.TabIndex = 0
        Me.lblColorTrazo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdTrazoSiguiente
        '
        Me.cmdTrazoSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrazoSiguiente.Location = New System.Drawing.Point(342, 2)
        Me.cmdTrazoSiguiente.Name = "cmdTrazoSiguiente"
        Me.cmdTrazoSiguiente.Size = New System.Drawing.Size(22, 20)
        Me.cmdTrazoSiguiente.TabIndex = 9
        Me.cmdTrazoSiguiente.Text = ">"
        Me.tltAyuda.SetToolTip(Me.cmdTrazoSiguiente, "Trazo Siguiente")
        '
        'cmdTrazoAnterior
        '
        Me.cmdTrazoAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrazoAnterior.Location = New System.Drawing.Point(320, 2)
        Me.cmdTrazoAnterior.Name = "cmdTrazoAnterior"
        Me.cmdTrazoAnterior.Size = New System.Drawing.Size(22, 20)
        Me.cmdTrazoAnterior.TabIndex = 8
        Me.cmdTrazoAnterior.Text = "<"
        Me.tltAyuda.SetToolTip(Me.cmdTrazoAnterior, "Trazo Anterior")
        '
        'cmdTrazoMenos
        '
        Me.cmdTrazoMenos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrazoMenos.Image = CType(resources.GetObject("cmdTrazoMenos.Image"), System.Drawing.Image)
        Me.cmdTrazoMenos.Location = New System.Drawing.Point(342, 74)
        Me.cmdTrazoMenos.Name = "cmdTrazoMenos"
        Me.cmdTrazoMenos.Size = New System.Drawing.Size(28, 28)
        Me.cmdTrazoMenos.TabIndex = 7
        Me.tltAyuda.SetToolTip(Me.cmdTrazoMenos, "Elimina Trazo")
        '
        'cmdTrazoNuevo
        '
        Me.cmdTrazoNuevo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrazoNuevo.Image = CType(resources.GetObject("cmdTrazoNuevo.Image"), System.Drawing.Image)
        Me.cmdTrazoNuevo.Location = New System.Drawing.Point(342, 46)
        Me.cmdTrazoNuevo.Name = "cmdTrazoNuevo"
        Me.cmdTrazoNuevo.Size = New System.Drawing.Size(28, 28)
        Me.cmdTrazoNuevo.TabIndex = 6
        Me.tltAyuda.SetToolTip(Me.cmdTrazoNuevo, "Añade Trazo")
        '
        'cboUnidadesEjeTemporal
        '
        Me.cboUnidadesEjeTemporal.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnidadesEjeTemporal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnidadesEjeTemporal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnidadesEjeTemporal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUnidadesEjeTemporal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnidadesEjeTemporal.Location = New System.Drawing.Point(64, 62)
        Me.cboUnidadesEjeTemporal.Name = "cboUnidadesEjeTemporal"
        Me.cboUnidadesEjeTemporal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnidadesEjeTemporal.Size = New System.Drawing.Size(256, 24)
        Me.cboUnidadesEjeTemporal.TabIndex = 7
        '
        'txtTituloGrafico
        '
        Me.txtTituloGrafico.AcceptsReturn = True
        Me.txtTituloGrafico.AutoSize = False
        Me.txtTituloGrafico.BackColor = System.Drawing.SystemColors.Window
        Me.txtTituloGrafico.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTituloGrafico.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTituloGrafico.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTituloGrafico.Location = New System.Drawing.Point(76, 12)
        Me.txtTituloGrafico.MaxLength = 20
        Me.txtTituloGrafico.Name = "txtTituloGrafico"
        Me.txtTituloGrafico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTituloGrafico.Size = New System.Drawing.Size(244, 21)
        Me.txtTituloGrafico.TabIndex = 1
        Me.txtTituloGrafico.Text = ""
        '
        'txtAmplitudMaxima
        '
        Me.txtAmplitudMaxima.AcceptsReturn = True
        Me.txtAmplitudMaxima.AutoSize = False
        Me.txtAmplitudMaxima.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmplitudMaxima.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmplitudMaxima.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmplitudMaxima.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmplitudMaxima.Location = New System.Drawing.Point(106, 38)
        Me.txtAmplitudMaxima.MaxLength = 0
        Me.txtAmplitudMaxima.Name = "txtAmplitudMaxima"
        Me.txtAmplitudMaxima.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmplitudMaxima.Size = New System.Drawing.Size(51, 21)
        Me.txtAmplitudMaxima.TabIndex = 3
        Me.txtAmplitudMaxima.Text = "0"
        Me.txtAmplitudMaxima.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmplitudMinima
        '
        Me.txtAmplitudMinima.AcceptsReturn = True
        Me.txtAmplitudMinima.AutoSize = False
        Me.txtAmplitudMinima.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmplitudMinima.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAmplitudMinima.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmplitudMinima.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmplitudMinima.Location = New System.Drawing.Point(268, 38)
        Me.txtAmplitudMinima.MaxLength = 0
        Me.txtAmplitudMinima.Name = "txtAmplitudMinima"
        Me.txtAmplitudMinima.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAmplitudMinima.Size = New System.Drawing.Size(51, 21)
        Me.txtAmplitudMinima.TabIndex = 5
        Me.txtAmplitudMinima.Text = "0"
        Me.txtAmplitudMinima.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEtiqueta4
        '
        Me.lblEtiqueta4.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblEtiqueta4.Location = New System.Drawing.Point(12, 12)
        Me.lblEtiqueta4.Name = "lblEtiqueta4"
        Me.lblEtiqueta4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta4.Size = New System.Drawing.Size(62, 21)
        Me.lblEtiqueta4.TabIndex = 0
        Me.lblEtiqueta4.Text = "Título:"
        Me.lblEtiqueta4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAmplitudMaxima
        '
        Me.lblAmplitudMaxima.BackColor = System.Drawing.SystemColors.Control
        Me.lblAmplitudMaxima.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAmplitudMaxima.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmplitudMaxima.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAmplitudMaxima.Location = New System.Drawing.Point(12, 38)
        Me.lblAmplitudMaxima.Name = "lblAmplitudMaxima"
        Me.lblAmplitudMaxima.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAmplitudMaxima.Size = New System.Drawing.Size(92, 21)
        Me.lblAmplitudMaxima.TabIndex = 2
        Me.lblAmplitudMaxima.Text = "Amp. Max.(V):"
        Me.lblAmplitudMaxima.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAmplitudMinima
        '
        Me.lblAmplitudMinima.BackColor = System.Drawing.SystemColors.Control
        Me.lblAmplitudMinima.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAmplitudMinima.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmplitudMinima.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAmplitudMinima.Location = New System.Drawing.Point(174, 38)
        Me.lblAmplitudMinima.Name = "lblAmplitudMinima"
        Me.lblAmplitudMinima.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAmplitudMinima.Size = New System.Drawing.Size(92, 21)
        Me.lblAmplitudMinima.TabIndex = 4
        Me.lblAmplitudMinima.Text = "Amp. Min.(V):"
        Me.lblAmplitudMinima.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEtiqueta3
        '
        Me.lblEtiqueta3.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblEtiqueta3.Location = New System.Drawing.Point(12, 64)
        Me.lblEtiqueta3.Name = "lblEtiqueta3"
        Me.lblEtiqueta3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta3.Size = New System.Drawing.Size(48, 21)
        Me.lblEtiqueta3.TabIndex = 6
        Me.lblEtiqueta3.Text = "Eje X:"
        Me.lblEtiqueta3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPasoAsistente
        '
        Me.lblPasoAsistente.BackColor = System.Drawing.SystemColors.Control
        Me.lblPasoAsistente.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPasoAsistente.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasoAsistente.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblPasoAsistente.Location = New System.Drawing.Point(162, 14)
        Me.lblPasoAsistente.Name = "lblPasoAsistente"
        Me.lblPasoAsistente.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPasoAsistente.Size = New System.Drawing.Size(75, 21)
        Me.lblPasoAsistente.TabIndex = 0
        Me.lblPasoAsistente.Text = "Paso 1:"
        '
        'cmdAtras
        '
        Me.cmdAtras.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtras.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAtras.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtras.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtras.Location = New System.Drawing.Point(262, 332)
        Me.cmdAtras.Name = "cmdAtras"
        Me.cmdAtras.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAtras.Size = New System.Drawing.Size(94, 26)
        Me.cmdAtras.TabIndex = 3
        Me.cmdAtras.Tag = "104"
        Me.cmdAtras.Text = "&Atrás"
        '
        'cmdFinalizar
        '
        Me.cmdFinalizar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFinalizar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFinalizar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFinalizar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFinalizar.Location = New System.Drawing.Point(360, 332)
        Me.cmdFinalizar.Name = "cmdFinalizar"
        Me.cmdFinalizar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFinalizar.Size = New System.Drawing.Size(94, 26)
        Me.cmdFinalizar.TabIndex = 4
        Me.cmdFinalizar.Tag = "104"
        Me.cmdFinalizar.Text = "&Finalizar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Location = New System.Drawing.Point(458, 332)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 26)
        Me.cmdCancelar.TabIndex = 5
        Me.cmdCancelar.Tag = "101"
        Me.cmdCancelar.Text = "Cancelar"
        '
        'lblEtiqueta
        '
        Me.lblEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta.Location = New System.Drawing.Point(12, 322)
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.lblEtiqueta.Size = New System.Drawing.Size(542, 3)
        Me.lblEtiqueta.TabIndex = 26
        Me.lblEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraPasosAsistente0
        '
        Me.fraPasosAsistente0.BackColor = System.Drawing.SystemColors.Control
        Me.fraPasosAsistente0.Controls.Add(Me.cboModalidad)
        Me.fraPasosAsistente0.Controls.Add(Me.lblEtiqueta2)
        Me.fraPasosAsistente0.Controls.Add(Me.cboNumeroGrafos)
        Me.fraPasosAsistente0.Controls.Add(Me.lblNumeroGraficos)
        Me.fraPasosAsistente0.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPasosAsistente0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPasosAsistente0.Location = New System.Drawing.Point(164, 86)
        Me.fraPasosAsistente0.Name = "fraPasosAsistente0"
        Me.fraPasosAsistente0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPasosAsistente0.Size = New System.Drawing.Size(390, 230)
        Me.fraPasosAsistente0.TabIndex = 27
        Me.fraPasosAsistente0.TabStop = False
        '
        'cboModalidad
        '
        Me.cboModalidad.BackColor = System.Drawing.SystemColors.Window
        Me.cboModalidad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboModalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModalidad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModalidad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboModalidad.Location = New System.Drawing.Point(170, 84)
        Me.cboModalidad.Name = "cboModalidad"
        Me.cboModalidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboModalidad.Size = New System.Drawing.Size(182, 24)
        Me.cboModalidad.TabIndex = 44
        '
        'lblEtiqueta2
        '
        Me.lblEtiqueta2.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta2.Location = New System.Drawing.Point(66, 86)
        Me.lblEtiqueta2.Name = "lblEtiqueta2"
        Me.lblEtiqueta2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta2.Size = New System.Drawing.Size(102, 21)
        Me.lblEtiqueta2.TabIndex = 43
        Me.lblEtiqueta2.Text = "Modalidad:"
        Me.lblEtiqueta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboNumeroGrafos
        '
        Me.cboNumeroGrafos.BackColor = System.Drawing.SystemColors.Window
        Me.cboNumeroGrafos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNumeroGrafos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumeroGrafos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNumeroGrafos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNumeroGrafos.Location = New System.Drawing.Point(170, 114)
        Me.cboNumeroGrafos.Name = "cboNumeroGrafos"
        Me.cboNumeroGrafos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNumeroGrafos.Size = New System.Drawing.Size(65, 24)
        Me.cboNumeroGrafos.TabIndex = 1
        '
        'lblNumeroGraficos
        '
        Me.lblNumeroGraficos.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumeroGraficos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumeroGraficos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumeroGraficos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumeroGraficos.Location = New System.Drawing.Point(66, 116)
        Me.lblNumeroGraficos.Name = "lblNumeroGraficos"
        Me.lblNumeroGraficos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumeroGraficos.Size = New System.Drawing.Size(102, 21)
        Me.lblNumeroGraficos.TabIndex = 0
        Me.lblNumeroGraficos.Text = "Número Grafos:"
        Me.lblNumeroGraficos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmAsistenteHijoAdquisicionGraficos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(562, 363)
        Me.Controls.Add(Me.lblTituloPaso)
        Me.Controls.Add(Me.lblEtiqueta)
        Me.Controls.Add(Me.cmdAtras)
        Me.Controls.Add(Me.cmdFinalizar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.picAsistente)
        Me.Controls.Add(Me.lblPasoAsistente)
        Me.Controls.Add(Me.fraPasosAsistente0)
        Me.Controls.Add(Me.fraPasosAsistente1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAsistenteHijoAdquisicionGraficos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "--------------------"
        Me.fraPasosAsistente1.ResumeLayout(False)
        Me.fraTrazos.ResumeLayout(False)
        Me.fraCanal.ResumeLayout(False)
        Me.fraMarco06.ResumeLayout(False)
        Me.fraMarco05.ResumeLayout(False)
        Me.fraMarco02.ResumeLayout(False)
        Me.fraMarco03.ResumeLayout(False)
        Me.fraPasosAsistente0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
