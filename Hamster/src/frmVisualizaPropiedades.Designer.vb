Partial Class frmVisualizaPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlAyuda As System.Windows.Forms.ToolTip

#Region " Código generado por el Diseñador de Windows Forms "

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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    Friend WithEvents pnlControles As System.Windows.Forms.Panel
    Friend WithEvents lblEtiqueta01 As System.Windows.Forms.Label
    Friend WithEvents bAceptar As System.Windows.Forms.Button
    Friend WithEvents gbMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents cntJaula1LuzColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula1TemperaturaColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula1HumedadColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula1BebidaColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula1RuedaColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula1ComidaColor As V10_LibControlesVB.cntColor
    Friend WithEvents gbMarco02 As System.Windows.Forms.GroupBox
    Friend WithEvents cntJaula2BebidaColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula2HumedadColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula2LuzColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula2RuedaColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula2TemperaturaColor As V10_LibControlesVB.cntColor
    Friend WithEvents cntJaula2ComidaColor As V10_LibControlesVB.cntColor
    Friend WithEvents gbMarco03 As System.Windows.Forms.GroupBox
    Friend WithEvents cntContadoresNumeroUnidades As V10_LibControlesVB.cntCombo
    Friend WithEvents gbMarco04 As System.Windows.Forms.GroupBox
    Friend WithEvents cntSenalesNumeroUnidades As V10_LibControlesVB.cntCombo
    Friend WithEvents cntSenalesGridEjeY As V10_LibControlesVB.cntCombo
    Friend WithEvents cntSenalesZoomEjeY As V10_LibControlesVB.cntCombo
    Friend WithEvents cntContadoresEjeYMaximo As V10_LibControlesVB.cntTexto
    Friend WithEvents cntContadoresEjeYMinimo As V10_LibControlesVB.cntTexto
    Friend WithEvents bCanelar As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisualizaPropiedades))
        Me.pnlControles = New System.Windows.Forms.Panel()
        Me.gbMarco04 = New System.Windows.Forms.GroupBox()
        Me.cntSenalesGridEjeY = New V10_LibControlesVB.cntCombo()
        Me.cntSenalesNumeroUnidades = New V10_LibControlesVB.cntCombo()
        Me.gbMarco03 = New System.Windows.Forms.GroupBox()
        Me.cntContadoresNumeroUnidades = New V10_LibControlesVB.cntCombo()
        Me.bCanelar = New System.Windows.Forms.Button()
        Me.gbMarco02 = New System.Windows.Forms.GroupBox()
        Me.cntJaula2BebidaColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula2HumedadColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula2LuzColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula2RuedaColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula2TemperaturaColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula2ComidaColor = New V10_LibControlesVB.cntColor()
        Me.gbMarco01 = New System.Windows.Forms.GroupBox()
        Me.cntJaula1BebidaColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula1HumedadColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula1LuzColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula1RuedaColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula1TemperaturaColor = New V10_LibControlesVB.cntColor()
        Me.cntJaula1ComidaColor = New V10_LibControlesVB.cntColor()
        Me.lblEtiqueta01 = New System.Windows.Forms.Label()
        Me.bAceptar = New System.Windows.Forms.Button()
        Me.cntSenalesZoomEjeY = New V10_LibControlesVB.cntCombo()
        Me.cntContadoresEjeYMinimo = New V10_LibControlesVB.cntTexto()
        Me.cntContadoresEjeYMaximo = New V10_LibControlesVB.cntTexto()
        Me.pnlControles.SuspendLayout()
        Me.gbMarco04.SuspendLayout()
        Me.gbMarco03.SuspendLayout()
        Me.gbMarco02.SuspendLayout()
        Me.gbMarco01.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControles
        '
        Me.pnlControles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlControles.Controls.Add(Me.gbMarco04)
        Me.pnlControles.Controls.Add(Me.gbMarco03)
        Me.pnlControles.Controls.Add(Me.bCanelar)
        Me.pnlControles.Controls.Add(Me.gbMarco02)
        Me.pnlControles.Controls.Add(Me.gbMarco01)
        Me.pnlControles.Controls.Add(Me.lblEtiqueta01)
        Me.pnlControles.Controls.Add(Me.bAceptar)
        Me.pnlControles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControles.Location = New System.Drawing.Point(0, 0)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(328, 430)
        Me.pnlControles.TabIndex = 0
        '
        'gbMarco04
        '
        Me.gbMarco04.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMarco04.Controls.Add(Me.cntSenalesZoomEjeY)
        Me.gbMarco04.Controls.Add(Me.cntSenalesGridEjeY)
        Me.gbMarco04.Controls.Add(Me.cntSenalesNumeroUnidades)
        Me.gbMarco04.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco04.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbMarco04.Location = New System.Drawing.Point(7, 83)
        Me.gbMarco04.Name = "gbMarco04"
        Me.gbMarco04.Size = New System.Drawing.Size(313, 86)
        Me.gbMarco04.TabIndex = 6
        Me.gbMarco04.TabStop = False
        Me.gbMarco04.Text = "Señales Ambientales"
        '
        'cntSenalesGridEjeY
        '
        Me.cntSenalesGridEjeY.BackColor = System.Drawing.SystemColors.Control
        Me.cntSenalesGridEjeY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntSenalesGridEjeY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntSenalesGridEjeY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntSenalesGridEjeY.Location = New System.Drawing.Point(121, 24)
        Me.cntSenalesGridEjeY.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntSenalesGridEjeY.Name = "cntSenalesGridEjeY"
        Me.cntSenalesGridEjeY.proAutoSize = True
        Me.cntSenalesGridEjeY.proBotonActivo = True
        Me.cntSenalesGridEjeY.proBotonVisible = False
        Me.cntSenalesGridEjeY.proEtiqueta = "Grid EjeY"
        Me.cntSenalesGridEjeY.SelectedIndex = -1
        Me.cntSenalesGridEjeY.Size = New System.Drawing.Size(183, 21)
        Me.cntSenalesGridEjeY.TabIndex = 11
        '
        'cntSenalesNumeroUnidades
        '
        Me.cntSenalesNumeroUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.cntSenalesNumeroUnidades.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntSenalesNumeroUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntSenalesNumeroUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntSenalesNumeroUnidades.Location = New System.Drawing.Point(8, 24)
        Me.cntSenalesNumeroUnidades.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntSenalesNumeroUnidades.Name = "cntSenalesNumeroUnidades"
        Me.cntSenalesNumeroUnidades.proAutoSize = True
        Me.cntSenalesNumeroUnidades.proBotonActivo = True
        Me.cntSenalesNumeroUnidades.proBotonVisible = False
        Me.cntSenalesNumeroUnidades.proEtiqueta = "Nº Unidades"
        Me.cntSenalesNumeroUnidades.SelectedIndex = -1
        Me.cntSenalesNumeroUnidades.Size = New System.Drawing.Size(107, 21)
        Me.cntSenalesNumeroUnidades.TabIndex = 10
        '
        'gbMarco03
        '
        Me.gbMarco03.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMarco03.Controls.Add(Me.cntContadoresEjeYMaximo)
        Me.gbMarco03.Controls.Add(Me.cntContadoresEjeYMinimo)
        Me.gbMarco03.Controls.Add(Me.cntContadoresNumeroUnidades)
        Me.gbMarco03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco03.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbMarco03.Location = New System.Drawing.Point(7, 7)
        Me.gbMarco03.Name = "gbMarco03"
        Me.gbMarco03.Size = New System.Drawing.Size(313, 75)
        Me.gbMarco03.TabIndex = 5
        Me.gbMarco03.TabStop = False
        Me.gbMarco03.Text = "Contadores"
        '
        'cntContadoresNumeroUnidades
        '
        Me.cntContadoresNumeroUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.cntContadoresNumeroUnidades.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntContadoresNumeroUnidades.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntContadoresNumeroUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntContadoresNumeroUnidades.Location = New System.Drawing.Point(6, 20)
        Me.cntContadoresNumeroUnidades.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntContadoresNumeroUnidades.Name = "cntContadoresNumeroUnidades"
        Me.cntContadoresNumeroUnidades.proAutoSize = True
        Me.cntContadoresNumeroUnidades.proBotonActivo = True
        Me.cntContadoresNumeroUnidades.proBotonVisible = False
        Me.cntContadoresNumeroUnidades.proEtiqueta = "Nº Unidades"
        Me.cntContadoresNumeroUnidades.SelectedIndex = -1
        Me.cntContadoresNumeroUnidades.Size = New System.Drawing.Size(109, 21)
        Me.cntContadoresNumeroUnidades.TabIndex = 10
        '
        'bCanelar
        '
        Me.bCanelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bCanelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCanelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCanelar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bCanelar.Location = New System.Drawing.Point(250, 396)
        Me.bCanelar.Name = "bCanelar"
        Me.bCanelar.Size = New System.Drawing.Size(70, 26)
        Me.bCanelar.TabIndex = 4
        Me.bCanelar.Text = "&Cancelar"
        '
        'gbMarco02
        '
        Me.gbMarco02.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMarco02.Controls.Add(Me.cntJaula2BebidaColor)
        Me.gbMarco02.Controls.Add(Me.cntJaula2HumedadColor)
        Me.gbMarco02.Controls.Add(Me.cntJaula2LuzColor)
        Me.gbMarco02.Controls.Add(Me.cntJaula2RuedaColor)
        Me.gbMarco02.Controls.Add(Me.cntJaula2TemperaturaColor)
        Me.gbMarco02.Controls.Add(Me.cntJaula2ComidaColor)
        Me.gbMarco02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco02.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbMarco02.Location = New System.Drawing.Point(6, 277)
        Me.gbMarco02.Name = "gbMarco02"
        Me.gbMarco02.Size = New System.Drawing.Size(314, 106)
        Me.gbMarco02.TabIndex = 1
        Me.gbMarco02.TabStop = False
        Me.gbMarco02.Text = "Jaula 2"
        '
        'cntJaula2BebidaColor
        '
        Me.cntJaula2BebidaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula2BebidaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2BebidaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2BebidaColor.Location = New System.Drawing.Point(10, 72)
        Me.cntJaula2BebidaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula2BebidaColor.Name = "cntJaula2BebidaColor"
        Me.cntJaula2BebidaColor.proAutoSize = False
        Me.cntJaula2BebidaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula2BebidaColor.proTexto = "Contador Bebida"
        Me.cntJaula2BebidaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula2BebidaColor.TabIndex = 4
        '
        'cntJaula2HumedadColor
        '
        Me.cntJaula2HumedadColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula2HumedadColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2HumedadColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2HumedadColor.Location = New System.Drawing.Point(166, 72)
        Me.cntJaula2HumedadColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula2HumedadColor.Name = "cntJaula2HumedadColor"
        Me.cntJaula2HumedadColor.proAutoSize = False
        Me.cntJaula2HumedadColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula2HumedadColor.proTexto = "Color Humedad"
        Me.cntJaula2HumedadColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula2HumedadColor.TabIndex = 5
        '
        'cntJaula2LuzColor
        '
        Me.cntJaula2LuzColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula2LuzColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2LuzColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2LuzColor.Location = New System.Drawing.Point(166, 45)
        Me.cntJaula2LuzColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula2LuzColor.Name = "cntJaula2LuzColor"
        Me.cntJaula2LuzColor.proAutoSize = False
        Me.cntJaula2LuzColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula2LuzColor.proTexto = "Color Luz"
        Me.cntJaula2LuzColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula2LuzColor.TabIndex = 3
        '
        'cntJaula2RuedaColor
        '
        Me.cntJaula2RuedaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula2RuedaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2RuedaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2RuedaColor.Location = New System.Drawing.Point(10, 45)
        Me.cntJaula2RuedaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula2RuedaColor.Name = "cntJaula2RuedaColor"
        Me.cntJaula2RuedaColor.proAutoSize = False
        Me.cntJaula2RuedaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula2RuedaColor.proTexto = "Contador Rueda"
        Me.cntJaula2RuedaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula2RuedaColor.TabIndex = 2
        '
        'cntJaula2TemperaturaColor
        '
        Me.cntJaula2TemperaturaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula2TemperaturaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2TemperaturaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2TemperaturaColor.Location = New System.Drawing.Point(166, 16)
        Me.cntJaula2TemperaturaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula2TemperaturaColor.Name = "cntJaula2TemperaturaColor"
        Me.cntJaula2TemperaturaColor.proAutoSize = False
        Me.cntJaula2TemperaturaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula2TemperaturaColor.proTexto = "Color Temperatura"
        Me.cntJaula2TemperaturaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula2TemperaturaColor.TabIndex = 1
        '
        'cntJaula2ComidaColor
        '
        Me.cntJaula2ComidaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula2ComidaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula2ComidaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula2ComidaColor.Location = New System.Drawing.Point(10, 16)
        Me.cntJaula2ComidaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula2ComidaColor.Name = "cntJaula2ComidaColor"
        Me.cntJaula2ComidaColor.proAutoSize = False
        Me.cntJaula2ComidaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula2ComidaColor.proTexto = "Contador Comida"
        Me.cntJaula2ComidaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula2ComidaColor.TabIndex = 0
        '
        'gbMarco01
        '
        Me.gbMarco01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbMarco01.Controls.Add(Me.cntJaula1BebidaColor)
        Me.gbMarco01.Controls.Add(Me.cntJaula1HumedadColor)
        Me.gbMarco01.Controls.Add(Me.cntJaula1LuzColor)
        Me.gbMarco01.Controls.Add(Me.cntJaula1RuedaColor)
        Me.gbMarco01.Controls.Add(Me.cntJaula1TemperaturaColor)
        Me.gbMarco01.Controls.Add(Me.cntJaula1ComidaColor)
        Me.gbMarco01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMarco01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.gbMarco01.Location = New System.Drawing.Point(7, 170)
        Me.gbMarco01.Name = "gbMarco01"
        Me.gbMarco01.Size = New System.Drawing.Size(314, 106)
        Me.gbMarco01.TabIndex = 0
        Me.gbMarco01.TabStop = False
        Me.gbMarco01.Text = "Jaula 1"
        '
        'cntJaula1BebidaColor
        '
        Me.cntJaula1BebidaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula1BebidaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1BebidaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1BebidaColor.Location = New System.Drawing.Point(10, 72)
        Me.cntJaula1BebidaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula1BebidaColor.Name = "cntJaula1BebidaColor"
        Me.cntJaula1BebidaColor.proAutoSize = False
        Me.cntJaula1BebidaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula1BebidaColor.proTexto = "Contador Bebida"
        Me.cntJaula1BebidaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula1BebidaColor.TabIndex = 4
        '
        'cntJaula1HumedadColor
        '
        Me.cntJaula1HumedadColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula1HumedadColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1HumedadColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1HumedadColor.Location = New System.Drawing.Point(166, 72)
        Me.cntJaula1HumedadColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula1HumedadColor.Name = "cntJaula1HumedadColor"
        Me.cntJaula1HumedadColor.proAutoSize = False
        Me.cntJaula1HumedadColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula1HumedadColor.proTexto = "Color Humedad"
        Me.cntJaula1HumedadColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula1HumedadColor.TabIndex = 5
        '
        'cntJaula1LuzColor
        '
        Me.cntJaula1LuzColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula1LuzColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1LuzColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1LuzColor.Location = New System.Drawing.Point(166, 45)
        Me.cntJaula1LuzColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula1LuzColor.Name = "cntJaula1LuzColor"
        Me.cntJaula1LuzColor.proAutoSize = False
        Me.cntJaula1LuzColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula1LuzColor.proTexto = "Color Luz"
        Me.cntJaula1LuzColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula1LuzColor.TabIndex = 3
        '
        'cntJaula1RuedaColor
        '
        Me.cntJaula1RuedaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula1RuedaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1RuedaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1RuedaColor.Location = New System.Drawing.Point(10, 45)
        Me.cntJaula1RuedaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula1RuedaColor.Name = "cntJaula1RuedaColor"
        Me.cntJaula1RuedaColor.proAutoSize = False
        Me.cntJaula1RuedaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula1RuedaColor.proTexto = "Contador Rueda"
        Me.cntJaula1RuedaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula1RuedaColor.TabIndex = 2
        '
        'cntJaula1TemperaturaColor
        '
        Me.cntJaula1TemperaturaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula1TemperaturaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1TemperaturaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1TemperaturaColor.Location = New System.Drawing.Point(166, 16)
        Me.cntJaula1TemperaturaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula1TemperaturaColor.Name = "cntJaula1TemperaturaColor"
        Me.cntJaula1TemperaturaColor.proAutoSize = False
        Me.cntJaula1TemperaturaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula1TemperaturaColor.proTexto = "Color Temperatura"
        Me.cntJaula1TemperaturaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula1TemperaturaColor.TabIndex = 1
        '
        'cntJaula1ComidaColor
        '
        Me.cntJaula1ComidaColor.BackColor = System.Drawing.Color.Transparent
        Me.cntJaula1ComidaColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntJaula1ComidaColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntJaula1ComidaColor.Location = New System.Drawing.Point(10, 16)
        Me.cntJaula1ComidaColor.Margin = New System.Windows.Forms.Padding(8)
        Me.cntJaula1ComidaColor.Name = "cntJaula1ComidaColor"
        Me.cntJaula1ComidaColor.proAutoSize = False
        Me.cntJaula1ComidaColor.proColor = System.Drawing.SystemColors.ActiveCaption
        Me.cntJaula1ComidaColor.proTexto = "Contador Comida"
        Me.cntJaula1ComidaColor.Size = New System.Drawing.Size(140, 26)
        Me.cntJaula1ComidaColor.TabIndex = 0
        '
        'lblEtiqueta01
        '
        Me.lblEtiqueta01.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiqueta01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEtiqueta01.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta01.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblEtiqueta01.Location = New System.Drawing.Point(6, 389)
        Me.lblEtiqueta01.Name = "lblEtiqueta01"
        Me.lblEtiqueta01.Size = New System.Drawing.Size(315, 2)
        Me.lblEtiqueta01.TabIndex = 2
        Me.lblEtiqueta01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bAceptar
        '
        Me.bAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.bAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAceptar.Location = New System.Drawing.Point(177, 396)
        Me.bAceptar.Name = "bAceptar"
        Me.bAceptar.Size = New System.Drawing.Size(70, 26)
        Me.bAceptar.TabIndex = 3
        Me.bAceptar.Text = "&Aceptar"
        '
        'cntSenalesZoomEjeY
        '
        Me.cntSenalesZoomEjeY.BackColor = System.Drawing.SystemColors.Control
        Me.cntSenalesZoomEjeY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cntSenalesZoomEjeY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntSenalesZoomEjeY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntSenalesZoomEjeY.Location = New System.Drawing.Point(114, 53)
        Me.cntSenalesZoomEjeY.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cntSenalesZoomEjeY.Name = "cntSenalesZoomEjeY"
        Me.cntSenalesZoomEjeY.proAutoSize = True
        Me.cntSenalesZoomEjeY.proBotonActivo = True
        Me.cntSenalesZoomEjeY.proBotonVisible = False
        Me.cntSenalesZoomEjeY.proEtiqueta = "Zoom EjeY"
        Me.cntSenalesZoomEjeY.SelectedIndex = -1
        Me.cntSenalesZoomEjeY.Size = New System.Drawing.Size(190, 21)
        Me.cntSenalesZoomEjeY.TabIndex = 12
        '
        'cntContadoresEjeYMinimo
        '
        Me.cntContadoresEjeYMinimo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntContadoresEjeYMinimo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntContadoresEjeYMinimo.Location = New System.Drawing.Point(145, 20)
        Me.cntContadoresEjeYMinimo.Name = "cntContadoresEjeYMinimo"
        Me.cntContadoresEjeYMinimo.proAutoSize = True
        Me.cntContadoresEjeYMinimo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntContadoresEjeYMinimo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntContadoresEjeYMinimo.proCajaTexto = ""
        Me.cntContadoresEjeYMinimo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntContadoresEjeYMinimo.proEtiquetaTexto = "Mínimo Contador"
        Me.cntContadoresEjeYMinimo.SelectionStart = 0
        Me.cntContadoresEjeYMinimo.Size = New System.Drawing.Size(159, 21)
        Me.cntContadoresEjeYMinimo.TabIndex = 11
        '
        'cntContadoresEjeYMaximo
        '
        Me.cntContadoresEjeYMaximo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntContadoresEjeYMaximo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cntContadoresEjeYMaximo.Location = New System.Drawing.Point(145, 47)
        Me.cntContadoresEjeYMaximo.Name = "cntContadoresEjeYMaximo"
        Me.cntContadoresEjeYMaximo.proAutoSize = True
        Me.cntContadoresEjeYMaximo.proCajaColorFondo = System.Drawing.SystemColors.Window
        Me.cntContadoresEjeYMaximo.proCajaColorLetra = System.Drawing.SystemColors.WindowText
        Me.cntContadoresEjeYMaximo.proCajaTexto = ""
        Me.cntContadoresEjeYMaximo.proCajaTipoLetra = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntContadoresEjeYMaximo.proEtiquetaTexto = "Máximo Contador"
        Me.cntContadoresEjeYMaximo.SelectionStart = 0
        Me.cntContadoresEjeYMaximo.Size = New System.Drawing.Size(159, 21)
        Me.cntContadoresEjeYMaximo.TabIndex = 12
        '
        'frmVisualizaPropiedades
        '
        Me.AcceptButton = Me.bAceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.bCanelar
        Me.ClientSize = New System.Drawing.Size(328, 430)
        Me.Controls.Add(Me.pnlControles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVisualizaPropiedades"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Propiedades Visualización"
        Me.pnlControles.ResumeLayout(False)
        Me.gbMarco04.ResumeLayout(False)
        Me.gbMarco03.ResumeLayout(False)
        Me.gbMarco02.ResumeLayout(False)
        Me.gbMarco01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
