<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDispositivoSerieTest
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDispositivoSerieTest))
        Me.toolAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.pOperaciones = New System.Windows.Forms.Panel()
        Me.cntComando = New V10_LibControlesVB.cntCombo()
        Me.gbLCDMensajes = New System.Windows.Forms.GroupBox()
        Me.cntTipoMensajeLinea2 = New V10_LibControlesVB.cntCombo()
        Me.cntTipoMensajeLinea1 = New V10_LibControlesVB.cntCombo()
        Me.cntTiempoLinea2 = New V10_LibControlesVB.cntCombo()
        Me.cntTiempoLinea1 = New V10_LibControlesVB.cntCombo()
        Me.txtTextoLinea2 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta24 = New System.Windows.Forms.Label()
        Me.txtTextoLinea1 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta23 = New System.Windows.Forms.Label()
        Me.gbBytesSueltos = New System.Windows.Forms.GroupBox()
        Me.lblEtiqueta7 = New System.Windows.Forms.Label()
        Me.lblEtiqueta22 = New System.Windows.Forms.Label()
        Me.txtByte15 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta21 = New System.Windows.Forms.Label()
        Me.txtByte14 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta20 = New System.Windows.Forms.Label()
        Me.txtByte13 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta19 = New System.Windows.Forms.Label()
        Me.txtByte12 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta18 = New System.Windows.Forms.Label()
        Me.txtByte11 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta17 = New System.Windows.Forms.Label()
        Me.txtByte10 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta16 = New System.Windows.Forms.Label()
        Me.txtByte9 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta15 = New System.Windows.Forms.Label()
        Me.txtByte8 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta14 = New System.Windows.Forms.Label()
        Me.txtByte7 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta13 = New System.Windows.Forms.Label()
        Me.txtByte6 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta12 = New System.Windows.Forms.Label()
        Me.txtByte5 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta11 = New System.Windows.Forms.Label()
        Me.txtByte4 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta10 = New System.Windows.Forms.Label()
        Me.txtByte3 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta9 = New System.Windows.Forms.Label()
        Me.txtByte2 = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta8 = New System.Windows.Forms.Label()
        Me.txtByte1 = New System.Windows.Forms.TextBox()
        Me.txtByte0 = New System.Windows.Forms.TextBox()
        Me.gbEntradasAnalogicas = New System.Windows.Forms.GroupBox()
        Me.cntNumeroCanalesAnalogicos = New V10_LibControlesVB.cntCombo()
        Me.cntEntAnaCanalBase = New V10_LibControlesVB.cntCombo()
        Me.gbSalidasDigitales = New System.Windows.Forms.GroupBox()
        Me.chkSalDigCa7 = New System.Windows.Forms.CheckBox()
        Me.chkSalDigCa6 = New System.Windows.Forms.CheckBox()
        Me.chkSalDigCa5 = New System.Windows.Forms.CheckBox()
        Me.chkSalDigCa4 = New System.Windows.Forms.CheckBox()
        Me.chkSalDigCa3 = New System.Windows.Forms.CheckBox()
        Me.chkSalDigCa2 = New System.Windows.Forms.CheckBox()
        Me.chkSalDigCa1 = New System.Windows.Forms.CheckBox()
        Me.chkSalDigCa0 = New System.Windows.Forms.CheckBox()
        Me.gbEntradasDigitales = New System.Windows.Forms.GroupBox()
        Me.chkEntDigCa7 = New System.Windows.Forms.CheckBox()
        Me.chkEntDigCa6 = New System.Windows.Forms.CheckBox()
        Me.chkEntDigCa5 = New System.Windows.Forms.CheckBox()
        Me.chkEntDigCa4 = New System.Windows.Forms.CheckBox()
        Me.chkEntDigCa3 = New System.Windows.Forms.CheckBox()
        Me.chkEntDigCa2 = New System.Windows.Forms.CheckBox()
        Me.chkEntDigCa1 = New System.Windows.Forms.CheckBox()
        Me.chkEntDigCa0 = New System.Windows.Forms.CheckBox()
        Me.pGrafico = New System.Windows.Forms.Panel()
        Me.pPropiedades = New System.Windows.Forms.Panel()
        Me.pMuestras = New System.Windows.Forms.Panel()
        Me.cntEscalaTemporal = New V10_LibControlesVB.cntCombo()
        Me.cntMuestras = New V10_LibControlesVB.cntCombo()
        Me.pHardware = New System.Windows.Forms.Panel()
        Me.cntDidpositivoHard = New V10_LibControlesVB.cntCombo()
        Me.cntDispositivoSeriePuerto = New V10_LibControlesVB.cntCombo()
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tssGuion00 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbEjecucionInicia = New System.Windows.Forms.ToolStripButton()
        Me.tsbEjecucionPara = New System.Windows.Forms.ToolStripButton()
        Me.tssGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbVisualizaPropiedades = New System.Windows.Forms.ToolStripButton()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestInicia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTestPara = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAyuAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssBarraEstado = New System.Windows.Forms.StatusStrip()
        Me.tsslMuestrasEscala = New System.Windows.Forms.ToolStripStatusLabel()
        Me.gbLCD = New System.Windows.Forms.GroupBox()
        Me.chkLedLCD = New System.Windows.Forms.CheckBox()
        Me.cmdLCDBorraContenido = New System.Windows.Forms.Button()
        Me.txtLCDLinea4 = New System.Windows.Forms.TextBox()
        Me.txtLCDLinea3 = New System.Windows.Forms.TextBox()
        Me.txtLCDLinea2 = New System.Windows.Forms.TextBox()
        Me.txtLCDLinea1 = New System.Windows.Forms.TextBox()
        Me.pOperaciones.SuspendLayout()
        Me.gbLCDMensajes.SuspendLayout()
        Me.gbBytesSueltos.SuspendLayout()
        Me.gbEntradasAnalogicas.SuspendLayout()
        Me.gbSalidasDigitales.SuspendLayout()
        Me.gbEntradasDigitales.SuspendLayout()
        Me.pGrafico.SuspendLayout()
        Me.pPropiedades.SuspendLayout()
        Me.pMuestras.SuspendLayout()
        Me.pHardware.SuspendLayout()
        Me.tsBarraHerramientas.SuspendLayout()
        Me.mnuPrincipal.SuspendLayout()
        Me.ssBarraEstado.SuspendLayout()
        Me.gbLCD.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolAyuda
        '
        '
        'pOperaciones
        '
        Me.pOperaciones.BackColor = System.Drawing.Color.Beige
        Me.pOperaciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pOperaciones.Controls.Add(Me.cntComando)
        Me.pOperaciones.Location = New System.Drawing.Point(3, 70)
        Me.pOperaciones.Name = "pOperaciones"
        Me.pOperaciones.Size = New System.Drawing.Size(598, 35)
        Me.pOperaciones.TabIndex = 7
        '
        'cntComando
        '
        Me.cntComando.BackColor = System.Drawing.Color.Beige
        Me.cntComando.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntComando.Location = New System.Drawing.Point(22, 6)
        Me.cntComando.Name = "cntComando"
        Me.cntComando.proAutoSize = True
        Me.cntComando.proBotonActivo = True
        Me.cntComando.proBotonVisible = False
        Me.cntComando.proEtiqueta = "Comando"
        Me.cntComando.SelectedIndex = -1
        Me.cntComando.Size = New System.Drawing.Size(566, 21)
        Me.cntComando.TabIndex = 0
        '
        'gbLCDMensajes
        '
        Me.gbLCDMensajes.Controls.Add(Me.cntTipoMensajeLinea2)
        Me.gbLCDMensajes.Controls.Add(Me.cntTipoMensajeLinea1)
        Me.gbLCDMensajes.Controls.Add(Me.cntTiempoLinea2)
        Me.gbLCDMensajes.Controls.Add(Me.cntTiempoLinea1)
        Me.gbLCDMensajes.Controls.Add(Me.txtTextoLinea2)
        Me.gbLCDMensajes.Controls.Add(Me.lblEtiqueta24)
        Me.gbLCDMensajes.Controls.Add(Me.txtTextoLinea1)
        Me.gbLCDMensajes.Controls.Add(Me.lblEtiqueta23)
        Me.gbLCDMensajes.Location = New System.Drawing.Point(285, 293)
        Me.gbLCDMensajes.Name = "gbLCDMensajes"
        Me.gbLCDMensajes.Size = New System.Drawing.Size(316, 118)
        Me.gbLCDMensajes.TabIndex = 6
        Me.gbLCDMensajes.TabStop = False
        Me.gbLCDMensajes.Text = "Mensajes LCD"
        '
        'cntTipoMensajeLinea2
        '
        Me.cntTipoMensajeLinea2.BackColor = System.Drawing.SystemColors.Control
        Me.cntTipoMensajeLinea2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTipoMensajeLinea2.Location = New System.Drawing.Point(77, 67)
        Me.cntTipoMensajeLinea2.Name = "cntTipoMensajeLinea2"
        Me.cntTipoMensajeLinea2.proAutoSize = True
        Me.cntTipoMensajeLinea2.proBotonActivo = True
        Me.cntTipoMensajeLinea2.proBotonVisible = False
        Me.cntTipoMensajeLinea2.proEtiqueta = ""
        Me.cntTipoMensajeLinea2.SelectedIndex = -1
        Me.cntTipoMensajeLinea2.Size = New System.Drawing.Size(80, 21)
        Me.cntTipoMensajeLinea2.TabIndex = 32
        '
        'cntTipoMensajeLinea1
        '
        Me.cntTipoMensajeLinea1.BackColor = System.Drawing.SystemColors.Control
        Me.cntTipoMensajeLinea1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTipoMensajeLinea1.Location = New System.Drawing.Point(77, 14)
        Me.cntTipoMensajeLinea1.Name = "cntTipoMensajeLinea1"
        Me.cntTipoMensajeLinea1.proAutoSize = True
        Me.cntTipoMensajeLinea1.proBotonActivo = True
        Me.cntTipoMensajeLinea1.proBotonVisible = False
        Me.cntTipoMensajeLinea1.proEtiqueta = ""
        Me.cntTipoMensajeLinea1.SelectedIndex = -1
        Me.cntTipoMensajeLinea1.Size = New System.Drawing.Size(80, 21)
        Me.cntTipoMensajeLinea1.TabIndex = 31
        '
        'cntTiempoLinea2
        '
        Me.cntTiempoLinea2.BackColor = System.Drawing.SystemColors.Control
        Me.cntTiempoLinea2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTiempoLinea2.Location = New System.Drawing.Point(165, 67)
        Me.cntTiempoLinea2.Name = "cntTiempoLinea2"
        Me.cntTiempoLinea2.proAutoSize = True
        Me.cntTiempoLinea2.proBotonActivo = True
        Me.cntTiempoLinea2.proBotonVisible = False
        Me.cntTiempoLinea2.proEtiqueta = "T. Relativo"
        Me.cntTiempoLinea2.SelectedIndex = -1
        Me.cntTiempoLinea2.Size = New System.Drawing.Size(118, 21)
        Me.cntTiempoLinea2.TabIndex = 31
        '
        'cntTiempoLinea1
        '
        Me.cntTiempoLinea1.BackColor = System.Drawing.SystemColors.Control
        Me.cntTiempoLinea1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTiempoLinea1.Location = New System.Drawing.Point(165, 14)
        Me.cntTiempoLinea1.Name = "cntTiempoLinea1"
        Me.cntTiempoLinea1.proAutoSize = True
        Me.cntTiempoLinea1.proBotonActivo = True
        Me.cntTiempoLinea1.proBotonVisible = False
        Me.cntTiempoLinea1.proEtiqueta = "T. Relativo"
        Me.cntTiempoLinea1.SelectedIndex = -1
        Me.cntTiempoLinea1.Size = New System.Drawing.Size(118, 21)
        Me.cntTiempoLinea1.TabIndex = 30
        '
        'txtTextoLinea2
        '
        Me.txtTextoLinea2.Location = New System.Drawing.Point(77, 94)
        Me.txtTextoLinea2.Name = "txtTextoLinea2"
        Me.txtTextoLinea2.Size = New System.Drawing.Size(206, 20)
        Me.txtTextoLinea2.TabIndex = 28
        '
        'lblEtiqueta24
        '
        Me.lblEtiqueta24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta24.Location = New System.Drawing.Point(25, 68)
        Me.lblEtiqueta24.Name = "lblEtiqueta24"
        Me.lblEtiqueta24.Size = New System.Drawing.Size(48, 48)
        Me.lblEtiqueta24.TabIndex = 26
        Me.lblEtiqueta24.Text = "Línea2:"
        Me.lblEtiqueta24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTextoLinea1
        '
        Me.txtTextoLinea1.Location = New System.Drawing.Point(77, 40)
        Me.txtTextoLinea1.Name = "txtTextoLinea1"
        Me.txtTextoLinea1.Size = New System.Drawing.Size(206, 20)
        Me.txtTextoLinea1.TabIndex = 25
        '
        'lblEtiqueta23
        '
        Me.lblEtiqueta23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta23.Location = New System.Drawing.Point(25, 14)
        Me.lblEtiqueta23.Name = "lblEtiqueta23"
        Me.lblEtiqueta23.Size = New System.Drawing.Size(48, 48)
        Me.lblEtiqueta23.TabIndex = 0
        Me.lblEtiqueta23.Text = "Línea1:"
        Me.lblEtiqueta23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbBytesSueltos
        '
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta7)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta22)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte15)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta21)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte14)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta20)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte13)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta19)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte12)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta18)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte11)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta17)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte10)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta16)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte9)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta15)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte8)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta14)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte7)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta13)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte6)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta12)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte5)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta11)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte4)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta10)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte3)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta9)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte2)
        Me.gbBytesSueltos.Controls.Add(Me.lblEtiqueta8)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte1)
        Me.gbBytesSueltos.Controls.Add(Me.txtByte0)
        Me.gbBytesSueltos.Location = New System.Drawing.Point(3, 293)
        Me.gbBytesSueltos.Name = "gbBytesSueltos"
        Me.gbBytesSueltos.Size = New System.Drawing.Size(276, 118)
        Me.gbBytesSueltos.TabIndex = 5
        Me.gbBytesSueltos.TabStop = False
        Me.gbBytesSueltos.Text = "Buffer Interno (Hex)"
        '
        'lblEtiqueta7
        '
        Me.lblEtiqueta7.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta7.Location = New System.Drawing.Point(22, 20)
        Me.lblEtiqueta7.Name = "lblEtiqueta7"
        Me.lblEtiqueta7.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta7.TabIndex = 32
        Me.lblEtiqueta7.Text = "0 :"
        Me.lblEtiqueta7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta22
        '
        Me.lblEtiqueta22.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta22.Location = New System.Drawing.Point(203, 91)
        Me.lblEtiqueta22.Name = "lblEtiqueta22"
        Me.lblEtiqueta22.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta22.TabIndex = 31
        Me.lblEtiqueta22.Text = "15 :"
        Me.lblEtiqueta22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte15
        '
        Me.txtByte15.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte15.Location = New System.Drawing.Point(232, 91)
        Me.txtByte15.Name = "txtByte15"
        Me.txtByte15.Size = New System.Drawing.Size(26, 20)
        Me.txtByte15.TabIndex = 30
        Me.txtByte15.Text = "00"
        Me.txtByte15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta21
        '
        Me.lblEtiqueta21.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta21.Location = New System.Drawing.Point(142, 91)
        Me.lblEtiqueta21.Name = "lblEtiqueta21"
        Me.lblEtiqueta21.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta21.TabIndex = 29
        Me.lblEtiqueta21.Text = "14 :"
        Me.lblEtiqueta21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte14
        '
        Me.txtByte14.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte14.Location = New System.Drawing.Point(171, 91)
        Me.txtByte14.Name = "txtByte14"
        Me.txtByte14.Size = New System.Drawing.Size(26, 20)
        Me.txtByte14.TabIndex = 28
        Me.txtByte14.Text = "00"
        Me.txtByte14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta20
        '
        Me.lblEtiqueta20.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta20.Location = New System.Drawing.Point(82, 91)
        Me.lblEtiqueta20.Name = "lblEtiqueta20"
        Me.lblEtiqueta20.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta20.TabIndex = 27
        Me.lblEtiqueta20.Text = "13 :"
        Me.lblEtiqueta20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte13
        '
        Me.txtByte13.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte13.Location = New System.Drawing.Point(112, 91)
        Me.txtByte13.Name = "txtByte13"
        Me.txtByte13.Size = New System.Drawing.Size(26, 20)
        Me.txtByte13.TabIndex = 26
        Me.txtByte13.Text = "00"
        Me.txtByte13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta19
        '
        Me.lblEtiqueta19.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta19.Location = New System.Drawing.Point(22, 91)
        Me.lblEtiqueta19.Name = "lblEtiqueta19"
        Me.lblEtiqueta19.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta19.TabIndex = 25
        Me.lblEtiqueta19.Text = "12 :"
        Me.lblEtiqueta19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte12
        '
        Me.txtByte12.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte12.Location = New System.Drawing.Point(52, 91)
        Me.txtByte12.Name = "txtByte12"
        Me.txtByte12.Size = New System.Drawing.Size(26, 20)
        Me.txtByte12.TabIndex = 24
        Me.txtByte12.Text = "00"
        Me.txtByte12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta18
        '
        Me.lblEtiqueta18.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta18.Location = New System.Drawing.Point(203, 67)
        Me.lblEtiqueta18.Name = "lblEtiqueta18"
        Me.lblEtiqueta18.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta18.TabIndex = 23
        Me.lblEtiqueta18.Text = "11 :"
        Me.lblEtiqueta18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte11
        '
        Me.txtByte11.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte11.Location = New System.Drawing.Point(232, 67)
        Me.txtByte11.Name = "txtByte11"
        Me.txtByte11.Size = New System.Drawing.Size(26, 20)
        Me.txtByte11.TabIndex = 22
        Me.txtByte11.Text = "00"
        Me.txtByte11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta17
        '
        Me.lblEtiqueta17.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta17.Location = New System.Drawing.Point(142, 67)
        Me.lblEtiqueta17.Name = "lblEtiqueta17"
        Me.lblEtiqueta17.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta17.TabIndex = 21
        Me.lblEtiqueta17.Text = "10 :"
        Me.lblEtiqueta17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte10
        '
        Me.txtByte10.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte10.Location = New System.Drawing.Point(171, 68)
        Me.txtByte10.Name = "txtByte10"
        Me.txtByte10.Size = New System.Drawing.Size(26, 20)
        Me.txtByte10.TabIndex = 20
        Me.txtByte10.Text = "00"
        Me.txtByte10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta16
        '
        Me.lblEtiqueta16.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta16.Location = New System.Drawing.Point(82, 66)
        Me.lblEtiqueta16.Name = "lblEtiqueta16"
        Me.lblEtiqueta16.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta16.TabIndex = 19
        Me.lblEtiqueta16.Text = "9 :"
        Me.lblEtiqueta16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte9
        '
        Me.txtByte9.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte9.Location = New System.Drawing.Point(112, 67)
        Me.txtByte9.Name = "txtByte9"
        Me.txtByte9.Size = New System.Drawing.Size(26, 20)
        Me.txtByte9.TabIndex = 18
        Me.txtByte9.Text = "00"
        Me.txtByte9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta15
        '
        Me.lblEtiqueta15.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta15.Location = New System.Drawing.Point(22, 66)
        Me.lblEtiqueta15.Name = "lblEtiqueta15"
        Me.lblEtiqueta15.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta15.TabIndex = 17
        Me.lblEtiqueta15.Text = "8 :"
        Me.lblEtiqueta15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte8
        '
        Me.txtByte8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte8.Location = New System.Drawing.Point(52, 67)
        Me.txtByte8.Name = "txtByte8"
        Me.txtByte8.Size = New System.Drawing.Size(26, 20)
        Me.txtByte8.TabIndex = 16
        Me.txtByte8.Text = "00"
        Me.txtByte8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta14
        '
        Me.lblEtiqueta14.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta14.Location = New System.Drawing.Point(202, 43)
        Me.lblEtiqueta14.Name = "lblEtiqueta14"
        Me.lblEtiqueta14.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta14.TabIndex = 15
        Me.lblEtiqueta14.Text = "7 :"
        Me.lblEtiqueta14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte7
        '
        Me.txtByte7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte7.Location = New System.Drawing.Point(232, 44)
        Me.txtByte7.Name = "txtByte7"
        Me.txtByte7.Size = New System.Drawing.Size(26, 20)
        Me.txtByte7.TabIndex = 14
        Me.txtByte7.Text = "00"
        Me.txtByte7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta13
        '
        Me.lblEtiqueta13.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta13.Location = New System.Drawing.Point(142, 44)
        Me.lblEtiqueta13.Name = "lblEtiqueta13"
        Me.lblEtiqueta13.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta13.TabIndex = 13
        Me.lblEtiqueta13.Text = "6 :"
        Me.lblEtiqueta13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte6
        '
        Me.txtByte6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte6.Location = New System.Drawing.Point(172, 44)
        Me.txtByte6.Name = "txtByte6"
        Me.txtByte6.Size = New System.Drawing.Size(26, 20)
        Me.txtByte6.TabIndex = 12
        Me.txtByte6.Text = "00"
        Me.txtByte6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta12
        '
        Me.lblEtiqueta12.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta12.Location = New System.Drawing.Point(82, 44)
        Me.lblEtiqueta12.Name = "lblEtiqueta12"
        Me.lblEtiqueta12.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta12.TabIndex = 11
        Me.lblEtiqueta12.Text = "5 :"
        Me.lblEtiqueta12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte5
        '
        Me.txtByte5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte5.Location = New System.Drawing.Point(112, 44)
        Me.txtByte5.Name = "txtByte5"
        Me.txtByte5.Size = New System.Drawing.Size(26, 20)
        Me.txtByte5.TabIndex = 10
        Me.txtByte5.Text = "00"
        Me.txtByte5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta11
        '
        Me.lblEtiqueta11.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta11.Location = New System.Drawing.Point(22, 44)
        Me.lblEtiqueta11.Name = "lblEtiqueta11"
        Me.lblEtiqueta11.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta11.TabIndex = 9
        Me.lblEtiqueta11.Text = "4 :"
        Me.lblEtiqueta11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte4
        '
        Me.txtByte4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte4.Location = New System.Drawing.Point(52, 44)
        Me.txtByte4.Name = "txtByte4"
        Me.txtByte4.Size = New System.Drawing.Size(26, 20)
        Me.txtByte4.TabIndex = 8
        Me.txtByte4.Text = "00"
        Me.txtByte4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta10
        '
        Me.lblEtiqueta10.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta10.Location = New System.Drawing.Point(202, 20)
        Me.lblEtiqueta10.Name = "lblEtiqueta10"
        Me.lblEtiqueta10.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta10.TabIndex = 7
        Me.lblEtiqueta10.Text = "3 :"
        Me.lblEtiqueta10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte3
        '
        Me.txtByte3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte3.Location = New System.Drawing.Point(232, 20)
        Me.txtByte3.Name = "txtByte3"
        Me.txtByte3.Size = New System.Drawing.Size(26, 20)
        Me.txtByte3.TabIndex = 6
        Me.txtByte3.Text = "00"
        Me.txtByte3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta9
        '
        Me.lblEtiqueta9.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta9.Location = New System.Drawing.Point(142, 20)
        Me.lblEtiqueta9.Name = "lblEtiqueta9"
        Me.lblEtiqueta9.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta9.TabIndex = 5
        Me.lblEtiqueta9.Text = "2 :"
        Me.lblEtiqueta9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte2
        '
        Me.txtByte2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte2.Location = New System.Drawing.Point(172, 20)
        Me.txtByte2.Name = "txtByte2"
        Me.txtByte2.Size = New System.Drawing.Size(26, 20)
        Me.txtByte2.TabIndex = 4
        Me.txtByte2.Text = "00"
        Me.txtByte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEtiqueta8
        '
        Me.lblEtiqueta8.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta8.Location = New System.Drawing.Point(82, 20)
        Me.lblEtiqueta8.Name = "lblEtiqueta8"
        Me.lblEtiqueta8.Size = New System.Drawing.Size(28, 20)
        Me.lblEtiqueta8.TabIndex = 3
        Me.lblEtiqueta8.Text = "1 :"
        Me.lblEtiqueta8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtByte1
        '
        Me.txtByte1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte1.Location = New System.Drawing.Point(112, 20)
        Me.txtByte1.Name = "txtByte1"
        Me.txtByte1.Size = New System.Drawing.Size(26, 20)
        Me.txtByte1.TabIndex = 2
        Me.txtByte1.Text = "00"
        Me.txtByte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtByte0
        '
        Me.txtByte0.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtByte0.Location = New System.Drawing.Point(52, 20)
        Me.txtByte0.Name = "txtByte0"
        Me.txtByte0.Size = New System.Drawing.Size(26, 20)
        Me.txtByte0.TabIndex = 0
        Me.txtByte0.Text = "00"
        Me.txtByte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbEntradasAnalogicas
        '
        Me.gbEntradasAnalogicas.Controls.Add(Me.cntNumeroCanalesAnalogicos)
        Me.gbEntradasAnalogicas.Controls.Add(Me.cntEntAnaCanalBase)
        Me.gbEntradasAnalogicas.Location = New System.Drawing.Point(3, 111)
        Me.gbEntradasAnalogicas.Name = "gbEntradasAnalogicas"
        Me.gbEntradasAnalogicas.Size = New System.Drawing.Size(598, 46)
        Me.gbEntradasAnalogicas.TabIndex = 4
        Me.gbEntradasAnalogicas.TabStop = False
        Me.gbEntradasAnalogicas.Text = "Entradas A/D"
        '
        'cntNumeroCanalesAnalogicos
        '
        Me.cntNumeroCanalesAnalogicos.BackColor = System.Drawing.SystemColors.Control
        Me.cntNumeroCanalesAnalogicos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntNumeroCanalesAnalogicos.Location = New System.Drawing.Point(322, 16)
        Me.cntNumeroCanalesAnalogicos.Name = "cntNumeroCanalesAnalogicos"
        Me.cntNumeroCanalesAnalogicos.proAutoSize = True
        Me.cntNumeroCanalesAnalogicos.proBotonActivo = True
        Me.cntNumeroCanalesAnalogicos.proBotonVisible = False
        Me.cntNumeroCanalesAnalogicos.proEtiqueta = "Nº Canales"
        Me.cntNumeroCanalesAnalogicos.SelectedIndex = -1
        Me.cntNumeroCanalesAnalogicos.Size = New System.Drawing.Size(168, 21)
        Me.cntNumeroCanalesAnalogicos.TabIndex = 30
        '
        'cntEntAnaCanalBase
        '
        Me.cntEntAnaCanalBase.BackColor = System.Drawing.SystemColors.Control
        Me.cntEntAnaCanalBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntEntAnaCanalBase.Location = New System.Drawing.Point(94, 16)
        Me.cntEntAnaCanalBase.Name = "cntEntAnaCanalBase"
        Me.cntEntAnaCanalBase.proAutoSize = True
        Me.cntEntAnaCanalBase.proBotonActivo = True
        Me.cntEntAnaCanalBase.proBotonVisible = False
        Me.cntEntAnaCanalBase.proEtiqueta = "Canal Base"
        Me.cntEntAnaCanalBase.SelectedIndex = -1
        Me.cntEntAnaCanalBase.Size = New System.Drawing.Size(168, 21)
        Me.cntEntAnaCanalBase.TabIndex = 29
        '
        'gbSalidasDigitales
        '
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa7)
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa6)
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa5)
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa4)
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa3)
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa2)
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa1)
        Me.gbSalidasDigitales.Controls.Add(Me.chkSalDigCa0)
        Me.gbSalidasDigitales.Location = New System.Drawing.Point(163, 163)
        Me.gbSalidasDigitales.Name = "gbSalidasDigitales"
        Me.gbSalidasDigitales.Size = New System.Drawing.Size(154, 124)
        Me.gbSalidasDigitales.TabIndex = 3
        Me.gbSalidasDigitales.TabStop = False
        Me.gbSalidasDigitales.Text = "Salidas I/0"
        '
        'chkSalDigCa7
        '
        Me.chkSalDigCa7.Location = New System.Drawing.Point(78, 97)
        Me.chkSalDigCa7.Name = "chkSalDigCa7"
        Me.chkSalDigCa7.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa7.TabIndex = 7
        Me.chkSalDigCa7.Text = "Canal 7"
        '
        'chkSalDigCa6
        '
        Me.chkSalDigCa6.Location = New System.Drawing.Point(6, 97)
        Me.chkSalDigCa6.Name = "chkSalDigCa6"
        Me.chkSalDigCa6.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa6.TabIndex = 6
        Me.chkSalDigCa6.Text = "Canal 6"
        '
        'chkSalDigCa5
        '
        Me.chkSalDigCa5.Location = New System.Drawing.Point(78, 72)
        Me.chkSalDigCa5.Name = "chkSalDigCa5"
        Me.chkSalDigCa5.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa5.TabIndex = 5
        Me.chkSalDigCa5.Text = "Canal 5"
        '
        'chkSalDigCa4
        '
        Me.chkSalDigCa4.Location = New System.Drawing.Point(6, 72)
        Me.chkSalDigCa4.Name = "chkSalDigCa4"
        Me.chkSalDigCa4.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa4.TabIndex = 4
        Me.chkSalDigCa4.Text = "Canal 4"
        '
        'chkSalDigCa3
        '
        Me.chkSalDigCa3.Location = New System.Drawing.Point(78, 45)
        Me.chkSalDigCa3.Name = "chkSalDigCa3"
        Me.chkSalDigCa3.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa3.TabIndex = 3
        Me.chkSalDigCa3.Text = "Canal 3"
        '
        'chkSalDigCa2
        '
        Me.chkSalDigCa2.Location = New System.Drawing.Point(6, 45)
        Me.chkSalDigCa2.Name = "chkSalDigCa2"
        Me.chkSalDigCa2.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa2.TabIndex = 2
        Me.chkSalDigCa2.Text = "Canal 2"
        '
        'chkSalDigCa1
        '
        Me.chkSalDigCa1.Location = New System.Drawing.Point(78, 17)
        Me.chkSalDigCa1.Name = "chkSalDigCa1"
        Me.chkSalDigCa1.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa1.TabIndex = 1
        Me.chkSalDigCa1.Text = "Canal 1"
        '
        'chkSalDigCa0
        '
        Me.chkSalDigCa0.Location = New System.Drawing.Point(6, 17)
        Me.chkSalDigCa0.Name = "chkSalDigCa0"
        Me.chkSalDigCa0.Size = New System.Drawing.Size(68, 18)
        Me.chkSalDigCa0.TabIndex = 0
        Me.chkSalDigCa0.Text = "Canal 0"
        '
        'gbEntradasDigitales
        '
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa7)
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa6)
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa5)
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa4)
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa3)
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa2)
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa1)
        Me.gbEntradasDigitales.Controls.Add(Me.chkEntDigCa0)
        Me.gbEntradasDigitales.Location = New System.Drawing.Point(3, 163)
        Me.gbEntradasDigitales.Name = "gbEntradasDigitales"
        Me.gbEntradasDigitales.Size = New System.Drawing.Size(154, 124)
        Me.gbEntradasDigitales.TabIndex = 2
        Me.gbEntradasDigitales.TabStop = False
        Me.gbEntradasDigitales.Text = "Entradas I/0"
        '
        'chkEntDigCa7
        '
        Me.chkEntDigCa7.Location = New System.Drawing.Point(82, 101)
        Me.chkEntDigCa7.Name = "chkEntDigCa7"
        Me.chkEntDigCa7.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa7.TabIndex = 7
        Me.chkEntDigCa7.Text = "Canal 7"
        '
        'chkEntDigCa6
        '
        Me.chkEntDigCa6.Location = New System.Drawing.Point(10, 101)
        Me.chkEntDigCa6.Name = "chkEntDigCa6"
        Me.chkEntDigCa6.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa6.TabIndex = 6
        Me.chkEntDigCa6.Text = "Canal 6"
        '
        'chkEntDigCa5
        '
        Me.chkEntDigCa5.Location = New System.Drawing.Point(82, 72)
        Me.chkEntDigCa5.Name = "chkEntDigCa5"
        Me.chkEntDigCa5.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa5.TabIndex = 5
        Me.chkEntDigCa5.Text = "Canal 5"
        '
        'chkEntDigCa4
        '
        Me.chkEntDigCa4.Location = New System.Drawing.Point(10, 72)
        Me.chkEntDigCa4.Name = "chkEntDigCa4"
        Me.chkEntDigCa4.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa4.TabIndex = 4
        Me.chkEntDigCa4.Text = "Canal 4"
        '
        'chkEntDigCa3
        '
        Me.chkEntDigCa3.Location = New System.Drawing.Point(82, 45)
        Me.chkEntDigCa3.Name = "chkEntDigCa3"
        Me.chkEntDigCa3.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa3.TabIndex = 3
        Me.chkEntDigCa3.Text = "Canal 3"
        '
        'chkEntDigCa2
        '
        Me.chkEntDigCa2.Location = New System.Drawing.Point(10, 45)
        Me.chkEntDigCa2.Name = "chkEntDigCa2"
        Me.chkEntDigCa2.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa2.TabIndex = 2
        Me.chkEntDigCa2.Text = "Canal 2"
        '
        'chkEntDigCa1
        '
        Me.chkEntDigCa1.Location = New System.Drawing.Point(82, 18)
        Me.chkEntDigCa1.Name = "chkEntDigCa1"
        Me.chkEntDigCa1.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa1.TabIndex = 1
        Me.chkEntDigCa1.Text = "Canal 1"
        '
        'chkEntDigCa0
        '
        Me.chkEntDigCa0.Location = New System.Drawing.Point(10, 18)
        Me.chkEntDigCa0.Name = "chkEntDigCa0"
        Me.chkEntDigCa0.Size = New System.Drawing.Size(68, 18)
        Me.chkEntDigCa0.TabIndex = 0
        Me.chkEntDigCa0.Text = "Canal 0"
        '
        'pGrafico
        '
        Me.pGrafico.Controls.Add(Me.pPropiedades)
        Me.pGrafico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pGrafico.Location = New System.Drawing.Point(0, 49)
        Me.pGrafico.Name = "pGrafico"
        Me.pGrafico.Size = New System.Drawing.Size(742, 468)
        Me.pGrafico.TabIndex = 29
        '
        'pPropiedades
        '
        Me.pPropiedades.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pPropiedades.Controls.Add(Me.gbLCD)
        Me.pPropiedades.Controls.Add(Me.gbSalidasDigitales)
        Me.pPropiedades.Controls.Add(Me.gbLCDMensajes)
        Me.pPropiedades.Controls.Add(Me.pMuestras)
        Me.pPropiedades.Controls.Add(Me.gbEntradasAnalogicas)
        Me.pPropiedades.Controls.Add(Me.pHardware)
        Me.pPropiedades.Controls.Add(Me.gbBytesSueltos)
        Me.pPropiedades.Controls.Add(Me.pOperaciones)
        Me.pPropiedades.Controls.Add(Me.gbEntradasDigitales)
        Me.pPropiedades.Location = New System.Drawing.Point(51, 3)
        Me.pPropiedades.Name = "pPropiedades"
        Me.pPropiedades.Size = New System.Drawing.Size(611, 421)
        Me.pPropiedades.TabIndex = 28
        '
        'pMuestras
        '
        Me.pMuestras.BackColor = System.Drawing.Color.AliceBlue
        Me.pMuestras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pMuestras.Controls.Add(Me.cntEscalaTemporal)
        Me.pMuestras.Controls.Add(Me.cntMuestras)
        Me.pMuestras.Location = New System.Drawing.Point(196, 3)
        Me.pMuestras.Name = "pMuestras"
        Me.pMuestras.Size = New System.Drawing.Size(405, 61)
        Me.pMuestras.TabIndex = 2
        '
        'cntEscalaTemporal
        '
        Me.cntEscalaTemporal.BackColor = System.Drawing.Color.AliceBlue
        Me.cntEscalaTemporal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntEscalaTemporal.Location = New System.Drawing.Point(60, 5)
        Me.cntEscalaTemporal.Name = "cntEscalaTemporal"
        Me.cntEscalaTemporal.proAutoSize = True
        Me.cntEscalaTemporal.proBotonActivo = True
        Me.cntEscalaTemporal.proBotonVisible = False
        Me.cntEscalaTemporal.proEtiqueta = "Escala Temporal"
        Me.cntEscalaTemporal.SelectedIndex = -1
        Me.cntEscalaTemporal.Size = New System.Drawing.Size(297, 21)
        Me.cntEscalaTemporal.TabIndex = 0
        '
        'cntMuestras
        '
        Me.cntMuestras.BackColor = System.Drawing.Color.AliceBlue
        Me.cntMuestras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntMuestras.Location = New System.Drawing.Point(60, 32)
        Me.cntMuestras.Name = "cntMuestras"
        Me.cntMuestras.proAutoSize = True
        Me.cntMuestras.proBotonActivo = True
        Me.cntMuestras.proBotonVisible = False
        Me.cntMuestras.proEtiqueta = "Muestras"
        Me.cntMuestras.SelectedIndex = -1
        Me.cntMuestras.Size = New System.Drawing.Size(297, 21)
        Me.cntMuestras.TabIndex = 1
        '
        'pHardware
        '
        Me.pHardware.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pHardware.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pHardware.Controls.Add(Me.cntDidpositivoHard)
        Me.pHardware.Controls.Add(Me.cntDispositivoSeriePuerto)
        Me.pHardware.Location = New System.Drawing.Point(3, 3)
        Me.pHardware.Name = "pHardware"
        Me.pHardware.Size = New System.Drawing.Size(190, 61)
        Me.pHardware.TabIndex = 1
        '
        'cntDidpositivoHard
        '
        Me.cntDidpositivoHard.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntDidpositivoHard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntDidpositivoHard.Location = New System.Drawing.Point(10, 32)
        Me.cntDidpositivoHard.Name = "cntDidpositivoHard"
        Me.cntDidpositivoHard.proAutoSize = True
        Me.cntDidpositivoHard.proBotonActivo = True
        Me.cntDidpositivoHard.proBotonVisible = False
        Me.cntDidpositivoHard.proEtiqueta = "Hardware"
        Me.cntDidpositivoHard.SelectedIndex = -1
        Me.cntDidpositivoHard.Size = New System.Drawing.Size(167, 21)
        Me.cntDidpositivoHard.TabIndex = 25
        '
        'cntDispositivoSeriePuerto
        '
        Me.cntDispositivoSeriePuerto.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cntDispositivoSeriePuerto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntDispositivoSeriePuerto.Location = New System.Drawing.Point(22, 5)
        Me.cntDispositivoSeriePuerto.Name = "cntDispositivoSeriePuerto"
        Me.cntDispositivoSeriePuerto.proAutoSize = True
        Me.cntDispositivoSeriePuerto.proBotonActivo = True
        Me.cntDispositivoSeriePuerto.proBotonVisible = False
        Me.cntDispositivoSeriePuerto.proEtiqueta = "Puerto"
        Me.cntDispositivoSeriePuerto.SelectedIndex = -1
        Me.cntDispositivoSeriePuerto.Size = New System.Drawing.Size(155, 21)
        Me.cntDispositivoSeriePuerto.TabIndex = 24
        '
        'tsBarraHerramientas
        '
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSalir, Me.tssGuion00, Me.tsbEjecucionInicia, Me.tsbEjecucionPara, Me.tssGuion01, Me.tsbVisualizaPropiedades})
        Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 24)
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        Me.tsBarraHerramientas.Size = New System.Drawing.Size(742, 25)
        Me.tsBarraHerramientas.TabIndex = 31
        '
        'tsbSalir
        '
        Me.tsbSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(23, 22)
        Me.tsbSalir.ToolTipText = "Sale"
        '
        'tssGuion00
        '
        Me.tssGuion00.Name = "tssGuion00"
        Me.tssGuion00.Size = New System.Drawing.Size(6, 25)
        '
        'tsbEjecucionInicia
        '
        Me.tsbEjecucionInicia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEjecucionInicia.Image = CType(resources.GetObject("tsbEjecucionInicia.Image"), System.Drawing.Image)
        Me.tsbEjecucionInicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEjecucionInicia.Name = "tsbEjecucionInicia"
        Me.tsbEjecucionInicia.Size = New System.Drawing.Size(23, 22)
        Me.tsbEjecucionInicia.ToolTipText = "Inicia"
        '
        'tsbEjecucionPara
        '
        Me.tsbEjecucionPara.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEjecucionPara.Image = CType(resources.GetObject("tsbEjecucionPara.Image"), System.Drawing.Image)
        Me.tsbEjecucionPara.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEjecucionPara.Name = "tsbEjecucionPara"
        Me.tsbEjecucionPara.Size = New System.Drawing.Size(23, 22)
        Me.tsbEjecucionPara.ToolTipText = "Para"
        '
        'tssGuion01
        '
        Me.tssGuion01.Name = "tssGuion01"
        Me.tssGuion01.Size = New System.Drawing.Size(6, 25)
        '
        'tsbVisualizaPropiedades
        '
        Me.tsbVisualizaPropiedades.Checked = True
        Me.tsbVisualizaPropiedades.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsbVisualizaPropiedades.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVisualizaPropiedades.Image = CType(resources.GetObject("tsbVisualizaPropiedades.Image"), System.Drawing.Image)
        Me.tsbVisualizaPropiedades.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVisualizaPropiedades.Name = "tsbVisualizaPropiedades"
        Me.tsbVisualizaPropiedades.Size = New System.Drawing.Size(23, 22)
        Me.tsbVisualizaPropiedades.ToolTipText = "Visualiza/Oculta Propiedades"
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuTest, Me.mnuAyuda})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(742, 24)
        Me.mnuPrincipal.TabIndex = 30
        Me.mnuPrincipal.Text = "mnuPrincipal"
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcSalir})
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(60, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcSalir
        '
        Me.mnuArcSalir.Name = "mnuArcSalir"
        Me.mnuArcSalir.Size = New System.Drawing.Size(96, 22)
        Me.mnuArcSalir.Text = "&Salir"
        '
        'mnuTest
        '
        Me.mnuTest.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTestInicia, Me.mnuTestPara})
        Me.mnuTest.Name = "mnuTest"
        Me.mnuTest.Size = New System.Drawing.Size(41, 20)
        Me.mnuTest.Text = "&Test"
        '
        'mnuTestInicia
        '
        Me.mnuTestInicia.Name = "mnuTestInicia"
        Me.mnuTestInicia.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuTestInicia.Size = New System.Drawing.Size(139, 22)
        Me.mnuTestInicia.Text = "&Inicia"
        '
        'mnuTestPara
        '
        Me.mnuTestPara.Name = "mnuTestPara"
        Me.mnuTestPara.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuTestPara.Size = New System.Drawing.Size(139, 22)
        Me.mnuTestPara.Text = "&Para"
        '
        'mnuAyuda
        '
        Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAyuAcercaDe})
        Me.mnuAyuda.Name = "mnuAyuda"
        Me.mnuAyuda.Size = New System.Drawing.Size(53, 20)
        Me.mnuAyuda.Text = "A&yuda"
        '
        'mnuAyuAcercaDe
        '
        Me.mnuAyuAcercaDe.Name = "mnuAyuAcercaDe"
        Me.mnuAyuAcercaDe.Size = New System.Drawing.Size(138, 22)
        Me.mnuAyuAcercaDe.Text = "Acerca de ..."
        '
        'ssBarraEstado
        '
        Me.ssBarraEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslMuestrasEscala})
        Me.ssBarraEstado.Location = New System.Drawing.Point(0, 517)
        Me.ssBarraEstado.Name = "ssBarraEstado"
        Me.ssBarraEstado.ShowItemToolTips = True
        Me.ssBarraEstado.Size = New System.Drawing.Size(742, 22)
        Me.ssBarraEstado.TabIndex = 32
        '
        'tsslMuestrasEscala
        '
        Me.tsslMuestrasEscala.AutoSize = False
        Me.tsslMuestrasEscala.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tsslMuestrasEscala.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsslMuestrasEscala.Name = "tsslMuestrasEscala"
        Me.tsslMuestrasEscala.Size = New System.Drawing.Size(35, 17)
        Me.tsslMuestrasEscala.Text = "0"
        Me.tsslMuestrasEscala.ToolTipText = "Muestras/Escala"
        '
        'gbLCD
        '
        Me.gbLCD.Controls.Add(Me.chkLedLCD)
        Me.gbLCD.Controls.Add(Me.cmdLCDBorraContenido)
        Me.gbLCD.Controls.Add(Me.txtLCDLinea4)
        Me.gbLCD.Controls.Add(Me.txtLCDLinea3)
        Me.gbLCD.Controls.Add(Me.txtLCDLinea2)
        Me.gbLCD.Controls.Add(Me.txtLCDLinea1)
        Me.gbLCD.Enabled = False
        Me.gbLCD.Location = New System.Drawing.Point(323, 163)
        Me.gbLCD.Name = "gbLCD"
        Me.gbLCD.Size = New System.Drawing.Size(276, 124)
        Me.gbLCD.TabIndex = 8
        Me.gbLCD.TabStop = False
        Me.gbLCD.Text = "LCD"
        '
        'chkLedLCD
        '
        Me.chkLedLCD.Location = New System.Drawing.Point(222, 92)
        Me.chkLedLCD.Name = "chkLedLCD"
        Me.chkLedLCD.Size = New System.Drawing.Size(45, 24)
        Me.chkLedLCD.TabIndex = 5
        Me.chkLedLCD.Text = "Led"
        '
        'cmdLCDBorraContenido
        '
        Me.cmdLCDBorraContenido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLCDBorraContenido.Location = New System.Drawing.Point(222, 19)
        Me.cmdLCDBorraContenido.Name = "cmdLCDBorraContenido"
        Me.cmdLCDBorraContenido.Size = New System.Drawing.Size(26, 26)
        Me.cmdLCDBorraContenido.TabIndex = 1
        Me.toolAyuda.SetToolTip(Me.cmdLCDBorraContenido, "Colocamos el Texto Original")
        '
        'txtLCDLinea4
        '
        Me.txtLCDLinea4.BackColor = System.Drawing.Color.White
        Me.txtLCDLinea4.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLCDLinea4.Location = New System.Drawing.Point(18, 92)
        Me.txtLCDLinea4.MaxLength = 20
        Me.txtLCDLinea4.Name = "txtLCDLinea4"
        Me.txtLCDLinea4.Size = New System.Drawing.Size(198, 24)
        Me.txtLCDLinea4.TabIndex = 4
        Me.txtLCDLinea4.Text = "0123456789ABCDEF01234"
        '
        'txtLCDLinea3
        '
        Me.txtLCDLinea3.BackColor = System.Drawing.Color.White
        Me.txtLCDLinea3.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLCDLinea3.Location = New System.Drawing.Point(18, 68)
        Me.txtLCDLinea3.MaxLength = 20
        Me.txtLCDLinea3.Name = "txtLCDLinea3"
        Me.txtLCDLinea3.Size = New System.Drawing.Size(198, 24)
        Me.txtLCDLinea3.TabIndex = 3
        Me.txtLCDLinea3.Text = "0123456789ABCDEF01234"
        '
        'txtLCDLinea2
        '
        Me.txtLCDLinea2.BackColor = System.Drawing.Color.White
        Me.txtLCDLinea2.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLCDLinea2.Location = New System.Drawing.Point(18, 44)
        Me.txtLCDLinea2.MaxLength = 20
        Me.txtLCDLinea2.Name = "txtLCDLinea2"
        Me.txtLCDLinea2.Size = New System.Drawing.Size(198, 24)
        Me.txtLCDLinea2.TabIndex = 2
        Me.txtLCDLinea2.Text = "0123456789ABCDEF01234"
        '
        'txtLCDLinea1
        '
        Me.txtLCDLinea1.BackColor = System.Drawing.Color.White
        Me.txtLCDLinea1.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLCDLinea1.Location = New System.Drawing.Point(18, 20)
        Me.txtLCDLinea1.MaxLength = 20
        Me.txtLCDLinea1.Name = "txtLCDLinea1"
        Me.txtLCDLinea1.Size = New System.Drawing.Size(198, 24)
        Me.txtLCDLinea1.TabIndex = 0
        Me.txtLCDLinea1.Text = "0123456789ABCDEF01234"
        '
        'frmDispositivoSerieTest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(742, 539)
        Me.Controls.Add(Me.pGrafico)
        Me.Controls.Add(Me.ssBarraEstado)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmDispositivoSerieTest"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Buffer Serie Básico"
        Me.pOperaciones.ResumeLayout(False)
        Me.gbLCDMensajes.ResumeLayout(False)
        Me.gbLCDMensajes.PerformLayout()
        Me.gbBytesSueltos.ResumeLayout(False)
        Me.gbBytesSueltos.PerformLayout()
        Me.gbEntradasAnalogicas.ResumeLayout(False)
        Me.gbSalidasDigitales.ResumeLayout(False)
        Me.gbEntradasDigitales.ResumeLayout(False)
        Me.pGrafico.ResumeLayout(False)
        Me.pPropiedades.ResumeLayout(False)
        Me.pMuestras.ResumeLayout(False)
        Me.pHardware.ResumeLayout(False)
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.tsBarraHerramientas.PerformLayout()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.ssBarraEstado.ResumeLayout(False)
        Me.ssBarraEstado.PerformLayout()
        Me.gbLCD.ResumeLayout(False)
        Me.gbLCD.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents gbBytesSueltos As System.Windows.Forms.GroupBox
    Public WithEvents lblEtiqueta20 As System.Windows.Forms.Label
    Friend WithEvents txtByte13 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta19 As System.Windows.Forms.Label
    Friend WithEvents txtByte12 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta18 As System.Windows.Forms.Label
    Friend WithEvents txtByte11 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta17 As System.Windows.Forms.Label
    Friend WithEvents txtByte10 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta16 As System.Windows.Forms.Label
    Friend WithEvents txtByte9 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta15 As System.Windows.Forms.Label
    Friend WithEvents txtByte8 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta14 As System.Windows.Forms.Label
    Friend WithEvents txtByte7 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta13 As System.Windows.Forms.Label
    Friend WithEvents txtByte6 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta12 As System.Windows.Forms.Label
    Friend WithEvents txtByte5 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta11 As System.Windows.Forms.Label
    Friend WithEvents txtByte4 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta10 As System.Windows.Forms.Label
    Friend WithEvents txtByte3 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta9 As System.Windows.Forms.Label
    Friend WithEvents txtByte2 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta8 As System.Windows.Forms.Label
    Friend WithEvents txtByte1 As System.Windows.Forms.TextBox
    Friend WithEvents txtByte0 As System.Windows.Forms.TextBox
    Friend WithEvents gbEntradasAnalogicas As System.Windows.Forms.GroupBox
    Friend WithEvents gbSalidasDigitales As System.Windows.Forms.GroupBox
    Friend WithEvents chkSalDigCa7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalDigCa6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalDigCa5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalDigCa4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalDigCa3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalDigCa2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalDigCa1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSalDigCa0 As System.Windows.Forms.CheckBox
    Friend WithEvents gbEntradasDigitales As System.Windows.Forms.GroupBox
    Friend WithEvents chkEntDigCa7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntDigCa0 As System.Windows.Forms.CheckBox
    Public WithEvents lblEtiqueta22 As System.Windows.Forms.Label
    Friend WithEvents txtByte15 As System.Windows.Forms.TextBox
    Public WithEvents lblEtiqueta21 As System.Windows.Forms.Label
    Friend WithEvents txtByte14 As System.Windows.Forms.TextBox
    Friend WithEvents gbLCDMensajes As System.Windows.Forms.GroupBox
    Friend WithEvents lblEtiqueta23 As System.Windows.Forms.Label
    Friend WithEvents txtTextoLinea1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTextoLinea2 As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta24 As System.Windows.Forms.Label
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssGuion00 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEjecucionInicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEjecucionPara As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbVisualizaPropiedades As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTestInicia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTestPara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pPropiedades As System.Windows.Forms.Panel
    Friend WithEvents pHardware As System.Windows.Forms.Panel
    Friend WithEvents pMuestras As System.Windows.Forms.Panel
    Friend WithEvents cntEscalaTemporal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntMuestras As V10_LibControlesVB.cntCombo
    Friend WithEvents ssBarraEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslMuestrasEscala As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cntDispositivoSeriePuerto As V10_LibControlesVB.cntCombo
    Friend WithEvents pOperaciones As System.Windows.Forms.Panel
    Friend WithEvents cntComando As V10_LibControlesVB.cntCombo
    Friend WithEvents cntEntAnaCanalBase As V10_LibControlesVB.cntCombo
    Friend WithEvents cntNumeroCanalesAnalogicos As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTiempoLinea1 As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTiempoLinea2 As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTipoMensajeLinea1 As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTipoMensajeLinea2 As V10_LibControlesVB.cntCombo
    Friend WithEvents cntDidpositivoHard As V10_LibControlesVB.cntCombo
    Public WithEvents lblEtiqueta7 As System.Windows.Forms.Label
    Friend WithEvents gbLCD As System.Windows.Forms.GroupBox
    Friend WithEvents chkLedLCD As System.Windows.Forms.CheckBox
    Friend WithEvents cmdLCDBorraContenido As System.Windows.Forms.Button
    Friend WithEvents txtLCDLinea4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLCDLinea3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLCDLinea2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLCDLinea1 As System.Windows.Forms.TextBox
    Friend WithEvents pGrafico As System.Windows.Forms.Panel
End Class
