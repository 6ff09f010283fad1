<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntColor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntColor))
        Me.lColor = New System.Windows.Forms.Label
        Me.bCambia = New System.Windows.Forms.Button
        Me.lEtiqueta = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lColor
        '
        Me.lColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lColor.Location = New System.Drawing.Point(4, 5)
        Me.lColor.Name = "lColor"
        Me.lColor.Size = New System.Drawing.Size(11, 13)
        Me.lColor.TabIndex = 0
        Me.lColor.Text = " "
        '
        'bCambia
        '
        Me.bCambia.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.bCambia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCambia.Image = CType(resources.GetObject("bCambia.Image"), System.Drawing.Image)
        Me.bCambia.Location = New System.Drawing.Point(70, 1)
        Me.bCambia.Name = "bCambia"
        Me.bCambia.Size = New System.Drawing.Size(26, 20)
        Me.bCambia.TabIndex = 2
        '
        'lEtiqueta
        '
        Me.lEtiqueta.Location = New System.Drawing.Point(15, 5)
        Me.lEtiqueta.Name = "lEtiqueta"
        Me.lEtiqueta.Size = New System.Drawing.Size(47, 13)
        Me.lEtiqueta.TabIndex = 1
        Me.lEtiqueta.Text = "Etiqueta"
        '
        'cntColor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Controls.Add(Me.lColor)
        Me.Controls.Add(Me.bCambia)
        Me.Controls.Add(Me.lEtiqueta)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "cntColor"
        Me.Size = New System.Drawing.Size(104, 26)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lColor As System.Windows.Forms.Label
    Friend WithEvents lEtiqueta As System.Windows.Forms.Label
    Friend WithEvents bCambia As System.Windows.Forms.Button

End Class
