Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsImagenes

'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  documento de texto (.txt): abre, edita y guarda el
'               fichero <ubicación>\<nombre>.txt; busca y reemplaza
'               con gfrmBusquedaReemplazosTexto. Sus menús se funden con
'               los de la ventana principal y su barra se coloca en la
'               barra de la ventana principal al activarse.
' Dependencias: frmHijo, frmBusquedaHijoTexto, frmMDIPrincipal
'-----------------------------------------------------------------
Public Class frmHijoTexto
    Inherits frmHijo

#Region "Constantes"

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijTex"
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al guardar el documento"
    Public Const CONST_EXTENSION As String = ".txt"
    Public Const CONST_FILTRO_NUEVO As String = "Archivo de Texto (*.txt)|*.txt"

#End Region

#Region "Controles"

    Friend WithEvents rtbTexto As RichTextBox
    Friend WithEvents dlgGrabaFormulario As SaveFileDialog
    Friend WithEvents mnuPrincipal As MenuStrip
    Friend WithEvents mnuArchivo As ToolStripMenuItem
    Friend WithEvents mnuArcCerrar As ToolStripMenuItem
    Friend WithEvents tssArcGuion01 As ToolStripSeparator
    Friend WithEvents mnuArcGuardar As ToolStripMenuItem
    Friend WithEvents mnuArcGuardarComo As ToolStripMenuItem
    Friend WithEvents tssArcGuion02 As ToolStripSeparator
    Friend WithEvents mnuEdicion As ToolStripMenuItem
    Friend WithEvents mnuEdiDeshacer As ToolStripMenuItem
    Friend WithEvents tssEdiGuion01 As ToolStripSeparator
    Friend WithEvents mnuEdiCortar As ToolStripMenuItem
    Friend WithEvents mnuEdiCopiar As ToolStripMenuItem
    Friend WithEvents mnuEdiPegar As ToolStripMenuItem
    Friend WithEvents tssEdiGuion02 As ToolStripSeparator
    Friend WithEvents mnuEdiBuscar As ToolStripMenuItem
    Friend WithEvents mnuEdiBuscarSiguiente As ToolStripMenuItem
    Friend WithEvents mnuEdiReemplazar As ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As ToolStrip
    Friend WithEvents cmdtsbGuardar As ToolStripButton
    Friend WithEvents cmdtssGuion01 As ToolStripSeparator
    Friend WithEvents cmdtsbCortar As ToolStripButton
    Friend WithEvents cmdtsbCopiar As ToolStripButton
    Friend WithEvents cmdtsbPegar As ToolStripButton
    Friend WithEvents cmdtsbDeshacer As ToolStripButton
    Friend WithEvents cmdtssGuion02 As ToolStripSeparator
    Friend WithEvents cmdtsbBuscar As ToolStripButton

#End Region

#Region "Variables"

    ' Verdad mientras se carga el fichero: los cambios del texto no cuentan
    Private _blnProcesoCarga As Boolean = True
    ' Verdad si el texto cambió desde la última vez que se guardó
    Private _blnCambiaTexto As Boolean

#End Region

#Region "Constructores"

    Public Sub New(ByVal strNombreFichero As String, ByVal strUbicacion As String, _
                   ByVal blnAbrir As Boolean, ByRef clsError As clsError)

        MyBase.New()

        InitializeComponent()

        subInvocacionDespuesConstructor(strNombreFichero, strUbicacion, blnAbrir, clsError)

    End Sub

    Private Sub InitializeComponent()

        rtbTexto = New RichTextBox
        dlgGrabaFormulario = New SaveFileDialog
        mnuPrincipal = New MenuStrip
        mnuArchivo = New ToolStripMenuItem("&Archivo")
        mnuArcCerrar = New ToolStripMenuItem("&Cerrar")
        tssArcGuion01 = New ToolStripSeparator
        mnuArcGuardar = New ToolStripMenuItem("&Guardar")
        mnuArcGuardarComo = New ToolStripMenuItem("G&uardar Como ...")
        tssArcGuion02 = New ToolStripSeparator
        mnuEdicion = New ToolStripMenuItem("&Edición")
        mnuEdiDeshacer = New ToolStripMenuItem("&Deshacer")
        tssEdiGuion01 = New ToolStripSeparator
        mnuEdiCortar = New ToolStripMenuItem("Cor&tar")
        mnuEdiCopiar = New ToolStripMenuItem("&Copiar")
        mnuEdiPegar = New ToolStripMenuItem("&Pegar")
        tssEdiGuion02 = New ToolStripSeparator
        mnuEdiBuscar = New ToolStripMenuItem("&Buscar ...")
        mnuEdiBuscarSiguiente = New ToolStripMenuItem("Buscar &Siguiente")
        mnuEdiReemplazar = New ToolStripMenuItem("&Reemplazar ...")
        tsBarraHerramientas = New ToolStrip
        cmdtsbGuardar = New ToolStripButton
        cmdtssGuion01 = New ToolStripSeparator
        cmdtsbCortar = New ToolStripButton
        cmdtsbCopiar = New ToolStripButton
        cmdtsbPegar = New ToolStripButton
        cmdtsbDeshacer = New ToolStripButton
        cmdtssGuion02 = New ToolStripSeparator
        cmdtsbBuscar = New ToolStripButton

        mnuPrincipal.SuspendLayout()
        tsBarraHerramientas.SuspendLayout()
        Me.SuspendLayout()

        ' Menú Archivo: se funde con el de la ventana principal (frmHijo)
        subMenuArchivoFusiona(mnuArchivo, mnuArcCerrar, tssArcGuion01, mnuArcGuardar, mnuArcGuardarComo, tssArcGuion02)

        ' Menú Edición: se inserta tras Archivo
        mnuEdicion.MergeAction = MergeAction.Insert
        mnuEdicion.MergeIndex = 1
        mnuEdiDeshacer.ShortcutKeys = Keys.Control Or Keys.Z
        mnuEdiCortar.ShortcutKeys = Keys.Control Or Keys.X
        mnuEdiCopiar.ShortcutKeys = Keys.Control Or Keys.C
        mnuEdiPegar.ShortcutKeys = Keys.Control Or Keys.V
        mnuEdiBuscar.ShortcutKeys = Keys.Control Or Keys.F
        mnuEdiBuscarSiguiente.ShortcutKeys = Keys.F3
        mnuEdiReemplazar.ShortcutKeys = Keys.Control Or Keys.H
        mnuEdicion.DropDownItems.AddRange(New ToolStripItem() {mnuEdiDeshacer, tssEdiGuion01, mnuEdiCortar, mnuEdiCopiar, mnuEdiPegar, tssEdiGuion02, mnuEdiBuscar, mnuEdiBuscarSiguiente, mnuEdiReemplazar})

        mnuPrincipal.Items.AddRange(New ToolStripItem() {mnuArchivo, mnuEdicion})
        mnuPrincipal.Name = "mnuPrincipal"
        mnuPrincipal.Visible = False

        ' Barra de herramientas (se coloca en la de la ventana principal)
        tsBarraHerramientas.Dock = DockStyle.None
        tsBarraHerramientas.Name = "tsBarraHerramientas"
        tsBarraHerramientas.Items.AddRange(New ToolStripItem() {cmdtsbGuardar, cmdtssGuion01, cmdtsbCortar, cmdtsbCopiar, cmdtsbPegar, cmdtsbDeshacer, cmdtssGuion02, cmdtsbBuscar})
        cmdtsbGuardar.ToolTipText = "Guardar"
        cmdtsbCortar.ToolTipText = "Cortar"
        cmdtsbCopiar.ToolTipText = "Copiar"
        cmdtsbPegar.ToolTipText = "Pegar"
        cmdtsbDeshacer.ToolTipText = "Deshacer"
        cmdtsbBuscar.ToolTipText = "Buscar"

        ' Texto
        rtbTexto.Dock = DockStyle.Fill
        rtbTexto.AcceptsTab = True
        rtbTexto.DetectUrls = False
        rtbTexto.WordWrap = False
        rtbTexto.Font = New Font("Courier New", 10)

        Me.Controls.Add(rtbTexto)
        Me.Controls.Add(tsBarraHerramientas)
        Me.Controls.Add(mnuPrincipal)
        Me.MainMenuStrip = mnuPrincipal
        Me.ClientSize = New Size(640, 420)

        mnuPrincipal.ResumeLayout(False)
        tsBarraHerramientas.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

#Region "Procesos"

    ''' <summary>
    ''' Nombre, ubicación e iconos; si se abre un documento existente se lee su texto.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal strNombreFichero As String, ByVal strUbicacion As String, _
                                                ByVal blnAbrir As Boolean, ByRef clsError As clsError)

        Try

            _blnProcesoCarga = True

            subDocumentoNombra(strNombreFichero, strUbicacion)

            ' IMÁGENES
            mnuArcCerrar.Image = gclsImagenes.proImgIcono16(enuIconos16.gCerrar)
            mnuArcGuardar.Image = gclsImagenes.proImgIcono16(enuIconos16.gGuardar)
            mnuArcGuardarComo.Image = gclsImagenes.proImgIcono16(enuIconos16.gGuardarComo)
            mnuEdiDeshacer.Image = gclsImagenes.proImgIcono16(enuIconos16.gDeshacer)
            mnuEdiCortar.Image = gclsImagenes.proImgIcono16(enuIconos16.gCortar)
            mnuEdiCopiar.Image = gclsImagenes.proImgIcono16(enuIconos16.gCopiar)
            mnuEdiPegar.Image = gclsImagenes.proImgIcono16(enuIconos16.gPegar)
            mnuEdiBuscar.Image = gclsImagenes.proImgIcono16(enuIconos16.gBuscar)

            tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
            cmdtsbGuardar.ImageIndex = enuIconos16.gGuardar
            cmdtsbCortar.ImageIndex = enuIconos16.gCortar
            cmdtsbCopiar.ImageIndex = enuIconos16.gCopiar
            cmdtsbPegar.ImageIndex = enuIconos16.gPegar
            cmdtsbDeshacer.ImageIndex = enuIconos16.gDeshacer
            cmdtsbBuscar.ImageIndex = enuIconos16.gBuscar

            If blnAbrir Then
                rtbTexto.Text = IO.File.ReadAllText(strRutaFichero(), System.Text.Encoding.Default)
            End If

            _blnCambiaTexto = False
            _blnProcesoCarga = False

        Catch excepcion As Exception

            clsError.subAnadeMensaje(excepcion)

        End Try

    End Sub

    ' <ubicación>\<nombre>.txt
    Private Function strRutaFichero() As String
        Return proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION
    End Function

    ''' <summary>
    ''' Escribe el texto en el fichero del documento (creando su directorio si falta).
    ''' </summary>
    Public Sub subGuardaCambios()

        If Not IO.Directory.Exists(proUbicacionFichero) Then IO.Directory.CreateDirectory(proUbicacionFichero)

        IO.File.WriteAllText(strRutaFichero(), rtbTexto.Text, System.Text.Encoding.Default)

        _blnCambiaTexto = False

    End Sub

    ' Guarda mostrando los errores
    Private Sub subGuarda()
        subGuardaMuestraError(CONST_ERR_1, AddressOf subGuardaCambios)
    End Sub

    Private Sub subGuardaComo()

        If blnGuardaComoDialogo(dlgGrabaFormulario, CONST_FILTRO_NUEVO) Then
            subGuarda()
        End If

    End Sub

    ' Búsquedas: el diálogo es único para todos los documentos de texto
    Private Sub subBusqueda(ByVal enuInvoca As enuInvocaBusqueda)

        If gfrmBusquedaReemplazosTexto Is Nothing OrElse gfrmBusquedaReemplazosTexto.IsDisposed Then
            gfrmBusquedaReemplazosTexto = New frmBusquedaHijoTexto
        End If
        gfrmBusquedaReemplazosTexto.subInvocaBusqueda(Me.MdiParent, rtbTexto, enuInvoca)

    End Sub

#End Region

#Region "Eventos"

    Private Sub rtbTexto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbTexto.TextChanged
        If Not _blnProcesoCarga Then _blnCambiaTexto = True
    End Sub

    Private Sub mnuArcCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcCerrar.Click
        Close()
    End Sub

    Private Sub mnuArcGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcGuardar.Click, cmdtsbGuardar.Click
        subGuarda()
    End Sub

    Private Sub mnuArcGuardarComo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcGuardarComo.Click
        subGuardaComo()
    End Sub

    Private Sub mnuEdiDeshacer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdiDeshacer.Click, cmdtsbDeshacer.Click
        rtbTexto.Undo()
    End Sub

    Private Sub mnuEdiCortar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdiCortar.Click, cmdtsbCortar.Click
        rtbTexto.Cut()
    End Sub

    Private Sub mnuEdiCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdiCopiar.Click, cmdtsbCopiar.Click
        rtbTexto.Copy()
    End Sub

    Private Sub mnuEdiPegar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdiPegar.Click, cmdtsbPegar.Click
        rtbTexto.Paste()
    End Sub

    Private Sub mnuEdiBuscar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdiBuscar.Click, cmdtsbBuscar.Click
        subBusqueda(enuInvocaBusqueda.gVentanaBusqueda)
    End Sub

    Private Sub mnuEdiBuscarSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdiBuscarSiguiente.Click
        subBusqueda(enuInvocaBusqueda.gVentanaSiguiente)
    End Sub

    Private Sub mnuEdiReemplazar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEdiReemplazar.Click
        subBusqueda(enuInvocaBusqueda.gVentanaReemplazar)
    End Sub

    ''' <summary>
    ''' Con cambios sin guardar pregunta si se guardan; al salir de la aplicación
    ''' también ofrece cancelar (la salida se detiene).
    ''' </summary>
    Private Sub frmHijoTexto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Dim frmPregunta As frmMensaje
        Dim strMensaje As String = "¿Desea guardar el documento: " & proNombreFichero & " ?"

        If _blnCambiaTexto Then
            If gblnSalidaAplicacion Then
                frmPregunta = New frmMensaje("Atención", strMensaje, frmMensaje.enuTiposMensajes.gSiNoCancelar)
            Else
                frmPregunta = New frmMensaje("Atención", strMensaje, frmMensaje.enuTiposMensajes.gSiNo)
            End If
            Select Case frmPregunta.ShowDialog()
                Case DialogResult.Yes
                    subGuarda()
                Case DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        proCierraVentana = True

        subBarraQuita(tsBarraHerramientas)

    End Sub

    ''' <summary>
    ''' La barra se coloca a la derecha del primer control de la barra principal.
    ''' </summary>
    Private Sub frmHijoTexto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated

        If proCierraVentana Then Exit Sub

        subBarraMuestra(tsBarraHerramientas)

    End Sub

    Private Sub frmHijoTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave, Me.Deactivate

        subBarraOculta(tsBarraHerramientas)

    End Sub

#End Region

End Class
