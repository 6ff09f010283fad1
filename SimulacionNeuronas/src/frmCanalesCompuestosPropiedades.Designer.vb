Partial Class frmCanalesCompuestosPropiedades
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'El formulario reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraTrazos As System.Windows.Forms.GroupBox
    Friend WithEvents fraCanal As System.Windows.Forms.GroupBox
    Friend WithEvents txtCanalCompuesto As System.Windows.Forms.TextBox
    Friend WithEvents cmdCambioCanalCompuesto As System.Windows.Forms.Button
    Friend WithEvents cboCanal As System.Windows.Forms.ComboBox
    Friend WithEvents cmdTrazoSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdTrazoAnterior As System.Windows.Forms.Button
    Public WithEvents cboNumeroGrafos As System.Windows.Forms.ComboBox
    Public WithEvents lblEtiqueta0 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCanalesCompuestosPropiedades))
        Me.fraTrazos = New System.Windows.Forms.GroupBox
        Me.fraCanal = New System.Windows.Forms.GroupBox
        Me.txtCanalCompuesto = New System.Windows.Forms.TextBox
        Me.cmdCambioCanalCompuesto = New System.Windows.Forms.Button
        Me.cboCanal = New System.Windows.Forms.ComboBox
        Me.cmdTrazoSiguiente = New System.Windows.Forms.Button
        Me.cmdTrazoAnterior = New System.Windows.Forms.Button
        Me.cboNumeroGrafos = New System.Windows.Forms.ComboBox
        Me.lblEtiqueta0 = New System.Windows.Forms.Label
        Me.lblEtiqueta = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.fraTrazos.SuspendLayout()
        Me.fraCanal.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraTrazos
        '
        Me.fraTrazos.Controls.Add(Me.fraCanal)
        Me.fraTrazos.Controls.Add(Me.cmdTrazoSiguiente)
        Me.fraTrazos.Controls.Add(Me.cmdTrazoAnterior)
        Me.fraTrazos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTrazos.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraTrazos.Location = New System.Drawing.Point(14, 52)
        Me.fraTrazos.Name = "fraTrazos"
        Me.fraTrazos.Size = New System.Drawing.Size(222, 122)
        Me.fraTrazos.TabIndex = 2
        Me.fraTrazos.TabStop = False
        Me.fraTrazos.Text = "Trazo: 1/1"
        '
        'fraCanal
        '
        Me.fraCanal.Controls.Add(Me.txtCanalCompuesto)
        Me.fraCanal.Controls.Add(Me.cmdCambioCanalCompuesto)
        Me.fraCanal.Controls.Add(Me.cboCanal)
        Me.fraCanal.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCanal.Location = New System.Drawing.Point(10, 26)
        Me.fraCanal.Name = "fraCanal"
        Me.fraCanal.Size = New System.Drawing.Size(206, 88)
        Me.fraCanal.TabIndex = 2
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
        Me.txtCanalCompuesto.Size = New System.Drawing.Size(166, 68)
        Me.txtCanalCompuesto.TabIndex = 0
        Me.txtCanalCompuesto.Text = ""
        '
        'cmdCambioCanalCompuesto
        '
        Me.cmdCambioCanalCompuesto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCambioCanalCompuesto.Image = CType(resources.GetObject("cmdCambioCanalCompuesto.Image"), System.Drawing.Image)
        Me.cmdCambioCanalCompuesto.Location = New System.Drawing.Point(174, 16)
        Me.cmdCambioCanalCompuesto.Name = "cmdCambioCanalCompuesto"
        Me.cmdCambioCanalCompuesto.Size = New System.Drawing.Size(26, 20)
        Me.cmdCambioCanalCompuesto.TabIndex = 2
        '
        'cboCanal
        '
        Me.cboCanal.BackColor = System.Drawing.SystemColors.Window
        Me.cboCanal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCanal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCanal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCanal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCanal.ItemHeight = 14
        Me.cboCanal.Location = New System.Drawing.Point(10, 16)
        Me.cboCanal.Name = "cboCanal"
        Me.cboCanal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCanal.Size = New System.Drawing.Size(192, 22)
        Me.cboCanal.TabIndex = 1
        '
        'cmdTrazoSiguiente
        '
        Me.cmdTrazoSiguiente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrazoSiguiente.Location = New System.Drawing.Point(194, 2)
        Me.cmdTrazoSiguiente.Name = "cmdTrazoSiguiente"
        Me.cmdTrazoSiguiente.Size = New System.Drawing.Size(22, 20)
        Me.cmdTrazoSiguiente.TabIndex = 1
        Me.cmdTrazoSiguiente.Text = ">"
        '
        'cmdTrazoAnterior
        '
        Me.cmdTrazoAnterior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrazoAnterior.Location = New System.Drawing.Point(172, 2)
        Me.cmdTrazoAnterior.Name = "cmdTrazoAnterior"
        Me.cmdTrazoAnterior.Size = New System.Drawing.Size(22, 20)
        Me.cmdTrazoAnterior.TabIndex = 0
        Me.cmdTrazoAnterior.Text = "<"
        '
        'cboNumeroGrafos
        '
        Me.cboNumeroGrafos.BackColor = System.Drawing.SystemColors.Window
        Me.cboNumeroGrafos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboNumeroGrafos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumeroGrafos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNumeroGrafos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboNumeroGrafos.Location = New System.Drawing.Point(122, 12)
        Me.cboNumeroGrafos.Name = "cboNumeroGrafos"
        Me.cboNumeroGrafos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboNumeroGrafos.Size = New System.Drawing.Size(65, 24)
        Me.cboNumeroGrafos.TabIndex = 1
        '
        'lblEtiqueta0
        '
        Me.lblEtiqueta0.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta0.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta0.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta0.Location = New System.Drawing.Point(58, 14)
        Me.lblEtiqueta0.Name = "lblEtiqueta0"
        Me.lblEtiqueta0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta0.Size = New System.Drawing.Size(60, 21)
        Me.lblEtiqueta0.TabIndex = 0
        Me.lblEtiqueta0.Text = "Gráfico:"
        Me.lblEtiqueta0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta
        '
        Me.lblEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta.Location = New System.Drawing.Point(8, 182)
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.lblEtiqueta.Size = New System.Drawing.Size(228, 3)
        Me.lblEtiqueta.TabIndex = 3
        Me.lblEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.Location = New System.Drawing.Point(66, 192)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(82, 24)
        Me.cmdAceptar.TabIndex = 4
        Me.cmdAceptar.Tag = "104"
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Location = New System.Drawing.Point(154, 192)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(82, 24)
        Me.cmdCancelar.TabIndex = 5
        Me.cmdCancelar.Tag = "101"
        Me.cmdCancelar.Text = "Cancelar"
        '
        'frmCanalesCompuestosPropiedades
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(244, 221)
        Me.Controls.Add(Me.lblEtiqueta)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cboNumeroGrafos)
        Me.Controls.Add(Me.lblEtiqueta0)
        Me.Controls.Add(Me.fraTrazos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPropiedadesCanales"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Canales"
        Me.fraTrazos.ResumeLayout(False)
        Me.fraCanal.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
