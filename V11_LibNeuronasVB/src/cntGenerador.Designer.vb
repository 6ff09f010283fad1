Partial Public Class cntGenerador
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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

    Friend WithEvents mnuMenuContextual As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuPropiedades As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVistaMinimizada As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGuion01 As System.Windows.Forms.MenuItem
    Friend WithEvents lblActividad As System.Windows.Forms.Label
    Friend WithEvents picIcono As System.Windows.Forms.PictureBox
    Friend WithEvents gMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents mnuGuion02 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuModoRafaga As System.Windows.Forms.MenuItem
    Friend WithEvents chkInhibeSalida1 As System.Windows.Forms.CheckBox
    Friend WithEvents CntGraficoPagina1 As V15_LibClasesVB.cntGraficoPagina
    Friend WithEvents chkInhibeSalida2 As System.Windows.Forms.CheckBox
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse en el Diseñador de Windows Forms. No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntGenerador))
        Me.mnuMenuContextual = New System.Windows.Forms.ContextMenu()
        Me.mnuPropiedades = New System.Windows.Forms.MenuItem()
        Me.mnuGuion01 = New System.Windows.Forms.MenuItem()
        Me.mnuVistaMinimizada = New System.Windows.Forms.MenuItem()
        Me.mnuGuion02 = New System.Windows.Forms.MenuItem()
        Me.mnuModoRafaga = New System.Windows.Forms.MenuItem()
        Me.gMarco01 = New System.Windows.Forms.GroupBox()
        Me.lblActividad = New System.Windows.Forms.Label()
        Me.picIcono = New System.Windows.Forms.PictureBox()
        Me.chkInhibeSalida2 = New System.Windows.Forms.CheckBox()
        Me.chkInhibeSalida1 = New System.Windows.Forms.CheckBox()
        Me.CntGraficoPagina1 = New V15_LibClasesVB.cntGraficoPagina()
        Me.gMarco01.SuspendLayout()
        CType(Me.picIcono, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMenuContextual
        '
        Me.mnuMenuContextual.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPropiedades, Me.mnuGuion01, Me.mnuVistaMinimizada, Me.mnuGuion02, Me.mnuModoRafaga})
        '
        'mnuPropiedades
        '
        Me.mnuPropiedades.Index = 0
        Me.mnuPropiedades.Text = "&Propiedades"
        '
        'mnuGuion01
        '
        Me.mnuGuion01.Index = 1
        Me.mnuGuion01.Text = "-"
        '
        'mnuVistaMinimizada
        '
        Me.mnuVistaMinimizada.Index = 2
        Me.mnuVistaMinimizada.Text = "&Vista Minimizada"
        '
        'mnuGuion02
        '
        Me.mnuGuion02.Index = 3
        Me.mnuGuion02.Text = "-"
        '
        'mnuModoRafaga
        '
        Me.mnuModoRafaga.Index = 4
        Me.mnuModoRafaga.Text = "&Modo Ráfaga"
        '
        'gMarco01
        '
        Me.gMarco01.BackColor = System.Drawing.SystemColors.Control
        Me.gMarco01.Controls.Add(Me.lblActividad)
        Me.gMarco01.Controls.Add(Me.picIcono)
        Me.gMarco01.Controls.Add(Me.chkInhibeSalida2)
        Me.gMarco01.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gMarco01.Location = New System.Drawing.Point(142, 2)
        Me.gMarco01.Name = "gMarco01"
        Me.gMarco01.Size = New System.Drawing.Size(73, 58)
        Me.gMarco01.TabIndex = 15
        Me.gMarco01.TabStop = False
        Me.gMarco01.Text = "G1"
        '
        'lblActividad
        '
        Me.lblActividad.BackColor = System.Drawing.Color.White
        Me.lblActividad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblActividad.Location = New System.Drawing.Point(47, 16)
        Me.lblActividad.Name = "lblActividad"
        Me.lblActividad.Size = New System.Drawing.Size(14, 14)
        Me.lblActividad.TabIndex = 14
        '
        'picIcono
        '
        Me.picIcono.BackColor = System.Drawing.SystemColors.Control
        Me.picIcono.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picIcono.Image = CType(resources.GetObject("picIcono.Image"), System.Drawing.Image)
        Me.picIcono.Location = New System.Drawing.Point(6, 16)
        Me.picIcono.Name = "picIcono"
        Me.picIcono.Size = New System.Drawing.Size(36, 36)
        Me.picIcono.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picIcono.TabIndex = 15
        Me.picIcono.TabStop = False
        '
        'chkInhibeSalida2
        '
        Me.chkInhibeSalida2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInhibeSalida2.ForeColor = System.Drawing.Color.Green
        Me.chkInhibeSalida2.Location = New System.Drawing.Point(47, 34)
        Me.chkInhibeSalida2.Name = "chkInhibeSalida2"
        Me.chkInhibeSalida2.Size = New System.Drawing.Size(20, 18)
        Me.chkInhibeSalida2.TabIndex = 16
        Me.chkInhibeSalida2.Text = "&I."
        '
        'chkInhibeSalida1
        '
        Me.chkInhibeSalida1.BackColor = System.Drawing.Color.Silver
        Me.chkInhibeSalida1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.chkInhibeSalida1.FlatAppearance.BorderSize = 3
        Me.chkInhibeSalida1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInhibeSalida1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInhibeSalida1.ForeColor = System.Drawing.Color.Green
        Me.chkInhibeSalida1.Location = New System.Drawing.Point(108, 139)
        Me.chkInhibeSalida1.Name = "chkInhibeSalida1"
        Me.chkInhibeSalida1.Size = New System.Drawing.Size(28, 16)
        Me.chkInhibeSalida1.TabIndex = 0
        Me.chkInhibeSalida1.Text = "&I"
        Me.chkInhibeSalida1.UseVisualStyleBackColor = False
        '
        'CntGraficoPagina1
        '
        Me.CntGraficoPagina1.Location = New System.Drawing.Point(3, 3)
        Me.CntGraficoPagina1.Name = "CntGraficoPagina1"
        Me.CntGraficoPagina1.Size = New System.Drawing.Size(133, 152)
        Me.CntGraficoPagina1.TabIndex = 16
        '
        'cntGenerador
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ContextMenu = Me.mnuMenuContextual
        Me.Controls.Add(Me.chkInhibeSalida1)
        Me.Controls.Add(Me.gMarco01)
        Me.Controls.Add(Me.CntGraficoPagina1)
        Me.Name = "cntGenerador"
        Me.Size = New System.Drawing.Size(250, 156)
        Me.gMarco01.ResumeLayout(False)
        Me.gMarco01.PerformLayout()
        CType(Me.picIcono, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
