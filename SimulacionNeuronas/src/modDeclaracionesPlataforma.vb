' Platform-wide constants and shared global state used across the application: display texts,
' active signal counts, folder and file names, licence data, shared form references, counters and
' the kinds of template document. The folder constants are appended to gstrDirectorioInicial to
' form absolute paths. The licence fields and form references have no initialisers, so they hold
' default values until other code assigns them.
Imports V15_LibClasesVB
Public Module modDeclaracionesPlataforma
    'Declaraciones obligatorioas de la plataforma
    '********************************************
    '*** Rutas de Internet
    Public Const CONST_PLATAFORMA000 As String = "http://neuronas.example/"
    Public Const CONST_PLATAFORMA001 As String = "Simulación Neurona"
    Public Const CONST_PLATAFORMA002 As String = ""
    Public Const CONST_PLATAFORMA003 As String = "Simulación Neuronas V1.1"
    '*** Señales analógicas
    Public Const CONST_SENALES_ANALOGICAS_ACTIVAS As Integer = 8
    Public Const CONST_SENALES_DIGITALES_ACTIVAS As Integer = 1
    '*** Directorios obligatorios de la aplicación
    Public Const CONST_DIRECTORIO_CONFIGURACION As String = "\"
    Public Const CONST_DIRECTORIO_LOG As String = "\Log"
    Public Const CONST_DIRECTORIO_BUFFER As String = "\GrabacionesBuffer"
    Public Const CONST_DIRECTORIO_ICONOS As String = "\Iconos"
    Public Const CONST_DIRECTORIO_PLANTILLAS As String = "\Plantillas"
    Public Const CONST_DIRECTORIO_AYUDA As String = "\Ayuda"
    '*** Nombre de fichero de configuración
    Public Const CONST_CONFIGURACION_NOMBRE_FICHERO As String = "V1.1-SimulacionNeuronas.ini"
    Public Const CONST_CONFIGURACION_VERSION As String = "Versión 1.0"
    '*** Control del diálogo de licencia (si CONST_LICENCIA_ACTIVA = False todo funciona con la licencia de desarrollo
    Public Const CONST_LICENCIA_ACTIVA As Boolean = False
    Public Const CONST_LICENCIA_FICHERO_REGISTRO As String = "V4.0-Licencia.ini"
    Public Const CONST_LICENCIA_PRODUCTO_CODIGO As String = "015"
    Public Const CONST_LICENCIA_PRODUCTO_DESCRIPCION As String = "Simulación Neuronas V1.1"
    ''' <summary>
    ''' These two are variables rather than constants, so the placeholder texts can be replaced at
    ''' run time.
    ''' </summary>
    Public CONST_PLATAFORMA004 As String = "Fecha Fin : --/--/----"
    Public CONST_PLATAFORMA005 As String = "Número de Días: --------------"
    Public gstrLicenciaProducto As String
    Public gstrLicenciaAtributos As String
    Public gstrLicenciaClave As String
    Public gdtmLicenciaFechaInicio As Date
    Public gdtmLicenciaFechaFin As Date
    ''' <summary>
    ''' The security object is created when the module first initialises, and every caller shares
    ''' it, including the licence deletion menu.
    ''' </summary>
    Public gclsLicencia As clsSeguridad = New clsSeguridad
    Public gstrLicArchivosDisponibles As String
    Public gblnLicenciaAdquisicionDisponible As Boolean = True
    '*** Directorio prácticas
    Public Const CONST_DIRECTORIO_PRACTICAS As String = "Prácticas Datos\" & CONST_PLATAFORMA003
    '*** Variables del programa
    '********************************************
    Public gblnSalidaAplicacion As Boolean
    Public gstrDirectorioDatos As String
    Public gstrLineaComandos As String
    ''' <summary>
    ''' The value is computed once, on first use of the module, from the folder of the executing
    ''' assembly's first module file.
    ''' </summary>
    Public gstrDirectorioInicial As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)
    Public gfrmBusquedaReemplazosTexto As frmBusquedaHijoTexto
    Public gfrmNuevosDocumentos As frmNuevoDocumento
    Public gfrmDirectorios As frmDirectorioFija
    ''' <summary>
    ''' This field has no initialiser, so it is Nothing until assigned. The analysis tools receive
    ''' whatever it holds when they are opened.
    ''' </summary>
    Public gclsImagenes As clsImagenes
    Public gintContadorVentana As Integer = 0
    Public gintContadorTimer As Integer = 0
    Public gintContadorDocumento As Integer = 0
    ''' <summary>
    ''' The members take the values 0 to 3 in the order they are declared.
    ''' </summary>
    Public Enum enuTipoDocumentoPlantilla
        gDocumentoTexto
        gDocumentoDatos
        gDocumentoAdquisicionGrafico
        gDocumentoSimulacionNeurona
    End Enum
End Module
