Partial Public Class frmNuevoDocumento
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregue cualquier inicialización después de llamar a InitializeComponent()
        subInvocacionDespuesConstructor()

    End Sub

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
    Friend WithEvents ilsTiposArchivosGrandes As System.Windows.Forms.ImageList
    Friend WithEvents ilsTiposArchivosPequenos As System.Windows.Forms.ImageList
    Friend WithEvents lblLinea As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta1 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta2 As System.Windows.Forms.Label
    Friend WithEvents lblEtiqueta4 As System.Windows.Forms.Label
    Friend WithEvents txtNombreFichero As System.Windows.Forms.TextBox
    Friend WithEvents cboUbicacion As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAyuda As System.Windows.Forms.Button
    Friend WithEvents cmdExaminar As System.Windows.Forms.Button
    Friend WithEvents lvwListadoPlantillas As System.Windows.Forms.ListView
    Friend WithEvents cmdIconosLista As System.Windows.Forms.Button
    Friend WithEvents cmdIconosGrandes As System.Windows.Forms.Button
    Friend WithEvents lblTextoAyuda As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Archivo de Texto"}, 0, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Generales", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Archivo de Datos"}, 1, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Gráfico Adquisición"}, 3, System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Adquisición", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Simulación Neurona", 7)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("Neuronas", System.Windows.Forms.HorizontalAlignment.Left)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNuevoDocumento))
        Me.lvwListadoPlantillas = New System.Windows.Forms.ListView
        Me.ilsTiposArchivosGrandes = New System.Windows.Forms.ImageList(Me.components)
        Me.ilsTiposArchivosPequenos = New System.Windows.Forms.ImageList(Me.components)
        Me.lblEtiqueta1 = New System.Windows.Forms.Label
        Me.lblEtiqueta2 = New System.Windows.Forms.Label
        Me.lblTextoAyuda = New System.Windows.Forms.Label
        Me.lblLinea = New System.Windows.Forms.Label
        Me.lblEtiqueta4 = New System.Windows.Forms.Label
        Me.cmdIconosLista = New System.Windows.Forms.Button
        Me.txtNombreFichero = New System.Windows.Forms.TextBox
        Me.cboUbicacion = New System.Windows.Forms.ComboBox
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdAyuda = New System.Windows.Forms.Button
        Me.cmdExaminar = New System.Windows.Forms.Button
        Me.cmdIconosGrandes = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvwListadoPlantillas
        '
        Me.lvwListadoPlantillas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ListViewGroup1.Header = "Generales"
        ListViewGroup1.Name = "lvgGenerales"
        ListViewItem1.Group = ListViewGroup1
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.Checked = True
        ListViewItem2.Group = ListViewGroup1
        ListViewItem2.IndentCount = 1
        ListViewItem2.StateImageIndex = 1
        ListViewItem3.Checked = True
        ListViewGroup2.Header = "Adquisición"
        ListViewGroup2.Name = "lvgAdquisicion"
        ListViewItem3.Group = ListViewGroup2
        ListViewItem3.IndentCount = 2
        ListViewItem3.StateImageIndex = 3
        ListViewGroup3.Header = "Neuronas"
        ListViewGroup3.Name = "lvgNeuronas"
        ListViewItem4.Group = ListViewGroup3
        ListViewItem4.IndentCount = 3
        Me.lvwListadoPlantillas.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4})
        Me.lvwListadoPlantillas.LargeImageList = Me.ilsTiposArchivosGrandes
        Me.lvwListadoPlantillas.Location = New System.Drawing.Point(10, 32)
        Me.lvwListadoPlantillas.MultiSelect = False
        Me.lvwListadoPlantillas.Name = "lvwListadoPlantillas"
        Me.lvwListadoPlantillas.Size = New System.Drawing.Size(486, 189)
        Me.lvwListadoPlantillas.SmallImageList = Me.ilsTiposArchivosPequenos
        Me.lvwListadoPlantillas.TabIndex = 0
        Me.lvwListadoPlantillas.UseCompatibleStateImageBehavior = False
        '
        'ilsTiposArchivosGrandes
        '
        Me.ilsTiposArchivosGrandes.ImageStream = CType(resources.GetObject("ilsTiposArchivosGrandes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsTiposArchivosGrandes.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(0, "")
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(1, "")
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(2, "")
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(3, "")
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(4, "")
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(5, "")
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(6, "")
        Me.ilsTiposArchivosGrandes.Images.SetKeyName(7, "ICO3200X.ICO")
        '
        'ilsTiposArchivosPequenos
        '
        Me.ilsTiposArchivosPequenos.ImageStream = CType(resources.GetObject("ilsTiposArchivosPequenos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsTiposArchivosPequenos.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(0, "")
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(1, "")
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(2, "")
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(3, "")
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(4, "")
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(5, "")
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(6, "")
        Me.ilsTiposArchivosPequenos.Images.SetKeyName(7, "ICO3200X.ICO")
        '
        'lblEtiqueta1
        '
        Me.lblEtiqueta1.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.lblEtiqueta1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' Mono no pinta el texto de una etiqueta más baja que su letra (Tahoma 9,75 pide 20): alto 20, centrada igual
        Me.lblEtiqueta1.Location = New System.Drawing.Point(10, 250)
        Me.lblEtiqueta1.Name = "lblEtiqueta1"
        Me.lblEtiqueta1.Size = New System.Drawing.Size(110, 20)
        Me.lblEtiqueta1.TabIndex = 11
        Me.lblEtiqueta1.Text = "Nombre Fichero:"
        Me.lblEtiqueta1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiqueta2
        '
        Me.lblEtiqueta2.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.lblEtiqueta2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta2.Location = New System.Drawing.Point(10, 276)
        Me.lblEtiqueta2.Name = "lblEtiqueta2"
        Me.lblEtiqueta2.Size = New System.Drawing.Size(110, 20)
        Me.lblEtiqueta2.TabIndex = 10
        Me.lblEtiqueta2.Text = "Ubicación:"
        Me.lblEtiqueta2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTextoAyuda
        '
        Me.lblTextoAyuda.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblTextoAyuda.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTextoAyuda.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextoAyuda.Location = New System.Drawing.Point(8, 224)
        Me.lblTextoAyuda.Name = "lblTextoAyuda"
        Me.lblTextoAyuda.Size = New System.Drawing.Size(486, 20)
        Me.lblTextoAyuda.TabIndex = 12
        '
        'lblLinea
        '
        Me.lblLinea.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblLinea.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLinea.Location = New System.Drawing.Point(10, 302)
        Me.lblLinea.Name = "lblLinea"
        Me.lblLinea.Size = New System.Drawing.Size(486, 4)
        Me.lblLinea.TabIndex = 9
        '
        'lblEtiqueta4
        '
        Me.lblEtiqueta4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiqueta4.Location = New System.Drawing.Point(10, 10)
        Me.lblEtiqueta4.Name = "lblEtiqueta4"
        Me.lblEtiqueta4.Size = New System.Drawing.Size(70, 20)
        Me.lblEtiqueta4.TabIndex = 13
        Me.lblEtiqueta4.Text = "Plantillas:"
        '
        'cmdIconosLista
        '
        Me.cmdIconosLista.AccessibleDescription = ""
        Me.cmdIconosLista.AccessibleName = ""
        Me.cmdIconosLista.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdIconosLista.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdIconosLista.Image = CType(resources.GetObject("cmdIconosLista.Image"), System.Drawing.Image)
        Me.cmdIconosLista.Location = New System.Drawing.Point(466, 4)
        Me.cmdIconosLista.Name = "cmdIconosLista"
        Me.cmdIconosLista.Size = New System.Drawing.Size(28, 26)
        Me.cmdIconosLista.TabIndex = 8
        '
        'txtNombreFichero
        '
        Me.txtNombreFichero.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtNombreFichero.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreFichero.Location = New System.Drawing.Point(124, 248)
        Me.txtNombreFichero.Name = "txtNombreFichero"
        Me.txtNombreFichero.Size = New System.Drawing.Size(370, 23)
        Me.txtNombreFichero.TabIndex = 1
        '
        'cboUbicacion
        '
        Me.cboUbicacion.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboUbicacion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUbicacion.Location = New System.Drawing.Point(124, 274)
        Me.cboUbicacion.Name = "cboUbicacion"
        Me.cboUbicacion.Size = New System.Drawing.Size(280, 24)
        Me.cboUbicacion.TabIndex = 2
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdAceptar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptar.Location = New System.Drawing.Point(306, 310)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(92, 26)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdCancelar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(402, 310)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(92, 26)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'cmdAyuda
        '
        Me.cmdAyuda.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.cmdAyuda.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAyuda.Location = New System.Drawing.Point(10, 310)
        Me.cmdAyuda.Name = "cmdAyuda"
        Me.cmdAyuda.Size = New System.Drawing.Size(92, 26)
        Me.cmdAyuda.TabIndex = 4
        Me.cmdAyuda.Text = "A&yuda"
        '
        'cmdExaminar
        '
        Me.cmdExaminar.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdExaminar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExaminar.Location = New System.Drawing.Point(410, 274)
        Me.cmdExaminar.Name = "cmdExaminar"
        Me.cmdExaminar.Size = New System.Drawing.Size(84, 26)
        Me.cmdExaminar.TabIndex = 3
        Me.cmdExaminar.Text = "&Examinar..."
        '
        'cmdIconosGrandes
        '
        Me.cmdIconosGrandes.AccessibleDescription = ""
        Me.cmdIconosGrandes.AccessibleName = ""
        Me.cmdIconosGrandes.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdIconosGrandes.Enabled = False
        Me.cmdIconosGrandes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdIconosGrandes.Image = CType(resources.GetObject("cmdIconosGrandes.Image"), System.Drawing.Image)
        Me.cmdIconosGrandes.Location = New System.Drawing.Point(438, 4)
        Me.cmdIconosGrandes.Name = "cmdIconosGrandes"
        Me.cmdIconosGrandes.Size = New System.Drawing.Size(28, 26)
        Me.cmdIconosGrandes.TabIndex = 7
        '
        'frmNuevoDocumento
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(506, 345)
        Me.Controls.Add(Me.cmdIconosGrandes)
        Me.Controls.Add(Me.cmdExaminar)
        Me.Controls.Add(Me.cmdAyuda)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cboUbicacion)
        Me.Controls.Add(Me.txtNombreFichero)
        Me.Controls.Add(Me.cmdIconosLista)
        Me.Controls.Add(Me.lblEtiqueta4)
        Me.Controls.Add(Me.lblLinea)
        Me.Controls.Add(Me.lblTextoAyuda)
        Me.Controls.Add(Me.lblEtiqueta2)
        Me.Controls.Add(Me.lblEtiqueta1)
        Me.Controls.Add(Me.lvwListadoPlantillas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(514, 372)
        Me.Name = "frmNuevoDocumento"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documento Nuevo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
