<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntTextoBoton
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntTextoBoton))
        Me.bAbre = New System.Windows.Forms.Button()
        Me.cntTexto = New V10_LibControlesVB.cntTexto()
        Me.SuspendLayout()
        '
        'bAbre
        '
        Me.bAbre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAbre.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAbre.Image = CType(resources.GetObject("bAbre.Image"), System.Drawing.Image)
        Me.bAbre.Location = New System.Drawing.Point(113, 3)
        Me.bAbre.Name = "bAbre"
        Me.bAbre.Size = New System.Drawing.Size(26, 20)
        Me.bAbre.TabIndex = 1
        '
        'cntTexto
        '
        Me.cntTexto.Location = New System.Drawing.Point(3, 3)
        Me.cntTexto.Name = "cntTexto"
        Me.cntTexto.proAutoSize = True
        Me.cntTexto.proCajaAlineacion = System.Windows.Forms.HorizontalAlignment.Left
        Me.cntTexto.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntTexto.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntTexto.proCajaEnabled = True
        Me.cntTexto.proCajaLargoTexto = 47
        Me.cntTexto.proCajaLongitud = 32767
        Me.cntTexto.proCajaTexto = ""
        Me.cntTexto.proCajaTipoLetra = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntTexto.proContextMenuStrip = Nothing
        Me.cntTexto.proEtiquetaAlineacion = System.Drawing.ContentAlignment.TopLeft
        Me.cntTexto.proEtiquetaTexto = "lEtiqueta00"
        Me.cntTexto.SelectionStart = 0
        Me.cntTexto.Size = New System.Drawing.Size(107, 20)
        Me.cntTexto.TabIndex = 0
        '
        'cntTextoBoton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.bAbre)
        Me.Controls.Add(Me.cntTexto)
        Me.Name = "cntTextoBoton"
        Me.Size = New System.Drawing.Size(139, 23)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cntTexto As V10_LibControlesVB.cntTexto
    Private WithEvents bAbre As System.Windows.Forms.Button

End Class
