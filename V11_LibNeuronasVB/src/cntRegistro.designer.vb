Partial Class cntRegistro
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents mnuMenuContextual As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuPropiedades As System.Windows.Forms.MenuItem
    Friend WithEvents mnuVistaMinimizada As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGuion01 As System.Windows.Forms.MenuItem
    Friend WithEvents picIcono As System.Windows.Forms.PictureBox
    Friend WithEvents gMarco01 As System.Windows.Forms.GroupBox
    Friend WithEvents CntGraficoPagina1 As V15_LibClasesVB.cntGraficoPagina
    Friend WithEvents lblActividad As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(cntRegistro))
        Me.mnuMenuContextual = New System.Windows.Forms.ContextMenu
        Me.mnuPropiedades = New System.Windows.Forms.MenuItem
        Me.mnuGuion01 = New System.Windows.Forms.MenuItem
        Me.mnuVistaMinimizada = New System.Windows.Forms.MenuItem
        Me.gMarco01 = New System.Windows.Forms.GroupBox
        Me.lblActividad = New System.Windows.Forms.Label
        Me.picIcono = New System.Windows.Forms.PictureBox
        Me.CntGraficoPagina1 = New V15_LibClasesVB.cntGraficoPagina
        Me.gMarco01.SuspendLayout()
        CType(Me.picIcono, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMenuContextual
        '
        Me.mnuMenuContextual.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPropiedades, Me.mnuGuion01, Me.mnuVistaMinimizada})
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
        Me.mnuVistaMinimizada.Text = "Vista Minimizada"
        '
        'gMarco01
        '
        Me.gMarco01.BackColor = System.Drawing.SystemColors.Control
        Me.gMarco01.Controls.Add(Me.lblActividad)
        Me.gMarco01.Controls.Add(Me.picIcono)
        Me.gMarco01.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gMarco01.Location = New System.Drawing.Point(144, 8)
        Me.gMarco01.Name = "gMarco01"
        Me.gMarco01.Size = New System.Drawing.Size(64, 60)
        Me.gMarco01.TabIndex = 15
        Me.gMarco01.TabStop = False
        Me.gMarco01.Text = "R1"
        '
        'lblActividad
        '
        Me.lblActividad.BackColor = System.Drawing.Color.White
        Me.lblActividad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblActividad.Location = New System.Drawing.Point(44, 27)
        Me.lblActividad.Name = "lblActividad"
        Me.lblActividad.Size = New System.Drawing.Size(14, 14)
        Me.lblActividad.TabIndex = 15
        '
        'picIcono
        '
        Me.picIcono.BackColor = System.Drawing.SystemColors.Control
        Me.picIcono.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picIcono.Image = CType(resources.GetObject("picIcono.Image"), System.Drawing.Image)
        Me.picIcono.Location = New System.Drawing.Point(6, 15)
        Me.picIcono.Name = "picIcono"
        Me.picIcono.Size = New System.Drawing.Size(34, 36)
        Me.picIcono.TabIndex = 14
        Me.picIcono.TabStop = False
        '
        'CntGraficoPagina1
        '
        Me.CntGraficoPagina1.Location = New System.Drawing.Point(3, 3)
        Me.CntGraficoPagina1.Name = "CntGraficoPagina1"
        Me.CntGraficoPagina1.Size = New System.Drawing.Size(135, 132)
        Me.CntGraficoPagina1.TabIndex = 16
        '
        'cntRegistro
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ContextMenu = Me.mnuMenuContextual
        Me.Controls.Add(Me.gMarco01)
        Me.Controls.Add(Me.CntGraficoPagina1)
        Me.Name = "cntRegistro"
        Me.Size = New System.Drawing.Size(216, 136)
        Me.gMarco01.ResumeLayout(False)
        CType(Me.picIcono, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
