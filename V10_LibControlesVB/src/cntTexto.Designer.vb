<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntTexto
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
        Me.lEtiqueta = New System.Windows.Forms.Label()
        Me.tTexto = New System.Windows.Forms.TextBox()
        Me.ttAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lEtiqueta
        '
        Me.lEtiqueta.AutoSize = True
        Me.lEtiqueta.Location = New System.Drawing.Point(5, 6)
        Me.lEtiqueta.Name = "lEtiqueta"
        Me.lEtiqueta.Size = New System.Drawing.Size(60, 13)
        Me.lEtiqueta.TabIndex = 0
        Me.lEtiqueta.Text = "lEtiqueta00"
        '
        'tTexto
        '
        Me.tTexto.Location = New System.Drawing.Point(71, 3)
        Me.tTexto.Name = "tTexto"
        Me.tTexto.Size = New System.Drawing.Size(65, 20)
        Me.tTexto.TabIndex = 1
        '
        'cntTexto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tTexto)
        Me.Controls.Add(Me.lEtiqueta)
        Me.Name = "cntTexto"
        Me.Size = New System.Drawing.Size(139, 23)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lEtiqueta As System.Windows.Forms.Label
    Private WithEvents tTexto As System.Windows.Forms.TextBox
    Friend WithEvents ttAyuda As System.Windows.Forms.ToolTip

End Class
