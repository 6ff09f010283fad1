<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDispositivoGrabacionPropiedades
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
    Friend WithEvents lblFichero As System.Windows.Forms.Label
    Friend WithEvents txtFichero As System.Windows.Forms.TextBox
    Friend WithEvents cmdFichero As System.Windows.Forms.Button
    Friend WithEvents lblModoEjecucion As System.Windows.Forms.Label
    Friend WithEvents cboModoEjecucion As System.Windows.Forms.ComboBox
    Friend WithEvents lblPasoX As System.Windows.Forms.Label
    Friend WithEvents nudPasoX As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFichero = New System.Windows.Forms.Label
        Me.txtFichero = New System.Windows.Forms.TextBox
        Me.cmdFichero = New System.Windows.Forms.Button
        Me.lblModoEjecucion = New System.Windows.Forms.Label
        Me.cboModoEjecucion = New System.Windows.Forms.ComboBox
        Me.lblPasoX = New System.Windows.Forms.Label
        Me.nudPasoX = New System.Windows.Forms.NumericUpDown
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        CType(Me.nudPasoX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFichero
        '
        Me.lblFichero.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFichero.Location = New System.Drawing.Point(8, 12)
        Me.lblFichero.Name = "lblFichero"
        Me.lblFichero.Size = New System.Drawing.Size(130, 20)
        Me.lblFichero.TabIndex = 0
        Me.lblFichero.Text = "Grabación"
        '
        'txtFichero
        '
        Me.txtFichero.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFichero.Location = New System.Drawing.Point(144, 10)
        Me.txtFichero.Name = "txtFichero"
        Me.txtFichero.ReadOnly = True
        Me.txtFichero.Size = New System.Drawing.Size(360, 23)
        Me.txtFichero.TabIndex = 1
        '
        'cmdFichero
        '
        Me.cmdFichero.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFichero.Location = New System.Drawing.Point(510, 9)
        Me.cmdFichero.Name = "cmdFichero"
        Me.cmdFichero.Size = New System.Drawing.Size(30, 25)
        Me.cmdFichero.TabIndex = 2
        Me.cmdFichero.Text = "..."
        '
        'lblModoEjecucion
        '
        Me.lblModoEjecucion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModoEjecucion.Location = New System.Drawing.Point(8, 46)
        Me.lblModoEjecucion.Name = "lblModoEjecucion"
        Me.lblModoEjecucion.Size = New System.Drawing.Size(130, 20)
        Me.lblModoEjecucion.TabIndex = 3
        Me.lblModoEjecucion.Text = "Ejecución"
        '
        'cboModoEjecucion
        '
        Me.cboModoEjecucion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModoEjecucion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModoEjecucion.Items.AddRange(New Object() {"Manual", "Reproducción automática"})
        Me.cboModoEjecucion.Location = New System.Drawing.Point(144, 43)
        Me.cboModoEjecucion.Name = "cboModoEjecucion"
        Me.cboModoEjecucion.Size = New System.Drawing.Size(220, 24)
        Me.cboModoEjecucion.TabIndex = 4
        '
        'lblPasoX
        '
        Me.lblPasoX.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasoX.Location = New System.Drawing.Point(8, 80)
        Me.lblPasoX.Name = "lblPasoX"
        Me.lblPasoX.Size = New System.Drawing.Size(130, 20)
        Me.lblPasoX.TabIndex = 5
        Me.lblPasoX.Text = "Paso de navegación"
        '
        'nudPasoX
        '
        Me.nudPasoX.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPasoX.Location = New System.Drawing.Point(144, 78)
        Me.nudPasoX.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nudPasoX.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPasoX.Name = "nudPasoX"
        Me.nudPasoX.Size = New System.Drawing.Size(80, 23)
        Me.nudPasoX.TabIndex = 6
        Me.nudPasoX.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(358, 116)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(88, 26)
        Me.cmdAceptar.TabIndex = 7
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(452, 116)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(88, 26)
        Me.cmdCancelar.TabIndex = 8
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'frmDispositivoGrabacionPropiedades
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(548, 150)
        Me.Controls.Add(Me.lblFichero)
        Me.Controls.Add(Me.txtFichero)
        Me.Controls.Add(Me.cmdFichero)
        Me.Controls.Add(Me.lblModoEjecucion)
        Me.Controls.Add(Me.cboModoEjecucion)
        Me.Controls.Add(Me.lblPasoX)
        Me.Controls.Add(Me.nudPasoX)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDispositivoGrabacionPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades del dispositivo Grabación"
        CType(Me.nudPasoX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
