<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntBarraDesplazamiento
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntBarraDesplazamiento))
        Me.bBoton1 = New System.Windows.Forms.Button()
        Me.ilImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.bBoton2 = New System.Windows.Forms.Button()
        Me.cntBarraProgreso = New V10_LibControlesVB.cntBarraProgreso()
        Me.tmrPulsaciones = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'bBoton1
        '
        Me.bBoton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bBoton1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBoton1.ImageIndex = 0
        Me.bBoton1.ImageList = Me.ilImagenes
        Me.bBoton1.Location = New System.Drawing.Point(0, 0)
        Me.bBoton1.Name = "bBoton1"
        Me.bBoton1.Size = New System.Drawing.Size(24, 24)
        Me.bBoton1.TabIndex = 2
        Me.bBoton1.UseVisualStyleBackColor = True
        '
        'ilImagenes
        '
        Me.ilImagenes.ImageStream = CType(resources.GetObject("ilImagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.ilImagenes.Images.SetKeyName(0, "Arriba.ico")
        Me.ilImagenes.Images.SetKeyName(1, "Abajo.ico")
        Me.ilImagenes.Images.SetKeyName(2, "derecha.ico")
        Me.ilImagenes.Images.SetKeyName(3, "Izquierda.ico")
        '
        'bBoton2
        '
        Me.bBoton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bBoton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bBoton2.ImageIndex = 0
        Me.bBoton2.ImageList = Me.ilImagenes
        Me.bBoton2.Location = New System.Drawing.Point(96, 0)
        Me.bBoton2.Name = "bBoton2"
        Me.bBoton2.Size = New System.Drawing.Size(24, 24)
        Me.bBoton2.TabIndex = 3
        Me.bBoton2.UseVisualStyleBackColor = True
        '
        'cntBarraProgreso
        '
        Me.cntBarraProgreso.BackColor = System.Drawing.SystemColors.Control
        Me.cntBarraProgreso.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cntBarraProgreso.Location = New System.Drawing.Point(24, 0)
        Me.cntBarraProgreso.Name = "cntBarraProgreso"
        Me.cntBarraProgreso.proBarraColor = System.Drawing.Color.Gray
        Me.cntBarraProgreso.proBordeAncho = 0!
        Me.cntBarraProgreso.proBordeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cntBarraProgreso.proFondoColor = System.Drawing.SystemColors.Control
        Me.cntBarraProgreso.proOrientacion = V10_LibControlesVB.cntBarraProgreso.enuOrientacion.gHorizontal
        Me.cntBarraProgreso.proTexto = ""
        Me.cntBarraProgreso.proTextoColor = System.Drawing.Color.White
        Me.cntBarraProgreso.proTextoTipoLetra = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cntBarraProgreso.proTipo = V10_LibControlesVB.cntBarraProgreso.enuTipo.gTexto
        Me.cntBarraProgreso.Size = New System.Drawing.Size(72, 24)
        Me.cntBarraProgreso.TabIndex = 0
        '
        'tmrPulsaciones
        '
        Me.tmrPulsaciones.Interval = 70
        '
        'cntBarraDesplazamiento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.bBoton2)
        Me.Controls.Add(Me.bBoton1)
        Me.Controls.Add(Me.cntBarraProgreso)
        Me.Name = "cntBarraDesplazamiento"
        Me.Size = New System.Drawing.Size(119, 25)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cntBarraProgreso As V10_LibControlesVB.cntBarraProgreso
    Friend WithEvents bBoton1 As System.Windows.Forms.Button
    Friend WithEvents bBoton2 As System.Windows.Forms.Button
    Friend WithEvents ilImagenes As System.Windows.Forms.ImageList
    Friend WithEvents tmrPulsaciones As System.Windows.Forms.Timer

End Class
