<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntCombo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntCombo))
        Me.cbCombo00 = New System.Windows.Forms.ComboBox()
        Me.lEtiqueta = New System.Windows.Forms.Label()
        Me.bAbre = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbCombo00
        '
        Me.cbCombo00.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbCombo00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCombo00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbCombo00.FormattingEnabled = True
        Me.cbCombo00.Location = New System.Drawing.Point(74, 0)
        Me.cbCombo00.Name = "cbCombo00"
        Me.cbCombo00.Size = New System.Drawing.Size(109, 21)
        Me.cbCombo00.TabIndex = 1
        ' Sin márgenes: con proAutoSize el control mide sus hijos con su margen y, al ajustar la caja a su ancho, crecería sin fin
        Me.cbCombo00.Margin = New System.Windows.Forms.Padding(0)
        '
        'lEtiqueta
        '
        Me.lEtiqueta.AutoSize = True
        Me.lEtiqueta.Location = New System.Drawing.Point(0, 0)
        Me.lEtiqueta.Name = "lEtiqueta"
        Me.lEtiqueta.Size = New System.Drawing.Size(48, 13)
        Me.lEtiqueta.TabIndex = 0
        Me.lEtiqueta.Text = "lEtiqueta"
        '
        'bAbre
        '
        Me.bAbre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAbre.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAbre.Image = CType(resources.GetObject("bAbre.Image"), System.Drawing.Image)
        Me.bAbre.Location = New System.Drawing.Point(189, 0)
        Me.bAbre.Name = "bAbre"
        Me.bAbre.Size = New System.Drawing.Size(26, 22)
        Me.bAbre.TabIndex = 2
        Me.bAbre.Margin = New System.Windows.Forms.Padding(0)
        '
        'cntCombo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.bAbre)
        Me.Controls.Add(Me.cbCombo00)
        Me.Controls.Add(Me.lEtiqueta)
        Me.Name = "cntCombo"
        Me.Size = New System.Drawing.Size(219, 31)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents cbCombo00 As ComboBox
    Private WithEvents lEtiqueta As Label
    Private WithEvents bAbre As Button
End Class
