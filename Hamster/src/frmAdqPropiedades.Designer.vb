Imports System.ComponentModel
Partial Class frmAdqPropiedades
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdqPropiedades))
        Me.tlAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPropiedadesDispositivo = New System.Windows.Forms.Button
        Me.pnlControles = New System.Windows.Forms.Panel
        Me.gbMarco00 = New System.Windows.Forms.GroupBox
        Me.lblEtiqueta01 = New System.Windows.Forms.Label
        Me.bAceptar = New System.Windows.Forms.Button
        Me.bCancelar = New System.Windows.Forms.Button
        Me.gbMarco01 = New System.Windows.Forms.GroupBox
        Me.cntJaula1ComidaCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula1RuedaCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula1BebidaCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula1TemperaturaCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula1LuzCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula1HumedadCanal = New V10_LibControlesVB.cntCombo
        Me.gbMarco02 = New System.Windows.Forms.GroupBox
        Me.cntJaula2HumedadCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula2LuzCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula2TemperaturaCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula2BebidaCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula2RuedaCanal = New V10_LibControlesVB.cntCombo
        Me.cntJaula2ComidaCanal = New V10_LibControlesVB.cntCombo
        Me.pnlControles.SuspendLayout()
        Me.gbMarco00.SuspendLayout()
        Me.gbMarco01.SuspendLayout()
        Me.gbMarco02.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPropiedadesDispositivo
        '
        Me.cmdPropiedadesDispositivo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.cmdPropiedadesDispositivo.Location = New System.Drawing.Point(138, 18)
        Me.cmdPropiedadesDispositivo.Name = "cmdPropiedadesDispositivo"
        Me.cmdPropiedadesDispositivo.Size = New System.Drawing.Size(28, 24)
        Me.cmdPropiedadesDispositivo.TabIndex = 0
        Me.tlAyuda.SetToolTip(Me.cmdPropiedadesDispositivo, "Abre la ventana de propiedades")
        '
        'pnlControles
        '
        Me.pnlControles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlControles.Controls.Add(Me.gbMarco02)
        Me.pnlControles.Controls.Add(Me.gbMarco01)
        Me.pnlControles.Controls.Add(Me.bCancelar)
        Me.pnlControles.Controls.Add(Me.gbMarco00)
        Me.pnlControles.Controls.Add(Me.lblEtiqueta01)
        Me.pnlControles.Controls.Add(Me.bAceptar)
        Me.pnlControles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControles.Location = New System.Drawing.Point(0, 0)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(318, 322)
        Me.pnlControles.TabIndex = 0
        '
        'gbMarco00
        '
        Me.gbMarco00.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMarco00.Controls.Add(Me.cmdPropiedadesDispositivo)
        Me.gbMarco00.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco00.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbMarco00.Location = New System.Drawing.Point(4, 4)
        Me.gbMarco00.Name = "gbMarco00"
        Me.gbMarco00.Size = New System.Drawing.Size(306, 46)
        Me.gbMarco00.TabIndex = 0
        Me.gbMarco00.TabStop = False
        Me.gbMarco00.Text = "Propiedades Dispositivo"
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 283)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(304, 2)
        Me.lblEtiqueta01.TabIndex = 3
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bAceptar
        '
        Me.bAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAceptar.Location = New System.Drawing.Point(164, 288)
        Me.bAceptar.Name = "bAceptar"
        Me.bAceptar.Size = New System.Drawing.Size(70, 26)
        Me.bAceptar.TabIndex = 4
        Me.bAceptar.Text = "&Aceptar"
        '
        'bCancelar
        '
        Me.bCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCancelar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCancelar.Location = New System.Drawing.Point(240, 288)
        Me.bCancelar.Name = "bCancelar"
        Me.bCancelar.Size = New System.Drawing.Size(70, 26)
        Me.bCancelar.TabIndex = 5
        Me.bCancelar.Text = "&Cancelar"
        '
        'gbMarco01
        '
        Me.gbMarco01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMarco01.Controls.Add(Me.cntJaula1HumedadCanal)
        Me.gbMarco01.Controls.Add(Me.cntJaula1LuzCanal)
        Me.gbMarco01.Controls.Add(Me.cntJaula1TemperaturaCanal)
        Me.gbMarco01.Controls.Add(Me.cntJaula1BebidaCanal)
        Me.gbMarco01.Controls.Add(Me.cntJaula1RuedaCanal)
        Me.gbMarco01.Controls.Add(Me.cntJaula1ComidaCanal)
        Me.gbMarco01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbMarco01.Location = New System.Drawing.Point(4, 52)
        Me.gbMarco01.Name = "gbMarco01"
        Me.gbMarco01.Size = New System.Drawing.Size(306, 112)
        Me.gbMarco01.TabIndex = 1
        Me.gbMarco01.TabStop = False
        Me.gbMarco01.Text = "Jaula 1"
        '
        'cntJaula1ComidaCanal
        '
        Me.cntJaula1ComidaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula1ComidaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula1ComidaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1ComidaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1ComidaCanal.Location = New System.Drawing.Point(7, 22)
        Me.cntJaula1ComidaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula1ComidaCanal.Name = "cntJaula1ComidaCanal"
        Me.cntJaula1ComidaCanal.proAutoSize = True
        Me.cntJaula1ComidaCanal.proBotonActivo = True
        Me.cntJaula1ComidaCanal.proBotonVisible = False
        Me.cntJaula1ComidaCanal.proEtiqueta = "Cont. Comida Canal"
        Me.cntJaula1ComidaCanal.SelectedIndex = -1
        Me.cntJaula1ComidaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula1ComidaCanal.TabIndex = 0
        '
        'cntJaula1RuedaCanal
        '
        Me.cntJaula1RuedaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula1RuedaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula1RuedaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1RuedaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1RuedaCanal.Location = New System.Drawing.Point(7, 51)
        Me.cntJaula1RuedaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula1RuedaCanal.Name = "cntJaula1RuedaCanal"
        Me.cntJaula1RuedaCanal.proAutoSize = True
        Me.cntJaula1RuedaCanal.proBotonActivo = True
        Me.cntJaula1RuedaCanal.proBotonVisible = False
        Me.cntJaula1RuedaCanal.proEtiqueta = "Cont. Rueda Canal"
        Me.cntJaula1RuedaCanal.SelectedIndex = -1
        Me.cntJaula1RuedaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula1RuedaCanal.TabIndex = 2
        '
        'cntJaula1BebidaCanal
        '
        Me.cntJaula1BebidaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula1BebidaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula1BebidaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1BebidaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1BebidaCanal.Location = New System.Drawing.Point(7, 80)
        Me.cntJaula1BebidaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula1BebidaCanal.Name = "cntJaula1BebidaCanal"
        Me.cntJaula1BebidaCanal.proAutoSize = True
        Me.cntJaula1BebidaCanal.proBotonActivo = True
        Me.cntJaula1BebidaCanal.proBotonVisible = False
        Me.cntJaula1BebidaCanal.proEtiqueta = "Cont. Bebida Canal"
        Me.cntJaula1BebidaCanal.SelectedIndex = -1
        Me.cntJaula1BebidaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula1BebidaCanal.TabIndex = 4
        '
        'cntJaula1TemperaturaCanal
        '
        Me.cntJaula1TemperaturaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula1TemperaturaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula1TemperaturaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1TemperaturaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1TemperaturaCanal.Location = New System.Drawing.Point(154, 22)
        Me.cntJaula1TemperaturaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula1TemperaturaCanal.Name = "cntJaula1TemperaturaCanal"
        Me.cntJaula1TemperaturaCanal.proAutoSize = True
        Me.cntJaula1TemperaturaCanal.proBotonActivo = True
        Me.cntJaula1TemperaturaCanal.proBotonVisible = False
        Me.cntJaula1TemperaturaCanal.proEtiqueta = "Temperatura Canal"
        Me.cntJaula1TemperaturaCanal.SelectedIndex = -1
        Me.cntJaula1TemperaturaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula1TemperaturaCanal.TabIndex = 1
        '
        'cntJaula1LuzCanal
        '
        Me.cntJaula1LuzCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula1LuzCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula1LuzCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1LuzCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1LuzCanal.Location = New System.Drawing.Point(160, 51)
        Me.cntJaula1LuzCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula1LuzCanal.Name = "cntJaula1LuzCanal"
        Me.cntJaula1LuzCanal.proAutoSize = True
        Me.cntJaula1LuzCanal.proBotonActivo = True
        Me.cntJaula1LuzCanal.proBotonVisible = False
        Me.cntJaula1LuzCanal.proEtiqueta = "Luz Canal"
        Me.cntJaula1LuzCanal.SelectedIndex = -1
        Me.cntJaula1LuzCanal.Size = New System.Drawing.Size(135, 21)
        Me.cntJaula1LuzCanal.TabIndex = 3
        '
        'cntJaula1HumedadCanal
        '
        Me.cntJaula1HumedadCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula1HumedadCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula1HumedadCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1HumedadCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1HumedadCanal.Location = New System.Drawing.Point(154, 80)
        Me.cntJaula1HumedadCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula1HumedadCanal.Name = "cntJaula1HumedadCanal"
        Me.cntJaula1HumedadCanal.proAutoSize = True
        Me.cntJaula1HumedadCanal.proBotonActivo = True
        Me.cntJaula1HumedadCanal.proBotonVisible = False
        Me.cntJaula1HumedadCanal.proEtiqueta = "Humedad Canal"
        Me.cntJaula1HumedadCanal.SelectedIndex = -1
        Me.cntJaula1HumedadCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula1HumedadCanal.TabIndex = 5
        '
        'gbMarco02
        '
        Me.gbMarco02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMarco02.Controls.Add(Me.cntJaula2HumedadCanal)
        Me.gbMarco02.Controls.Add(Me.cntJaula2LuzCanal)
        Me.gbMarco02.Controls.Add(Me.cntJaula2TemperaturaCanal)
        Me.gbMarco02.Controls.Add(Me.cntJaula2BebidaCanal)
        Me.gbMarco02.Controls.Add(Me.cntJaula2RuedaCanal)
        Me.gbMarco02.Controls.Add(Me.cntJaula2ComidaCanal)
        Me.gbMarco02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco02.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbMarco02.Location = New System.Drawing.Point(4, 166)
        Me.gbMarco02.Name = "gbMarco02"
        Me.gbMarco02.Size = New System.Drawing.Size(306, 112)
        Me.gbMarco02.TabIndex = 2
        Me.gbMarco02.TabStop = False
        Me.gbMarco02.Text = "Jaula 2"
        '
        'cntJaula2HumedadCanal
        '
        Me.cntJaula2HumedadCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula2HumedadCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula2HumedadCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2HumedadCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2HumedadCanal.Location = New System.Drawing.Point(154, 80)
        Me.cntJaula2HumedadCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula2HumedadCanal.Name = "cntJaula2HumedadCanal"
        Me.cntJaula2HumedadCanal.proAutoSize = True
        Me.cntJaula2HumedadCanal.proBotonActivo = True
        Me.cntJaula2HumedadCanal.proBotonVisible = False
        Me.cntJaula2HumedadCanal.proEtiqueta = "Humedad Canal"
        Me.cntJaula2HumedadCanal.SelectedIndex = -1
        Me.cntJaula2HumedadCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula2HumedadCanal.TabIndex = 5
        '
        'cntJaula2LuzCanal
        '
        Me.cntJaula2LuzCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula2LuzCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula2LuzCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2LuzCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2LuzCanal.Location = New System.Drawing.Point(160, 51)
        Me.cntJaula2LuzCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula2LuzCanal.Name = "cntJaula2LuzCanal"
        Me.cntJaula2LuzCanal.proAutoSize = True
        Me.cntJaula2LuzCanal.proBotonActivo = True
        Me.cntJaula2LuzCanal.proBotonVisible = False
        Me.cntJaula2LuzCanal.proEtiqueta = "Luz Canal"
        Me.cntJaula2LuzCanal.SelectedIndex = -1
        Me.cntJaula2LuzCanal.Size = New System.Drawing.Size(135, 21)
        Me.cntJaula2LuzCanal.TabIndex = 3
        '
        'cntJaula2TemperaturaCanal
        '
        Me.cntJaula2TemperaturaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula2TemperaturaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula2TemperaturaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2TemperaturaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2TemperaturaCanal.Location = New System.Drawing.Point(154, 22)
        Me.cntJaula2TemperaturaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula2TemperaturaCanal.Name = "cntJaula2TemperaturaCanal"
        Me.cntJaula2TemperaturaCanal.proAutoSize = True
        Me.cntJaula2TemperaturaCanal.proBotonActivo = True
        Me.cntJaula2TemperaturaCanal.proBotonVisible = False
        Me.cntJaula2TemperaturaCanal.proEtiqueta = "Temperatura Canal"
        Me.cntJaula2TemperaturaCanal.SelectedIndex = -1
        Me.cntJaula2TemperaturaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula2TemperaturaCanal.TabIndex = 1
        '
        'cntJaula2BebidaCanal
        '
        Me.cntJaula2BebidaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula2BebidaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula2BebidaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2BebidaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2BebidaCanal.Location = New System.Drawing.Point(7, 80)
        Me.cntJaula2BebidaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula2BebidaCanal.Name = "cntJaula2BebidaCanal"
        Me.cntJaula2BebidaCanal.proAutoSize = True
        Me.cntJaula2BebidaCanal.proBotonActivo = True
        Me.cntJaula2BebidaCanal.proBotonVisible = False
        Me.cntJaula2BebidaCanal.proEtiqueta = "Cont. Bebida Canal"
        Me.cntJaula2BebidaCanal.SelectedIndex = -1
        Me.cntJaula2BebidaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula2BebidaCanal.TabIndex = 4
        '
        'cntJaula2RuedaCanal
        '
        Me.cntJaula2RuedaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula2RuedaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula2RuedaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2RuedaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2RuedaCanal.Location = New System.Drawing.Point(7, 51)
        Me.cntJaula2RuedaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula2RuedaCanal.Name = "cntJaula2RuedaCanal"
        Me.cntJaula2RuedaCanal.proAutoSize = True
        Me.cntJaula2RuedaCanal.proBotonActivo = True
        Me.cntJaula2RuedaCanal.proBotonVisible = False
        Me.cntJaula2RuedaCanal.proEtiqueta = "Cont. Rueda Canal"
        Me.cntJaula2RuedaCanal.SelectedIndex = -1
        Me.cntJaula2RuedaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula2RuedaCanal.TabIndex = 2
        '
        'cntJaula2ComidaCanal
        '
        Me.cntJaula2ComidaCanal.BackColor = System.Drawing.SystemColors.Control
        Me.cntJaula2ComidaCanal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntJaula2ComidaCanal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2ComidaCanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2ComidaCanal.Location = New System.Drawing.Point(7, 22)
        Me.cntJaula2ComidaCanal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntJaula2ComidaCanal.Name = "cntJaula2ComidaCanal"
        Me.cntJaula2ComidaCanal.proAutoSize = True
        Me.cntJaula2ComidaCanal.proBotonActivo = True
        Me.cntJaula2ComidaCanal.proBotonVisible = False
        Me.cntJaula2ComidaCanal.proEtiqueta = "Cont. Comida Canal"
        Me.cntJaula2ComidaCanal.SelectedIndex = -1
        Me.cntJaula2ComidaCanal.Size = New System.Drawing.Size(141, 21)
        Me.cntJaula2ComidaCanal.TabIndex = 0
        '
        'frmAdqPropiedades
        '
        Me.AcceptButton = Me.bAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(318, 322)
        Me.Controls.Add(Me.pnlControles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdqPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Adquisición"
        Me.pnlControles.ResumeLayout(False)
        Me.gbMarco00.ResumeLayout(False)
        Me.gbMarco01.ResumeLayout(False)
        Me.gbMarco02.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents pnlControles As System.Windows.Forms.Panel
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents bAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdPropiedadesDispositivo As System.Windows.Forms.Button
    Friend WithEvents bCancelar As System.Windows.Forms.Button
    Friend WithEvents gbMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents cntJaula1BebidaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula1RuedaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula1ComidaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula1HumedadCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula1LuzCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula1TemperaturaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents gbMarco02 As System.Windows.Forms.GroupBox
    Friend WithEvents cntJaula2HumedadCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula2LuzCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula2TemperaturaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula2BebidaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula2RuedaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents cntJaula2ComidaCanal As V10_LibControlesVB.cntCombo
    Friend WithEvents gbMarco00 As System.Windows.Forms.GroupBox

End Class
