<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneradorPropiedades
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneradorPropiedades))
        Me.fraMarco01 = New System.Windows.Forms.GroupBox
        Me.lblEtiqueta07 = New System.Windows.Forms.Label
        Me.txtRetardoPrimerPulso = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPulsosAnchoRafagaParadaSG = New System.Windows.Forms.TextBox
        Me.lblEtiqueta05 = New System.Windows.Forms.Label
        Me.txtPulsosAnchoRafagaActivaSG = New System.Windows.Forms.TextBox
        Me.lblEtiqueta03 = New System.Windows.Forms.Label
        Me.txtPulsosAchoEnSg = New System.Windows.Forms.TextBox
        Me.lblEtiqueta02 = New System.Windows.Forms.Label
        Me.txtPulsosNumeroSegundo = New System.Windows.Forms.TextBox
        Me.fraMarco00 = New System.Windows.Forms.GroupBox
        Me.txtUnidadFinal = New System.Windows.Forms.TextBox
        Me.txtUnidadInicial = New System.Windows.Forms.TextBox
        Me.fraMarco03 = New System.Windows.Forms.GroupBox
        Me.cmdColorTrazo = New System.Windows.Forms.Button
        Me.lblColorTrazo = New System.Windows.Forms.Label
        Me.lblEtiqueta04 = New System.Windows.Forms.Label
        Me.lblEtiqueta06 = New System.Windows.Forms.Label
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.fraMarco01.SuspendLayout()
        Me.fraMarco00.SuspendLayout()
        Me.fraMarco03.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMarco01
        '
        Me.fraMarco01.Controls.Add(Me.lblEtiqueta07)
        Me.fraMarco01.Controls.Add(Me.txtRetardoPrimerPulso)
        Me.fraMarco01.Controls.Add(Me.Label1)
        Me.fraMarco01.Controls.Add(Me.txtPulsosAnchoRafagaParadaSG)
        Me.fraMarco01.Controls.Add(Me.lblEtiqueta05)
        Me.fraMarco01.Controls.Add(Me.txtPulsosAnchoRafagaActivaSG)
        Me.fraMarco01.Controls.Add(Me.lblEtiqueta03)
        Me.fraMarco01.Controls.Add(Me.txtPulsosAchoEnSg)
        Me.fraMarco01.Controls.Add(Me.lblEtiqueta02)
        Me.fraMarco01.Controls.Add(Me.txtPulsosNumeroSegundo)
        Me.fraMarco01.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco01.Location = New System.Drawing.Point(8, 90)
        Me.fraMarco01.Name = "fraMarco01"
        Me.fraMarco01.Size = New System.Drawing.Size(282, 148)
        Me.fraMarco01.TabIndex = 12
        Me.fraMarco01.TabStop = False
        Me.fraMarco01.Text = "Señal"
        '
        'lblEtiqueta07
        '
        Me.lblEtiqueta07.Location = New System.Drawing.Point(6, 46)
        Me.lblEtiqueta07.Name = "lblEtiqueta07"
        Me.lblEtiqueta07.Size = New System.Drawing.Size(168, 18)
        Me.lblEtiqueta07.TabIndex = 9
        Me.lblEtiqueta07.Text = "Retardo Primer Pulso (Sg):"
        Me.lblEtiqueta07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRetardoPrimerPulso
        '
        Me.txtRetardoPrimerPulso.Location = New System.Drawing.Point(176, 44)
        Me.txtRetardoPrimerPulso.Name = "txtRetardoPrimerPulso"
        Me.txtRetardoPrimerPulso.Size = New System.Drawing.Size(82, 23)
        Me.txtRetardoPrimerPulso.TabIndex = 8
        Me.txtRetardoPrimerPulso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Ancho Ráfaga Parada (Sg):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPulsosAnchoRafagaParadaSG
        '
        Me.txtPulsosAnchoRafagaParadaSG.Location = New System.Drawing.Point(176, 116)
        Me.txtPulsosAnchoRafagaParadaSG.Name = "txtPulsosAnchoRafagaParadaSG"
        Me.txtPulsosAnchoRafagaParadaSG.Size = New System.Drawing.Size(82, 23)
        Me.txtPulsosAnchoRafagaParadaSG.TabIndex = 6
        Me.txtPulsosAnchoRafagaParadaSG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEtiqueta05
        '
        Me.lblEtiqueta05.Location = New System.Drawing.Point(6, 94)
        Me.lblEtiqueta05.Name = "lblEtiqueta05"
        Me.lblEtiqueta05.Size = New System.Drawing.Size(166, 18)
        Me.lblEtiqueta05.TabIndex = 5
        Me.lblEtiqueta05.Text = "Ancho Ráfaga Activa (Sg):"
        Me.lblEtiqueta05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPulsosAnchoRafagaActivaSG
        '
        Me.txtPulsosAnchoRafagaActivaSG.Location = New System.Drawing.Point(176, 92)
        Me.txtPulsosAnchoRafagaActivaSG.Name = "txtPulsosAnchoRafagaActivaSG"
        Me.txtPulsosAnchoRafagaActivaSG.Size = New System.Drawing.Size(82, 23)
        Me.txtPulsosAnchoRafagaActivaSG.TabIndex = 4
        Me.txtPulsosAnchoRafagaActivaSG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEtiqueta03
        '
        Me.lblEtiqueta03.Location = New System.Drawing.Point(40, 70)
        Me.lblEtiqueta03.Name = "lblEtiqueta03"
        Me.lblEtiqueta03.Size = New System.Drawing.Size(134, 18)
        Me.lblEtiqueta03.TabIndex = 3
        Me.lblEtiqueta03.Text = "Ancho Pulso (Sg):"
        Me.lblEtiqueta03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPulsosAchoEnSg
        '
        Me.txtPulsosAchoEnSg.Location = New System.Drawing.Point(176, 68)
        Me.txtPulsosAchoEnSg.Name = "txtPulsosAchoEnSg"
        Me.txtPulsosAchoEnSg.Size = New System.Drawing.Size(82, 23)
        Me.txtPulsosAchoEnSg.TabIndex = 2
        Me.txtPulsosAchoEnSg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEtiqueta02
        '
        Me.lblEtiqueta02.Location = New System.Drawing.Point(40, 22)
        Me.lblEtiqueta02.Name = "lblEtiqueta02"
        Me.lblEtiqueta02.Size = New System.Drawing.Size(134, 18)
        Me.lblEtiqueta02.TabIndex = 1
        Me.lblEtiqueta02.Text = "Nº Pulsos/Sg:"
        Me.lblEtiqueta02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPulsosNumeroSegundo
        '
        Me.txtPulsosNumeroSegundo.Location = New System.Drawing.Point(176, 20)
        Me.txtPulsosNumeroSegundo.Name = "txtPulsosNumeroSegundo"
        Me.txtPulsosNumeroSegundo.Size = New System.Drawing.Size(82, 23)
        Me.txtPulsosNumeroSegundo.TabIndex = 0
        Me.txtPulsosNumeroSegundo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraMarco00
        '
        Me.fraMarco00.Controls.Add(Me.txtUnidadFinal)
        Me.fraMarco00.Controls.Add(Me.txtUnidadInicial)
        Me.fraMarco00.Controls.Add(Me.fraMarco03)
        Me.fraMarco00.Controls.Add(Me.lblEtiqueta04)
        Me.fraMarco00.Controls.Add(Me.lblEtiqueta06)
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
        Me.lblEtiqueta04.Location = New System.Drawing.Point(97, 23)
        Me.lblEtiqueta04.Name = "lblEtiqueta04"
        Me.lblEtiqueta04.Size = New System.Drawing.Size(132, 18)
        Me.lblEtiqueta04.TabIndex = 4
        Me.lblEtiqueta04.Text = "Unidad Inicial (mSg):"
        Me.lblEtiqueta04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta06
        '
        Me.lblEtiqueta06.Location = New System.Drawing.Point(97, 51)
        Me.lblEtiqueta06.Name = "lblEtiqueta06"
        Me.lblEtiqueta06.Size = New System.Drawing.Size(132, 18)
        Me.lblEtiqueta06.TabIndex = 6
        Me.lblEtiqueta06.Text = "Unidad Final (mSg):"
        Me.lblEtiqueta06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(204, 254)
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
        Me.lblEtiqueta01.Location = New System.Drawing.Point(8, 246)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(282, 3)
        Me.lblEtiqueta01.TabIndex = 18
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(116, 254)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 16
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'frmGeneradorPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(298, 288)
        Me.Controls.Add(Me.fraMarco01)
        Me.Controls.Add(Me.fraMarco00)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGeneradorPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Generador"
        Me.fraMarco01.ResumeLayout(False)
        Me.fraMarco01.PerformLayout()
        Me.fraMarco00.ResumeLayout(False)
        Me.fraMarco00.PerformLayout()
        Me.fraMarco03.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarco00 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents txtPulsosNumeroSegundo As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta02 As System.Windows.Forms.Label
    Friend WithEvents txtPulsosAchoEnSg As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta03 As System.Windows.Forms.Label
    Friend WithEvents fraMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdColorTrazo As System.Windows.Forms.Button
    Friend WithEvents lblColorTrazo As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta04 As System.Windows.Forms.Label
    Friend WithEvents txtUnidadInicial As System.Windows.Forms.TextBox
    Friend WithEvents txtUnidadFinal As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta06 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta05 As System.Windows.Forms.Label
    Friend WithEvents txtPulsosAnchoRafagaActivaSG As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPulsosAnchoRafagaParadaSG As System.Windows.Forms.TextBox
    Friend WithEvents lblEtiqueta07 As System.Windows.Forms.Label
    Friend WithEvents txtRetardoPrimerPulso As System.Windows.Forms.TextBox
End Class
