<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropiedadesImpresionPagina
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents cmdAceptar As System.Windows.Forms.Button
	Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
	Friend WithEvents lblEtiqueta02 As System.Windows.Forms.Label
	Friend WithEvents gbMarco01 As System.Windows.Forms.GroupBox
	Friend WithEvents gbMarco04 As System.Windows.Forms.GroupBox
	Friend WithEvents cboGraficosPagina As System.Windows.Forms.ComboBox
	Friend WithEvents gbMarco05 As System.Windows.Forms.GroupBox
	Friend WithEvents lblImpresora As System.Windows.Forms.Label
	Friend WithEvents cmdCambiaImpresora As System.Windows.Forms.Button
	Friend WithEvents cmdCambiaPapel As System.Windows.Forms.Button
	Friend WithEvents lblTipoPapel As System.Windows.Forms.Label
	Friend WithEvents cmdCancelar As System.Windows.Forms.Button
#End Region
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPropiedadesImpresionPagina))
		Me.lblEtiqueta01 = New System.Windows.Forms.Label
		Me.cmdAceptar = New System.Windows.Forms.Button
		Me.lblEtiqueta02 = New System.Windows.Forms.Label
		Me.gbMarco01 = New System.Windows.Forms.GroupBox
		Me.lblTipoPapel = New System.Windows.Forms.Label
		Me.cmdCambiaPapel = New System.Windows.Forms.Button
		Me.gbMarco04 = New System.Windows.Forms.GroupBox
		Me.cboGraficosPagina = New System.Windows.Forms.ComboBox
		Me.gbMarco05 = New System.Windows.Forms.GroupBox
		Me.cmdCambiaImpresora = New System.Windows.Forms.Button
		Me.lblImpresora = New System.Windows.Forms.Label
		Me.cmdCancelar = New System.Windows.Forms.Button
		Me.gbMarco01.SuspendLayout()
		Me.gbMarco04.SuspendLayout()
		Me.gbMarco05.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblEtiqueta01
		'
		Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.lblEtiqueta01.Location = New System.Drawing.Point(13, 116)
		Me.lblEtiqueta01.Name = "lblEtiqueta01"
		Me.lblEtiqueta01.Size = New System.Drawing.Size(425, 3)
		Me.lblEtiqueta01.TabIndex = 3
		Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdAceptar
		'
		Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdAceptar.Location = New System.Drawing.Point(256, 128)
		Me.cmdAceptar.Name = "cmdAceptar"
		Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
		Me.cmdAceptar.TabIndex = 4
		Me.cmdAceptar.Text = "&Aceptar"
		'
		'lblEtiqueta02
		'
		Me.lblEtiqueta02.BackColor = System.Drawing.SystemColors.Control
		Me.lblEtiqueta02.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEtiqueta02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEtiqueta02.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEtiqueta02.Location = New System.Drawing.Point(6, 24)
		Me.lblEtiqueta02.Name = "lblEtiqueta02"
		Me.lblEtiqueta02.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEtiqueta02.Size = New System.Drawing.Size(40, 16)
		Me.lblEtiqueta02.TabIndex = 0
		Me.lblEtiqueta02.Text = "Tipo:"
		Me.lblEtiqueta02.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'gbMarco01
		'
		Me.gbMarco01.Controls.Add(Me.lblTipoPapel)
		Me.gbMarco01.Controls.Add(Me.cmdCambiaPapel)
		Me.gbMarco01.Controls.Add(Me.lblEtiqueta02)
		Me.gbMarco01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.gbMarco01.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbMarco01.Location = New System.Drawing.Point(12, 60)
		Me.gbMarco01.Name = "gbMarco01"
		Me.gbMarco01.Size = New System.Drawing.Size(320, 50)
		Me.gbMarco01.TabIndex = 1
		Me.gbMarco01.TabStop = False
		Me.gbMarco01.Text = "Papel"
		'
		'lblTipoPapel
		'
		Me.lblTipoPapel.BackColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.lblTipoPapel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTipoPapel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTipoPapel.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblTipoPapel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblTipoPapel.Location = New System.Drawing.Point(48, 22)
		Me.lblTipoPapel.Name = "lblTipoPapel"
		Me.lblTipoPapel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTipoPapel.Size = New System.Drawing.Size(234, 20)
		Me.lblTipoPapel.TabIndex = 1
		Me.lblTipoPapel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdCambiaPapel
		'
		Me.cmdCambiaPapel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdCambiaPapel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCambiaPapel.Image = CType(resources.GetObject("cmdCambiaPapel.Image"), System.Drawing.Image)
		Me.cmdCambiaPapel.Location = New System.Drawing.Point(288, 20)
		Me.cmdCambiaPapel.Name = "cmdCambiaPapel"
		Me.cmdCambiaPapel.Size = New System.Drawing.Size(26, 24)
		Me.cmdCambiaPapel.TabIndex = 2
		'
		'gbMarco04
		'
		Me.gbMarco04.Controls.Add(Me.cboGraficosPagina)
		Me.gbMarco04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.gbMarco04.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbMarco04.Location = New System.Drawing.Point(336, 60)
		Me.gbMarco04.Name = "gbMarco04"
		Me.gbMarco04.Size = New System.Drawing.Size(100, 50)
		Me.gbMarco04.TabIndex = 2
		Me.gbMarco04.TabStop = False
		Me.gbMarco04.Text = "Graf. Página"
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
		'gbMarco05
		'
		Me.gbMarco05.Controls.Add(Me.cmdCambiaImpresora)
		Me.gbMarco05.Controls.Add(Me.lblImpresora)
		Me.gbMarco05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.gbMarco05.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbMarco05.Location = New System.Drawing.Point(12, 4)
		Me.gbMarco05.Name = "gbMarco05"
		Me.gbMarco05.Size = New System.Drawing.Size(424, 50)
		Me.gbMarco05.TabIndex = 0
		Me.gbMarco05.TabStop = False
		Me.gbMarco05.Text = "Impresora"
		'
		'cmdCambiaImpresora
		'
		Me.cmdCambiaImpresora.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdCambiaImpresora.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCambiaImpresora.Image = CType(resources.GetObject("cmdCambiaImpresora.Image"), System.Drawing.Image)
		Me.cmdCambiaImpresora.Location = New System.Drawing.Point(386, 22)
		Me.cmdCambiaImpresora.Name = "cmdCambiaImpresora"
		Me.cmdCambiaImpresora.Size = New System.Drawing.Size(26, 24)
		Me.cmdCambiaImpresora.TabIndex = 1
		'
		'lblImpresora
		'
		Me.lblImpresora.BackColor = System.Drawing.SystemColors.ActiveCaptionText
		Me.lblImpresora.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblImpresora.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblImpresora.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblImpresora.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblImpresora.Location = New System.Drawing.Point(8, 24)
		Me.lblImpresora.Name = "lblImpresora"
		Me.lblImpresora.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblImpresora.Size = New System.Drawing.Size(372, 20)
		Me.lblImpresora.TabIndex = 0
		Me.lblImpresora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cmdCancelar
		'
		Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancelar.Location = New System.Drawing.Point(348, 128)
		Me.cmdCancelar.Name = "cmdCancelar"
		Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
		Me.cmdCancelar.TabIndex = 5
		Me.cmdCancelar.Text = "&Cancelar"
		'
		'frmPropiedadesImpresionPagina
		'
		Me.AcceptButton = Me.cmdAceptar
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.cmdCancelar
		Me.ClientSize = New System.Drawing.Size(442, 159)
		Me.Controls.Add(Me.cmdCancelar)
		Me.Controls.Add(Me.gbMarco05)
		Me.Controls.Add(Me.gbMarco04)
		Me.Controls.Add(Me.gbMarco01)
		Me.Controls.Add(Me.lblEtiqueta01)
		Me.Controls.Add(Me.cmdAceptar)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPropiedadesImpresionPagina"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Propiedades Impresión"
		Me.gbMarco01.ResumeLayout(False)
		Me.gbMarco04.ResumeLayout(False)
		Me.gbMarco05.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
