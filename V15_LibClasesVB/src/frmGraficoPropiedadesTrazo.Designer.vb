<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraficoPropiedadesTrazo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraficoPropiedadesTrazo))
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.lblEtiqueta01 = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cntColorBloque = New V10_LibControlesVB.cntColor()
        Me.cntColorTrazo = New V10_LibControlesVB.cntColor()
        Me.chkLinea = New System.Windows.Forms.CheckBox()
        Me.cntGrosorTrazo = New V10_LibControlesVB.cntCombo()
        Me.cntTamanoBloque = New V10_LibControlesVB.cntCombo()
        Me.cntGrosorBloque = New V10_LibControlesVB.cntCombo()
        Me.cntTipoTrazo = New V10_LibControlesVB.cntCombo()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.cntTitulo = New V10_LibControlesVB.cntTexto()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(171, 151)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 10
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(8, 144)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(253, 3)
        Me.lblEtiqueta01.TabIndex = 8
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(77, 151)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 9
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cntColorBloque
        '
        Me.cntColorBloque.BackColor = System.Drawing.Color.Transparent
        Me.cntColorBloque.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntColorBloque.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntColorBloque.Location = New System.Drawing.Point(136, 62)
        Me.cntColorBloque.Name = "cntColorBloque"
        Me.cntColorBloque.proAutoSize = False
        Me.cntColorBloque.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntColorBloque.proTexto = "Color Bloque"
        Me.cntColorBloque.Size = New System.Drawing.Size(123, 26)
        Me.cntColorBloque.TabIndex = 5
        '
        'cntColorTrazo
        '
        Me.cntColorTrazo.BackColor = System.Drawing.Color.Transparent
        Me.cntColorTrazo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntColorTrazo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntColorTrazo.Location = New System.Drawing.Point(8, 62)
        Me.cntColorTrazo.Name = "cntColorTrazo"
        Me.cntColorTrazo.proAutoSize = False
        Me.cntColorTrazo.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntColorTrazo.proTexto = "Color Trazo"
        Me.cntColorTrazo.Size = New System.Drawing.Size(123, 26)
        Me.cntColorTrazo.TabIndex = 2
        '
        'chkLinea
        '
        Me.chkLinea.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLinea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLinea.Location = New System.Drawing.Point(8, 116)
        Me.chkLinea.Name = "chkLinea"
        Me.chkLinea.Size = New System.Drawing.Size(123, 25)
        Me.chkLinea.TabIndex = 4
        Me.chkLinea.Text = "Línea entre puntos"
        '
        'cntGrosorTrazo
        '
        Me.cntGrosorTrazo.AutoSize = True
        Me.cntGrosorTrazo.BackColor = System.Drawing.SystemColors.Control
        Me.cntGrosorTrazo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntGrosorTrazo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGrosorTrazo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntGrosorTrazo.Location = New System.Drawing.Point(7, 91)
        Me.cntGrosorTrazo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntGrosorTrazo.Name = "cntGrosorTrazo"
        Me.cntGrosorTrazo.proAutoSize = True
        Me.cntGrosorTrazo.proBotonActivo = True
        Me.cntGrosorTrazo.proBotonVisible = False
        Me.cntGrosorTrazo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntGrosorTrazo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntGrosorTrazo.proCajaEnabled = True
        Me.cntGrosorTrazo.proCajaLargoTexto = 54
        Me.cntGrosorTrazo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGrosorTrazo.proEtiqueta = "Grosor Trazo"
        Me.cntGrosorTrazo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.TopLeft
        Me.cntGrosorTrazo.SelectedIndex = -1
        Me.cntGrosorTrazo.Size = New System.Drawing.Size(123, 21)
        Me.cntGrosorTrazo.TabIndex = 3
        '
        'cntTamanoBloque
        '
        Me.cntTamanoBloque.AutoSize = True
        Me.cntTamanoBloque.BackColor = System.Drawing.SystemColors.Control
        Me.cntTamanoBloque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTamanoBloque.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTamanoBloque.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTamanoBloque.Location = New System.Drawing.Point(136, 120)
        Me.cntTamanoBloque.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntTamanoBloque.Name = "cntTamanoBloque"
        Me.cntTamanoBloque.proAutoSize = True
        Me.cntTamanoBloque.proBotonActivo = True
        Me.cntTamanoBloque.proBotonVisible = False
        Me.cntTamanoBloque.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntTamanoBloque.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntTamanoBloque.proCajaEnabled = True
        Me.cntTamanoBloque.proCajaLargoTexto = 43
        Me.cntTamanoBloque.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTamanoBloque.proEtiqueta = "Tamaño Bloque"
        Me.cntTamanoBloque.proEtiquetaAlineacion = System.Drawing.ContentAlignment.TopLeft
        Me.cntTamanoBloque.SelectedIndex = -1
        Me.cntTamanoBloque.Size = New System.Drawing.Size(123, 21)
        Me.cntTamanoBloque.TabIndex = 7
        '
        'cntGrosorBloque
        '
        Me.cntGrosorBloque.AutoSize = True
        Me.cntGrosorBloque.BackColor = System.Drawing.SystemColors.Control
        Me.cntGrosorBloque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntGrosorBloque.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGrosorBloque.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntGrosorBloque.Location = New System.Drawing.Point(136, 91)
        Me.cntGrosorBloque.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntGrosorBloque.Name = "cntGrosorBloque"
        Me.cntGrosorBloque.proAutoSize = True
        Me.cntGrosorBloque.proBotonActivo = True
        Me.cntGrosorBloque.proBotonVisible = False
        Me.cntGrosorBloque.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntGrosorBloque.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntGrosorBloque.proCajaEnabled = True
        Me.cntGrosorBloque.proCajaLargoTexto = 49
        Me.cntGrosorBloque.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGrosorBloque.proEtiqueta = "Grosor Bloque"
        Me.cntGrosorBloque.proEtiquetaAlineacion = System.Drawing.ContentAlignment.TopLeft
        Me.cntGrosorBloque.SelectedIndex = -1
        Me.cntGrosorBloque.Size = New System.Drawing.Size(123, 21)
        Me.cntGrosorBloque.TabIndex = 6
        '
        'cntTipoTrazo
        '
        Me.cntTipoTrazo.AutoSize = True
        Me.cntTipoTrazo.BackColor = System.Drawing.SystemColors.Control
        Me.cntTipoTrazo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntTipoTrazo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTipoTrazo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntTipoTrazo.Location = New System.Drawing.Point(8, 34)
        Me.cntTipoTrazo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntTipoTrazo.Name = "cntTipoTrazo"
        Me.cntTipoTrazo.proAutoSize = True
        Me.cntTipoTrazo.proBotonActivo = True
        Me.cntTipoTrazo.proBotonVisible = False
        Me.cntTipoTrazo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntTipoTrazo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntTipoTrazo.proCajaEnabled = True
        Me.cntTipoTrazo.proCajaLargoTexto = 224
        Me.cntTipoTrazo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTipoTrazo.proEtiqueta = "Tipo"
        Me.cntTipoTrazo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.TopLeft
        Me.cntTipoTrazo.SelectedIndex = -1
        Me.cntTipoTrazo.Size = New System.Drawing.Size(251, 21)
        Me.cntTipoTrazo.TabIndex = 1
        '
        'chkVisible
        '
        Me.chkVisible.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVisible.ForeColor = System.Drawing.SystemColors.Highlight
        Me.chkVisible.Location = New System.Drawing.Point(7, 4)
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.Size = New System.Drawing.Size(124, 26)
        Me.chkVisible.TabIndex = 0
        Me.chkVisible.Text = "Visible"
        '
        'cntTitulo
        '
        Me.cntTitulo.Location = New System.Drawing.Point(96, 8)
        Me.cntTitulo.Name = "cntTitulo"
        Me.cntTitulo.proAutoSize = True
        Me.cntTitulo.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Left
        Me.cntTitulo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntTitulo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntTitulo.proCajaEnabled = True
        Me.cntTitulo.proCajaLargoTexto = 127
        Me.cntTitulo.proCajaLongitud = 32767
        Me.cntTitulo.proCajaTexto = ""
        Me.cntTitulo.proCajaTipoLetra = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTitulo.proContextMenuStrip = Nothing
        Me.cntTitulo.proEtiquetaAlineacion = System.Drawing.ContentAlignment.TopLeft
        Me.cntTitulo.proEtiquetaTexto = "Título"
        Me.cntTitulo.SelectionStart = 0
        Me.cntTitulo.Size = New System.Drawing.Size(162, 20)
        Me.cntTitulo.TabIndex = 11
        '
        'frmGraficoPropiedadesTrazo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(267, 183)
        Me.Controls.Add(Me.cntTitulo)
        Me.Controls.Add(Me.chkVisible)
        Me.Controls.Add(Me.cntTipoTrazo)
        Me.Controls.Add(Me.cntGrosorBloque)
        Me.Controls.Add(Me.cntTamanoBloque)
        Me.Controls.Add(Me.cntGrosorTrazo)
        Me.Controls.Add(Me.chkLinea)
        Me.Controls.Add(Me.cntColorTrazo)
        Me.Controls.Add(Me.cntColorBloque)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGraficoPropiedadesTrazo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Trazo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cntColorBloque As V10_LibControlesVB.cntColor
    Friend WithEvents cntColorTrazo As V10_LibControlesVB.cntColor
    Friend WithEvents chkLinea As System.Windows.Forms.CheckBox
    Friend WithEvents cntGrosorTrazo As V10_LibControlesVB.cntCombo
    Friend WithEvents cntGrosorBloque As V10_LibControlesVB.cntCombo
    Friend WithEvents cntTipoTrazo As V10_LibControlesVB.cntCombo
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents cntTitulo As V10_LibControlesVB.cntTexto
    Friend WithEvents cntTamanoBloque As V10_LibControlesVB.cntCombo
End Class
