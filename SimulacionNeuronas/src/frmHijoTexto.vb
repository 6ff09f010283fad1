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

#Region "Constantes"

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijTex"
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al guardar el documento"
    Public Const CONST_EXTENSION As String = ".txt"
    Public Const CONST_FILTRO_NUEVO As String = "Archivo de Texto (*.txt)|*.txt"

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

        If blnCierreCancelado(_blnCambiaTexto, AddressOf subGuarda) Then
            e.Cancel = True
            Exit Sub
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
