<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistroPropiedades
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fraMarco00 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents fraMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorTrazo As System.Windows.Forms.Button
    Friend WithEvents lblColorTrazo As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta04 As System.Windows.Forms.Label
    Friend WithEvents txtUnidadInicial As System.Windows.Forms.TextBox
    Friend WithEvents txtUnidadFinal As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta02 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistroPropiedades))
        Me.fraMarco00 = New System.Windows.Forms.GroupBox
        Me.txtUnidadFinal = New System.Windows.Forms.TextBox
        Me.txtUnidadInicial = New System.Windows.Forms.TextBox
        Me.fraMarco03 = New System.Windows.Forms.GroupBox
        Me.cmdColorTrazo = New System.Windows.Forms.Button
        Me.lblColorTrazo = New System.Windows.Forms.Label
        Me.lblEtiqueta04 = New System.Windows.Forms.Label
        Me.lblEtiqueta02 = New System.Windows.Forms.Label
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.fraMarco00.SuspendLayout()
        Me.fraMarco03.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMarco00
        '
        Me.fraMarco00.Controls.Add(Me.txtUnidadFinal)
        Me.fraMarco00.Controls.Add(Me.txtUnidadInicial)
        Me.fraMarco00.Controls.Add(Me.fraMarco03)
        Me.fraMarco00.Controls.Add(Me.lblEtiqueta04)
        Me.fraMarco00.Controls.Add(Me.lblEtiqueta02)
        Me.fraMarco00.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco00.Location = New System.Drawing.Point(6, 6)
        Me.fraMarco00.Name = "fraMarco00"
        Me.fraMarco00.Size = New System.Drawing.Size(284, 80)
        Me.fraMarco00.TabIndex = 11
        Me.fraMarco00.TabStop = False
        Me.fraMarco00.Text = "Visualización"
        '
        'txtUnidadFinal
        '
        Me.txtUnidadFinal.Location = New System.Drawing.Point(230, 48)
        Me.txtUnidadFinal.Name = "txtUnidadFinal"
        Me.txtUnidadFinal.Size = New System.Drawing.Size(46, 23)
        Me.txtUnidadFinal.TabIndex = 5
        Me.txtUnidadFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUnidadInicial
        '
        Me.txtUnidadInicial.Location = New System.Drawing.Point(230, 20)
        Me.txtUnidadInicial.Name = "txtUnidadInicial"
        Me.txtUnidadInicial.Size = New System.Drawing.Size(46, 23)
        Me.txtUnidadInicial.TabIndex = 3
        Me.txtUnidadInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraMarco03
        '
        Me.fraMarco03.Controls.Add(Me.cmdColorTrazo)
        Me.fraMarco03.Controls.Add(Me.lblColorTrazo)
        Me.fraMarco03.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco03.Location = New System.Drawing.Point(10, 22)
        Me.fraMarco03.Name = "fraMarco03"
        Me.fraMarco03.Size = New System.Drawing.Size(90, 50)
        Me.fraMarco03.TabIndex = 2
        Me.fraMarco03.TabStop = False
        Me.fraMarco03.Text = "Color Trazo"
        '
        'cmdColorTrazo
        '
        Me.cmdColorTrazo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColorTrazo.Image = CType(resources.GetObject("cmdColorTrazo.Image"), System.Drawing.Image)
        Me.cmdColorTrazo.Location = New System.Drawing.Point(56, 22)
        Me.cmdColorTrazo.Name = "cmdColorTrazo"
        Me.cmdColorTrazo.Size = New System.Drawing.Size(26, 20)
        Me.cmdColorTrazo.TabIndex = 1
        '
        'lblColorTrazo
        '
        Me.lblColorTrazo.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblColorTrazo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorTrazo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColorTrazo.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblColorTrazo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblColorTrazo.Location = New System.Drawing.Point(8, 22)
        Me.lblColorTrazo.Name = "lblColorTrazo"
        Me.lblColorTrazo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorTrazo.Size = New System.Drawing.Size(40, 18)
        Me.lblColorTrazo.TabIndex = 0
        Me.lblColorTrazo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEtiqueta04
        '
        Me.lblEtiqueta04.Location = New System.Drawing.Point(94, 24)
        Me.lblEtiqueta04.Name = "lblEtiqueta04"
        Me.lblEtiqueta04.Size = New System.Drawing.Size(132, 18)
        Me.lblEtiqueta04.TabIndex = 4
        Me.lblEtiqueta04.Text = "Unidad Inicial (mSg):"
        Me.lblEtiqueta04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta02
        '
        Me.lblEtiqueta02.Location = New System.Drawing.Point(94, 52)
        Me.lblEtiqueta02.Name = "lblEtiqueta02"
        Me.lblEtiqueta02.Size = New System.Drawing.Size(132, 18)
        Me.lblEtiqueta02.TabIndex = 6
        Me.lblEtiqueta02.Text = "Unidad Final (mSg):"
        Me.lblEtiqueta02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(202, 100)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 17
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(8, 92)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(282, 3)
        Me.lblEtiqueta01.TabIndex = 18
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(114, 100)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 16
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'frmRegistroPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(298, 132)
        Me.Controls.Add(Me.fraMarco00)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegistroPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Registro"
        Me.fraMarco00.ResumeLayout(False)
        Me.fraMarco00.PerformLayout()
        Me.fraMarco03.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
