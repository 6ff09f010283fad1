Partial Class frmHijoTexto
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
        Me.rtbTexto = New System.Windows.Forms.RichTextBox()
        Me.dlgGrabaFormulario = New System.Windows.Forms.SaveFileDialog()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcCerrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssArcGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArcGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArcGuardarComo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssArcGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdicion = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdiDeshacer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssEdiGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdiCortar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdiCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdiPegar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssEdiGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdiBuscar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdiBuscarSiguiente = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdiReemplazar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBarraHerramientas = New System.Windows.Forms.ToolStrip()
        Me.cmdtsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.cmdtssGuion01 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtsbCortar = New System.Windows.Forms.ToolStripButton()
        Me.cmdtsbCopiar = New System.Windows.Forms.ToolStripButton()
        Me.cmdtsbPegar = New System.Windows.Forms.ToolStripButton()
        Me.cmdtsbDeshacer = New System.Windows.Forms.ToolStripButton()
        Me.cmdtssGuion02 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdtsbBuscar = New System.Windows.Forms.ToolStripButton()
        Me.mnuPrincipal.SuspendLayout()
        Me.tsBarraHerramientas.SuspendLayout()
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
        'mnuEdicion: se inserta tras Archivo
        '
        Me.mnuEdicion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdiDeshacer, Me.tssEdiGuion01, Me.mnuEdiCortar, Me.mnuEdiCopiar, Me.mnuEdiPegar, Me.tssEdiGuion02, Me.mnuEdiBuscar, Me.mnuEdiBuscarSiguiente, Me.mnuEdiReemplazar})
        Me.mnuEdicion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuEdicion.MergeIndex = 1
        Me.mnuEdicion.Name = "mnuEdicion"
        Me.mnuEdicion.Text = "&Edición"
        '
        'mnuEdiDeshacer
        '
        Me.mnuEdiDeshacer.Name = "mnuEdiDeshacer"
        Me.mnuEdiDeshacer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuEdiDeshacer.Text = "&Deshacer"
        '
        'tssEdiGuion01
        '
        Me.tssEdiGuion01.Name = "tssEdiGuion01"
        '
        'mnuEdiCortar
        '
        Me.mnuEdiCortar.Name = "mnuEdiCortar"
        Me.mnuEdiCortar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEdiCortar.Text = "Cor&tar"
        '
        'mnuEdiCopiar
        '
        Me.mnuEdiCopiar.Name = "mnuEdiCopiar"
        Me.mnuEdiCopiar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEdiCopiar.Text = "&Copiar"
        '
        'mnuEdiPegar
        '
        Me.mnuEdiPegar.Name = "mnuEdiPegar"
        Me.mnuEdiPegar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEdiPegar.Text = "&Pegar"
        '
        'tssEdiGuion02
        '
        Me.tssEdiGuion02.Name = "tssEdiGuion02"
        '
        'mnuEdiBuscar
        '
        Me.mnuEdiBuscar.Name = "mnuEdiBuscar"
        Me.mnuEdiBuscar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuEdiBuscar.Text = "&Buscar ..."
        '
        'mnuEdiBuscarSiguiente
        '
        Me.mnuEdiBuscarSiguiente.Name = "mnuEdiBuscarSiguiente"
        Me.mnuEdiBuscarSiguiente.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuEdiBuscarSiguiente.Text = "Buscar &Siguiente"
        '
        'mnuEdiReemplazar
        '
        Me.mnuEdiReemplazar.Name = "mnuEdiReemplazar"
        Me.mnuEdiReemplazar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuEdiReemplazar.Text = "&Reemplazar ..."
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo, Me.mnuEdicion})
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Visible = False
        '
        'tsBarraHerramientas: se coloca en la barra de la ventana principal
        '
        Me.tsBarraHerramientas.Dock = System.Windows.Forms.DockStyle.None
        Me.tsBarraHerramientas.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdtsbGuardar, Me.cmdtssGuion01, Me.cmdtsbCortar, Me.cmdtsbCopiar, Me.cmdtsbPegar, Me.cmdtsbDeshacer, Me.cmdtssGuion02, Me.cmdtsbBuscar})
        Me.tsBarraHerramientas.Name = "tsBarraHerramientas"
        '
        'cmdtsbGuardar
        '
        Me.cmdtsbGuardar.Name = "cmdtsbGuardar"
        Me.cmdtsbGuardar.ToolTipText = "Guardar"
        '
        'cmdtssGuion01
        '
        Me.cmdtssGuion01.Name = "cmdtssGuion01"
        '
        'cmdtsbCortar
        '
        Me.cmdtsbCortar.Name = "cmdtsbCortar"
        Me.cmdtsbCortar.ToolTipText = "Cortar"
        '
        'cmdtsbCopiar
        '
        Me.cmdtsbCopiar.Name = "cmdtsbCopiar"
        Me.cmdtsbCopiar.ToolTipText = "Copiar"
        '
        'cmdtsbPegar
        '
        Me.cmdtsbPegar.Name = "cmdtsbPegar"
        Me.cmdtsbPegar.ToolTipText = "Pegar"
        '
        'cmdtsbDeshacer
        '
        Me.cmdtsbDeshacer.Name = "cmdtsbDeshacer"
        Me.cmdtsbDeshacer.ToolTipText = "Deshacer"
        '
        'cmdtssGuion02
        '
        Me.cmdtssGuion02.Name = "cmdtssGuion02"
        '
        'cmdtsbBuscar
        '
        Me.cmdtsbBuscar.Name = "cmdtsbBuscar"
        Me.cmdtsbBuscar.ToolTipText = "Buscar"
        '
        'rtbTexto
        '
        Me.rtbTexto.AcceptsTab = True
        Me.rtbTexto.DetectUrls = False
        Me.rtbTexto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbTexto.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.rtbTexto.Name = "rtbTexto"
        Me.rtbTexto.WordWrap = False
        '
        'frmHijoTexto
        '
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.rtbTexto)
        Me.Controls.Add(Me.tsBarraHerramientas)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "frmHijoTexto"
        Me.mnuPrincipal.ResumeLayout(False)
        Me.tsBarraHerramientas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtbTexto As System.Windows.Forms.RichTextBox
    Friend WithEvents dlgGrabaFormulario As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcCerrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssArcGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuardarComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssArcGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdicion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiDeshacer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssEdiGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdiCortar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiPegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssEdiGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEdiBuscar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiBuscarSiguiente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdiReemplazar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtssGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbCortar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbCopiar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbPegar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtsbDeshacer As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtssGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtsbBuscar As System.Windows.Forms.ToolStripButton
End Class
