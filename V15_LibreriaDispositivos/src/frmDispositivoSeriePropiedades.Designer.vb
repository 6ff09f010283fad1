<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDispositivoSeriePropiedades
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDispositivoSeriePropiedades))
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.tabGeneral = New System.Windows.Forms.TabControl()
        Me.tabModoGeneral = New System.Windows.Forms.TabPage()
        Me.cntDidpositivoHard = New V10_LibControlesVB.cntCombo()
        Me.cntDispositivoSeriePuerto = New V10_LibControlesVB.cntCombo()
        Me.lblEtiqueta03 = New System.Windows.Forms.Label()
        Me.imgImagenDispositivo = New System.Windows.Forms.PictureBox()
        Me.tabModoDemanda = New System.Windows.Forms.TabPage()
        Me.treDemDemanda = New System.Windows.Forms.TreeView()
        Me.tabModoInstantaneo = New System.Windows.Forms.TabPage()
        Me.cntEscalaTemporal = New V10_LibControlesVB.cntCombo()
        Me.cntMuestras = New V10_LibControlesVB.cntCombo()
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
        Me.cmdAceptar.TabIndex = 3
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
        Me.cmdCancelar.TabIndex = 0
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
        Me.tabGeneral.TabIndex = 1
        '
        'tabModoGeneral
        '
        Me.tabModoGeneral.Controls.Add(Me.cntDidpositivoHard)
        Me.tabModoGeneral.Controls.Add(Me.cntDispositivoSeriePuerto)
        Me.tabModoGeneral.Controls.Add(Me.lblEtiqueta03)
        Me.tabModoGeneral.Controls.Add(Me.imgImagenDispositivo)
        Me.tabModoGeneral.ImageIndex = 1
        Me.tabModoGeneral.Location = New System.Drawing.Point(4, 25)
        Me.tabModoGeneral.Name = "tabModoGeneral"
        Me.tabModoGeneral.Size = New System.Drawing.Size(506, 243)
        Me.tabModoGeneral.TabIndex = 2
        Me.tabModoGeneral.Text = "General"
        '
        'cntDidpositivoHard
        '
        Me.cntDidpositivoHard.BackColor = System.Drawing.SystemColors.Control
        Me.cntDidpositivoHard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntDidpositivoHard.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntDidpositivoHard.Location = New System.Drawing.Point(134, 141)
        Me.cntDidpositivoHard.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cntDidpositivoHard.Name = "cntDidpositivoHard"
        Me.cntDidpositivoHard.proAutoSize = True
        Me.cntDidpositivoHard.proBotonActivo = True
        Me.cntDidpositivoHard.proBotonVisible = False
        Me.cntDidpositivoHard.proEtiqueta = "Hardware"
        Me.cntDidpositivoHard.SelectedIndex = -1
        Me.cntDidpositivoHard.Size = New System.Drawing.Size(208, 27)
        Me.cntDidpositivoHard.TabIndex = 1
        '
        'cntDispositivoSeriePuerto
        '
        Me.cntDispositivoSeriePuerto.BackColor = System.Drawing.SystemColors.Control
        Me.cntDispositivoSeriePuerto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntDispositivoSeriePuerto.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntDispositivoSeriePuerto.Location = New System.Drawing.Point(156, 107)
        Me.cntDispositivoSeriePuerto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cntDispositivoSeriePuerto.Name = "cntDispositivoSeriePuerto"
        Me.cntDispositivoSeriePuerto.proAutoSize = True
        Me.cntDispositivoSeriePuerto.proBotonActivo = True
        Me.cntDispositivoSeriePuerto.proBotonVisible = False
        Me.cntDispositivoSeriePuerto.proEtiqueta = "Puerto"
        Me.cntDispositivoSeriePuerto.SelectedIndex = -1
        Me.cntDispositivoSeriePuerto.Size = New System.Drawing.Size(186, 27)
        Me.cntDispositivoSeriePuerto.TabIndex = 0
        '
        'lblEtiqueta03
        '
        Me.lblEtiqueta03.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta03.Location = New System.Drawing.Point(144, 20)
        Me.lblEtiqueta03.Name = "lblEtiqueta03"
        Me.lblEtiqueta03.Size = New System.Drawing.Size(260, 32)
        Me.lblEtiqueta03.TabIndex = 2
        Me.lblEtiqueta03.Text = "Dispositivo Serie"
        '
        'imgImagenDispositivo
        '
        Me.imgImagenDispositivo.Image = CType(resources.GetObject("imgImagenDispositivo.Image"), System.Drawing.Image)
        Me.imgImagenDispositivo.Location = New System.Drawing.Point(104, 20)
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
        Me.tabModoInstantaneo.Controls.Add(Me.cntEscalaTemporal)
        Me.tabModoInstantaneo.Controls.Add(Me.cntMuestras)
        Me.tabModoInstantaneo.Controls.Add(Me.fraMArco01)
        Me.tabModoInstantaneo.Controls.Add(Me.fraMarco02)
        Me.tabModoInstantaneo.ImageIndex = 5
        Me.tabModoInstantaneo.Location = New System.Drawing.Point(4, 25)
        Me.tabModoInstantaneo.Name = "tabModoInstantaneo"
        Me.tabModoInstantaneo.Size = New System.Drawing.Size(506, 243)
        Me.tabModoInstantaneo.TabIndex = 1
        Me.tabModoInstantaneo.Text = "Instantáneo"
        '
        'cntEscalaTemporal
        '
        Me.cntEscalaTemporal.BackColor = System.Drawing.SystemColors.Control
        Me.cntEscalaTemporal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntEscalaTemporal.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEscalaTemporal.Location = New System.Drawing.Point(69, 11)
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
        'cntMuestras
        '
        Me.cntMuestras.BackColor = System.Drawing.SystemColors.Control
        Me.cntMuestras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntMuestras.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntMuestras.Location = New System.Drawing.Point(124, 41)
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
        Me.cntNumeroCanalesAnalogicos.Location = New System.Drawing.Point(130, 51)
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
        Me.cntEntAnaCanalBase.Location = New System.Drawing.Point(130, 20)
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
        Me.lblEtiqueta01.TabIndex = 2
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
        'frmDispositivoSeriePropiedades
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
        Me.Name = "frmDispositivoSeriePropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Dispositivo Serie"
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
    Friend WithEvents mnuArbol As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuModificar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGuion1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIniciar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntMuestras As V10_LibControlesVB.cntCombo
    Friend WithEvents cntEscalaTemporal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntDispositivoSeriePuerto As V10_LibControlesVB.cntCombo
    Friend WithEvents cntEntAnaCanalBase As V10_LibControlesVB.cntCombo
    Friend WithEvents cntNumeroCanalesAnalogicos As V10_LibControlesVB.cntCombo
    Friend WithEvents cntDidpositivoHard As V10_LibControlesVB.cntCombo
    Friend WithEvents chkInstSimulacionEntradasIO As System.Windows.Forms.CheckBox
End Class
