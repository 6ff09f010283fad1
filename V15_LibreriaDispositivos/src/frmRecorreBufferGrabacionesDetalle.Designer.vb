Partial Class frmRecorreBufferGrabacionesDetalle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents tlbBarraHerramientas As System.Windows.Forms.ToolBar
    Friend WithEvents cmdSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblLinea As System.Windows.Forms.Label
    Friend WithEvents marMarco01 As System.Windows.Forms.GroupBox
    Public WithEvents lblFechaFin As System.Windows.Forms.Label
    Public WithEvents lblFechaInicio As System.Windows.Forms.Label
    Public WithEvents lblMuestras As System.Windows.Forms.Label
    Public WithEvents lblEscala As System.Windows.Forms.Label
    Public WithEvents lblModo As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta08 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta06 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta05 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta04 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta03 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta02 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents marMarco02 As System.Windows.Forms.GroupBox
    Friend WithEvents txtComentario As System.Windows.Forms.TextBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Public WithEvents lblEntradasAnalogicas As System.Windows.Forms.Label
    Public WithEvents lblEntradasDigitales As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRecorreBufferGrabacionesDetalle))
        Me.tlbBarraHerramientas = New System.Windows.Forms.ToolBar
        Me.cmdSalir = New System.Windows.Forms.ToolBarButton
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.lblLinea = New System.Windows.Forms.Label
        Me.marMarco01 = New System.Windows.Forms.GroupBox
        Me.lblEntradasDigitales = New System.Windows.Forms.Label
        Me.lblEntradasAnalogicas = New System.Windows.Forms.Label
        Me.lblFechaFin = New System.Windows.Forms.Label
        Me.lblFechaInicio = New System.Windows.Forms.Label
        Me.lblMuestras = New System.Windows.Forms.Label
        Me.lblEscala = New System.Windows.Forms.Label
        Me.lblModo = New System.Windows.Forms.Label
        Me.lblEtiqueta08 = New System.Windows.Forms.Label
        Me.lblEtiqueta06 = New System.Windows.Forms.Label
        Me.lblEtiqueta05 = New System.Windows.Forms.Label
        Me.lblEtiqueta04 = New System.Windows.Forms.Label
        Me.lblEtiqueta03 = New System.Windows.Forms.Label
        Me.lblEtiqueta02 = New System.Windows.Forms.Label
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.marMarco02 = New System.Windows.Forms.GroupBox
        Me.txtComentario = New System.Windows.Forms.TextBox
        Me.marMarco01.SuspendLayout()
        Me.marMarco02.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbBarraHerramientas
        '
        Me.tlbBarraHerramientas.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbBarraHerramientas.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.cmdSalir})
        Me.tlbBarraHerramientas.DropDownArrows = True
        Me.tlbBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tlbBarraHerramientas.Name = "tlbBarraHerramientas"
        Me.tlbBarraHerramientas.ShowToolTips = True
        Me.tlbBarraHerramientas.Size = New System.Drawing.Size(496, 28)
        Me.tlbBarraHerramientas.TabIndex = 0
        '
        'cmdSalir
        '
        Me.cmdSalir.ToolTipText = "Salir"
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(400, 326)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 4
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'lblLinea
        '
        Me.lblLinea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLinea.Location = New System.Drawing.Point(4, 318)
        Me.lblLinea.Name = "lblLinea"
        Me.lblLinea.Size = New System.Drawing.Size(484, 3)
        Me.lblLinea.TabIndex = 3
        '
        'marMarco01
        '
        Me.marMarco01.Controls.Add(Me.lblEntradasDigitales)
        Me.marMarco01.Controls.Add(Me.lblEntradasAnalogicas)
        Me.marMarco01.Controls.Add(Me.lblFechaFin)
        Me.marMarco01.Controls.Add(Me.lblFechaInicio)
        Me.marMarco01.Controls.Add(Me.lblMuestras)
        Me.marMarco01.Controls.Add(Me.lblEscala)
        Me.marMarco01.Controls.Add(Me.lblModo)
        Me.marMarco01.Controls.Add(Me.lblEtiqueta08)
        Me.marMarco01.Controls.Add(Me.lblEtiqueta06)
        Me.marMarco01.Controls.Add(Me.lblEtiqueta05)
        Me.marMarco01.Controls.Add(Me.lblEtiqueta04)
        Me.marMarco01.Controls.Add(Me.lblEtiqueta03)
        Me.marMarco01.Controls.Add(Me.lblEtiqueta02)
        Me.marMarco01.Controls.Add(Me.lblEtiqueta01)
        Me.marMarco01.Location = New System.Drawing.Point(4, 28)
        Me.marMarco01.Name = "marMarco01"
        Me.marMarco01.Size = New System.Drawing.Size(484, 154)
        Me.marMarco01.TabIndex = 1
        Me.marMarco01.TabStop = False
        '
        'lblEntradasDigitales
        '
        Me.lblEntradasDigitales.BackColor = System.Drawing.Color.White
        Me.lblEntradasDigitales.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEntradasDigitales.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntradasDigitales.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEntradasDigitales.Location = New System.Drawing.Point(376, 124)
        Me.lblEntradasDigitales.Name = "lblEntradasDigitales"
        Me.lblEntradasDigitales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEntradasDigitales.Size = New System.Drawing.Size(52, 21)
        Me.lblEntradasDigitales.TabIndex = 15
        Me.lblEntradasDigitales.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEntradasAnalogicas
        '
        Me.lblEntradasAnalogicas.BackColor = System.Drawing.Color.White
        Me.lblEntradasAnalogicas.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEntradasAnalogicas.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntradasAnalogicas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEntradasAnalogicas.Location = New System.Drawing.Point(174, 124)
        Me.lblEntradasAnalogicas.Name = "lblEntradasAnalogicas"
        Me.lblEntradasAnalogicas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEntradasAnalogicas.Size = New System.Drawing.Size(52, 21)
        Me.lblEntradasAnalogicas.TabIndex = 11
        Me.lblEntradasAnalogicas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFechaFin
        '
        Me.lblFechaFin.BackColor = System.Drawing.Color.White
        Me.lblFechaFin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFechaFin.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaFin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaFin.Location = New System.Drawing.Point(132, 98)
        Me.lblFechaFin.Name = "lblFechaFin"
        Me.lblFechaFin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFechaFin.Size = New System.Drawing.Size(344, 21)
        Me.lblFechaFin.TabIndex = 9
        Me.lblFechaFin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFechaInicio
        '
        Me.lblFechaInicio.BackColor = System.Drawing.Color.White
        Me.lblFechaInicio.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFechaInicio.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFechaInicio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFechaInicio.Location = New System.Drawing.Point(132, 72)
        Me.lblFechaInicio.Name = "lblFechaInicio"
        Me.lblFechaInicio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFechaInicio.Size = New System.Drawing.Size(344, 21)
        Me.lblFechaInicio.TabIndex = 7
        Me.lblFechaInicio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMuestras
        '
        Me.lblMuestras.BackColor = System.Drawing.Color.White
        Me.lblMuestras.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMuestras.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMuestras.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMuestras.Location = New System.Drawing.Point(368, 46)
        Me.lblMuestras.Name = "lblMuestras"
        Me.lblMuestras.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMuestras.Size = New System.Drawing.Size(108, 21)
        Me.lblMuestras.TabIndex = 5
        Me.lblMuestras.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEscala
        '
        Me.lblEscala.BackColor = System.Drawing.Color.White
        Me.lblEscala.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEscala.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEscala.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEscala.Location = New System.Drawing.Point(132, 46)
        Me.lblEscala.Name = "lblEscala"
        Me.lblEscala.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEscala.Size = New System.Drawing.Size(108, 21)
        Me.lblEscala.TabIndex = 3
        Me.lblEscala.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblModo
        '
        Me.lblModo.BackColor = System.Drawing.Color.White
        Me.lblModo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblModo.Location = New System.Drawing.Point(132, 20)
        Me.lblModo.Name = "lblModo"
        Me.lblModo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModo.Size = New System.Drawing.Size(108, 21)
        Me.lblModo.TabIndex = 1
        Me.lblModo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtiqueta08
        '
        Me.lblEtiqueta08.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta08.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta08.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta08.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta08.Location = New System.Drawing.Point(230, 124)
        Me.lblEtiqueta08.Name = "lblEtiqueta08"
        Me.lblEtiqueta08.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta08.Size = New System.Drawing.Size(142, 21)
        Me.lblEtiqueta08.TabIndex = 14
        Me.lblEtiqueta08.Text = "Entradas Digitales:"
        Me.lblEtiqueta08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta06
        '
        Me.lblEtiqueta06.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta06.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta06.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta06.Location = New System.Drawing.Point(6, 124)
        Me.lblEtiqueta06.Name = "lblEtiqueta06"
        Me.lblEtiqueta06.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta06.Size = New System.Drawing.Size(164, 21)
        Me.lblEtiqueta06.TabIndex = 10
        Me.lblEtiqueta06.Text = "Entradas Analógicas:"
        Me.lblEtiqueta06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta05
        '
        Me.lblEtiqueta05.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta05.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta05.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta05.Location = New System.Drawing.Point(242, 46)
        Me.lblEtiqueta05.Name = "lblEtiqueta05"
        Me.lblEtiqueta05.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta05.Size = New System.Drawing.Size(124, 21)
        Me.lblEtiqueta05.TabIndex = 4
        Me.lblEtiqueta05.Text = "Muestras Escala:"
        Me.lblEtiqueta05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta04
        '
        Me.lblEtiqueta04.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta04.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta04.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta04.Location = New System.Drawing.Point(6, 46)
        Me.lblEtiqueta04.Name = "lblEtiqueta04"
        Me.lblEtiqueta04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta04.Size = New System.Drawing.Size(124, 21)
        Me.lblEtiqueta04.TabIndex = 2
        Me.lblEtiqueta04.Text = "Escala:"
        Me.lblEtiqueta04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta03
        '
        Me.lblEtiqueta03.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta03.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta03.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta03.Location = New System.Drawing.Point(6, 98)
        Me.lblEtiqueta03.Name = "lblEtiqueta03"
        Me.lblEtiqueta03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta03.Size = New System.Drawing.Size(124, 21)
        Me.lblEtiqueta03.TabIndex = 8
        Me.lblEtiqueta03.Text = "Fecha de Fin:"
        Me.lblEtiqueta03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta02
        '
        Me.lblEtiqueta02.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta02.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta02.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta02.Location = New System.Drawing.Point(6, 72)
        Me.lblEtiqueta02.Name = "lblEtiqueta02"
        Me.lblEtiqueta02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta02.Size = New System.Drawing.Size(124, 21)
        Me.lblEtiqueta02.TabIndex = 6
        Me.lblEtiqueta02.Text = "Fecha de Inicio:"
        Me.lblEtiqueta02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta01.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 20)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta01.Size = New System.Drawing.Size(124, 21)
        Me.lblEtiqueta01.TabIndex = 0
        Me.lblEtiqueta01.Text = "Modo:"
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'marMarco02
        '
        Me.marMarco02.Controls.Add(Me.txtComentario)
        Me.marMarco02.Location = New System.Drawing.Point(4, 188)
        Me.marMarco02.Name = "marMarco02"
        Me.marMarco02.Size = New System.Drawing.Size(484, 126)
        Me.marMarco02.TabIndex = 2
        Me.marMarco02.TabStop = False
        '
        'txtComentario
        '
        Me.txtComentario.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentario.Location = New System.Drawing.Point(6, 18)
        Me.txtComentario.Multiline = True
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(474, 102)
        Me.txtComentario.TabIndex = 0
        Me.txtComentario.Text = ""
        '
        'frmRecorreBufferGrabacionesDetalle
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(496, 357)
        Me.Controls.Add(Me.marMarco02)
        Me.Controls.Add(Me.marMarco01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.lblLinea)
        Me.Controls.Add(Me.tlbBarraHerramientas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRecorreBufferGrabacionesDetalle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalle Grabación"
        Me.marMarco01.ResumeLayout(False)
        Me.marMarco02.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
