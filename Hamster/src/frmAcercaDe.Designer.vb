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
        Me.lblProducto = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblLicenciaFechaFin = New System.Windows.Forms.Label()
        Me.lblLicenciaDias = New System.Windows.Forms.Label()
        Me.lblWeb = New System.Windows.Forms.Label()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProducto
        '
        Me.lblProducto.Font = New System.Drawing.Font(Me.Font.FontFamily, 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblProducto.Location = New System.Drawing.Point(15, 15)
        Me.lblProducto.Name = "lblProducto"
        Me.lblProducto.Size = New System.Drawing.Size(330, 28)
        Me.lblProducto.TabIndex = 0
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(15, 50)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(330, 20)
        Me.lblVersion.TabIndex = 1
        '
        'lblLicenciaFechaFin
        '
        Me.lblLicenciaFechaFin.Location = New System.Drawing.Point(15, 80)
        Me.lblLicenciaFechaFin.Name = "lblLicenciaFechaFin"
        Me.lblLicenciaFechaFin.Size = New System.Drawing.Size(330, 20)
        Me.lblLicenciaFechaFin.TabIndex = 2
        '
        'lblLicenciaDias
        '
        Me.lblLicenciaDias.Location = New System.Drawing.Point(15, 105)
        Me.lblLicenciaDias.Name = "lblLicenciaDias"
        Me.lblLicenciaDias.Size = New System.Drawing.Size(330, 20)
        Me.lblLicenciaDias.TabIndex = 3
        '
        'lblWeb
        '
        Me.lblWeb.Location = New System.Drawing.Point(15, 130)
        Me.lblWeb.Name = "lblWeb"
        Me.lblWeb.Size = New System.Drawing.Size(330, 20)
        Me.lblWeb.TabIndex = 4
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Location = New System.Drawing.Point(270, 162)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(75, 25)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'frmAcercaDe
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdAceptar
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Controls.Add(Me.lblProducto)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblLicenciaFechaFin)
        Me.Controls.Add(Me.lblLicenciaDias)
        Me.Controls.Add(Me.lblWeb)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcercaDe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProducto As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblLicenciaFechaFin As System.Windows.Forms.Label
    Friend WithEvents lblLicenciaDias As System.Windows.Forms.Label
    Friend WithEvents lblWeb As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
End Class
