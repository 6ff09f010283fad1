Partial Class frmAcercaDe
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
        Me.picLogotipo = New System.Windows.Forms.PictureBox()
        Me.picAutor1 = New System.Windows.Forms.PictureBox()
        Me.picAutor2 = New System.Windows.Forms.PictureBox()
        Me.picUniversidad = New System.Windows.Forms.PictureBox()
        Me.lblProducto = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblLicenciaFechaFin = New System.Windows.Forms.Label()
        Me.lblLicenciaDias = New System.Windows.Forms.Label()
        Me.lblDireccion = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAutor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAutor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUniversidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLogotipo
        '
        Me.picLogotipo.Location = New System.Drawing.Point(15, 15)
        Me.picLogotipo.Name = "picLogotipo"
        Me.picLogotipo.Size = New System.Drawing.Size(64, 64)
        Me.picLogotipo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogotipo.TabIndex = 0
        Me.picLogotipo.TabStop = False
        '
        'picAutor1
        '
        Me.picAutor1.Location = New System.Drawing.Point(15, 95)
        Me.picAutor1.Name = "picAutor1"
        Me.picAutor1.Size = New System.Drawing.Size(40, 40)
        Me.picAutor1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAutor1.TabIndex = 1
        Me.picAutor1.TabStop = False
        '
        'picAutor2
        '
        Me.picAutor2.Location = New System.Drawing.Point(63, 95)
        Me.picAutor2.Name = "picAutor2"
        Me.picAutor2.Size = New System.Drawing.Size(40, 40)
        Me.picAutor2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAutor2.TabIndex = 2
        Me.picAutor2.TabStop = False
        '
        'picUniversidad
        '
        Me.picUniversidad.Location = New System.Drawing.Point(15, 145)
        Me.picUniversidad.Name = "picUniversidad"
        Me.picUniversidad.Size = New System.Drawing.Size(64, 64)
        Me.picUniversidad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picUniversidad.TabIndex = 3
        Me.picUniversidad.TabStop = False
        '
        'lblProducto
        '
        Me.lblProducto.Font = New System.Drawing.Font(Me.Font.FontFamily, 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblProducto.Location = New System.Drawing.Point(110, 15)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(320, 28)
        Me.lblProducto.TabIndex = 4
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(110, 50)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(320, 20)
        Me.lblVersion.TabIndex = 5
        '
        'lblLicenciaFechaFin
        '
        Me.lblLicenciaFechaFin.Location = New System.Drawing.Point(110, 80)
        Me.lblLicenciaFechaFin.Name = "lblLicenciaFechaFin"
        Me.lblLicenciaFechaFin.Size = New System.Drawing.Size(320, 20)
        Me.lblLicenciaFechaFin.TabIndex = 6
        '
        'lblLicenciaDias
        '
        Me.lblLicenciaDias.Location = New System.Drawing.Point(110, 105)
        Me.lblLicenciaDias.Name = "lblLicenciaDias"
        Me.lblLicenciaDias.Size = New System.Drawing.Size(320, 20)
        Me.lblLicenciaDias.TabIndex = 7
        '
        'lblDireccion
        '
        Me.lblDireccion.Location = New System.Drawing.Point(110, 130)
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Size = New System.Drawing.Size(320, 20)
        Me.lblDireccion.TabIndex = 8
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Location = New System.Drawing.Point(350, 192)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(75, 25)
        Me.cmdAceptar.TabIndex = 9
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'frmAcercaDe
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdAceptar
        Me.ClientSize = New System.Drawing.Size(440, 230)
        Me.Controls.Add(Me.picLogotipo)
        Me.Controls.Add(Me.picAutor1)
        Me.Controls.Add(Me.picAutor2)
        Me.Controls.Add(Me.picUniversidad)
        Me.Controls.Add(Me.lblProducto)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblLicenciaFechaFin)
        Me.Controls.Add(Me.lblLicenciaDias)
        Me.Controls.Add(Me.lblDireccion)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcercaDe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.picLogotipo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAutor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAutor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUniversidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picLogotipo As System.Windows.Forms.PictureBox
    Friend WithEvents picAutor1 As System.Windows.Forms.PictureBox
    Friend WithEvents picAutor2 As System.Windows.Forms.PictureBox
    Friend WithEvents picUniversidad As System.Windows.Forms.PictureBox
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblLicenciaFechaFin As System.Windows.Forms.Label
    Friend WithEvents lblLicenciaDias As System.Windows.Forms.Label
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
