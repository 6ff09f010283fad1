Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsImagenes

'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  documento de datos: una hoja de cálculo (AxF1Book) que
'               se abre y se guarda como <ubicación>\<nombre>.vts (tipo 12)
'               o .xls (tipo 11). Sus menús se funden con los de la
'               ventana principal y su barra se coloca en la barra de la
'               ventana principal al activarse.
'               Es la base de frmResultadosEstadisticos.
' Dependencias: frmHijo, AxTTF160.AxF1Book, frmMDIPrincipal
'-----------------------------------------------------------------
Public Class frmHijoDatos

#Region "Constantes y enumeraciones"

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijDat"
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al guardar el documento"
    ' Tipos de fichero de la hoja de cálculo
    Public Const CONST_TIPO_XLS As Integer = 11
    Public Const CONST_TIPO_VTS As Integer = 12
    Public Const CONST_FILTRO_NUEVO As String = "Archivo VTS (*.vts)|*.vts|Archivo Excel 97 (*.xls)|*.xls"

    ''' <summary>
    ''' Libros de resultados (plantillas de Plantillas); su valor es el tipo de fichero.
    ''' </summary>
    Public Enum enuTipoLibroResultadosNeuronas
        enuHistoria = CONST_TIPO_VTS
    End Enum

#End Region

#Region "Variables"

    ' Tipo de fichero del libro (CONST_TIPO_VTS o CONST_TIPO_XLS)
    Private _intTipoFichero As Integer
    ' La hoja tiene cambios sin guardar
    Private _blnCambiaDatos As Boolean

#End Region

#Region "Constructores"

    Public Sub New(ByVal strNombreFichero As String, ByVal strUbicacion As String, ByVal intTipoFichero As Integer, _
                   ByVal blnAbrir As Boolean, ByRef clsError As clsError)

        MyBase.New()

        ' La hoja debe existir al volver de aquí (frmResultadosEstadisticos la configura)
        InitializeComponent()

        subInvocacionDespuesConstructor(strNombreFichero, strUbicacion, intTipoFichero, blnAbrir, clsError)

    End Sub

#End Region

#Region "Procesos"

    ''' <summary>
    ''' Nombre, ubicación, tipo e iconos; si se abre un documento existente se lee el libro.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal strNombreFichero As String, ByVal strUbicacion As String, _
                                                ByVal intTipoFichero As Integer, ByVal blnAbrir As Boolean, _
                                                ByRef clsError As clsError)

        Try

            subDocumentoNombra(strNombreFichero, strUbicacion)
            _intTipoFichero = intTipoFichero

            ' IMÁGENES
            mnuArcCerrar.Image = gclsImagenes.proImgIcono16(enuIconos16.gCerrar)
            mnuArcGuardar.Image = gclsImagenes.proImgIcono16(enuIconos16.gGuardar)
            mnuArcGuardarComo.Image = gclsImagenes.proImgIcono16(enuIconos16.gGuardarComo)
            tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
            cmdtsbGuardar.ImageIndex = enuIconos16.gGuardar

            If blnAbrir Then AxF1Book.Read(strRutaFichero(), CShort(_intTipoFichero))

        Catch excepcion As Exception

            clsError.subAnadeMensaje(excepcion)

        End Try

    End Sub

    ' <ubicación>\<nombre>.vts o .xls según el tipo
    Private Function strRutaFichero() As String
        If _intTipoFichero = CONST_TIPO_XLS Then
            Return proUbicacionFichero & "\" & proNombreFichero & ".xls"
        Else
            Return proUbicacionFichero & "\" & proNombreFichero & ".vts"
        End If
    End Function

    ''' <summary>
    ''' Escribe el libro en el fichero del documento (creando su directorio si falta).
    ''' </summary>
    Public Sub subGuardaCambios()

        If Not IO.Directory.Exists(proUbicacionFichero) Then IO.Directory.CreateDirectory(proUbicacionFichero)
        AxF1Book.Write(strRutaFichero(), CShort(_intTipoFichero))
        _blnCambiaDatos = False

    End Sub

    ' Guarda mostrando los errores
    Private Sub subGuarda()
        subGuardaMuestraError(CONST_ERR_1, AddressOf subGuardaCambios)
    End Sub

    Private Sub subGuardaComo()

        If blnGuardaComoDialogo(dlgGrabaFormulario, CONST_FILTRO_NUEVO, If(_intTipoFichero = CONST_TIPO_XLS, 2, 1)) Then
            If IO.Path.GetExtension(dlgGrabaFormulario.FileName).ToUpper = ".XLS" Then
                _intTipoFichero = CONST_TIPO_XLS
            Else
                _intTipoFichero = CONST_TIPO_VTS
            End If
            subGuarda()
        End If

    End Sub

#End Region

#Region "Eventos"

    Private Sub mnuArcCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcCerrar.Click
        Close()
    End Sub

    Private Sub mnuArcGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcGuardar.Click, cmdtsbGuardar.Click
        subGuarda()
    End Sub

    Private Sub mnuArcGuardarComo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcGuardarComo.Click
        subGuardaComo()
    End Sub

    Private Sub mnuHerLineasRejilla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHerLineasRejilla.Click
        mnuHerLineasRejilla.Checked = Not mnuHerLineasRejilla.Checked
        AxF1Book.ShowGridLines = mnuHerLineasRejilla.Checked
    End Sub

    Private Sub mnuHerCabeceras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHerCabeceras.Click
        mnuHerCabeceras.Checked = Not mnuHerCabeceras.Checked
        AxF1Book.ShowRowHeading = mnuHerCabeceras.Checked
        AxF1Book.ShowColHeading = mnuHerCabeceras.Checked
    End Sub

    Private Sub AxF1Book_EndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxF1Book.EndEdit
        _blnCambiaDatos = True
    End Sub

    ''' <summary>
    ''' Con cambios sin guardar pregunta si se guardan; al salir de la aplicación
    ''' también ofrece cancelar (la salida se detiene).
    ''' </summary>
    Private Sub frmHijoDatos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If blnCierreCancelado(_blnCambiaDatos, AddressOf subGuarda) Then
            e.Cancel = True
            Exit Sub
        End If

        proCierraVentana = True

        If Me.MdiParent Is Nothing Then Exit Sub
        subBarraQuita(tsBarraHerramientas)

    End Sub

    ''' <summary>
    ''' La barra se coloca a la derecha del primer control de la barra principal.
    ''' </summary>
    Private Sub frmHijoDatos_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter, Me.Activated

        If proCierraVentana Or Me.MdiParent Is Nothing Then Exit Sub

        subBarraMuestra(tsBarraHerramientas)

    End Sub

    Private Sub frmHijoDatos_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave, Me.Deactivate

        If Me.MdiParent Is Nothing Then Exit Sub
        subBarraOculta(tsBarraHerramientas)

    End Sub

#End Region

End Class
