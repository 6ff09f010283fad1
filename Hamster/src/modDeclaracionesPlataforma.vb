' Holds the program-wide settings and shared state: product and licence labels, data subdirectory
' names, chart and signal counts, counters, flags for which device forms are active, and a shared
' licence object. Other code reads and writes these public fields directly, so they act as
' process-wide state. Nothing here synchronises access to them. The one routine hides the extra
' buttons on the main toolbar.
Imports V15_LibClasesVB
Imports V15_LibClasesVB.subDirectorios
Imports V15_LibClasesVB.clsImagenes
Imports V15_LibClasesVB.clsSeguridad

Public Module modDeclaracionesPlataforma
    ' Información Plataforma
    Public Const CONST_PLATAFORMA000 As String = "http://plataforma.example/"
    Public Const CONST_PLATAFORMA001 As String = "Hamster"
    Public Const CONST_PLATAFORMA002 As String = ""
    Public Const CONST_PLATAFORMA003 As String = "Versión 3.0"
    ''' <summary>
    ''' Unlike the fields above, these two are not Const, so other code can replace the placeholder
    ''' text at run time.
    ''' </summary>
    Public CONST_PLATAFORMA004 As String = "Fecha Fin : --/--/----"
    Public CONST_PLATAFORMA005 As String = "Número de Días: --------------"

    ' Licencia Disponible Nuevas Adquisiciones
    Public gblnLicenciaAdquisicionDisponible As Boolean = True


    ' MDI Parent Asignado
    Public CONST_04_BOTONES_ESTATICOS_BARRA_PRINCIPAL As Integer = 3

    Public gblnSalidaAplicacion As Boolean
    ''' <summary>
    ''' Resolves to the folder that holds the running assembly's first module. It is computed once,
    ''' when the module is first used.
    ''' </summary>
    Public gstrDirectorioInicial As String = _
        System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    ' Constantes Plataforma
    Public Const CONST_NUMERO_TRAZOS_GRAFICO As Integer = 10
    Public Const CONST_NUMERO_GRAFICOS_HIJO_GRAFICOS_ANALOGICO As Integer = 6
    Public Const CONST_SENALES_ANALOGICAS_ACTIVAS As Integer = 6
    Public Const CONST_SENALES_DIGITALES_ACTIVAS As Integer = 6


    ''' <summary>
    ''' Each name starts with a backslash, so it can be appended to a directory path that has no
    ''' trailing separator.
    ''' </summary>
    Public Const CONST_DIRECTORIO_BUFFER As String = "\GrabacionesBuffer"
    Public Const CONST_LOG_DIRECTORIO As String = "\Log"
    Public Const CONST_DIRECTORIO_ICONOS As String = "\Iconos"
    Public Const CONST_DIRECTORIO_PLANTILLAS As String = "\Plantillas"
    Public Const CONST_DIRECTORIO_AYUDA As String = "\Ayuda"

    ''' <summary>
    ''' These counters start at zero, and nothing in this module changes them.
    ''' </summary>
    Public gintContadorVentana As Integer = 0
    Public gintContadorTimer As Integer = 0
    Public gintContadorDocumento As Integer = 0

    Public Enum enuTipoDocumentoPlantilla
        gDocumentoTexto
        gDocumentoDatos
        gDocumentoGraficoDinamico
        gDocumentoGraficoHistorico
    End Enum


    Public Enum enuTipoGraficoHijosDinamicosHistoricos
        gDinamico
        gHistorico
    End Enum

    Public gstrDirectorioDatos As String
    Public gblnFormularioDispositivoSimulacionActivo As Boolean
    Public gblnFormularioDispositivoParaleloActivo As Boolean
    Public gblnFormularioDispositivoSerieActivo As Boolean
    Public gblnFormularioDispositivoUSBActivo As Boolean
    Public gclsImagenes As clsImagenes

    ''''''''''''''''''''''''''''''''''''''''''''''''
    ' Control de Licencias
    ''''''''''''''''''''''''''''''''''''''''''''''''

    Public Const CONST_LICENCIA_ACTIVA As Boolean = False
    Public gclsLicencia As New clsSeguridad
    Public Const CONST_LICENCIA_FICHERO_REGISTRO As String = "V4.0-Licencia.ini"

    Public Const CONST_LICENCIA_PRODUCTO_CODIGO As String = "017"
    Public Const CONST_LICENCIA_PRODUCTO_DESCRIPCION As String = "Hamster V3.0"

    Public gstrLicenciaProducto As String
    Public gstrLicenciaAtributos As String
    Public gstrLicenciaClave As String

    Public gdtmLicenciaFechaInicio As DateTime
    Public gdtmLicenciaFechaFin As DateTime
    Public gstrLicArchivosDisponibles As String

    Public Const CONST_DIRECTORIO_PRACTICAS As String = "Prácticas Datos\Hamster V3.0"

    ''' <summary>
    ''' Walks the toolbar items from last to first and hides any item whose index is greater than
    ''' the static-button limit. Items are made invisible but not removed, and items at or below the
    ''' limit keep their current visibility.
    ''' </summary>
    Public Sub subBorraBotonesSobrantesBarraPrincipal(ByVal tlbBarra As System.Windows.Forms.ToolStrip)
        Dim intIndice As Integer
        Dim intTotal As Integer = tlbBarra.Items.Count
        For intIndice = intTotal - 1 To 0 Step -1
            ' With the limit at 3 and seven items, indexes 6, 5 and 4 are hidden and the first
            ' four are left as they are.
            If intIndice > CONST_04_BOTONES_ESTATICOS_BARRA_PRINCIPAL Then tlbBarra.Items(intIndice).Visible = False
        Next
    End Sub

End Module
