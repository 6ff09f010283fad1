Partial Class frmPaginaGrupoPropiedades
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cboGraficosPagina As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents fraMarco00 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents cboGrafico As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPagina As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaginaGrupoPropiedades))
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.fraMarco00 = New System.Windows.Forms.GroupBox
        Me.cboGraficosPagina = New System.Windows.Forms.ComboBox
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.fraMarco01 = New System.Windows.Forms.GroupBox
        Me.cmdPagina = New System.Windows.Forms.Button
        Me.cboGrafico = New System.Windows.Forms.ComboBox
        Me.fraMarco00.SuspendLayout()
        Me.fraMarco01.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(14, 68)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(420, 3)
        Me.lblEtiqueta01.TabIndex = 2
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(254, 80)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 3
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'fraMarco00
        '
        Me.fraMarco00.Controls.Add(Me.cboGraficosPagina)
        Me.fraMarco00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraMarco00.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco00.Location = New System.Drawing.Point(336, 8)
        Me.fraMarco00.Name = "fraMarco00"
        Me.fraMarco00.Size = New System.Drawing.Size(98, 50)
        Me.fraMarco00.TabIndex = 1
        Me.fraMarco00.TabStop = False
        Me.fraMarco00.Text = "Graf. Página"
        '
        'cboGraficosPagina
        '
        Me.cboGraficosPagina.BackColor = System.Drawing.SystemColors.Window
        Me.cboGraficosPagina.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGraficosPagina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGraficosPagina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboGraficosPagina.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGraficosPagina.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGraficosPagina.ItemHeight = 14
        Me.cboGraficosPagina.Location = New System.Drawing.Point(16, 20)
        Me.cboGraficosPagina.Name = "cboGraficosPagina"
        Me.cboGraficosPagina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGraficosPagina.Size = New System.Drawing.Size(66, 22)
        Me.cboGraficosPagina.TabIndex = 0
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(346, 80)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'fraMarco01
        '
        Me.fraMarco01.Controls.Add(Me.cmdPagina)
        Me.fraMarco01.Controls.Add(Me.cboGrafico)
        Me.fraMarco01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraMarco01.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco01.Location = New System.Drawing.Point(12, 8)
        Me.fraMarco01.Name = "fraMarco01"
        Me.fraMarco01.Size = New System.Drawing.Size(320, 50)
        Me.fraMarco01.TabIndex = 0
        Me.fraMarco01.TabStop = False
        Me.fraMarco01.Text = "Propiedades Página"
        '
        'cmdPagina
        '
        Me.cmdPagina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPagina.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPagina.Image = CType(resources.GetObject("cmdPagina.Image"), System.Drawing.Image)
        Me.cmdPagina.Location = New System.Drawing.Point(278, 20)
        Me.cmdPagina.Name = "cmdPagina"
        Me.cmdPagina.Size = New System.Drawing.Size(26, 24)
        Me.cmdPagina.TabIndex = 1
        '
        'cboGrafico
        '
        Me.cboGrafico.BackColor = System.Drawing.SystemColors.Window
        Me.cboGrafico.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrafico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboGrafico.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGrafico.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGrafico.ItemHeight = 14
        Me.cboGrafico.Location = New System.Drawing.Point(16, 20)
        Me.cboGrafico.Name = "cboGrafico"
        Me.cboGrafico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGrafico.Size = New System.Drawing.Size(256, 22)
        Me.cboGrafico.TabIndex = 0
        '
        'frmPaginaGrupoPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(442, 111)
        Me.Controls.Add(Me.fraMarco01)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.fraMarco00)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaginaGrupoPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Grupo Página"
        Me.fraMarco00.ResumeLayout(False)
        Me.fraMarco01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
