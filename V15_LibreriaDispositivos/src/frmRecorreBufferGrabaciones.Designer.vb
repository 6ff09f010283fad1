Option Strict Off
Option Explicit On
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> Partial Class frmRecorreBufferGrabaciones
#Region "Código generado por el Diseñador de Windows Forms "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	Friend WithEvents lblLinea As System.Windows.Forms.Label
	Friend WithEvents tooAyuda As System.Windows.Forms.ToolTip
	Friend WithEvents cmdBoton1 As System.Windows.Forms.Button
	Friend WithEvents treeGrabaciones As System.Windows.Forms.TreeView
	Friend WithEvents lblFicheroGrabacion As System.Windows.Forms.Label
	Friend WithEvents cmdGuion01 As System.Windows.Forms.ToolBarButton
	Friend WithEvents cmdBorrar As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdSalir As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbBarraHerramientas As System.Windows.Forms.ToolBar
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRecorreBufferGrabaciones))
        Me.cmdBoton1 = New System.Windows.Forms.Button()
        Me.lblLinea = New System.Windows.Forms.Label()
        Me.tooAyuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblFicheroGrabacion = New System.Windows.Forms.Label()
        Me.treeGrabaciones = New System.Windows.Forms.TreeView()
        Me.tlbBarraHerramientas = New System.Windows.Forms.ToolBar()
        Me.cmdSalir = New System.Windows.Forms.ToolBarButton()
        Me.cmdGuion01 = New System.Windows.Forms.ToolBarButton()
        Me.cmdBorrar = New System.Windows.Forms.ToolBarButton()
        Me.SuspendLayout()
        '
        'cmdBoton1
        '
        Me.cmdBoton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBoton1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdBoton1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBoton1.Location = New System.Drawing.Point(572, 322)
        Me.cmdBoton1.Name = "cmdBoton1"
        Me.cmdBoton1.Size = New System.Drawing.Size(88, 26)
        Me.cmdBoton1.TabIndex = 3
        Me.cmdBoton1.Text = "&Aceptar"
        '
        'lblLinea
        '
        Me.lblLinea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLinea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLinea.Location = New System.Drawing.Point(6, 312)
        Me.lblLinea.Name = "lblLinea"
        Me.lblLinea.Size = New System.Drawing.Size(658, 4)
        Me.lblLinea.TabIndex = 40
        '
        'lblFicheroGrabacion
        '
        Me.lblFicheroGrabacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFicheroGrabacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFicheroGrabacion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFicheroGrabacion.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblFicheroGrabacion.Location = New System.Drawing.Point(4, 30)
        Me.lblFicheroGrabacion.Name = "lblFicheroGrabacion"
        Me.lblFicheroGrabacion.Size = New System.Drawing.Size(660, 20)
        Me.lblFicheroGrabacion.TabIndex = 43
        Me.tooAyuda.SetToolTip(Me.lblFicheroGrabacion, "Fichero Grabación")
        '
        'treeGrabaciones
        '
        Me.treeGrabaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeGrabaciones.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeGrabaciones.HideSelection = False
        Me.treeGrabaciones.ImageIndex = -1
        Me.treeGrabaciones.Indent = 19
        Me.treeGrabaciones.Location = New System.Drawing.Point(4, 52)
        Me.treeGrabaciones.Name = "treeGrabaciones"
        Me.treeGrabaciones.PathSeparator = "~"
        Me.treeGrabaciones.SelectedImageIndex = -1
        Me.treeGrabaciones.Size = New System.Drawing.Size(660, 258)
        Me.treeGrabaciones.TabIndex = 42
        '
        'tlbBarraHerramientas
        '
        Me.tlbBarraHerramientas.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbBarraHerramientas.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.cmdSalir, Me.cmdGuion01, Me.cmdBorrar})
        Me.tlbBarraHerramientas.DropDownArrows = True
        Me.tlbBarraHerramientas.Location = New System.Drawing.Point(0, 0)
        Me.tlbBarraHerramientas.Name = "tlbBarraHerramientas"
        Me.tlbBarraHerramientas.ShowToolTips = True
        Me.tlbBarraHerramientas.Size = New System.Drawing.Size(670, 28)
        Me.tlbBarraHerramientas.TabIndex = 44
        '
        'cmdSalir
        '
        Me.cmdSalir.ToolTipText = "Salir"
        '
        'cmdGuion01
        '
        Me.cmdGuion01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'cmdBorrar
        '
        Me.cmdBorrar.ToolTipText = "Borrar Grabación"
        '
        'frmRecorreBufferGrabaciones
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(670, 355)
        Me.Controls.Add(Me.tlbBarraHerramientas)
        Me.Controls.Add(Me.lblFicheroGrabacion)
        Me.Controls.Add(Me.treeGrabaciones)
        Me.Controls.Add(Me.cmdBoton1)
        Me.Controls.Add(Me.lblLinea)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(678, 350)
        Me.Name = "frmGrabaciones"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grabaciones disponibles"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
