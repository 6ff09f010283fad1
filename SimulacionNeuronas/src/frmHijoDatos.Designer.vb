Partial Class frmHijoDatos
    Inherits frmHijo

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
        Me.AxF1Book = New AxTTF160.AxF1Book()
        Me.dlgGrabaFormulario = New System.Windows.Forms.SaveFileDialog()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssArcGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuardarComo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssArcGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHerramientas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerLineasRejilla = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHerCabeceras = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.cmdtsbGuardar = New System.Windows.Forms.ToolStripButton()
        CType(Me.AxF1Book, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuArchivo: se funde con el de la ventana principal (posiciones 3 a 7)
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArcCerrar, Me.tssArcGuion01, Me.mnuArcGuardar, Me.mnuArcGuardarComo, Me.tssArcGuion02})
        Me.mnuArchivo.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuArchivo.MergeIndex = 0
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArcCerrar
        '
        Me.mnuArcCerrar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcCerrar.MergeIndex = 3
        Me.mnuArcCerrar.Name = "mnuArcCerrar"
        Me.mnuArcCerrar.Text = "&Cerrar"
        '
        'tssArcGuion01
        '
        Me.tssArcGuion01.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tssArcGuion01.MergeIndex = 4
        Me.tssArcGuion01.Name = "tssArcGuion01"
        '
        'mnuArcGuardar
        '
        Me.mnuArcGuardar.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuardar.MergeIndex = 5
        Me.mnuArcGuardar.Name = "mnuArcGuardar"
        Me.mnuArcGuardar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuArcGuardar.Text = "&Guardar"
        '
        'mnuArcGuardarComo
        '
        Me.mnuArcGuardarComo.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuArcGuardarComo.MergeIndex = 6
        Me.mnuArcGuardarComo.Name = "mnuArcGuardarComo"
        Me.mnuArcGuardarComo.Text = "G&uardar Como ..."
        '
        'tssArcGuion02
        '
        Me.tssArcGuion02.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.tssArcGuion02.MergeIndex = 7
        Me.tssArcGuion02.Name = "tssArcGuion02"
        '
        'mnuHerramientas: presentación de la hoja
        '
        Me.mnuHerramientas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHerLineasRejilla, Me.mnuHerCabeceras})
        Me.mnuHerramientas.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuHerramientas.MergeIndex = 3
        Me.mnuHerramientas.Name = "mnuHerramientas"
        Me.mnuHerramientas.Text = "&Herramientas"
        '
        'mnuHerLineasRejilla
        '
        Me.mnuHerLineasRejilla.Checked = True
        Me.mnuHerLineasRejilla.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuHerLineasRejilla.MergeIndex = 0
        Me.mnuHerLineasRejilla.Name = "mnuHerLineasRejilla"
        Me.mnuHerLineasRejilla.Text = "&Líneas de la hoja"
        '
        'mnuHerCabeceras
        '
        Me.mnuHerCabeceras.Checked = True
        Me.mnuHerCabeceras.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuHerCabeceras.MergeIndex = 1
        Me.mnuHerCabeceras.Name = "mnuHerCabeceras"
        Me.mnuHerCabeceras.Text = "&Cabeceras de filas y columnas"
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuHerramientas})
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Visible = False
        '
        'tsBarraHerramientas: se coloca en la barra de la ventana principal
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbGuardar})
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        '
        'cmdtsbGuardar
        '
        Me.cmdtsbGuardar.Name = "cmdtsbGuardar"
        Me.cmdtsbGuardar.ToolTipText = "Guardar"
        '
        'AxF1Book
        '
        Me.AxF1Book.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxF1Book.Name = "AxF1Book"
        '
        'frmHijoDatos
        '
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.AxF1Book)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmHijoDatos"
        CType(Me.AxF1Book, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuPrincipal.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxF1Book As AxTTF160.AxF1Book
    Friend WithEvents dlgGrabaFormulario As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssArcGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuardarComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssArcGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerLineasRejilla As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerCabeceras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbGuardar As System.Windows.Forms.ToolStripButton
End Class
