Partial Class frmBusquedaHijoTexto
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblBuscar = New System.Windows.Forms.Label()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.lblReemplazar = New System.Windows.Forms.Label()
        Me.txtReemplazar = New System.Windows.Forms.TextBox()
        Me.chkMayusculas = New System.Windows.Forms.CheckBox()
        Me.chkPalabraCompleta = New System.Windows.Forms.CheckBox()
        Me.cmdBuscarSiguiente = New System.Windows.Forms.Button()
        Me.cmdReemplazar = New System.Windows.Forms.Button()
        Me.cmdReemplazarTodo = New System.Windows.Forms.Button()
        Me.cmdCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblBuscar
        '
        Me.lblBuscar.Location = New System.Drawing.Point(10, 12)
        Me.lblBuscar.Name = "lblBuscar"
        Me.lblBuscar.Size = New System.Drawing.Size(80, 20)
        Me.lblBuscar.TabIndex = 0
        Me.lblBuscar.Text = "&Buscar:"
        '
        'txtBuscar
        '
        Me.txtBuscar.Location = New System.Drawing.Point(90, 10)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(220, 20)
        Me.txtBuscar.TabIndex = 1
        '
        'lblReemplazar
        '
        Me.lblReemplazar.Location = New System.Drawing.Point(10, 40)
        Me.lblReemplazar.Name = "lblReemplazar"
        Me.lblReemplazar.Size = New System.Drawing.Size(80, 20)
        Me.lblReemplazar.TabIndex = 2
        Me.lblReemplazar.Text = "&Reemplazar por:"
        '
        'txtReemplazar
        '
        Me.txtReemplazar.Location = New System.Drawing.Point(90, 38)
        Me.txtReemplazar.Name = "txtReemplazar"
        Me.txtReemplazar.Size = New System.Drawing.Size(220, 20)
        Me.txtReemplazar.TabIndex = 3
        '
        'chkMayusculas
        '
        Me.chkMayusculas.Location = New System.Drawing.Point(10, 68)
        Me.chkMayusculas.Name = "chkMayusculas"
        Me.chkMayusculas.Size = New System.Drawing.Size(200, 20)
        Me.chkMayusculas.TabIndex = 4
        Me.chkMayusculas.Text = "&Mayúsculas/minúsculas"
        '
        'chkPalabraCompleta
        '
        Me.chkPalabraCompleta.Location = New System.Drawing.Point(10, 92)
        Me.chkPalabraCompleta.Name = "chkPalabraCompleta"
        Me.chkPalabraCompleta.Size = New System.Drawing.Size(200, 20)
        Me.chkPalabraCompleta.TabIndex = 5
        Me.chkPalabraCompleta.Text = "&Palabra completa"
        '
        'cmdBuscarSiguiente
        '
        Me.cmdBuscarSiguiente.Location = New System.Drawing.Point(320, 8)
        Me.cmdBuscarSiguiente.Name = "cmdBuscarSiguiente"
        Me.cmdBuscarSiguiente.Size = New System.Drawing.Size(95, 24)
        Me.cmdBuscarSiguiente.TabIndex = 6
        Me.cmdBuscarSiguiente.Text = "Buscar &siguiente"
        '
        'cmdReemplazar
        '
        Me.cmdReemplazar.Location = New System.Drawing.Point(320, 36)
        Me.cmdReemplazar.Name = "cmdReemplazar"
        Me.cmdReemplazar.Size = New System.Drawing.Size(95, 24)
        Me.cmdReemplazar.TabIndex = 7
        Me.cmdReemplazar.Text = "R&eemplazar"
        '
        'cmdReemplazarTodo
        '
        Me.cmdReemplazarTodo.Location = New System.Drawing.Point(320, 64)
        Me.cmdReemplazarTodo.Name = "cmdReemplazarTodo"
        Me.cmdReemplazarTodo.Size = New System.Drawing.Size(95, 24)
        Me.cmdReemplazarTodo.TabIndex = 8
        Me.cmdReemplazarTodo.Text = "Reemplazar &todo"
        '
        'cmdCerrar
        '
        Me.cmdCerrar.Location = New System.Drawing.Point(320, 92)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(95, 24)
        Me.cmdCerrar.TabIndex = 9
        Me.cmdCerrar.Text = "&Cerrar"
        '
        'frmBusquedaHijoTexto
        '
        Me.AcceptButton = Me.cmdBuscarSiguiente
        Me.CancelButton = Me.cmdCerrar
        Me.ClientSize = New System.Drawing.Size(420, 125)
        Me.Controls.Add(Me.lblBuscar)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.lblReemplazar)
        Me.Controls.Add(Me.txtReemplazar)
        Me.Controls.Add(Me.chkMayusculas)
        Me.Controls.Add(Me.chkPalabraCompleta)
        Me.Controls.Add(Me.cmdBuscarSiguiente)
        Me.Controls.Add(Me.cmdReemplazar)
        Me.Controls.Add(Me.cmdReemplazarTodo)
        Me.Controls.Add(Me.cmdCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmBusquedaHijoTexto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblBuscar As System.Windows.Forms.Label
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents lblReemplazar As System.Windows.Forms.Label
    Friend WithEvents txtReemplazar As System.Windows.Forms.TextBox
    Friend WithEvents chkMayusculas As System.Windows.Forms.CheckBox
    Friend WithEvents chkPalabraCompleta As System.Windows.Forms.CheckBox
    Friend WithEvents cmdBuscarSiguiente As System.Windows.Forms.Button
    Friend WithEvents cmdReemplazar As System.Windows.Forms.Button
    Friend WithEvents cmdReemplazarTodo As System.Windows.Forms.Button
    Friend WithEvents cmdCerrar As System.Windows.Forms.Button
End Class
