<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaginaGrupoDatos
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
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cntPagina As V10_LibControlesVB.cntCombo
    Friend WithEvents cntGrafico As V10_LibControlesVB.cntCombo
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPaginaGrupoDatos))
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cntPagina = New V10_LibControlesVB.cntCombo
        Me.cntGrafico = New V10_LibControlesVB.cntCombo
        Me.SuspendLayout()
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(14, 62)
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
        Me.cmdAceptar.Location = New System.Drawing.Point(244, 71)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cntPagina
        '
        Me.cntPagina.BackColor = System.Drawing.SystemColors.Control
        Me.cntPagina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntPagina.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntPagina.Location = New System.Drawing.Point(14, 4)
        Me.cntPagina.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntPagina.Name = "cntPagina"
        Me.cntPagina.proAutoSize = True
        Me.cntPagina.proBotonActivo = True
        Me.cntPagina.proBotonVisible = False
        Me.cntPagina.proEtiqueta = "Página"
        Me.cntPagina.SelectedIndex = -1
        Me.cntPagina.Size = New System.Drawing.Size(318, 24)
        Me.cntPagina.TabIndex = 10
        '
        'cntGrafico
        '
        Me.cntGrafico.BackColor = System.Drawing.SystemColors.Control
        Me.cntGrafico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntGrafico.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGrafico.Location = New System.Drawing.Point(14, 34)
        Me.cntGrafico.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntGrafico.Name = "cntGrafico"
        Me.cntGrafico.proAutoSize = True
        Me.cntGrafico.proBotonActivo = True
        Me.cntGrafico.proBotonVisible = True
        Me.cntGrafico.proEtiqueta = "Gráfico"
        Me.cntGrafico.SelectedIndex = -1
        Me.cntGrafico.Size = New System.Drawing.Size(318, 24)
        Me.cntGrafico.TabIndex = 11
        '
        'frmPaginaGrupoDatos
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(340, 105)
        Me.Controls.Add(Me.cntGrafico)
        Me.Controls.Add(Me.cntPagina)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaginaGrupoDatos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos de los Gráficos del Grupo"
        Me.ResumeLayout(False)

    End Sub

End Class
