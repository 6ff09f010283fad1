<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntEtiqueta
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lEtiqueta = New System.Windows.Forms.Label()
        Me.lTexto = New System.Windows.Forms.Label()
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
        'lTexto
        '
        Me.lTexto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lTexto.Location = New System.Drawing.Point(71, 5)
        Me.lTexto.Name = "lTexto"
        Me.lTexto.Size = New System.Drawing.Size(65, 17)
        Me.lTexto.TabIndex = 1
        '
        'cntEtiqueta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lTexto)
        Me.Controls.Add(Me.lEtiqueta)
        Me.Name = "cntEtiqueta"
        Me.Size = New System.Drawing.Size(139, 23)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lEtiqueta As System.Windows.Forms.Label
    Friend WithEvents lTexto As System.Windows.Forms.Label

End Class
