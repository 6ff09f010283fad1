<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraficoPropiedadesEje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraficoPropiedadesEje))
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.lblEtiqueta01 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.tcPropiedades = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.gbTitulo = New System.Windows.Forms.GroupBox()
        Me.cntColorTitulo = New V10_LibControlesVB.cntColor()
        Me.cntTipoLetra = New V10_LibControlesVB.cntLetra()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.tpUnidades = New System.Windows.Forms.TabPage()
        Me.bgEscala = New System.Windows.Forms.GroupBox()
        Me.cntEscalaColorTexto = New V10_LibControlesVB.cntColor()
        Me.cntEscalaTipoLetra = New V10_LibControlesVB.cntLetra()
        Me.cntEscalaColor = New V10_LibControlesVB.cntColor()
        Me.cntEscalaTipo = New V10_LibControlesVB.cntCombo()
        Me.cntFechaUnidadInicial = New V10_LibControlesVB.cntFecha()
        Me.cntUnidadFinal = New V10_LibControlesVB.cntTexto()
        Me.cntUnidadInicial = New V10_LibControlesVB.cntTexto()
        Me.cntFechaIntervalo = New V10_LibControlesVB.cntCombo()
        Me.cntNumeroDigitosPrecision = New V10_LibControlesVB.cntCombo()
        Me.cntNumeroMarcasEntreUnidades = New V10_LibControlesVB.cntCombo()
        Me.cntNumeroUnidades = New V10_LibControlesVB.cntCombo()
        Me.chkUnidadesVisible = New System.Windows.Forms.CheckBox()
        Me.chkOrdenInverso = New System.Windows.Forms.CheckBox()
        Me.tpGrid = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cntTipoEntreUnidades = New V10_LibControlesVB.cntCombo()
        Me.cntColorGridEntreUnidades = New V10_LibControlesVB.cntColor()
        Me.chkGridEntreUnidades = New System.Windows.Forms.CheckBox()
        Me.gbGridUnidades = New System.Windows.Forms.GroupBox()
        Me.cntTipoUnidades = New V10_LibControlesVB.cntCombo()
        Me.cntColorGridUnidades = New V10_LibControlesVB.cntColor()
        Me.chkGridUnidades = New System.Windows.Forms.CheckBox()
        Me.cntFechaIncremento = New V10_LibControlesVB.cntTexto()
        Me.tcPropiedades.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.gbTitulo.SuspendLayout()
        Me.tpUnidades.SuspendLayout()
        Me.bgEscala.SuspendLayout()
        Me.tpGrid.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbGridUnidades.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(298, 210)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 205)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(383, 3)
        Me.lblEtiqueta01.TabIndex = 1
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(206, 210)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'tcPropiedades
        '
        Me.tcPropiedades.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tcPropiedades.Controls.Add(Me.tpGeneral)
        Me.tcPropiedades.Controls.Add(Me.tpUnidades)
        Me.tcPropiedades.Controls.Add(Me.tpGrid)
        Me.tcPropiedades.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcPropiedades.Location = New System.Drawing.Point(6, 4)
        Me.tcPropiedades.Name = "tcPropiedades"
        Me.tcPropiedades.SelectedIndex = 0
        Me.tcPropiedades.Size = New System.Drawing.Size(385, 200)
        Me.tcPropiedades.TabIndex = 0
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.gbTitulo)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 26)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Size = New System.Drawing.Size(377, 170)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'gbTitulo
        '
        Me.gbTitulo.Controls.Add(Me.cntColorTitulo)
        Me.gbTitulo.Controls.Add(Me.cntTipoLetra)
        Me.gbTitulo.Controls.Add(Me.txtTitulo)
        Me.gbTitulo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTitulo.Location = New System.Drawing.Point(8, 3)
        Me.gbTitulo.Name = "gbTitulo"
        Me.gbTitulo.Size = New System.Drawing.Size(358, 88)
        Me.gbTitulo.TabIndex = 0
        Me.gbTitulo.TabStop = False
        Me.gbTitulo.Text = "Título"
        '
        'cntColorTitulo
        '
        Me.cntColorTitulo.BackColor = System.Drawing.Color.Transparent
        Me.cntColorTitulo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntColorTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntColorTitulo.Location = New System.Drawing.Point(141, 55)
        Me.cntColorTitulo.Name = "cntColorTitulo"
        Me.cntColorTitulo.proAutoSize = False
        Me.cntColorTitulo.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntColorTitulo.proTexto = "Color"
        Me.cntColorTitulo.Size = New System.Drawing.Size(75, 26)
        Me.cntColorTitulo.TabIndex = 2
        '
        'cntTipoLetra
        '
        Me.cntTipoLetra.BackColor = System.Drawing.Color.Transparent
        Me.cntTipoLetra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTipoLetra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTipoLetra.Location = New System.Drawing.Point(8, 55)
        Me.cntTipoLetra.Name = "cntTipoLetra"
        Me.cntTipoLetra.proAutoSize = True
        Me.cntTipoLetra.proFont = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTipoLetra.proTexto = "Tipo de Letra"
        Me.cntTipoLetra.Size = New System.Drawing.Size(98, 26)
        Me.cntTipoLetra.TabIndex = 1
        '
        'txtTitulo
        '
        Me.txtTitulo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.Location = New System.Drawing.Point(8, 28)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(344, 21)
        Me.txtTitulo.TabIndex = 0
        '
        'tpUnidades
        '
        Me.tpUnidades.Controls.Add(Me.cntFechaIncremento)
        Me.tpUnidades.Controls.Add(Me.bgEscala)
        Me.tpUnidades.Controls.Add(Me.cntFechaUnidadInicial)
        Me.tpUnidades.Controls.Add(Me.cntUnidadFinal)
        Me.tpUnidades.Controls.Add(Me.cntUnidadInicial)
        Me.tpUnidades.Controls.Add(Me.cntFechaIntervalo)
        Me.tpUnidades.Controls.Add(Me.cntNumeroDigitosPrecision)
        Me.tpUnidades.Controls.Add(Me.cntNumeroMarcasEntreUnidades)
        Me.tpUnidades.Controls.Add(Me.cntNumeroUnidades)
        Me.tpUnidades.Controls.Add(Me.chkUnidadesVisible)
        Me.tpUnidades.Controls.Add(Me.chkOrdenInverso)
        Me.tpUnidades.Location = New System.Drawing.Point(4, 26)
        Me.tpUnidades.Name = "tpUnidades"
        Me.tpUnidades.Size = New System.Drawing.Size(377, 170)
        Me.tpUnidades.TabIndex = 1
        Me.tpUnidades.Text = "Unidades"
        Me.tpUnidades.UseVisualStyleBackColor = True
        '
        'bgEscala
        '
        Me.bgEscala.Controls.Add(Me.cntEscalaColorTexto)
        Me.bgEscala.Controls.Add(Me.cntEscalaTipoLetra)
        Me.bgEscala.Controls.Add(Me.cntEscalaColor)
        Me.bgEscala.Controls.Add(Me.cntEscalaTipo)
        Me.bgEscala.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bgEscala.Location = New System.Drawing.Point(210, 32)
        Me.bgEscala.Name = "bgEscala"
        Me.bgEscala.Size = New System.Drawing.Size(159, 130)
        Me.bgEscala.TabIndex = 13
        Me.bgEscala.TabStop = False
        Me.bgEscala.Text = "Escala"
        '
        'cntEscalaColorTexto
        '
        Me.cntEscalaColorTexto.BackColor = System.Drawing.Color.Transparent
        Me.cntEscalaColorTexto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEscalaColorTexto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntEscalaColorTexto.Location = New System.Drawing.Point(25, 97)
        Me.cntEscalaColorTexto.Name = "cntEscalaColorTexto"
        Me.cntEscalaColorTexto.proAutoSize = False
        Me.cntEscalaColorTexto.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntEscalaColorTexto.proTexto = "Color Texto"
        Me.cntEscalaColorTexto.Size = New System.Drawing.Size(112, 26)
        Me.cntEscalaColorTexto.TabIndex = 16
        '
        'cntEscalaTipoLetra
        '
        Me.cntEscalaTipoLetra.BackColor = System.Drawing.Color.Transparent
        Me.cntEscalaTipoLetra.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEscalaTipoLetra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntEscalaTipoLetra.Location = New System.Drawing.Point(25, 71)
        Me.cntEscalaTipoLetra.Name = "cntEscalaTipoLetra"
        Me.cntEscalaTipoLetra.proAutoSize = False
        Me.cntEscalaTipoLetra.proFont = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEscalaTipoLetra.proTexto = "Tipo de Letra"
        Me.cntEscalaTipoLetra.Size = New System.Drawing.Size(112, 26)
        Me.cntEscalaTipoLetra.TabIndex = 15
        '
        'cntEscalaColor
        '
        Me.cntEscalaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntEscalaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEscalaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntEscalaColor.Location = New System.Drawing.Point(25, 46)
        Me.cntEscalaColor.Name = "cntEscalaColor"
        Me.cntEscalaColor.proAutoSize = False
        Me.cntEscalaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntEscalaColor.proTexto = "Color"
        Me.cntEscalaColor.Size = New System.Drawing.Size(112, 26)
        Me.cntEscalaColor.TabIndex = 14
        '
        'cntEscalaTipo
        '
        Me.cntEscalaTipo.BackColor = System.Drawing.SystemColors.Control
        Me.cntEscalaTipo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntEscalaTipo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntEscalaTipo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntEscalaTipo.Location = New System.Drawing.Point(6, 22)
        Me.cntEscalaTipo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntEscalaTipo.Name = "cntEscalaTipo"
        Me.cntEscalaTipo.proAutoSize = True
        Me.cntEscalaTipo.proBotonActivo = True
        Me.cntEscalaTipo.proBotonVisible = False
        Me.cntEscalaTipo.proEtiqueta = "Tipo"
        Me.cntEscalaTipo.SelectedIndex = -1
        Me.cntEscalaTipo.Size = New System.Drawing.Size(140, 21)
        Me.cntEscalaTipo.TabIndex = 13
        '
        'cntFechaUnidadInicial
        '
        Me.cntFechaUnidadInicial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFechaUnidadInicial.Location = New System.Drawing.Point(20, 89)
        Me.cntFechaUnidadInicial.Name = "cntFechaUnidadInicial"
        Me.cntFechaUnidadInicial.proAutoSize = True
        Me.cntFechaUnidadInicial.proEtiquetaTexto = "Fecha Unidad Inicial"
        Me.cntFechaUnidadInicial.proFecha = New Date(2007, 12, 3, 17, 21, 6, 108)
        Me.cntFechaUnidadInicial.proFechaFormato = System.Windows.Forms.DateTimePickerFormat.Short
        Me.cntFechaUnidadInicial.proFechaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFechaUnidadInicial.Size = New System.Drawing.Size(184, 21)
        Me.cntFechaUnidadInicial.TabIndex = 7
        '
        'cntUnidadFinal
        '
        Me.cntUnidadFinal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntUnidadFinal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntUnidadFinal.Location = New System.Drawing.Point(108, 60)
        Me.cntUnidadFinal.Name = "cntUnidadFinal"
        Me.cntUnidadFinal.proAutoSize = True
        Me.cntUnidadFinal.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntUnidadFinal.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntUnidadFinal.proCajaTexto = ""
        Me.cntUnidadFinal.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntUnidadFinal.proEtiquetaTexto = "Unidad Final"
        Me.cntUnidadFinal.SelectionStart = 0
        Me.cntUnidadFinal.Size = New System.Drawing.Size(96, 21)
        Me.cntUnidadFinal.TabIndex = 8
        '
        'cntUnidadInicial
        '
        Me.cntUnidadInicial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntUnidadInicial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntUnidadInicial.Location = New System.Drawing.Point(9, 60)
        Me.cntUnidadInicial.Name = "cntUnidadInicial"
        Me.cntUnidadInicial.proAutoSize = True
        Me.cntUnidadInicial.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntUnidadInicial.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntUnidadInicial.proCajaTexto = ""
        Me.cntUnidadInicial.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntUnidadInicial.proEtiquetaTexto = "Unidad Inicial"
        Me.cntUnidadInicial.SelectionStart = 0
        Me.cntUnidadInicial.Size = New System.Drawing.Size(97, 21)
        Me.cntUnidadInicial.TabIndex = 6
        '
        'cntFechaIntervalo
        '
        Me.cntFechaIntervalo.BackColor = System.Drawing.SystemColors.Control
        Me.cntFechaIntervalo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntFechaIntervalo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFechaIntervalo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntFechaIntervalo.Location = New System.Drawing.Point(44, 116)
        Me.cntFechaIntervalo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntFechaIntervalo.Name = "cntFechaIntervalo"
        Me.cntFechaIntervalo.proAutoSize = True
        Me.cntFechaIntervalo.proBotonActivo = True
        Me.cntFechaIntervalo.proBotonVisible = False
        Me.cntFechaIntervalo.proEtiqueta = "Fecha Intervalo"
        Me.cntFechaIntervalo.SelectedIndex = -1
        Me.cntFechaIntervalo.Size = New System.Drawing.Size(160, 21)
        Me.cntFechaIntervalo.TabIndex = 9
        '
        'cntNumeroDigitosPrecision
        '
        Me.cntNumeroDigitosPrecision.BackColor = System.Drawing.SystemColors.Control
        Me.cntNumeroDigitosPrecision.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntNumeroDigitosPrecision.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntNumeroDigitosPrecision.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntNumeroDigitosPrecision.Location = New System.Drawing.Point(227, 5)
        Me.cntNumeroDigitosPrecision.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntNumeroDigitosPrecision.Name = "cntNumeroDigitosPrecision"
        Me.cntNumeroDigitosPrecision.proAutoSize = True
        Me.cntNumeroDigitosPrecision.proBotonActivo = True
        Me.cntNumeroDigitosPrecision.proBotonVisible = False
        Me.cntNumeroDigitosPrecision.proEtiqueta = "Nº Dígitos Precisión"
        Me.cntNumeroDigitosPrecision.SelectedIndex = -1
        Me.cntNumeroDigitosPrecision.Size = New System.Drawing.Size(142, 21)
        Me.cntNumeroDigitosPrecision.TabIndex = 5
        '
        'cntNumeroMarcasEntreUnidades
        '
        Me.cntNumeroMarcasEntreUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.cntNumeroMarcasEntreUnidades.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntNumeroMarcasEntreUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntNumeroMarcasEntreUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntNumeroMarcasEntreUnidades.Location = New System.Drawing.Point(113, 5)
        Me.cntNumeroMarcasEntreUnidades.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntNumeroMarcasEntreUnidades.Name = "cntNumeroMarcasEntreUnidades"
        Me.cntNumeroMarcasEntreUnidades.proAutoSize = True
        Me.cntNumeroMarcasEntreUnidades.proBotonActivo = True
        Me.cntNumeroMarcasEntreUnidades.proBotonVisible = False
        Me.cntNumeroMarcasEntreUnidades.proEtiqueta = "Nº Marcas"
        Me.cntNumeroMarcasEntreUnidades.SelectedIndex = -1
        Me.cntNumeroMarcasEntreUnidades.Size = New System.Drawing.Size(91, 21)
        Me.cntNumeroMarcasEntreUnidades.TabIndex = 4
        '
        'cntNumeroUnidades
        '
        Me.cntNumeroUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.cntNumeroUnidades.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntNumeroUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntNumeroUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntNumeroUnidades.Location = New System.Drawing.Point(3, 5)
        Me.cntNumeroUnidades.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntNumeroUnidades.Name = "cntNumeroUnidades"
        Me.cntNumeroUnidades.proAutoSize = True
        Me.cntNumeroUnidades.proBotonActivo = True
        Me.cntNumeroUnidades.proBotonVisible = False
        Me.cntNumeroUnidades.proEtiqueta = "Nº Unidades"
        Me.cntNumeroUnidades.SelectedIndex = -1
        Me.cntNumeroUnidades.Size = New System.Drawing.Size(103, 21)
        Me.cntNumeroUnidades.TabIndex = 1
        '
        'chkUnidadesVisible
        '
        Me.chkUnidadesVisible.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUnidadesVisible.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUnidadesVisible.Location = New System.Drawing.Point(9, 32)
        Me.chkUnidadesVisible.Name = "chkUnidadesVisible"
        Me.chkUnidadesVisible.Size = New System.Drawing.Size(63, 26)
        Me.chkUnidadesVisible.TabIndex = 0
        Me.chkUnidadesVisible.Text = "Visibles"
        '
        'chkOrdenInverso
        '
        Me.chkOrdenInverso.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdenInverso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrdenInverso.Location = New System.Drawing.Point(100, 32)
        Me.chkOrdenInverso.Name = "chkOrdenInverso"
        Me.chkOrdenInverso.Size = New System.Drawing.Size(104, 26)
        Me.chkOrdenInverso.TabIndex = 3
        Me.chkOrdenInverso.Text = "Orden Inverso"
        '
        'tpGrid
        '
        Me.tpGrid.Controls.Add(Me.GroupBox1)
        Me.tpGrid.Controls.Add(Me.gbGridUnidades)
        Me.tpGrid.Location = New System.Drawing.Point(4, 26)
        Me.tpGrid.Name = "tpGrid"
        Me.tpGrid.Size = New System.Drawing.Size(377, 170)
        Me.tpGrid.TabIndex = 2
        Me.tpGrid.Text = "Grid"
        Me.tpGrid.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cntTipoEntreUnidades)
        Me.GroupBox1.Controls.Add(Me.cntColorGridEntreUnidades)
        Me.GroupBox1.Controls.Add(Me.chkGridEntreUnidades)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(131, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(127, 104)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Entre Unidades"
        '
        'cntTipoEntreUnidades
        '
        Me.cntTipoEntreUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.cntTipoEntreUnidades.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTipoEntreUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTipoEntreUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTipoEntreUnidades.Location = New System.Drawing.Point(13, 75)
        Me.cntTipoEntreUnidades.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntTipoEntreUnidades.Name = "cntTipoEntreUnidades"
        Me.cntTipoEntreUnidades.proAutoSize = True
        Me.cntTipoEntreUnidades.proBotonActivo = True
        Me.cntTipoEntreUnidades.proBotonVisible = False
        Me.cntTipoEntreUnidades.proEtiqueta = "Tipo"
        Me.cntTipoEntreUnidades.SelectedIndex = -1
        Me.cntTipoEntreUnidades.Size = New System.Drawing.Size(106, 21)
        Me.cntTipoEntreUnidades.TabIndex = 11
        '
        'cntColorGridEntreUnidades
        '
        Me.cntColorGridEntreUnidades.BackColor = System.Drawing.Color.Transparent
        Me.cntColorGridEntreUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntColorGridEntreUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntColorGridEntreUnidades.Location = New System.Drawing.Point(13, 46)
        Me.cntColorGridEntreUnidades.Name = "cntColorGridEntreUnidades"
        Me.cntColorGridEntreUnidades.proAutoSize = False
        Me.cntColorGridEntreUnidades.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntColorGridEntreUnidades.proTexto = "Color"
        Me.cntColorGridEntreUnidades.Size = New System.Drawing.Size(75, 26)
        Me.cntColorGridEntreUnidades.TabIndex = 1
        '
        'chkGridEntreUnidades
        '
        Me.chkGridEntreUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGridEntreUnidades.ForeColor = System.Drawing.SystemColors.Highlight
        Me.chkGridEntreUnidades.Location = New System.Drawing.Point(13, 23)
        Me.chkGridEntreUnidades.Name = "chkGridEntreUnidades"
        Me.chkGridEntreUnidades.Size = New System.Drawing.Size(106, 26)
        Me.chkGridEntreUnidades.TabIndex = 0
        Me.chkGridEntreUnidades.Text = "Activo"
        '
        'gbGridUnidades
        '
        Me.gbGridUnidades.Controls.Add(Me.cntTipoUnidades)
        Me.gbGridUnidades.Controls.Add(Me.cntColorGridUnidades)
        Me.gbGridUnidades.Controls.Add(Me.chkGridUnidades)
        Me.gbGridUnidades.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbGridUnidades.Location = New System.Drawing.Point(3, 3)
        Me.gbGridUnidades.Name = "gbGridUnidades"
        Me.gbGridUnidades.Size = New System.Drawing.Size(122, 104)
        Me.gbGridUnidades.TabIndex = 0
        Me.gbGridUnidades.TabStop = False
        Me.gbGridUnidades.Text = "Unidades"
        '
        'cntTipoUnidades
        '
        Me.cntTipoUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.cntTipoUnidades.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTipoUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTipoUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTipoUnidades.Location = New System.Drawing.Point(6, 75)
        Me.cntTipoUnidades.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntTipoUnidades.Name = "cntTipoUnidades"
        Me.cntTipoUnidades.proAutoSize = True
        Me.cntTipoUnidades.proBotonActivo = True
        Me.cntTipoUnidades.proBotonVisible = False
        Me.cntTipoUnidades.proEtiqueta = "Tipo"
        Me.cntTipoUnidades.SelectedIndex = -1
        Me.cntTipoUnidades.Size = New System.Drawing.Size(106, 21)
        Me.cntTipoUnidades.TabIndex = 10
        '
        'cntColorGridUnidades
        '
        Me.cntColorGridUnidades.BackColor = System.Drawing.Color.Transparent
        Me.cntColorGridUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntColorGridUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntColorGridUnidades.Location = New System.Drawing.Point(14, 46)
        Me.cntColorGridUnidades.Name = "cntColorGridUnidades"
        Me.cntColorGridUnidades.proAutoSize = False
        Me.cntColorGridUnidades.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntColorGridUnidades.proTexto = "Color"
        Me.cntColorGridUnidades.Size = New System.Drawing.Size(75, 26)
        Me.cntColorGridUnidades.TabIndex = 1
        '
        'chkGridUnidades
        '
        Me.chkGridUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGridUnidades.ForeColor = System.Drawing.SystemColors.Highlight
        Me.chkGridUnidades.Location = New System.Drawing.Point(14, 23)
        Me.chkGridUnidades.Name = "chkGridUnidades"
        Me.chkGridUnidades.Size = New System.Drawing.Size(98, 26)
        Me.chkGridUnidades.TabIndex = 0
        Me.chkGridUnidades.Text = "Activo"
        '
        'cntFechaIncremento
        '
        Me.cntFechaIncremento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFechaIncremento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntFechaIncremento.Location = New System.Drawing.Point(82, 140)
        Me.cntFechaIncremento.Name = "cntFechaIncremento"
        Me.cntFechaIncremento.proAutoSize = True
        Me.cntFechaIncremento.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntFechaIncremento.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntFechaIncremento.proCajaTexto = ""
        Me.cntFechaIncremento.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntFechaIncremento.proEtiquetaTexto = "Fecha Incremento"
        Me.cntFechaIncremento.SelectionStart = 0
        Me.cntFechaIncremento.Size = New System.Drawing.Size(122, 21)
        Me.cntFechaIncremento.TabIndex = 14
        '
        'frmGraficoPropiedadesEje
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(397, 241)
        Me.Controls.Add(Me.tcPropiedades)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraficoPropiedadesEje"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Eje"
        Me.tcPropiedades.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.gbTitulo.ResumeLayout(False)
        Me.gbTitulo.PerformLayout()
        Me.tpUnidades.ResumeLayout(False)
        Me.bgEscala.ResumeLayout(False)
        Me.tpGrid.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gbGridUnidades.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents tcPropiedades As System.Windows.Forms.TabControl
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tpUnidades As System.Windows.Forms.TabPage
    Friend WithEvents tpGrid As System.Windows.Forms.TabPage
    Friend WithEvents gbTitulo As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents chkOrdenInverso As System.Windows.Forms.CheckBox
    Friend WithEvents gbGridUnidades As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkGridUnidades As System.Windows.Forms.CheckBox
    Friend WithEvents chkGridEntreUnidades As System.Windows.Forms.CheckBox
    Friend WithEvents cntColorTitulo As V10_LibControlesVB.cntColor
    Friend WithEvents cntTipoLetra As V10_LibControlesVB.cntLetra
    Friend WithEvents cntColorGridUnidades As V10_LibControlesVB.cntColor
    Friend WithEvents cntColorGridEntreUnidades As V10_LibControlesVB.cntColor
    Friend WithEvents cntTipoUnidades As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTipoEntreUnidades As V10_LibControlesVB.cntCombo
    Friend WithEvents cntNumeroUnidades As V10_LibControlesVB.cntCombo
    Friend WithEvents cntNumeroMarcasEntreUnidades As V10_LibControlesVB.cntCombo
    Friend WithEvents cntNumeroDigitosPrecision As V10_LibControlesVB.cntCombo
    Friend WithEvents cntFechaIntervalo As V10_LibControlesVB.cntCombo
    Friend WithEvents cntUnidadInicial As V10_LibControlesVB.cntTexto
    Friend WithEvents cntUnidadFinal As V10_LibControlesVB.cntTexto
    Friend WithEvents cntFechaUnidadInicial As V10_LibControlesVB.cntFecha
    Friend WithEvents bgEscala As System.Windows.Forms.GroupBox
    Friend WithEvents cntEscalaColorTexto As V10_LibControlesVB.cntColor
    Friend WithEvents cntEscalaTipoLetra As V10_LibControlesVB.cntLetra
    Friend WithEvents cntEscalaColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntEscalaTipo As V10_LibControlesVB.cntCombo
    Friend WithEvents cntFechaIncremento As V10_LibControlesVB.cntTexto
    Friend WithEvents chkUnidadesVisible As CheckBox
End Class
