<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupoFiltroSenalPropiedades
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lsbListadoFiltros As System.Windows.Forms.ListBox
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdAnade As System.Windows.Forms.Button
    Friend WithEvents tltAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents cmdPropiedades As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGrupoFiltroSenalPropiedades))
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.lsbListadoFiltros = New System.Windows.Forms.ListBox
        Me.cmdBorrar = New System.Windows.Forms.Button
        Me.cmdAnade = New System.Windows.Forms.Button
        Me.tltAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPropiedades = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 138)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(542, 3)
        Me.lblEtiqueta01.TabIndex = 4
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(460, 146)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'lsbListadoFiltros
        '
        Me.lsbListadoFiltros.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbListadoFiltros.ItemHeight = 14
        Me.lsbListadoFiltros.Location = New System.Drawing.Point(6, 4)
        Me.lsbListadoFiltros.Name = "lsbListadoFiltros"
        Me.lsbListadoFiltros.Size = New System.Drawing.Size(514, 130)
        Me.lsbListadoFiltros.TabIndex = 0
        '
        'cmdBorrar
        '
        Me.cmdBorrar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdBorrar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBorrar.Image = CType(resources.GetObject("cmdBorrar.Image"), System.Drawing.Image)
        Me.cmdBorrar.Location = New System.Drawing.Point(524, 34)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(26, 26)
        Me.cmdBorrar.TabIndex = 2
        Me.tltAyuda.SetToolTip(Me.cmdBorrar, "Eliminar Filtro")
        '
        'cmdAnade
        '
        Me.cmdAnade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdAnade.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnade.Image = CType(resources.GetObject("cmdAnade.Image"), System.Drawing.Image)
        Me.cmdAnade.Location = New System.Drawing.Point(524, 4)
        Me.cmdAnade.Name = "cmdAnade"
        Me.cmdAnade.Size = New System.Drawing.Size(26, 26)
        Me.cmdAnade.TabIndex = 1
        Me.tltAyuda.SetToolTip(Me.cmdAnade, "Nuevo Filtro")
        '
        'cmdPropiedades
        '
        Me.cmdPropiedades.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdPropiedades.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPropiedades.Image = CType(resources.GetObject("cmdPropiedades.Image"), System.Drawing.Image)
        Me.cmdPropiedades.Location = New System.Drawing.Point(524, 64)
        Me.cmdPropiedades.Name = "cmdPropiedades"
        Me.cmdPropiedades.Size = New System.Drawing.Size(26, 26)
        Me.cmdPropiedades.TabIndex = 3
        Me.tltAyuda.SetToolTip(Me.cmdPropiedades, "Información del Filtro")
        '
        'frmGrupoFiltroSenalPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(556, 175)
        Me.Controls.Add(Me.cmdPropiedades)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdAnade)
        Me.Controls.Add(Me.lsbListadoFiltros)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGrupoFiltroSenalPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades del Grupo de Filtros"
        Me.ResumeLayout(False)

    End Sub
End Class
