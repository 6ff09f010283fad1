<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrupoFiltroSenalNuevo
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

    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents fraMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFiltro As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGrupoFiltroSenalNuevo))
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.fraMarco03 = New System.Windows.Forms.GroupBox
        Me.cboFiltro = New System.Windows.Forms.ComboBox
        Me.fraMarco03.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(306, 80)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(8, 70)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(384, 3)
        Me.lblEtiqueta01.TabIndex = 8
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(214, 80)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'fraMarco03
        '
        Me.fraMarco03.Controls.Add(Me.cboFiltro)
        Me.fraMarco03.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMarco03.Location = New System.Drawing.Point(8, 8)
        Me.fraMarco03.Name = "fraMarco03"
        Me.fraMarco03.Size = New System.Drawing.Size(386, 50)
        Me.fraMarco03.TabIndex = 3
        Me.fraMarco03.TabStop = False
        Me.fraMarco03.Text = "Tipo"
        '
        'cboFiltro
        '
        Me.cboFiltro.BackColor = System.Drawing.SystemColors.Window
        Me.cboFiltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFiltro.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFiltro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFiltro.ItemHeight = 15
        Me.cboFiltro.Location = New System.Drawing.Point(8, 20)
        Me.cboFiltro.Name = "cboFiltro"
        Me.cboFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFiltro.Size = New System.Drawing.Size(374, 23)
        Me.cboFiltro.TabIndex = 0
        '
        'frmGrupoFiltroSenalNuevo
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(402, 111)
        Me.Controls.Add(Me.fraMarco03)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.lblEtiqueta01)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGrupoFiltroSenalNuevo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nuevo Filtro"
        Me.fraMarco03.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
