Partial Class frmMensaje
    Inherits System.Windows.Forms.Form

    'Reemplazar a Dispose para limpiar la lista de componentes.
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    Friend WithEvents cmdBoton1 As System.Windows.Forms.Button
    Friend WithEvents cmdBoton3 As System.Windows.Forms.Button
    Friend WithEvents cmdBoton2 As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents lblTitulo As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMensaje))
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.cmdBoton1 = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.cmdBoton3 = New System.Windows.Forms.Button()
        Me.cmdBoton2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescripcion.Location = New System.Drawing.Point(4, 22)
        Me.txtDescripcion.Multiline = True
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDescripcion.Size = New System.Drawing.Size(428, 90)
        Me.txtDescripcion.TabIndex = 3
        Me.txtDescripcion.TabStop = False
        Me.txtDescripcion.Text = ""
        '
        'cmdBoton1
        '
        Me.cmdBoton1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBoton1.Location = New System.Drawing.Point(440, 86)
        Me.cmdBoton1.Name = "cmdBoton1"
        Me.cmdBoton1.Size = New System.Drawing.Size(90, 26)
        Me.cmdBoton1.TabIndex = 2
        Me.cmdBoton1.Text = "cmdBoton1"
        Me.cmdBoton1.Visible = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(6, 2)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(524, 18)
        Me.lblTitulo.TabIndex = 12
        '
        'cmdBoton3
        '
        Me.cmdBoton3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBoton3.Location = New System.Drawing.Point(440, 30)
        Me.cmdBoton3.Name = "cmdBoton3"
        Me.cmdBoton3.Size = New System.Drawing.Size(90, 26)
        Me.cmdBoton3.TabIndex = 0
        Me.cmdBoton3.Text = "cmdBoton3"
        Me.cmdBoton3.Visible = False
        '
        'cmdBoton2
        '
        Me.cmdBoton2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBoton2.Location = New System.Drawing.Point(440, 58)
        Me.cmdBoton2.Name = "cmdBoton2"
        Me.cmdBoton2.Size = New System.Drawing.Size(90, 26)
        Me.cmdBoton2.TabIndex = 1
        Me.cmdBoton2.Text = "cmdBoton2"
        Me.cmdBoton2.Visible = False
        '
        'frmMensaje
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 117)
        Me.Controls.Add(Me.cmdBoton2)
        Me.Controls.Add(Me.cmdBoton3)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.cmdBoton1)
        Me.Controls.Add(Me.lblTitulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMensaje"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mensaje"
        Me.ResumeLayout(False)

    End Sub

End Class
