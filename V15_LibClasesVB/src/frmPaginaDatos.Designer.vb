Partial Class frmPaginaDatos
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cntGrafico As V10_LibControlesVB.cntComboImagen
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaginaDatos))
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cntGrafico = New V10_LibControlesVB.cntComboImagen
        Me.SuspendLayout()
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(14, 44)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(318, 2)
        Me.lblEtiqueta01.TabIndex = 1
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(244, 52)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cntGrafico
        '
        Me.cntGrafico.BackColor = System.Drawing.SystemColors.Control
        Me.cntGrafico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntGrafico.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGrafico.Location = New System.Drawing.Point(14, 13)
        Me.cntGrafico.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntGrafico.Name = "cntGrafico"
        Me.cntGrafico.proAutoSize = True
        Me.cntGrafico.proBotonActivo = True
        Me.cntGrafico.proBotonVisible = True
        Me.cntGrafico.proEtiqueta = "Gráfico"
        Me.cntGrafico.SelectedIndex = CType(-1, Short)
        Me.cntGrafico.Size = New System.Drawing.Size(318, 22)
        Me.cntGrafico.TabIndex = 0
        '
        'frmPaginaDatos
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(340, 85)
        Me.Controls.Add(Me.cntGrafico)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaginaDatos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos de los Gráficos de la Página"
        Me.ResumeLayout(False)

    End Sub
End Class
