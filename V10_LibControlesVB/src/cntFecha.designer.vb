<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntFecha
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
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'lEtiqueta
        '
        Me.lEtiqueta.AutoSize = True
        Me.lEtiqueta.Location = New System.Drawing.Point(3, 0)
        Me.lEtiqueta.Name = "lEtiqueta"
        Me.lEtiqueta.Size = New System.Drawing.Size(60, 13)
        Me.lEtiqueta.TabIndex = 1
        Me.lEtiqueta.Text = "lEtiqueta00"
        '
        'dtpFecha
        '
        Me.dtpFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFecha.Location = New System.Drawing.Point(69, 0)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(126, 20)
        Me.dtpFecha.TabIndex = 2
        '
        'cntFecha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.lEtiqueta)
        Me.Name = "cntFecha"
        Me.Size = New System.Drawing.Size(195, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lEtiqueta As System.Windows.Forms.Label
    Public WithEvents dtpFecha As System.Windows.Forms.DateTimePicker

End Class
