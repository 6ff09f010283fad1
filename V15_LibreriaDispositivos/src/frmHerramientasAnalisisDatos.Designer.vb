Option Strict On
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasAnalisisDatos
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

    Friend WithEvents txtFicheroDatos As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Public WithEvents cmdEjecutar As System.Windows.Forms.Button
    Friend WithEvents cmdFicheroDatos As System.Windows.Forms.Button
    Public WithEvents lblFicheroDatos As System.Windows.Forms.Label
    Friend WithEvents fraMArco1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtIntegridad As System.Windows.Forms.RadioButton
    Friend WithEvents rbtConpactarDatos As System.Windows.Forms.RadioButton
    Friend WithEvents rbtComprobarSecuencia As System.Windows.Forms.RadioButton
    Friend WithEvents rbtModificarDatos As System.Windows.Forms.RadioButton
  
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHerramientasAnalisisDatos))
        Me.txtFicheroDatos = New System.Windows.Forms.TextBox
        Me.cmdFicheroDatos = New System.Windows.Forms.Button
        Me.lblFicheroDatos = New System.Windows.Forms.Label
        Me.lblEtiqueta = New System.Windows.Forms.Label
        Me.cmdEjecutar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.fraMArco1 = New System.Windows.Forms.GroupBox
        Me.rbtModificarDatos = New System.Windows.Forms.RadioButton
        Me.rbtComprobarSecuencia = New System.Windows.Forms.RadioButton
        Me.rbtConpactarDatos = New System.Windows.Forms.RadioButton
        Me.rbtIntegridad = New System.Windows.Forms.RadioButton
        Me.fraMArco1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFicheroDatos
        '
        Me.txtFicheroDatos.Enabled = False
        Me.txtFicheroDatos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFicheroDatos.Location = New System.Drawing.Point(128, 14)
        Me.txtFicheroDatos.Name = "txtFicheroDatos"
        Me.txtFicheroDatos.Size = New System.Drawing.Size(246, 21)
        Me.txtFicheroDatos.TabIndex = 1
        Me.txtFicheroDatos.Text = ""
        Me.txtFicheroDatos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdFicheroDatos
        '
        Me.cmdFicheroDatos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFicheroDatos.Image = CType(resources.GetObject("cmdFicheroDatos.Image"), System.Drawing.Image)
        Me.cmdFicheroDatos.Location = New System.Drawing.Point(378, 14)
        Me.cmdFicheroDatos.Name = "cmdFicheroDatos"
        Me.cmdFicheroDatos.Size = New System.Drawing.Size(26, 22)
        Me.cmdFicheroDatos.TabIndex = 2
        '
        'lblFicheroDatos
        '
        Me.lblFicheroDatos.BackColor = System.Drawing.SystemColors.Control
        Me.lblFicheroDatos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFicheroDatos.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFicheroDatos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFicheroDatos.Location = New System.Drawing.Point(24, 14)
        Me.lblFicheroDatos.Name = "lblFicheroDatos"
        Me.lblFicheroDatos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFicheroDatos.Size = New System.Drawing.Size(102, 21)
        Me.lblFicheroDatos.TabIndex = 0
        Me.lblFicheroDatos.Text = "Fichero Datos:"
        Me.lblFicheroDatos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta
        '
        Me.lblEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta.Location = New System.Drawing.Point(10, 144)
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.lblEtiqueta.Size = New System.Drawing.Size(422, 4)
        Me.lblEtiqueta.TabIndex = 4
        Me.lblEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdEjecutar
        '
        Me.cmdEjecutar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEjecutar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEjecutar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEjecutar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEjecutar.Location = New System.Drawing.Point(238, 154)
        Me.cmdEjecutar.Name = "cmdEjecutar"
        Me.cmdEjecutar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEjecutar.Size = New System.Drawing.Size(94, 26)
        Me.cmdEjecutar.TabIndex = 5
        Me.cmdEjecutar.Tag = "104"
        Me.cmdEjecutar.Text = "&Ejecutar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Location = New System.Drawing.Point(336, 154)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 26)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Tag = "101"
        Me.cmdCancelar.Text = "Cancelar"
        '
        'fraMArco1
        '
        Me.fraMArco1.Controls.Add(Me.rbtModificarDatos)
        Me.fraMArco1.Controls.Add(Me.rbtComprobarSecuencia)
        Me.fraMArco1.Controls.Add(Me.rbtConpactarDatos)
        Me.fraMArco1.Controls.Add(Me.rbtIntegridad)
        Me.fraMArco1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMArco1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraMArco1.Location = New System.Drawing.Point(10, 42)
        Me.fraMArco1.Name = "fraMArco1"
        Me.fraMArco1.Size = New System.Drawing.Size(422, 96)
        Me.fraMArco1.TabIndex = 3
        Me.fraMArco1.TabStop = False
        Me.fraMArco1.Text = "Utilidades"
        '
        'rbtModificarDatos
        '
        Me.rbtModificarDatos.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtModificarDatos.Location = New System.Drawing.Point(218, 60)
        Me.rbtModificarDatos.Name = "rbtModificarDatos"
        Me.rbtModificarDatos.Size = New System.Drawing.Size(178, 24)
        Me.rbtModificarDatos.TabIndex = 3
        Me.rbtModificarDatos.Text = "Modificar Datos"
        '
        'rbtComprobarSecuencia
        '
        Me.rbtComprobarSecuencia.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtComprobarSecuencia.Location = New System.Drawing.Point(218, 32)
        Me.rbtComprobarSecuencia.Name = "rbtComprobarSecuencia"
        Me.rbtComprobarSecuencia.Size = New System.Drawing.Size(178, 24)
        Me.rbtComprobarSecuencia.TabIndex = 1
        Me.rbtComprobarSecuencia.Text = "Comprobar Secuencia"
        '
        'rbtConpactarDatos
        '
        Me.rbtConpactarDatos.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtConpactarDatos.Location = New System.Drawing.Point(40, 60)
        Me.rbtConpactarDatos.Name = "rbtConpactarDatos"
        Me.rbtConpactarDatos.Size = New System.Drawing.Size(170, 24)
        Me.rbtConpactarDatos.TabIndex = 2
        Me.rbtConpactarDatos.Text = "Compactar Datos"
        '
        'rbtIntegridad
        '
        Me.rbtIntegridad.Checked = True
        Me.rbtIntegridad.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtIntegridad.Location = New System.Drawing.Point(40, 32)
        Me.rbtIntegridad.Name = "rbtIntegridad"
        Me.rbtIntegridad.Size = New System.Drawing.Size(170, 24)
        Me.rbtIntegridad.TabIndex = 0
        Me.rbtIntegridad.TabStop = True
        Me.rbtIntegridad.Text = "Integridad Ficheros"
        '
        'frmHerramientasAnalisisDatos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(440, 187)
        Me.Controls.Add(Me.fraMArco1)
        Me.Controls.Add(Me.lblEtiqueta)
        Me.Controls.Add(Me.cmdEjecutar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtFicheroDatos)
        Me.Controls.Add(Me.cmdFicheroDatos)
        Me.Controls.Add(Me.lblFicheroDatos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHerramientasAnalisisDatos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Herramientas: Utilidades para el Análisis de los Ficheros de Datos"
        Me.fraMArco1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
