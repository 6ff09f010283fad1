<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntLetra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntLetra))
        Me.bCambia = New System.Windows.Forms.Button()
        Me.lEtiqueta = New System.Windows.Forms.Label()
        Me.ttAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'bCambia
        '
        Me.bCambia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bCambia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCambia.Image = CType(resources.GetObject("bCambia.Image"), System.Drawing.Image)
        Me.bCambia.Location = New System.Drawing.Point(55, 4)
        Me.bCambia.Name = "bCambia"
        Me.bCambia.Size = New System.Drawing.Size(26, 20)
        Me.bCambia.TabIndex = 1
        '
        'lEtiqueta
        '
        Me.lEtiqueta.AutoSize = True
        Me.lEtiqueta.Location = New System.Drawing.Point(3, 7)
        Me.lEtiqueta.Name = "lEtiqueta"
        Me.lEtiqueta.Size = New System.Drawing.Size(46, 13)
        Me.lEtiqueta.TabIndex = 0
        Me.lEtiqueta.Text = "Etiqueta"
        '
        'cntLetra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.bCambia)
        Me.Controls.Add(Me.lEtiqueta)
        Me.Name = "cntLetra"
        Me.Size = New System.Drawing.Size(88, 28)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bCambia As System.Windows.Forms.Button
    Friend WithEvents lEtiqueta As System.Windows.Forms.Label
    Friend WithEvents ttAyuda As System.Windows.Forms.ToolTip

End Class
