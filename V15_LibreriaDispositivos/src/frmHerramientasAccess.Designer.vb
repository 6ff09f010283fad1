<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasAccess
    Inherits System.Windows.Forms.Form

    'Dispose se usa para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblEtiqueta00 As System.Windows.Forms.Label
    Public WithEvents cmdEjecutar As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents tabGrabacionAccess As System.Windows.Forms.TabPage
    Friend WithEvents tabAccessGrabacion As System.Windows.Forms.TabPage
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents cmdFicheroDatos As System.Windows.Forms.Button
    Public WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta02 As System.Windows.Forms.Label
    Friend WithEvents pgbActividad As System.Windows.Forms.ProgressBar
    Public WithEvents lblEtiqueta04 As System.Windows.Forms.Label
    Friend WithEvents cmdBD As System.Windows.Forms.Button
    Public WithEvents lblEtiqueta03 As System.Windows.Forms.Label
    Friend WithEvents txtOrigenGrabacion As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinoGrabacion As System.Windows.Forms.TextBox
    Friend WithEvents txtOrigenBD As System.Windows.Forms.TextBox
    Friend WithEvents txtDestinoDB As System.Windows.Forms.TextBox
    Friend WithEvents lblActividad As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHerramientasAccess))
        Me.lblEtiqueta00 = New System.Windows.Forms.Label()
        Me.cmdEjecutar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.tabGrabacionAccess = New System.Windows.Forms.TabPage()
        Me.txtDestinoDB = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta02 = New System.Windows.Forms.Label()
        Me.txtOrigenGrabacion = New System.Windows.Forms.TextBox()
        Me.cmdFicheroDatos = New System.Windows.Forms.Button()
        Me.lblEtiqueta01 = New System.Windows.Forms.Label()
        Me.tabAccessGrabacion = New System.Windows.Forms.TabPage()
        Me.txtDestinoGrabacion = New System.Windows.Forms.TextBox()
        Me.lblEtiqueta04 = New System.Windows.Forms.Label()
        Me.txtOrigenBD = New System.Windows.Forms.TextBox()
        Me.cmdBD = New System.Windows.Forms.Button()
        Me.lblEtiqueta03 = New System.Windows.Forms.Label()
        Me.pgbActividad = New System.Windows.Forms.ProgressBar()
        Me.lblActividad = New System.Windows.Forms.Label()
        Me.tabControl.SuspendLayout()
        Me.tabGrabacionAccess.SuspendLayout()
        Me.tabAccessGrabacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEtiqueta00
        '
        Me.lblEtiqueta00.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta00.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta00.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta00.Location = New System.Drawing.Point(6, 112)
        Me.lblEtiqueta00.Name = "lblEtiqueta00"
        Me.lblEtiqueta00.Size = New System.Drawing.Size(422, 4)
        Me.lblEtiqueta00.TabIndex = 7
        Me.lblEtiqueta00.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdEjecutar
        '
        Me.cmdEjecutar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEjecutar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEjecutar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEjecutar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEjecutar.Location = New System.Drawing.Point(236, 122)
        Me.cmdEjecutar.Name = "cmdEjecutar"
        Me.cmdEjecutar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEjecutar.Size = New System.Drawing.Size(94, 26)
        Me.cmdEjecutar.TabIndex = 8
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
        Me.cmdCancelar.Location = New System.Drawing.Point(334, 122)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 26)
        Me.cmdCancelar.TabIndex = 9
        Me.cmdCancelar.Tag = "101"
        Me.cmdCancelar.Text = "Cancelar"
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.tabGrabacionAccess)
        Me.tabControl.Controls.Add(Me.tabAccessGrabacion)
        Me.tabControl.Location = New System.Drawing.Point(6, 4)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(420, 102)
        Me.tabControl.TabIndex = 10
        '
        'tabGrabacionAccess
        '
        Me.tabGrabacionAccess.Controls.Add(Me.txtDestinoDB)
        Me.tabGrabacionAccess.Controls.Add(Me.lblEtiqueta02)
        Me.tabGrabacionAccess.Controls.Add(Me.txtOrigenGrabacion)
        Me.tabGrabacionAccess.Controls.Add(Me.cmdFicheroDatos)
        Me.tabGrabacionAccess.Controls.Add(Me.lblEtiqueta01)
        Me.tabGrabacionAccess.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabGrabacionAccess.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tabGrabacionAccess.Location = New System.Drawing.Point(4, 22)
        Me.tabGrabacionAccess.Name = "tabGrabacionAccess"
        Me.tabGrabacionAccess.Size = New System.Drawing.Size(412, 76)
        Me.tabGrabacionAccess.TabIndex = 0
        Me.tabGrabacionAccess.Text = "Grabación -> Access"
        '
        'txtDestinoDB
        '
        Me.txtDestinoDB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinoDB.Location = New System.Drawing.Point(80, 44)
        Me.txtDestinoDB.Name = "txtDestinoDB"
        Me.txtDestinoDB.Size = New System.Drawing.Size(294, 21)
        Me.txtDestinoDB.TabIndex = 7
        Me.txtDestinoDB.Text = ""
        '
        'lblEtiqueta02
        '
        Me.lblEtiqueta02.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta02.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta02.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta02.Location = New System.Drawing.Point(4, 44)
        Me.lblEtiqueta02.Name = "lblEtiqueta02"
        Me.lblEtiqueta02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta02.Size = New System.Drawing.Size(74, 21)
        Me.lblEtiqueta02.TabIndex = 6
        Me.lblEtiqueta02.Text = "BD Access:"
        Me.lblEtiqueta02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrigenGrabacion
        '
        Me.txtOrigenGrabacion.Enabled = False
        Me.txtOrigenGrabacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrigenGrabacion.Location = New System.Drawing.Point(80, 16)
        Me.txtOrigenGrabacion.Name = "txtOrigenGrabacion"
        Me.txtOrigenGrabacion.Size = New System.Drawing.Size(294, 21)
        Me.txtOrigenGrabacion.TabIndex = 4
        Me.txtOrigenGrabacion.Text = ""
        '
        'cmdFicheroDatos
        '
        Me.cmdFicheroDatos.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFicheroDatos.Image = CType(resources.GetObject("cmdFicheroDatos.Image"), System.Drawing.Image)
        Me.cmdFicheroDatos.Location = New System.Drawing.Point(378, 16)
        Me.cmdFicheroDatos.Name = "cmdFicheroDatos"
        Me.cmdFicheroDatos.Size = New System.Drawing.Size(26, 22)
        Me.cmdFicheroDatos.TabIndex = 5
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta01.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta01.Location = New System.Drawing.Point(4, 16)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta01.Size = New System.Drawing.Size(74, 21)
        Me.lblEtiqueta01.TabIndex = 3
        Me.lblEtiqueta01.Text = "Grabación:"
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabAccessGrabacion
        '
        Me.tabAccessGrabacion.Controls.Add(Me.txtDestinoGrabacion)
        Me.tabAccessGrabacion.Controls.Add(Me.lblEtiqueta04)
        Me.tabAccessGrabacion.Controls.Add(Me.txtOrigenBD)
        Me.tabAccessGrabacion.Controls.Add(Me.cmdBD)
        Me.tabAccessGrabacion.Controls.Add(Me.lblEtiqueta03)
        Me.tabAccessGrabacion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAccessGrabacion.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tabAccessGrabacion.Location = New System.Drawing.Point(4, 22)
        Me.tabAccessGrabacion.Name = "tabAccessGrabacion"
        Me.tabAccessGrabacion.Size = New System.Drawing.Size(412, 76)
        Me.tabAccessGrabacion.TabIndex = 1
        Me.tabAccessGrabacion.Text = "Access -> Grabación"
        '
        'txtDestinoGrabacion
        '
        Me.txtDestinoGrabacion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinoGrabacion.Location = New System.Drawing.Point(80, 44)
        Me.txtDestinoGrabacion.Name = "txtDestinoGrabacion"
        Me.txtDestinoGrabacion.Size = New System.Drawing.Size(294, 21)
        Me.txtDestinoGrabacion.TabIndex = 12
        Me.txtDestinoGrabacion.Text = ""
        '
        'lblEtiqueta04
        '
        Me.lblEtiqueta04.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta04.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta04.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta04.Location = New System.Drawing.Point(4, 44)
        Me.lblEtiqueta04.Name = "lblEtiqueta04"
        Me.lblEtiqueta04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta04.Size = New System.Drawing.Size(74, 21)
        Me.lblEtiqueta04.TabIndex = 11
        Me.lblEtiqueta04.Text = "Grabación:"
        Me.lblEtiqueta04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrigenBD
        '
        Me.txtOrigenBD.Enabled = False
        Me.txtOrigenBD.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrigenBD.Location = New System.Drawing.Point(80, 16)
        Me.txtOrigenBD.Name = "txtOrigenBD"
        Me.txtOrigenBD.Size = New System.Drawing.Size(294, 21)
        Me.txtOrigenBD.TabIndex = 9
        Me.txtOrigenBD.Text = ""
        '
        'cmdBD
        '
        Me.cmdBD.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBD.Image = CType(resources.GetObject("cmdBD.Image"), System.Drawing.Image)
        Me.cmdBD.Location = New System.Drawing.Point(378, 16)
        Me.cmdBD.Name = "cmdBD"
        Me.cmdBD.Size = New System.Drawing.Size(26, 22)
        Me.cmdBD.TabIndex = 10
        '
        'lblEtiqueta03
        '
        Me.lblEtiqueta03.BackColor = System.Drawing.SystemColors.Control
        Me.lblEtiqueta03.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEtiqueta03.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEtiqueta03.Location = New System.Drawing.Point(4, 16)
        Me.lblEtiqueta03.Name = "lblEtiqueta03"
        Me.lblEtiqueta03.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEtiqueta03.Size = New System.Drawing.Size(74, 21)
        Me.lblEtiqueta03.TabIndex = 8
        Me.lblEtiqueta03.Text = "BD Access:"
        Me.lblEtiqueta03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pgbActividad
        '
        Me.pgbActividad.Location = New System.Drawing.Point(6, 122)
        Me.pgbActividad.Name = "pgbActividad"
        Me.pgbActividad.Size = New System.Drawing.Size(224, 12)
        Me.pgbActividad.Step = 1
        Me.pgbActividad.TabIndex = 0
        Me.pgbActividad.Visible = False
        '
        'lblActividad
        '
        Me.lblActividad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActividad.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblActividad.Location = New System.Drawing.Point(188, 138)
        Me.lblActividad.Name = "lblActividad"
        Me.lblActividad.Size = New System.Drawing.Size(42, 12)
        Me.lblActividad.TabIndex = 11
        Me.lblActividad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblActividad.Visible = False
        '
        'frmHerramientasAccess
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(434, 153)
        Me.Controls.Add(Me.lblActividad)
        Me.Controls.Add(Me.pgbActividad)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me.lblEtiqueta00)
        Me.Controls.Add(Me.cmdEjecutar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHerramientasAccess"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Herramienta de Conversión Access de las Grabaciones"
        Me.tabControl.ResumeLayout(False)
        Me.tabGrabacionAccess.ResumeLayout(False)
        Me.tabAccessGrabacion.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
