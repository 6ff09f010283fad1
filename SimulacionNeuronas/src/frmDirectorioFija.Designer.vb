Partial Class frmDirectorioFija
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
        Me.lblDirectorio = New System.Windows.Forms.Label()
        Me.txtDirectorio = New System.Windows.Forms.TextBox()
        Me.lstDirectorios = New System.Windows.Forms.ListBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDirectorio
        '
        Me.lblDirectorio.Location = New System.Drawing.Point(10, 12)
        Me.lblDirectorio.Name = "lblDirectorio"
        Me.lblDirectorio.Size = New System.Drawing.Size(70, 20)
        Me.lblDirectorio.TabIndex = 0
        Me.lblDirectorio.Text = "Directorio:"
        '
        'txtDirectorio
        '
        Me.txtDirectorio.Location = New System.Drawing.Point(80, 10)
        Me.txtDirectorio.Name = "txtDirectorio"
        Me.txtDirectorio.Size = New System.Drawing.Size(310, 20)
        Me.txtDirectorio.TabIndex = 1
        '
        'lstDirectorios
        '
        Me.lstDirectorios.Location = New System.Drawing.Point(10, 40)
        Me.lstDirectorios.Name = "lstDirectorios"
        Me.lstDirectorios.Size = New System.Drawing.Size(380, 235)
        Me.lstDirectorios.TabIndex = 2
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Location = New System.Drawing.Point(230, 285)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(75, 25)
        Me.cmdAceptar.TabIndex = 3
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(315, 285)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'frmDirectorioFija
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(400, 320)
        Me.Controls.Add(Me.lblDirectorio)
        Me.Controls.Add(Me.txtDirectorio)
        Me.Controls.Add(Me.lstDirectorios)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDirectorioFija"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selección de Directorio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDirectorio As System.Windows.Forms.Label
    Friend WithEvents txtDirectorio As System.Windows.Forms.TextBox
    Friend WithEvents lstDirectorios As System.Windows.Forms.ListBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
