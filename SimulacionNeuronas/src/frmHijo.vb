Imports System.Windows.Forms
Public MustInherit Class frmHijo

    ''' <summary>
    ''' Starts False; this class only stores the flag and never reads it when closing.
    ''' </summary>
    Private _blnCierraVentana As Boolean = False

    Private _strNombreFichero As String
    Private _strUbicacion As String

    Public Sub New()
        ' Lligada al disseny de formularis. Necessari cridar-la.
        Me.InitializeComponent()
        ' Runs after InitializeComponent, so both file properties return empty strings, not
        ' Nothing, until set.
        subInvocacionDespuesConstructor()
    End Sub

    Private Sub subInvocacionDespuesConstructor()
        'Inicializar aquí las variables
        _strNombreFichero = ""
        _strUbicacion = ""
    End Sub
    ' Nombre f&iacute;sico del Fichero
    Public Property proNombreFichero() As String
        Get
            Return _strNombreFichero
        End Get
        Set(ByVal Value As String)
            ' No check here: Nothing or any string is stored as given.
            _strNombreFichero = Value
        End Set
    End Property

    'Directorio f&iacute;sico del Fichero
    Public Property proUbicacionFichero() As String
        Get
            Return _strUbicacion
        End Get
        Set(ByVal Value As String)
            _strUbicacion = Value
        End Set
    End Property

    'Cancela el Cierre de una Ventana
    Public Property proCierraVentana() As Boolean
        Get
            Return _blnCierraVentana
        End Get
        Set(ByVal Value As Boolean)
            _blnCierraVentana = Value
        End Set
    End Property

    '-----------------------------------------------------------------
    ' Partes comunes de los documentos (frmHijoDatos, frmHijoTexto,
    ' frmHijoGraficosEstaticos, frmHijoAdquisicion): distribución de los
    ' gráficos, nombre y título, barra en la barra de frmMDIPrincipal y
    ' guardado.
    '-----------------------------------------------------------------

    ''' <summary>
    ''' Colocación de los gráficos en la página (documentos de gráficos); mismos valores que
    ''' clsGraficoPagina.enuDistribucionGraficos.
    ''' </summary>
    Public Enum enuDistribucionGraficos
        gLongitud = 0
        gAnchura = 1
        gMixta = 2
        gManual = 3
    End Enum

    ' Nombre y ubicación del fichero; el título de la ventana es el nombre
    Protected Sub subDocumentoNombra(ByVal strNombreFichero As String, ByVal strUbicacion As String)
        proNombreFichero = strNombreFichero
        proUbicacionFichero = strUbicacion
        Me.Text = proNombreFichero
    End Sub

    ' La barra del documento se coloca a la derecha del primer control de la barra principal
    Protected Sub subBarraMuestra(ByVal tsBarra As ToolStrip)
        With CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls
            If .IndexOf(tsBarra) = -1 Then
                .Add(tsBarra)
                tsBarra.Location = New Point(.Item(0).Width, 0)
            End If
            tsBarra.Visible = True
        End With
    End Sub

    Protected Sub subBarraOculta(ByVal tsBarra As ToolStrip)
        With CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls
            If .IndexOf(tsBarra) <> -1 Then tsBarra.Visible = False
        End With
    End Sub

    ' Al cerrar: la barra está en la ventana principal desde el primer Enter
    Protected Sub subBarraQuita(ByVal tsBarra As ToolStrip)
        With CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls
            If .IndexOf(tsBarra) <> -1 Then .Item(.IndexOf(tsBarra)).Dispose()
        End With
    End Sub

    ' Guarda con subGuardado mostrando los errores con el mensaje strError
    Protected Sub subGuardaMuestraError(ByVal strError As String, ByVal subGuardado As Action)
        Try
            subGuardado()
        Catch excepcion As Exception
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(strError, excepcion)
        End Try
    End Sub

    ' Con cambios sin guardar pregunta si se guardan (al salir de la aplicación también ofrece
    ' cancelar, y la salida se detiene); con Sí guarda con subGuardado. Devuelve True si se cancela
    Protected Function blnCierreCancelado(ByVal blnCambios As Boolean, ByVal subGuardado As Action) As Boolean
        If Not blnCambios Then Return False
        Select Case New V15_LibClasesVB.frmMensaje("Atención", "¿Desea guardar el documento: " & proNombreFichero & " ?", _
                                   If(gblnSalidaAplicacion, V15_LibClasesVB.frmMensaje.enuTiposMensajes.gSiNoCancelar, V15_LibClasesVB.frmMensaje.enuTiposMensajes.gSiNo)).ShowDialog()
            Case DialogResult.Yes
                subGuardado()
            Case DialogResult.Cancel
                Return True
        End Select
        Return False
    End Function

    ' Diálogo Guardar Como; si se acepta, el documento toma el nombre y la ubicación elegidos
    Protected Function blnGuardaComoDialogo(ByVal dlgGraba As SaveFileDialog, ByVal strFiltro As String, _
                                            Optional ByVal intIndiceFiltro As Integer = 0) As Boolean
        dlgGraba.Title = "Guarda Como..."
        dlgGraba.Filter = strFiltro
        If intIndiceFiltro > 0 Then dlgGraba.FilterIndex = intIndiceFiltro
        dlgGraba.InitialDirectory = proUbicacionFichero
        dlgGraba.FileName = proNombreFichero
        If dlgGraba.ShowDialog <> DialogResult.OK Then Return False
        subDocumentoNombra(IO.Path.GetFileNameWithoutExtension(dlgGraba.FileName), IO.Path.GetDirectoryName(dlgGraba.FileName))
        Return True
    End Function

End Class
