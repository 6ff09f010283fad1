<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraficoListadoDatos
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

    Friend WithEvents AxF1Book1 As AxTTF160.AxF1Book
    Friend WithEvents tlbBarraHerramientas As System.Windows.Forms.ToolBar
    Friend WithEvents mnuArchivo As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTexto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdSalir As System.Windows.Forms.ToolBarButton
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraficoListadoDatos))
        Me.AxF1Book1 = New AxTTF160.AxF1Book()
        Me.tlbBarraHerramientas = New System.Windows.Forms.ToolBar()
        Me.cmdSalir = New System.Windows.Forms.ToolBarButton()
        Me.mnuArchivo = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTexto = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.AxF1Book1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuArchivo.SuspendLayout()
        Me.SuspendLayout()
        '
        'AxF1Book1
        '
        Me.AxF1Book1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.AxF1Book1.Location = New System.Drawing.Point(0, 58)
        Me.AxF1Book1.Name = "AxF1Book1"
        Me.AxF1Book1.OcxState = CType(resources.GetObject("AxF1Book1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxF1Book1.Size = New System.Drawing.Size(694, 282)
        Me.AxF1Book1.TabIndex = 11
        '
        'tlbBarraHerramientas
        '
        Me.tlbBarraHerramientas.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbBarraHerramientas.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.cmdSalir})
        Me.tlbBarraHerramientas.DropDownArrows = True
        Me.tlbBarraHerramientas.Location = New System.Drawing.Point(0, 24)
        Me.tlbBarraHerramientas.Name = "tlbBarraHerramientas"
        Me.tlbBarraHerramientas.ShowToolTips = True
        Me.tlbBarraHerramientas.Size = New System.Drawing.Size(694, 28)
        Me.tlbBarraHerramientas.TabIndex = 12
        '
        'cmdSalir
        '
        Me.cmdSalir.Name = "cmdSalir"
        '
        'mnuArchivo
        '
        Me.mnuArchivo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.mnuHerramientas})
        Me.mnuArchivo.Location = New System.Drawing.Point(0, 0)
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(694, 24)
        Me.mnuArchivo.TabIndex = 13
        Me.mnuArchivo.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSalir})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'mnuSalir
        '
        Me.mnuSalir.Name = "mnuSalir"
        Me.mnuSalir.Size = New System.Drawing.Size(96, 22)
        Me.mnuSalir.Text = "&Salir"
        '
        'mnuHerramientas
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExcel, Me.mnuTexto})
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Size = New System.Drawing.Size(90, 20)
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuExcel
        '
        Me.mnuExcel.Name = "mnuExcel"
        Me.mnuExcel.Size = New System.Drawing.Size(191, 22)
        Me.mnuExcel.Text = "&Exportar a Excel"
        '
        'mnuTexto
        '
        Me.mnuTexto.Name = "mnuTexto"
        Me.mnuTexto.Size = New System.Drawing.Size(191, 22)
        Me.mnuTexto.Text = "E&xportar a Texto Plano"
        '
        'frmGraficoListadoDatos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(694, 341)
        Me.Controls.Add(Me.tlbBarraHerramientas)
        Me.Controls.Add(Me.AxF1Book1)
        Me.Controls.Add(Me.mnuArchivo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuArchivo
        Me.Name = "frmGraficoListadoDatos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos del Gráfico"
        CType(Me.AxF1Book1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuArchivo.ResumeLayout(False)
        Me.mnuArchivo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
