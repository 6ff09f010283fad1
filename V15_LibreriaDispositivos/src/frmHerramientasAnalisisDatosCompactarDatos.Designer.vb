<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHerramientasAnalisisDatosCompactarDatos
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

    Friend WithEvents lblEtiqueta As System.Windows.Forms.Label
    Public WithEvents cmdCompacta As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents fraGrid03 As System.Windows.Forms.GroupBox
    Friend WithEvents fraGrid07 As System.Windows.Forms.GroupBox
    Friend WithEvents fraGrid04 As System.Windows.Forms.GroupBox
    Friend WithEvents fraGrid06 As System.Windows.Forms.GroupBox
    Friend WithEvents fraGrid01 As System.Windows.Forms.GroupBox
    Friend WithEvents cboOperacionesDigitales As System.Windows.Forms.ComboBox
    Friend WithEvents lblOrigenFichero As System.Windows.Forms.Label
    Friend WithEvents txtSalidaPeriodo As System.Windows.Forms.TextBox
    Friend WithEvents txtSalidaFichero As System.Windows.Forms.TextBox
    Friend WithEvents cboOperacionesAnalogicas As System.Windows.Forms.ComboBox
    Friend WithEvents fraGrid08 As System.Windows.Forms.GroupBox
    Friend WithEvents fraGrid02 As System.Windows.Forms.GroupBox
    Friend WithEvents lblActividad As System.Windows.Forms.Label
    Friend WithEvents pgbActividad As System.Windows.Forms.ProgressBar

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHerramientasAnalisisDatosCompactarDatos))
        Me.fraGrid03 = New System.Windows.Forms.GroupBox
        Me.fraGrid04 = New System.Windows.Forms.GroupBox
        Me.lblOrigenFichero = New System.Windows.Forms.Label
        Me.fraGrid07 = New System.Windows.Forms.GroupBox
        Me.fraGrid08 = New System.Windows.Forms.GroupBox
        Me.txtSalidaPeriodo = New System.Windows.Forms.TextBox
        Me.fraGrid02 = New System.Windows.Forms.GroupBox
        Me.txtSalidaFichero = New System.Windows.Forms.TextBox
        Me.fraGrid06 = New System.Windows.Forms.GroupBox
        Me.cboOperacionesAnalogicas = New System.Windows.Forms.ComboBox
        Me.fraGrid01 = New System.Windows.Forms.GroupBox
        Me.cboOperacionesDigitales = New System.Windows.Forms.ComboBox
        Me.lblEtiqueta = New System.Windows.Forms.Label
        Me.cmdCompacta = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.lblActividad = New System.Windows.Forms.Label
        Me.pgbActividad = New System.Windows.Forms.ProgressBar
        Me.fraGrid03.SuspendLayout()
        Me.fraGrid04.SuspendLayout()
        Me.fraGrid07.SuspendLayout()
        Me.fraGrid08.SuspendLayout()
        Me.fraGrid02.SuspendLayout()
        Me.fraGrid06.SuspendLayout()
        Me.fraGrid01.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraGrid03
        '
        Me.fraGrid03.Controls.Add(Me.fraGrid04)
        Me.fraGrid03.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGrid03.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraGrid03.Location = New System.Drawing.Point(4, 6)
        Me.fraGrid03.Name = "fraGrid03"
        Me.fraGrid03.Size = New System.Drawing.Size(408, 78)
        Me.fraGrid03.TabIndex = 0
        Me.fraGrid03.TabStop = False
        Me.fraGrid03.Text = "Datos Entrada"
        '
        'fraGrid04
        '
        Me.fraGrid04.Controls.Add(Me.lblOrigenFichero)
        Me.fraGrid04.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGrid04.Location = New System.Drawing.Point(8, 24)
        Me.fraGrid04.Name = "fraGrid04"
        Me.fraGrid04.Size = New System.Drawing.Size(330, 46)
        Me.fraGrid04.TabIndex = 0
        Me.fraGrid04.TabStop = False
        Me.fraGrid04.Text = "Fichero Origen"
        '
        'lblOrigenFichero
        '
        Me.lblOrigenFichero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrigenFichero.Location = New System.Drawing.Point(6, 22)
        Me.lblOrigenFichero.Name = "lblOrigenFichero"
        Me.lblOrigenFichero.Size = New System.Drawing.Size(318, 18)
        Me.lblOrigenFichero.TabIndex = 0
        '
        'fraGrid07
        '
        Me.fraGrid07.Controls.Add(Me.fraGrid08)
        Me.fraGrid07.Controls.Add(Me.fraGrid02)
        Me.fraGrid07.Controls.Add(Me.fraGrid06)
        Me.fraGrid07.Controls.Add(Me.fraGrid01)
        Me.fraGrid07.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGrid07.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fraGrid07.Location = New System.Drawing.Point(4, 90)
        Me.fraGrid07.Name = "fraGrid07"
        Me.fraGrid07.Size = New System.Drawing.Size(408, 152)
        Me.fraGrid07.TabIndex = 1
        Me.fraGrid07.TabStop = False
        Me.fraGrid07.Text = "Datos Salida"
        '
        'fraGrid08
        '
        Me.fraGrid08.Controls.Add(Me.txtSalidaPeriodo)
        Me.fraGrid08.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGrid08.Location = New System.Drawing.Point(342, 24)
        Me.fraGrid08.Name = "fraGrid08"
        Me.fraGrid08.Size = New System.Drawing.Size(60, 46)
        Me.fraGrid08.TabIndex = 1
        Me.fraGrid08.TabStop = False
        Me.fraGrid08.Text = "Perido"
        '
        'txtSalidaPeriodo
        '
        Me.txtSalidaPeriodo.Location = New System.Drawing.Point(20, 20)
        Me.txtSalidaPeriodo.MaxLength = 2
        Me.txtSalidaPeriodo.Name = "txtSalidaPeriodo"
        Me.txtSalidaPeriodo.Size = New System.Drawing.Size(24, 22)
        Me.txtSalidaPeriodo.TabIndex = 0
        Me.txtSalidaPeriodo.Text = "01"
        Me.txtSalidaPeriodo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraGrid02
        '
        Me.fraGrid02.Controls.Add(Me.txtSalidaFichero)
        Me.fraGrid02.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGrid02.Location = New System.Drawing.Point(8, 24)
        Me.fraGrid02.Name = "fraGrid02"
        Me.fraGrid02.Size = New System.Drawing.Size(330, 46)
        Me.fraGrid02.TabIndex = 0
        Me.fraGrid02.TabStop = False
        Me.fraGrid02.Text = "Fichero Destino"
        '
        'txtSalidaFichero
        '
        Me.txtSalidaFichero.Location = New System.Drawing.Point(6, 20)
        Me.txtSalidaFichero.Name = "txtSalidaFichero"
        Me.txtSalidaFichero.Size = New System.Drawing.Size(318, 22)
        Me.txtSalidaFichero.TabIndex = 0
        Me.txtSalidaFichero.Text = ""
        '
        'fraGrid06
        '
        Me.fraGrid06.Controls.Add(Me.cboOperacionesAnalogicas)
        Me.fraGrid06.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGrid06.Location = New System.Drawing.Point(212, 84)
        Me.fraGrid06.Name = "fraGrid06"
        Me.fraGrid06.Size = New System.Drawing.Size(190, 58)
        Me.fraGrid06.TabIndex = 3
        Me.fraGrid06.TabStop = False
        Me.fraGrid06.Text = "Acción Señales Analógicas"
        '
        'cboOperacionesAnalogicas
        '
        Me.cboOperacionesAnalogicas.BackColor = System.Drawing.SystemColors.Window
        Me.cboOperacionesAnalogicas.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOperacionesAnalogicas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperacionesAnalogicas.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOperacionesAnalogicas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOperacionesAnalogicas.ItemHeight = 15
        Me.cboOperacionesAnalogicas.Location = New System.Drawing.Point(28, 26)
        Me.cboOperacionesAnalogicas.Name = "cboOperacionesAnalogicas"
        Me.cboOperacionesAnalogicas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOperacionesAnalogicas.Size = New System.Drawing.Size(138, 23)
        Me.cboOperacionesAnalogicas.TabIndex = 0
        '
        'fraGrid01
        '
        Me.fraGrid01.Controls.Add(Me.cboOperacionesDigitales)
        Me.fraGrid01.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraGrid01.Location = New System.Drawing.Point(8, 84)
        Me.fraGrid01.Name = "fraGrid01"
        Me.fraGrid01.Size = New System.Drawing.Size(190, 58)
        Me.fraGrid01.TabIndex = 2
        Me.fraGrid01.TabStop = False
        Me.fraGrid01.Text = "Acción Señales Digitales"
        '
        'cboOperacionesDigitales
        '
        Me.cboOperacionesDigitales.BackColor = System.Drawing.SystemColors.Window
        Me.cboOperacionesDigitales.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOperacionesDigitales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperacionesDigitales.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOperacionesDigitales.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOperacionesDigitales.ItemHeight = 15
        Me.cboOperacionesDigitales.Location = New System.Drawing.Point(28, 26)
        Me.cboOperacionesDigitales.Name = "cboOperacionesDigitales"
        Me.cboOperacionesDigitales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOperacionesDigitales.Size = New System.Drawing.Size(138, 23)
        Me.cboOperacionesDigitales.TabIndex = 0
        '
        'lblEtiqueta
        '
        Me.lblEtiqueta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta.Location = New System.Drawing.Point(4, 248)
        Me.lblEtiqueta.Name = "lblEtiqueta"
        Me.lblEtiqueta.Size = New System.Drawing.Size(408, 4)
        Me.lblEtiqueta.TabIndex = 2
        Me.lblEtiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCompacta
        '
        Me.cmdCompacta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompacta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCompacta.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompacta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompacta.Location = New System.Drawing.Point(220, 260)
        Me.cmdCompacta.Name = "cmdCompacta"
        Me.cmdCompacta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCompacta.Size = New System.Drawing.Size(94, 26)
        Me.cmdCompacta.TabIndex = 3
        Me.cmdCompacta.Tag = "104"
        Me.cmdCompacta.Text = "&Compacta"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Location = New System.Drawing.Point(318, 260)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 26)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Tag = "101"
        Me.cmdCancelar.Text = "Cancelar"
        '
        'lblActividad
        '
        Me.lblActividad.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActividad.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblActividad.Location = New System.Drawing.Point(170, 274)
        Me.lblActividad.Name = "lblActividad"
        Me.lblActividad.Size = New System.Drawing.Size(44, 12)
        Me.lblActividad.TabIndex = 13
        Me.lblActividad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblActividad.Visible = False
        '
        'pgbActividad
        '
        Me.pgbActividad.Location = New System.Drawing.Point(6, 258)
        Me.pgbActividad.Name = "pgbActividad"
        Me.pgbActividad.Size = New System.Drawing.Size(208, 12)
        Me.pgbActividad.Step = 1
        Me.pgbActividad.TabIndex = 12
        Me.pgbActividad.Visible = False
        '
        'frmHerramientasAnalisisDatosCompactarDatos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(420, 291)
        Me.Controls.Add(Me.lblActividad)
        Me.Controls.Add(Me.pgbActividad)
        Me.Controls.Add(Me.lblEtiqueta)
        Me.Controls.Add(Me.cmdCompacta)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.fraGrid07)
        Me.Controls.Add(Me.fraGrid03)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHerramientasAnalisisDatosCompactarDatos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmHerramientasAnalisisDatosCompactarDatos"
        Me.fraGrid03.ResumeLayout(False)
        Me.fraGrid04.ResumeLayout(False)
        Me.fraGrid07.ResumeLayout(False)
        Me.fraGrid08.ResumeLayout(False)
        Me.fraGrid02.ResumeLayout(False)
        Me.fraGrid06.ResumeLayout(False)
        Me.fraGrid01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
