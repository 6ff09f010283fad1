<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntGraficoPagina
    Inherits System.Windows.Forms.UserControl

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.pGrafico = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pGrafico
        '
        Me.pGrafico.Location = New System.Drawing.Point(0, 0)
        Me.pGrafico.Name = "pGrafico"
        Me.pGrafico.Size = New System.Drawing.Size(150, 150)
        Me.pGrafico.TabIndex = 0
        '
        'cntGrafico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pGrafico)
        Me.Name = "cntGrafico"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pGrafico As System.Windows.Forms.Panel

End Class
