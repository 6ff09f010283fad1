<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGeneradorFuncionesSenoidalPropiedades
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneradorFuncionesSenoidalPropiedades))
    Me.pbFuncionGrafico = New System.Windows.Forms.PictureBox()
    Me.pbFuncionTransferencia = New System.Windows.Forms.PictureBox()
    Me.cntt0 = New V10_LibControlesVB.cntTexto()
    Me.cntt1 = New V10_LibControlesVB.cntTexto()
    Me.cntA0 = New V10_LibControlesVB.cntTexto()
    Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
    Me.tsbEjecucionInicia = New System.Windows.Forms.ToolStripButton()
    Me.tsbEjecucionPara = New System.Windows.Forms.ToolStripButton()
    Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
    Me.mnuTest = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuTestInicia = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuTestPara = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuHerrAsistenteOndaSenoidal = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuAyuda = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuAyuAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
    Me.cbCiclico = New System.Windows.Forms.CheckBox()
    Me.cntPeriodoCiclico = New V10_LibControlesVB.cntTexto()
    Me.cntGraficoPagina1 = New V15_LibClasesVB.cntGraficoPagina()
    Me.cbInvertido = New System.Windows.Forms.CheckBox()
    Me.cbInvertidoAlternancia = New System.Windows.Forms.CheckBox()
    Me.bCancelar = New System.Windows.Forms.Button()
    Me.lEtiqueta01 = New System.Windows.Forms.Label()
    Me.bAceptar = New System.Windows.Forms.Button()
    Me.cntA1 = New V10_LibControlesVB.cntTexto()
    Me.cntFrecuencia = New V10_LibControlesVB.cntTexto()
    Me.lt2 = New System.Windows.Forms.Label()
    Me.lEtiqueta = New System.Windows.Forms.Label()
    CType(Me.pbFuncionGrafico, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbFuncionTransferencia, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tsBarraHerramientas.SuspendLayout()
    Me.mnuPrincipal.SuspendLayout()
    Me.SuspendLayout()
    '
    'pbFuncionGrafico
    '
    Me.pbFuncionGrafico.InitialImage = Nothing
    Me.pbFuncionGrafico.Location = New System.Drawing.Point(7, 64)
    Me.pbFuncionGrafico.Name = "pbFuncionGrafico"
    Me.pbFuncionGrafico.Size = New System.Drawing.Size(293, 192)
    Me.pbFuncionGrafico.TabIndex = 8
    Me.pbFuncionGrafico.TabStop = False
    '
    'pbFuncionTransferencia
    '
    Me.pbFuncionTransferencia.Location = New System.Drawing.Point(306, 64)
    Me.pbFuncionTransferencia.Name = "pbFuncionTransferencia"
    Me.pbFuncionTransferencia.Size = New System.Drawing.Size(269, 192)
    Me.pbFuncionTransferencia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
    Me.pbFuncionTransferencia.TabIndex = 9
    Me.pbFuncionTransferencia.TabStop = False
    '
    'cntt0
    '
    Me.cntt0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntt0.ForeColor = System.Drawing.Color.Blue
    Me.cntt0.Location = New System.Drawing.Point(15, 262)
    Me.cntt0.Name = "cntt0"
    Me.cntt0.proAutoSize = True
    Me.cntt0.proCajaColorFondo = System.Drawing.SystemColors.Window
    Me.cntt0.proCajaColorLetra = System.Drawing.SystemColors.WindowText
    Me.cntt0.proCajaTexto = "1,0"
    Me.cntt0.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntt0.proEtiquetaTexto = "t0 (sg)"
    Me.cntt0.SelectionStart = 0
    Me.cntt0.Size = New System.Drawing.Size(97, 21)
    Me.cntt0.TabIndex = 3
    '
    'cntt1
    '
    Me.cntt1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntt1.ForeColor = System.Drawing.Color.Blue
    Me.cntt1.Location = New System.Drawing.Point(118, 262)
    Me.cntt1.Name = "cntt1"
    Me.cntt1.proAutoSize = True
    Me.cntt1.proCajaColorFondo = System.Drawing.SystemColors.Window
    Me.cntt1.proCajaColorLetra = System.Drawing.SystemColors.WindowText
    Me.cntt1.proCajaTexto = "3,0"
    Me.cntt1.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntt1.proEtiquetaTexto = "t1 (sg)"
    Me.cntt1.SelectionStart = 0
    Me.cntt1.Size = New System.Drawing.Size(97, 21)
    Me.cntt1.TabIndex = 4
    '
    'cntA0
    '
    Me.cntA0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntA0.ForeColor = System.Drawing.Color.Blue
    Me.cntA0.Location = New System.Drawing.Point(15, 289)
    Me.cntA0.Name = "cntA0"
    Me.cntA0.proAutoSize = True
    Me.cntA0.proCajaColorFondo = System.Drawing.SystemColors.Window
    Me.cntA0.proCajaColorLetra = System.Drawing.SystemColors.WindowText
    Me.cntA0.proCajaTexto = "5,0"
    Me.cntA0.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntA0.proEtiquetaTexto = "A0"
    Me.cntA0.SelectionStart = 0
    Me.cntA0.Size = New System.Drawing.Size(97, 21)
    Me.cntA0.TabIndex = 10
    '
    'tsBarraHerramientas
    '
    Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbEjecucionInicia, Me.tsbEjecucionPara})
    Me.tsBarraHerramientas.Location = New System.Drawing.Point(0, 24)
    Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
    Me.tsBarraHerramientas.Size = New System.Drawing.Size(585, 25)
    Me.tsBarraHerramientas.TabIndex = 1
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
    'mnuPrincipal
    '
    Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTest, Me.mnuHerramientas, Me.mnuAyuda})
    Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
    Me.mnuPrincipal.Name = "mnuPrincipal"
    Me.mnuPrincipal.Size = New System.Drawing.Size(585, 24)
    Me.mnuPrincipal.TabIndex = 0
    Me.mnuPrincipal.Text = "mnuPrincipal"
    '
    'mnuTest
    '
    Me.mnuTest.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTestInicia, Me.mnuTestPara})
    Me.mnuTest.Name = "mnuTest"
    Me.mnuTest.Size = New System.Drawing.Size(40, 20)
    Me.mnuTest.Text = "&Test"
    '
    'mnuTestInicia
    '
    Me.mnuTestInicia.Name = "mnuTestInicia"
    Me.mnuTestInicia.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
    Me.mnuTestInicia.Size = New System.Drawing.Size(146, 22)
    Me.mnuTestInicia.Text = "&Inicia"
    '
    'mnuTestPara
    '
    Me.mnuTestPara.Name = "mnuTestPara"
    Me.mnuTestPara.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
    Me.mnuTestPara.Size = New System.Drawing.Size(146, 22)
    Me.mnuTestPara.Text = "&Para"
    '
    'mnuHerramientas
    '
    Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHerrAsistenteOndaSenoidal})
    Me.mnuHerramientas.Name = "mnuHerramientas"
    Me.mnuHerramientas.Size = New System.Drawing.Size(83, 20)
    Me.mnuHerramientas.Text = "&Herramientas"
    '
    'mnuHerrAsistenteOndaSenoidal
    '
    Me.mnuHerrAsistenteOndaSenoidal.Name = "mnuHerrAsistenteOndaSenoidal"
    Me.mnuHerrAsistenteOndaSenoidal.Size = New System.Drawing.Size(202, 22)
    Me.mnuHerrAsistenteOndaSenoidal.Text = "&Asistente Onda Senoidal"
    '
    'mnuAyuda
    '
    Me.mnuAyuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAyuAcercaDe})
    Me.mnuAyuda.Name = "mnuAyuda"
    Me.mnuAyuda.Size = New System.Drawing.Size(50, 20)
    Me.mnuAyuda.Text = "A&yuda"
    '
    'mnuAyuAcercaDe
    '
    Me.mnuAyuAcercaDe.Name = "mnuAyuAcercaDe"
    Me.mnuAyuAcercaDe.Size = New System.Drawing.Size(148, 22)
    Me.mnuAyuAcercaDe.Text = "Acerca de ..."
    '
    'cbCiclico
    '
    Me.cbCiclico.AutoSize = True
    Me.cbCiclico.Checked = True
    Me.cbCiclico.CheckState = System.Windows.Forms.CheckState.Checked
    Me.cbCiclico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cbCiclico.Location = New System.Drawing.Point(239, 289)
    Me.cbCiclico.Name = "cbCiclico"
    Me.cbCiclico.Size = New System.Drawing.Size(56, 17)
    Me.cbCiclico.TabIndex = 11
    Me.cbCiclico.Text = "&Cíclico"
    Me.cbCiclico.UseVisualStyleBackColor = True
    '
    'cntPeriodoCiclico
    '
    Me.cntPeriodoCiclico.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntPeriodoCiclico.ForeColor = System.Drawing.Color.Blue
    Me.cntPeriodoCiclico.Location = New System.Drawing.Point(301, 285)
    Me.cntPeriodoCiclico.Name = "cntPeriodoCiclico"
    Me.cntPeriodoCiclico.proAutoSize = True
    Me.cntPeriodoCiclico.proCajaColorFondo = System.Drawing.SystemColors.Window
    Me.cntPeriodoCiclico.proCajaColorLetra = System.Drawing.SystemColors.WindowText
    Me.cntPeriodoCiclico.proCajaTexto = "7"
    Me.cntPeriodoCiclico.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntPeriodoCiclico.proEtiquetaTexto = "Periodo Cílclico"
    Me.cntPeriodoCiclico.SelectionStart = 0
    Me.cntPeriodoCiclico.Size = New System.Drawing.Size(143, 21)
    Me.cntPeriodoCiclico.TabIndex = 13
    '
    'cntGraficoPagina1
    '
    Me.cntGraficoPagina1.Location = New System.Drawing.Point(7, 64)
    Me.cntGraficoPagina1.Name = "cntGraficoPagina1"
    Me.cntGraficoPagina1.Size = New System.Drawing.Size(293, 192)
    Me.cntGraficoPagina1.TabIndex = 2
    '
    'cbInvertido
    '
    Me.cbInvertido.AutoSize = True
    Me.cbInvertido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cbInvertido.Location = New System.Drawing.Point(497, 266)
    Me.cbInvertido.Name = "cbInvertido"
    Me.cbInvertido.Size = New System.Drawing.Size(64, 17)
    Me.cbInvertido.TabIndex = 8
    Me.cbInvertido.Text = "&Invertido"
    Me.cbInvertido.UseVisualStyleBackColor = True
    '
    'cbInvertidoAlternancia
    '
    Me.cbInvertidoAlternancia.AutoSize = True
    Me.cbInvertidoAlternancia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cbInvertidoAlternancia.Location = New System.Drawing.Point(458, 289)
    Me.cbInvertidoAlternancia.Name = "cbInvertidoAlternancia"
    Me.cbInvertidoAlternancia.Size = New System.Drawing.Size(120, 17)
    Me.cbInvertidoAlternancia.TabIndex = 14
    Me.cbInvertidoAlternancia.Text = "&Invertido Alternancia"
    Me.cbInvertidoAlternancia.UseVisualStyleBackColor = True
    '
    'bCancelar
    '
    Me.bCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.bCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.bCancelar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.bCancelar.Location = New System.Drawing.Point(484, 326)
    Me.bCancelar.Name = "bCancelar"
    Me.bCancelar.Size = New System.Drawing.Size(88, 26)
    Me.bCancelar.TabIndex = 1
    Me.bCancelar.Text = "&Cancelar"
    '
    'lEtiqueta01
    '
    Me.lEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
    Me.lEtiqueta01.Location = New System.Drawing.Point(7, 316)
    Me.lEtiqueta01.Name = "lEtiqueta01"
    Me.lEtiqueta01.Size = New System.Drawing.Size(570, 3)
    Me.lEtiqueta01.TabIndex = 15
    Me.lEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'bAceptar
    '
    Me.bAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.bAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.bAceptar.Location = New System.Drawing.Point(390, 326)
    Me.bAceptar.Name = "bAceptar"
    Me.bAceptar.Size = New System.Drawing.Size(88, 25)
    Me.bAceptar.TabIndex = 0
    Me.bAceptar.Text = "&Aceptar"
    '
    'cntA1
    '
    Me.cntA1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntA1.ForeColor = System.Drawing.Color.Blue
    Me.cntA1.Location = New System.Drawing.Point(127, 289)
    Me.cntA1.Name = "cntA1"
    Me.cntA1.proAutoSize = True
    Me.cntA1.proCajaColorFondo = System.Drawing.SystemColors.Window
    Me.cntA1.proCajaColorLetra = System.Drawing.SystemColors.WindowText
    Me.cntA1.proCajaTexto = "5,0"
    Me.cntA1.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntA1.proEtiquetaTexto = "A1"
    Me.cntA1.SelectionStart = 0
    Me.cntA1.Size = New System.Drawing.Size(97, 21)
    Me.cntA1.TabIndex = 16
    '
    'cntFrecuencia
    '
    Me.cntFrecuencia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntFrecuencia.ForeColor = System.Drawing.Color.Blue
    Me.cntFrecuencia.Location = New System.Drawing.Point(324, 262)
    Me.cntFrecuencia.Name = "cntFrecuencia"
    Me.cntFrecuencia.proAutoSize = True
    Me.cntFrecuencia.proCajaColorFondo = System.Drawing.SystemColors.Window
    Me.cntFrecuencia.proCajaColorLetra = System.Drawing.SystemColors.WindowText
    Me.cntFrecuencia.proCajaTexto = "200"
    Me.cntFrecuencia.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cntFrecuencia.proEtiquetaTexto = "Frecuencia (mHz)"
    Me.cntFrecuencia.SelectionStart = 0
    Me.cntFrecuencia.Size = New System.Drawing.Size(167, 21)
    Me.cntFrecuencia.TabIndex = 17
    '
    'lt2
    '
    Me.lt2.BackColor = System.Drawing.SystemColors.Control
    Me.lt2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lt2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.lt2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lt2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lt2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.lt2.Location = New System.Drawing.Point(268, 262)
    Me.lt2.Name = "lt2"
    Me.lt2.Size = New System.Drawing.Size(50, 21)
    Me.lt2.TabIndex = 18
    '
    'lEtiqueta
    '
    Me.lEtiqueta.AutoSize = True
    Me.lEtiqueta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lEtiqueta.ForeColor = System.Drawing.Color.Blue
    Me.lEtiqueta.Location = New System.Drawing.Point(222, 265)
    Me.lEtiqueta.Name = "lEtiqueta"
    Me.lEtiqueta.Size = New System.Drawing.Size(45, 13)
    Me.lEtiqueta.TabIndex = 19
    Me.lEtiqueta.Text = "t2 (sg)"
    '
    'frmGeneradorFuncionesSenoidalPropiedades
    '
    Me.AcceptButton = Me.bAceptar
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.bCancelar
    Me.ClientSize = New System.Drawing.Size(585, 361)
    Me.Controls.Add(Me.lt2)
    Me.Controls.Add(Me.lEtiqueta)
    Me.Controls.Add(Me.cntFrecuencia)
    Me.Controls.Add(Me.cntA1)
    Me.Controls.Add(Me.bCancelar)
    Me.Controls.Add(Me.lEtiqueta01)
    Me.Controls.Add(Me.bAceptar)
    Me.Controls.Add(Me.cbInvertidoAlternancia)
    Me.Controls.Add(Me.cbInvertido)
    Me.Controls.Add(Me.cntPeriodoCiclico)
    Me.Controls.Add(Me.cbCiclico)
    Me.Controls.Add(Me.tsBarraHerramientas)
    Me.Controls.Add(Me.mnuPrincipal)
    Me.Controls.Add(Me.cntA0)
    Me.Controls.Add(Me.cntt1)
    Me.Controls.Add(Me.cntt0)
    Me.Controls.Add(Me.pbFuncionTransferencia)
    Me.Controls.Add(Me.pbFuncionGrafico)
    Me.Controls.Add(Me.cntGraficoPagina1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmGeneradorFuncionesSenoidalPropiedades"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Propiedades Generador Funciones: Senoidal"
    CType(Me.pbFuncionGrafico, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbFuncionTransferencia, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tsBarraHerramientas.ResumeLayout(False)
    Me.tsBarraHerramientas.PerformLayout()
    Me.mnuPrincipal.ResumeLayout(False)
    Me.mnuPrincipal.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents cntGraficoPagina1 As cntGraficoPagina
  Friend WithEvents pbFuncionGrafico As System.Windows.Forms.PictureBox
  Friend WithEvents pbFuncionTransferencia As System.Windows.Forms.PictureBox
  Friend WithEvents cntt0 As V10_LibControlesVB.cntTexto
  Friend WithEvents cntt1 As V10_LibControlesVB.cntTexto
  Friend WithEvents cntA0 As V10_LibControlesVB.cntTexto
  Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
  Friend WithEvents tsbEjecucionInicia As System.Windows.Forms.ToolStripButton
  Friend WithEvents tsbEjecucionPara As System.Windows.Forms.ToolStripButton
  Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
  Friend WithEvents mnuTest As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuTestInicia As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuTestPara As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuAyuAcercaDe As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents cbCiclico As System.Windows.Forms.CheckBox
  Friend WithEvents cntPeriodoCiclico As V10_LibControlesVB.cntTexto
  Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuHerrAsistenteOndaSenoidal As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents cbInvertido As System.Windows.Forms.CheckBox
  Friend WithEvents cbInvertidoAlternancia As System.Windows.Forms.CheckBox
  Friend WithEvents bCancelar As System.Windows.Forms.Button
  Friend WithEvents lEtiqueta01 As System.Windows.Forms.Label
  Friend WithEvents bAceptar As System.Windows.Forms.Button
  Friend WithEvents cntA1 As V10_LibControlesVB.cntTexto
  Friend WithEvents cntFrecuencia As V10_LibControlesVB.cntTexto
  Friend WithEvents lt2 As System.Windows.Forms.Label
  Friend WithEvents lEtiqueta As System.Windows.Forms.Label
End Class
