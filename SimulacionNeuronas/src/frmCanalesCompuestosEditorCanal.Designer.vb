Partial Class frmCanalesCompuestosEditorCanal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents tltAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdAnade As System.Windows.Forms.Button
    Friend WithEvents fraMarco00 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCanales As System.Windows.Forms.ComboBox
    Friend WithEvents fraMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents cboOperaciones As System.Windows.Forms.ComboBox
    Friend WithEvents txtCanalCompuesto As System.Windows.Forms.TextBox
    Friend WithEvents cmdDeshacer As System.Windows.Forms.Button

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCanalesCompuestosEditorCanal))
        Me.lblEtiqueta = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.fraMarco00 = New System.Windows.Forms.GroupBox()
        Me.cboCanales = New System.Windows.Forms.ComboBox()
        Me.fraMarco01 = New System.Windows.Forms.GroupBox()
        Me.cboOperaciones = New System.Windows.Forms.ComboBox()
        Me.cmdAnade = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.tltAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDeshacer = New System.Windows.Forms.Button()
        Me.txtCanalCompuesto = New System.Windows.Forms.TextBox()
        Me.fraMarco00.SuspendLayout()
        Me.fraMarco01.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEtiqueta
        '
        Me.lblEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta.Location = New System.Drawing.Point(8, 118)
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.lblEtiqueta.Size = New System.Drawing.Size(260, 3)
        Me.lblEtiqueta.TabIndex = 5
        Me.lblEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.Location = New System.Drawing.Point(98, 128)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(82, 20)
        Me.cmdAceptar.TabIndex = 6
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
        Me.cmdCancelar.Location = New System.Drawing.Point(186, 128)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(82, 20)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Tag = "101"
        Me.cmdCancelar.Text = "Cancelar"
        '
        'fraMarco00
        '
        Me.fraMarco00.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboCanales})
        Me.fraMarco00.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco00.Location = New System.Drawing.Point(10, 60)
        Me.fraMarco00.Name = "fraMarco00"
        Me.fraMarco00.Size = New System.Drawing.Size(80, 50)
        Me.fraMarco00.TabIndex = 1
        Me.fraMarco00.TabStop = False
        Me.fraMarco00.Text = "Canal An."
        '
        'cboCanales
        '
        Me.cboCanales.BackColor = System.Drawing.SystemColors.Window
        Me.cboCanales.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCanales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCanales.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCanales.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCanales.ItemHeight = 15
        Me.cboCanales.Location = New System.Drawing.Point(18, 20)
        Me.cboCanales.Name = "cboCanales"
        Me.cboCanales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCanales.Size = New System.Drawing.Size(46, 23)
        Me.cboCanales.TabIndex = 0
        '
        'fraMarco01
        '
        Me.fraMarco01.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboOperaciones})
        Me.fraMarco01.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco01.Location = New System.Drawing.Point(96, 60)
        Me.fraMarco01.Name = "fraMarco01"
        Me.fraMarco01.Size = New System.Drawing.Size(108, 50)
        Me.fraMarco01.TabIndex = 2
        Me.fraMarco01.TabStop = False
        Me.fraMarco01.Text = "Operación"
        '
        'cboOperaciones
        '
        Me.cboOperaciones.BackColor = System.Drawing.SystemColors.Window
        Me.cboOperaciones.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOperaciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperaciones.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOperaciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOperaciones.ItemHeight = 15
        Me.cboOperaciones.Location = New System.Drawing.Point(8, 20)
        Me.cboOperaciones.Name = "cboOperaciones"
        Me.cboOperaciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOperaciones.Size = New System.Drawing.Size(92, 23)
        Me.cboOperaciones.TabIndex = 0
        '
        'cmdAnade
        '
        Me.cmdAnade.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnade.Image = CType(resources.GetObject("cmdAnade.Image"), System.Drawing.Bitmap)
        Me.cmdAnade.Location = New System.Drawing.Point(210, 62)
        Me.cmdAnade.Name = "cmdAnade"
        Me.cmdAnade.Size = New System.Drawing.Size(26, 26)
        Me.cmdAnade.TabIndex = 3
        Me.tltAyuda.SetToolTip(Me.cmdAnade, "Añadir")
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorrar.Image = CType(resources.GetObject("cmdBorrar.Image"), System.Drawing.Bitmap)
        Me.cmdBorrar.Location = New System.Drawing.Point(240, 62)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(26, 26)
        Me.cmdBorrar.TabIndex = 4
        Me.tltAyuda.SetToolTip(Me.cmdBorrar, "Borrar todo")
        '
        'cmdDeshacer
        '
        Me.cmdDeshacer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeshacer.Image = CType(resources.GetObject("cmdDeshacer.Image"), System.Drawing.Bitmap)
        Me.cmdDeshacer.Location = New System.Drawing.Point(210, 90)
        Me.cmdDeshacer.Name = "cmdDeshacer"
        Me.cmdDeshacer.Size = New System.Drawing.Size(26, 26)
        Me.cmdDeshacer.TabIndex = 8
        Me.tltAyuda.SetToolTip(Me.cmdDeshacer, "Deshacer la última operación")
        '
        'txtCanalCompuesto
        '
        Me.txtCanalCompuesto.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCanalCompuesto.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.txtCanalCompuesto.Location = New System.Drawing.Point(10, 4)
        Me.txtCanalCompuesto.Multiline = True
        Me.txtCanalCompuesto.Name = "txtCanalCompuesto"
        Me.txtCanalCompuesto.ReadOnly = True
        Me.txtCanalCompuesto.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCanalCompuesto.Size = New System.Drawing.Size(258, 50)
        Me.txtCanalCompuesto.TabIndex = 0
        Me.txtCanalCompuesto.Text = ""
        '
        'frmCanalesCompuestosEditorCanal
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(276, 153)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdDeshacer, Me.txtCanalCompuesto, Me.cmdBorrar, Me.cmdAnade, Me.fraMarco01, Me.fraMarco00, Me.lblEtiqueta, Me.cmdAceptar, Me.cmdCancelar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComponedorCanalesCompuestos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Canal Trazo"
        Me.fraMarco00.ResumeLayout(False)
        Me.fraMarco01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
