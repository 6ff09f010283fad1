<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cntComboImagen
    Inherits System.Windows.Forms.UserControl

    'UserControl invalida a Dispose para limpiar la lista de componentes.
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntComboImagen))
    Me.bAbre = New System.Windows.Forms.Button()
    Me.lEtiqueta = New System.Windows.Forms.Label()
    Me.bDespliega = New System.Windows.Forms.Button()
    Me.pbValorActual = New System.Windows.Forms.PictureBox()
    Me.vsbNavegacion = New System.Windows.Forms.VScrollBar()
    Me.pbItem1 = New System.Windows.Forms.PictureBox()
    Me.pbItem2 = New System.Windows.Forms.PictureBox()
    Me.pbItem3 = New System.Windows.Forms.PictureBox()
    Me.pbFondo = New System.Windows.Forms.PictureBox()
    CType(Me.pbValorActual, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pbFondo, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'bAbre
    '
    Me.bAbre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.bAbre.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.bAbre.Image = CType(resources.GetObject("bAbre.Image"), System.Drawing.Image)
    Me.bAbre.Location = New System.Drawing.Point(177, 7)
    Me.bAbre.Name = "bAbre"
    Me.bAbre.Size = New System.Drawing.Size(26, 22)
    Me.bAbre.TabIndex = 5
    '
    'lEtiqueta
    '
    Me.lEtiqueta.AutoSize = True
    Me.lEtiqueta.Location = New System.Drawing.Point(3, 10)
    Me.lEtiqueta.Name = "lEtiqueta"
    Me.lEtiqueta.Size = New System.Drawing.Size(48, 13)
    Me.lEtiqueta.TabIndex = 3
    Me.lEtiqueta.Text = "lEtiqueta"
    '
    'bDespliega
    '
    Me.bDespliega.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.bDespliega.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.bDespliega.Image = CType(resources.GetObject("bDespliega.Image"), System.Drawing.Image)
    Me.bDespliega.Location = New System.Drawing.Point(159, 7)
    Me.bDespliega.Name = "bDespliega"
    Me.bDespliega.Size = New System.Drawing.Size(20, 22)
    Me.bDespliega.TabIndex = 6
    '
    'pbValorActual
    '
    Me.pbValorActual.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.pbValorActual.Location = New System.Drawing.Point(56, 7)
    Me.pbValorActual.Name = "pbValorActual"
    Me.pbValorActual.Size = New System.Drawing.Size(97, 22)
    Me.pbValorActual.TabIndex = 7
    Me.pbValorActual.TabStop = False
    '
    'vsbNavegacion
    '
    Me.vsbNavegacion.LargeChange = 1
    Me.vsbNavegacion.Location = New System.Drawing.Point(159, 30)
    Me.vsbNavegacion.Maximum = 8
    Me.vsbNavegacion.Name = "vsbNavegacion"
    Me.vsbNavegacion.Size = New System.Drawing.Size(19, 66)
    Me.vsbNavegacion.TabIndex = 8
    Me.vsbNavegacion.Visible = False
    '
    'pbItem1
    '
    Me.pbItem1.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.pbItem1.Location = New System.Drawing.Point(57, 30)
    Me.pbItem1.Name = "pbItem1"
    Me.pbItem1.Size = New System.Drawing.Size(95, 22)
    Me.pbItem1.TabIndex = 9
    Me.pbItem1.TabStop = False
    Me.pbItem1.Visible = False
    '
    'pbItem2
    '
    Me.pbItem2.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.pbItem2.Location = New System.Drawing.Point(57, 52)
    Me.pbItem2.Name = "pbItem2"
    Me.pbItem2.Size = New System.Drawing.Size(95, 22)
    Me.pbItem2.TabIndex = 10
    Me.pbItem2.TabStop = False
    Me.pbItem2.Visible = False
    '
    'pbItem3
    '
    Me.pbItem3.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.pbItem3.Location = New System.Drawing.Point(57, 74)
    Me.pbItem3.Name = "pbItem3"
    Me.pbItem3.Size = New System.Drawing.Size(95, 22)
    Me.pbItem3.TabIndex = 11
    Me.pbItem3.TabStop = False
    Me.pbItem3.Visible = False
    '
    'pbFondo
    '
    Me.pbFondo.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.pbFondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.pbFondo.Location = New System.Drawing.Point(56, 29)
    Me.pbFondo.Name = "pbFondo"
    Me.pbFondo.Size = New System.Drawing.Size(123, 68)
    Me.pbFondo.TabIndex = 12
    Me.pbFondo.TabStop = False
    Me.pbFondo.Visible = False
    '
    'cntComboImagen
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.Controls.Add(Me.pbItem3)
    Me.Controls.Add(Me.pbItem2)
    Me.Controls.Add(Me.pbItem1)
    Me.Controls.Add(Me.vsbNavegacion)
    Me.Controls.Add(Me.pbValorActual)
    Me.Controls.Add(Me.bDespliega)
    Me.Controls.Add(Me.bAbre)
    Me.Controls.Add(Me.lEtiqueta)
    Me.Controls.Add(Me.pbFondo)
    Me.Name = "cntComboImagen"
    Me.Size = New System.Drawing.Size(206, 104)
    CType(Me.pbValorActual, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pbFondo, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Private WithEvents bAbre As System.Windows.Forms.Button
    Private WithEvents lEtiqueta As System.Windows.Forms.Label
    Private WithEvents bDespliega As System.Windows.Forms.Button
    Friend WithEvents pbValorActual As System.Windows.Forms.PictureBox
    Friend WithEvents vsbNavegacion As System.Windows.Forms.VScrollBar
    Friend WithEvents pbItem1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbItem2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbItem3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbFondo As System.Windows.Forms.PictureBox

End Class
