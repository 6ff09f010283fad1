<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDispositivoUSBDRVPropiedades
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDispositivoUSBDRVPropiedades))
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.tabGeneral = New System.Windows.Forms.TabControl()
        Me.tabModoGeneral = New System.Windows.Forms.TabPage()
        Me.lblDispositivoUSBHardware = New System.Windows.Forms.Label()
        Me.lblEtiqueta28 = New System.Windows.Forms.Label()
        Me.lblDispositivoUSBInstancia = New System.Windows.Forms.Label()
        Me.lblEtiqueta8 = New System.Windows.Forms.Label()
        Me.cmdGeneralDispositivoUSB = New System.Windows.Forms.Button()
        Me.lblDispositivoUSBPID = New System.Windows.Forms.Label()
        Me.lblEtiqueta24 = New System.Windows.Forms.Label()
        Me.lblEtiqueta25 = New System.Windows.Forms.Label()
        Me.lblDispositivoUSBVID = New System.Windows.Forms.Label()
        Me.lblEtiqueta03 = New System.Windows.Forms.Label()
        Me.imgImagenDispositivo = New System.Windows.Forms.PictureBox()
        Me.tabModoDemanda = New System.Windows.Forms.TabPage()
        Me.treDemDemanda = New System.Windows.Forms.TreeView()
        Me.tabModoInstantaneo = New System.Windows.Forms.TabPage()
        Me.cntMuestras = New V10_LibControlesVB.cntCombo()
        Me.cntEscalaTemporal = New V10_LibControlesVB.cntCombo()
        Me.fraMArco01 = New System.Windows.Forms.GroupBox()
        Me.cntNumeroCanalesAnalogicos = New V10_LibControlesVB.cntCombo()
        Me.cntEntAnaCanalBase = New V10_LibControlesVB.cntCombo()
        Me.chkInstParaleloEntradasAD = New System.Windows.Forms.CheckBox()
        Me.fraMarco02 = New System.Windows.Forms.GroupBox()
        Me.chkInstSimulacionEntradasIO = New System.Windows.Forms.CheckBox()
        Me.lblEtiqueta01 = New System.Windows.Forms.Label()
        Me.mnuArbol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuModificar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuion1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIniciar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabGeneral.SuspendLayout()
        Me.tabModoGeneral.SuspendLayout()
        CType(Me.imgImagenDispositivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabModoDemanda.SuspendLayout()
        Me.tabModoInstantaneo.SuspendLayout()
        Me.fraMArco01.SuspendLayout()
        Me.fraMarco02.SuspendLayout()
        Me.mnuArbol.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.Location = New System.Drawing.Point(324, 292)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(94, 26)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Tag = "104"
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Location = New System.Drawing.Point(420, 292)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 26)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Tag = "101"
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.tabModoGeneral)
        Me.tabGeneral.Controls.Add(Me.tabModoDemanda)
        Me.tabGeneral.Controls.Add(Me.tabModoInstantaneo)
        Me.tabGeneral.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabGeneral.Location = New System.Drawing.Point(4, 4)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.SelectedIndex = 0
        Me.tabGeneral.Size = New System.Drawing.Size(514, 272)
        Me.tabGeneral.TabIndex = 0
        '
        'tabModoGeneral
        '
        Me.tabModoGeneral.Controls.Add(Me.lblDispositivoUSBHardware)
        Me.tabModoGeneral.Controls.Add(Me.lblEtiqueta28)
        Me.tabModoGeneral.Controls.Add(Me.lblDispositivoUSBInstancia)
        Me.tabModoGeneral.Controls.Add(Me.lblEtiqueta8)
        Me.tabModoGeneral.Controls.Add(Me.cmdGeneralDispositivoUSB)
        Me.tabModoGeneral.Controls.Add(Me.lblDispositivoUSBPID)
        Me.tabModoGeneral.Controls.Add(Me.lblEtiqueta24)
        Me.tabModoGeneral.Controls.Add(Me.lblEtiqueta25)
        Me.tabModoGeneral.Controls.Add(Me.lblDispositivoUSBVID)
        Me.tabModoGeneral.Controls.Add(Me.lblEtiqueta03)
        Me.tabModoGeneral.Controls.Add(Me.imgImagenDispositivo)
        Me.tabModoGeneral.ImageIndex = 1
        Me.tabModoGeneral.Location = New System.Drawing.Point(4, 25)
        Me.tabModoGeneral.Name = "tabModoGeneral"
        Me.tabModoGeneral.Size = New System.Drawing.Size(506, 243)
        Me.tabModoGeneral.TabIndex = 2
        Me.tabModoGeneral.Text = "General"
        '
        'lblDispositivoUSBHardware
        '
        Me.lblDispositivoUSBHardware.BackColor = System.Drawing.Color.White
        Me.lblDispositivoUSBHardware.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDispositivoUSBHardware.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispositivoUSBHardware.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDispositivoUSBHardware.Location = New System.Drawing.Point(144, 160)
        Me.lblDispositivoUSBHardware.Name = "lblDispositivoUSBHardware"
        Me.lblDispositivoUSBHardware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDispositivoUSBHardware.Size = New System.Drawing.Size(228, 18)
        Me.lblDispositivoUSBHardware.TabIndex = 8
        Me.lblDispositivoUSBHardware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiqueta28
        '
        Me.lblEtiqueta28.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta28.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta28.Location = New System.Drawing.Point(80, 160)
        Me.lblEtiqueta28.Name = "lblEtiqueta28"
        Me.lblEtiqueta28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta28.Size = New System.Drawing.Size(62, 18)
        Me.lblEtiqueta28.TabIndex = 7
        Me.lblEtiqueta28.Text = "Hardware:"
        Me.lblEtiqueta28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDispositivoUSBInstancia
        '
        Me.lblDispositivoUSBInstancia.BackColor = System.Drawing.Color.White
        Me.lblDispositivoUSBInstancia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDispositivoUSBInstancia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispositivoUSBInstancia.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDispositivoUSBInstancia.Location = New System.Drawing.Point(144, 136)
        Me.lblDispositivoUSBInstancia.Name = "lblDispositivoUSBInstancia"
        Me.lblDispositivoUSBInstancia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDispositivoUSBInstancia.Size = New System.Drawing.Size(228, 18)
        Me.lblDispositivoUSBInstancia.TabIndex = 6
        Me.lblDispositivoUSBInstancia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiqueta8
        '
        Me.lblEtiqueta8.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta8.Location = New System.Drawing.Point(80, 136)
        Me.lblEtiqueta8.Name = "lblEtiqueta8"
        Me.lblEtiqueta8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta8.Size = New System.Drawing.Size(62, 18)
        Me.lblEtiqueta8.TabIndex = 5
        Me.lblEtiqueta8.Text = "Instancia:"
        Me.lblEtiqueta8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdGeneralDispositivoUSB
        '
        Me.cmdGeneralDispositivoUSB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeneralDispositivoUSB.Image = CType(resources.GetObject("cmdGeneralDispositivoUSB.Image"), System.Drawing.Image)
        Me.cmdGeneralDispositivoUSB.Location = New System.Drawing.Point(384, 88)
        Me.cmdGeneralDispositivoUSB.Name = "cmdGeneralDispositivoUSB"
        Me.cmdGeneralDispositivoUSB.Size = New System.Drawing.Size(48, 88)
        Me.cmdGeneralDispositivoUSB.TabIndex = 9
        '
        'lblDispositivoUSBPID
        '
        Me.lblDispositivoUSBPID.BackColor = System.Drawing.Color.White
        Me.lblDispositivoUSBPID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDispositivoUSBPID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispositivoUSBPID.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDispositivoUSBPID.Location = New System.Drawing.Point(144, 112)
        Me.lblDispositivoUSBPID.Name = "lblDispositivoUSBPID"
        Me.lblDispositivoUSBPID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDispositivoUSBPID.Size = New System.Drawing.Size(228, 18)
        Me.lblDispositivoUSBPID.TabIndex = 4
        Me.lblDispositivoUSBPID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiqueta24
        '
        Me.lblEtiqueta24.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta24.Location = New System.Drawing.Point(80, 112)
        Me.lblEtiqueta24.Name = "lblEtiqueta24"
        Me.lblEtiqueta24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta24.Size = New System.Drawing.Size(62, 18)
        Me.lblEtiqueta24.TabIndex = 3
        Me.lblEtiqueta24.Text = "PID:"
        Me.lblEtiqueta24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta25
        '
        Me.lblEtiqueta25.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta25.Location = New System.Drawing.Point(80, 88)
        Me.lblEtiqueta25.Name = "lblEtiqueta25"
        Me.lblEtiqueta25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta25.Size = New System.Drawing.Size(62, 18)
        Me.lblEtiqueta25.TabIndex = 1
        Me.lblEtiqueta25.Text = "VID:"
        Me.lblEtiqueta25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDispositivoUSBVID
        '
        Me.lblDispositivoUSBVID.BackColor = System.Drawing.Color.White
        Me.lblDispositivoUSBVID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDispositivoUSBVID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispositivoUSBVID.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDispositivoUSBVID.Location = New System.Drawing.Point(144, 88)
        Me.lblDispositivoUSBVID.Name = "lblDispositivoUSBVID"
        Me.lblDispositivoUSBVID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDispositivoUSBVID.Size = New System.Drawing.Size(228, 18)
        Me.lblDispositivoUSBVID.TabIndex = 2
        Me.lblDispositivoUSBVID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiqueta03
        '
        Me.lblEtiqueta03.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta03.Location = New System.Drawing.Point(121, 24)
        Me.lblEtiqueta03.Name = "lblEtiqueta03"
        Me.lblEtiqueta03.Size = New System.Drawing.Size(311, 32)
        Me.lblEtiqueta03.TabIndex = 0
        Me.lblEtiqueta03.Text = "Dispositivo USB"
        '
        'imgImagenDispositivo
        '
        Me.imgImagenDispositivo.Location = New System.Drawing.Point(83, 24)
        Me.imgImagenDispositivo.Name = "imgImagenDispositivo"
        Me.imgImagenDispositivo.Size = New System.Drawing.Size(32, 32)
        Me.imgImagenDispositivo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgImagenDispositivo.TabIndex = 16
        Me.imgImagenDispositivo.TabStop = False
        '
        'tabModoDemanda
        '
        Me.tabModoDemanda.Controls.Add(Me.treDemDemanda)
        Me.tabModoDemanda.ImageIndex = 4
        Me.tabModoDemanda.Location = New System.Drawing.Point(4, 25)
        Me.tabModoDemanda.Name = "tabModoDemanda"
        Me.tabModoDemanda.Size = New System.Drawing.Size(506, 243)
        Me.tabModoDemanda.TabIndex = 0
        Me.tabModoDemanda.Text = "Demanda"
        '
        'treDemDemanda
        '
        Me.treDemDemanda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treDemDemanda.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treDemDemanda.HideSelection = False
        Me.treDemDemanda.ItemHeight = 16
        Me.treDemDemanda.Location = New System.Drawing.Point(0, 0)
        Me.treDemDemanda.Name = "treDemDemanda"
        Me.treDemDemanda.Size = New System.Drawing.Size(506, 243)
        Me.treDemDemanda.TabIndex = 0
        '
        'tabModoInstantaneo
        '
        Me.tabModoInstantaneo.Controls.Add(Me.cntMuestras)
        Me.tabModoInstantaneo.Controls.Add(Me.cntEscalaTemporal)
        Me.tabModoInstantaneo.Controls.Add(Me.fraMArco01)
        Me.tabModoInstantaneo.Controls.Add(Me.fraMarco02)
        Me.tabModoInstantaneo.ImageIndex = 5
        Me.tabModoInstantaneo.Location = New System.Drawing.Point(4, 25)
        Me.tabModoInstantaneo.Name = "tabModoInstantaneo"
        Me.tabModoInstantaneo.Size = New System.Drawing.Size(506, 243)
        Me.tabModoInstantaneo.TabIndex = 1
        Me.tabModoInstantaneo.Text = "Instantáneo"
        '
        'cntMuestras
        '
        Me.cntMuestras.BackColor = System.Drawing.SystemColors.Control
        Me.cntMuestras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntMuestras.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntMuestras.Location = New System.Drawing.Point(103, 40)
        Me.cntMuestras.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cntMuestras.Name = "cntMuestras"
        Me.cntMuestras.proAutoSize = True
        Me.cntMuestras.proBotonActivo = True
        Me.cntMuestras.proBotonVisible = False
        Me.cntMuestras.proEtiqueta = "Muestras"
        Me.cntMuestras.SelectedIndex = -1
        Me.cntMuestras.Size = New System.Drawing.Size(236, 27)
        Me.cntMuestras.TabIndex = 1
        '
        'cntEscalaTemporal
        '
        Me.cntEscalaTemporal.BackColor = System.Drawing.SystemColors.Control
        Me.cntEscalaTemporal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntEscalaTemporal.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEscalaTemporal.Location = New System.Drawing.Point(48, 10)
        Me.cntEscalaTemporal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cntEscalaTemporal.Name = "cntEscalaTemporal"
        Me.cntEscalaTemporal.proAutoSize = True
        Me.cntEscalaTemporal.proBotonActivo = True
        Me.cntEscalaTemporal.proBotonVisible = False
        Me.cntEscalaTemporal.proEtiqueta = "Escala Temporal"
        Me.cntEscalaTemporal.SelectedIndex = -1
        Me.cntEscalaTemporal.Size = New System.Drawing.Size(291, 27)
        Me.cntEscalaTemporal.TabIndex = 0
        '
        'fraMArco01
        '
        Me.fraMArco01.Controls.Add(Me.cntNumeroCanalesAnalogicos)
        Me.fraMArco01.Controls.Add(Me.cntEntAnaCanalBase)
        Me.fraMArco01.Controls.Add(Me.chkInstParaleloEntradasAD)
        Me.fraMArco01.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMArco01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMArco01.Location = New System.Drawing.Point(12, 70)
        Me.fraMArco01.Name = "fraMArco01"
        Me.fraMArco01.Size = New System.Drawing.Size(474, 82)
        Me.fraMArco01.TabIndex = 2
        Me.fraMArco01.TabStop = False
        Me.fraMArco01.Text = "Canales Analógicos"
        '
        'cntNumeroCanalesAnalogicos
        '
        Me.cntNumeroCanalesAnalogicos.BackColor = System.Drawing.SystemColors.Control
        Me.cntNumeroCanalesAnalogicos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntNumeroCanalesAnalogicos.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntNumeroCanalesAnalogicos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntNumeroCanalesAnalogicos.Location = New System.Drawing.Point(106, 49)
        Me.cntNumeroCanalesAnalogicos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cntNumeroCanalesAnalogicos.Name = "cntNumeroCanalesAnalogicos"
        Me.cntNumeroCanalesAnalogicos.proAutoSize = True
        Me.cntNumeroCanalesAnalogicos.proBotonActivo = True
        Me.cntNumeroCanalesAnalogicos.proBotonVisible = False
        Me.cntNumeroCanalesAnalogicos.proEtiqueta = "Nº Canales"
        Me.cntNumeroCanalesAnalogicos.SelectedIndex = -1
        Me.cntNumeroCanalesAnalogicos.Size = New System.Drawing.Size(188, 26)
        Me.cntNumeroCanalesAnalogicos.TabIndex = 2
        '
        'cntEntAnaCanalBase
        '
        Me.cntEntAnaCanalBase.BackColor = System.Drawing.SystemColors.Control
        Me.cntEntAnaCanalBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntEntAnaCanalBase.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEntAnaCanalBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntEntAnaCanalBase.Location = New System.Drawing.Point(106, 20)
        Me.cntEntAnaCanalBase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cntEntAnaCanalBase.Name = "cntEntAnaCanalBase"
        Me.cntEntAnaCanalBase.proAutoSize = True
        Me.cntEntAnaCanalBase.proBotonActivo = True
        Me.cntEntAnaCanalBase.proBotonVisible = False
        Me.cntEntAnaCanalBase.proEtiqueta = "Canal Base"
        Me.cntEntAnaCanalBase.SelectedIndex = -1
        Me.cntEntAnaCanalBase.Size = New System.Drawing.Size(188, 26)
        Me.cntEntAnaCanalBase.TabIndex = 1
        '
        'chkInstParaleloEntradasAD
        '
        Me.chkInstParaleloEntradasAD.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInstParaleloEntradasAD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInstParaleloEntradasAD.Location = New System.Drawing.Point(452, 0)
        Me.chkInstParaleloEntradasAD.Name = "chkInstParaleloEntradasAD"
        Me.chkInstParaleloEntradasAD.Size = New System.Drawing.Size(16, 22)
        Me.chkInstParaleloEntradasAD.TabIndex = 0
        '
        'fraMarco02
        '
        Me.fraMarco02.Controls.Add(Me.chkInstSimulacionEntradasIO)
        Me.fraMarco02.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco02.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMarco02.Location = New System.Drawing.Point(12, 160)
        Me.fraMarco02.Name = "fraMarco02"
        Me.fraMarco02.Size = New System.Drawing.Size(474, 68)
        Me.fraMarco02.TabIndex = 3
        Me.fraMarco02.TabStop = False
        Me.fraMarco02.Text = "Canales Digitales"
        '
        'chkInstSimulacionEntradasIO
        '
        Me.chkInstSimulacionEntradasIO.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInstSimulacionEntradasIO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInstSimulacionEntradasIO.Location = New System.Drawing.Point(452, 0)
        Me.chkInstSimulacionEntradasIO.Name = "chkInstSimulacionEntradasIO"
        Me.chkInstSimulacionEntradasIO.Size = New System.Drawing.Size(16, 22)
        Me.chkInstSimulacionEntradasIO.TabIndex = 0
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 280)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(510, 4)
        Me.lblEtiqueta01.TabIndex = 1
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mnuArbol
        '
        Me.mnuArbol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModificar, Me.mnuGuion1, Me.mnuIniciar, Me.mnuParar})
        Me.mnuArbol.Name = "mnuArbol"
        Me.mnuArbol.Size = New System.Drawing.Size(129, 76)
        '
        'mnuModificar
        '
        Me.mnuModificar.Name = "mnuModificar"
        Me.mnuModificar.Size = New System.Drawing.Size(128, 22)
        Me.mnuModificar.Text = "&Modificar"
        '
        'mnuGuion1
        '
        Me.mnuGuion1.Name = "mnuGuion1"
        Me.mnuGuion1.Size = New System.Drawing.Size(125, 6)
        '
        'mnuIniciar
        '
        Me.mnuIniciar.Name = "mnuIniciar"
        Me.mnuIniciar.Size = New System.Drawing.Size(128, 22)
        Me.mnuIniciar.Text = "&Iniciar"
        '
        'mnuParar
        '
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(128, 22)
        Me.mnuParar.Text = "&Parar"
        '
        'frmDispositivoUSBDRVPropiedades
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(524, 321)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.tabGeneral)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDispositivoUSBDRVPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Dispositivo USB"
        Me.tabGeneral.ResumeLayout(False)
        Me.tabModoGeneral.ResumeLayout(False)
        CType(Me.imgImagenDispositivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabModoDemanda.ResumeLayout(False)
        Me.tabModoInstantaneo.ResumeLayout(False)
        Me.fraMArco01.ResumeLayout(False)
        Me.fraMarco02.ResumeLayout(False)
        Me.mnuArbol.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents tabGeneral As System.Windows.Forms.TabControl
    Friend WithEvents tabModoDemanda As System.Windows.Forms.TabPage
    Friend WithEvents tabModoInstantaneo As System.Windows.Forms.TabPage
    Friend WithEvents tabModoGeneral As System.Windows.Forms.TabPage
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents treDemDemanda As System.Windows.Forms.TreeView
    Friend WithEvents fraMArco01 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco02 As System.Windows.Forms.GroupBox
    Friend WithEvents imgImagenDispositivo As System.Windows.Forms.PictureBox
    Friend WithEvents lblEtiqueta03 As System.Windows.Forms.Label
    Friend WithEvents chkInstParaleloEntradasAD As System.Windows.Forms.CheckBox
    Friend WithEvents chkInstSimulacionEntradasIO As System.Windows.Forms.CheckBox
    Friend WithEvents cmdGeneralDispositivoUSB As System.Windows.Forms.Button
    Public WithEvents lblEtiqueta24 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta25 As System.Windows.Forms.Label
    Public WithEvents lblDispositivoUSBVID As System.Windows.Forms.Label
    Public WithEvents lblDispositivoUSBPID As System.Windows.Forms.Label
    Public WithEvents lblDispositivoUSBInstancia As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta8 As System.Windows.Forms.Label
    Public WithEvents lblDispositivoUSBHardware As System.Windows.Forms.Label
    Friend WithEvents mnuArbol As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIniciar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntEscalaTemporal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntMuestras As V10_LibControlesVB.cntCombo
    Friend WithEvents cntEntAnaCanalBase As V10_LibControlesVB.cntCombo
    Friend WithEvents cntNumeroCanalesAnalogicos As V10_LibControlesVB.cntCombo
    Public WithEvents lblEtiqueta28 As System.Windows.Forms.Label
End Class
