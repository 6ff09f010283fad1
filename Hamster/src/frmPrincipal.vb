' Declares part of the main window as a designer-generated partial form: its menu items, toolbar
' buttons, status labels, chart tabs, timers and icon list; the error and message texts; the value
' ranges for temperature, humidity and light; and the private display and acquisition state. Every
' error text is built at compile time from the form's descriptor prefix. The Dispose override runs
' the form's own teardown first, then releases the designer container, and finally always hands
' off to the base form. With Option Strict On, narrowing conversions such as Integer to the Short
' fields must be written out explicitly.
Option Explicit On
Option Strict On

#Region "Importaciones"
#End Region

#Region "Declaraciones"

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer container whose owned components are released in Dispose; it can stay Nothing,
    ''' which Dispose checks for.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuardarImagenComo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcPresentacionPreliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcPropiedadesImpresion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcImprimirDialogo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslDispositivoActual As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionEstado As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMensajes As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tcGraficos As System.Windows.Forms.TabControl
    Friend WithEvents tpContadores As System.Windows.Forms.TabPage
    Friend WithEvents tpSenales As System.Windows.Forms.TabPage
    Friend WithEvents tsdbVisualizaJaulas As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsdbVisualizaJaulasJaula1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsdbVisualizaJaulasJaula2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdtbGuion4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsdbVisualizaJaulasGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsdbVisualizaJaulasJaulaTodas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdtbVisualizaComida As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbVisualizaRueda As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbVisualizaBebida As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbGuion5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtbVisualizaTemperatura As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbVisualizaLuz As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbVisualizaHumedad As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbGuion6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViZoom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdtbVisualizaZoom As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsslAdquisicionDemamandaProximoDato As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents tmrAdquisicionDemandaTemporizadorActividad As System.Windows.Forms.Timer
    Friend WithEvents tmrAdquisicionAutoInicioActiva As System.Windows.Forms.Timer
    Friend WithEvents tmrAdquisicionDemandaActivaTareas As System.Windows.Forms.Timer
    Friend WithEvents mnuViPropiedades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcAutoIniciado As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilIconos32 As System.Windows.Forms.ImageList

#Region "Declaraciones-Constantes de clase"

    ''' <summary>
    ''' Public, so other code can use the same prefix; each constant below concatenates it, e.g.
    ''' CONST_ERROR_0 becomes "frmPrin-Error al modificar las propiedades del motor".
    ''' </summary>
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmPrin"

    'Errores
    Private Const CONST_ERROR_0 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al modificar las propiedades del motor"
    Private Const CONST_ERROR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al mostrar las grabaciones del motor"
    Private Const CONST_ERROR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al iniciar el motor"
    Private Const CONST_ERROR_3 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al parar el motor"
    Private Const CONST_ERROR_4 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al grabar el motor"
    Private Const CONST_ERROR_5 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al realizar el test"
    Private Const CONST_ERROR_6 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al grabar la configuración"
    Private Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al crear un documento nuevo"
    Private Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al abrir un documento"
    Private Const CONST_ERR_7 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al cargar el buffer"
    Private Const CONST_ERR_8 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error en la escritura del buffer de datos"
    Private Const CONST_ERR_9 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al leer la configuracion del Motor"
    Private Const CONST_ERR_10 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error en la ejecución del motor de grabación"
    Private Const CONST_ERR_11 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al iniciar los temporizadores"
    Private Const CONST_ERR_12 As String = CONST_DESCRIPTOR_FORMULARIO & "-En la conversión Grabación-BD Access"

    'Mensajes
    Private Const CONST_MEN_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Salir aplicación"

    'Constantes
    Public Const CONST_VISUALIZA_ARCHIVO_CONFIGURACION_NOMBRE As String = "V3.0-Hamster.ini"

    Private Const CONST_VISUALIZA_ARCHIVO_CONFIGURACION_VERSION As String = "V3.0"
    Private Const CONST_VISUALIZA_NOMBRE_GRAFICO As String = "V3.0-Hamster"

#End Region

#Region "Declaraciones-Clase-Constantes"

    'Rangos los datos
    'Constantes de conversiones
    Private Const COSNT_CONVERSION_TEMPERATURA_MINIMO As Single = 0.0!
    ''' <summary>
    ''' Temperature spans 0 to 50, while humidity and light below both span 0 to 100.
    ''' </summary>
    Private Const COSNT_CONVERSION_TEMPERATURA_MAXIMO As Single = 50.0!

    Private Const COSNT_CONVERSION_HUMEDAD_MINIMO As Single = 0.0!
    Private Const COSNT_CONVERSION_HUMEDAD_MAXIMO As Single = 100.0!

    Private Const COSNT_CONVERSION_LUZ_MINIMO As Single = 0.0!
    Private Const COSNT_CONVERSION_LUZ_MAXIMO As Single = 100.0!

#End Region

#Region "Declaraciones-Variables de clase"

    ''' <summary>
    ''' Booleans default to False, so saving and auto-start are off until set.
    ''' </summary>
    Private _blnGuardaDatos As Boolean
    Private _blnAutoIniciado As Boolean
    Private _enuNivelLog As V15_LibClasesVB.enuNivelLog

    ''' <summary>
    ''' The enum value selects which cage the charts show.
    ''' </summary>
    Private _enuVisualizaJaulaEstado As enuJaula
    ''' <summary>
    ''' One visibility flag per trace, matching the toolbar buttons for temperature, light,
    ''' humidity, food, wheel and drink.
    ''' </summary>
    Private _blnVisualizaTrazosTemperaturaVisible As Boolean
    Private _blnVisualizaTrazosLuzVisible As Boolean
    Private _blnVisualizaTrazosHumedadVisible As Boolean
    Private _blnVisualizaTrazosComidaVisible As Boolean
    Private _blnVisualizaTrazosRuedaVisible As Boolean
    Private _blnVisualizaTrazosBebidaVisible As Boolean
    Private _blnVisualizaCursorVisible As Boolean
    Private _blnVisualizaZoomVisible As Boolean
    ''' <summary>
    ''' Y-axis bounds for the counters chart, held as Single; both start at 0 until assigned.
    ''' </summary>
    Private _sngVisualizaContadoresEjeYMinimo As Single
    Private _sngVisualizaContadoresEjeYMaximo As Single
    Private _enuVisualizaFondo As enuFondo
    ''' <summary>
    ''' Short fields: under Option Strict, Integer values must be converted with CShort before they
    ''' are assigned here.
    ''' </summary>
    Private _shtVisualizaContadoresNumeroUnidades As Short
    Private _shtVisualizaSenalesNumeroUnidades As Short
    Private _shtVisualizaSenalesGridEjeY As Short
    Private _shtVisualizaSenalesZoomEjeY As Short
    ''' <summary>
    ''' One page group object and two page objects, one for counters and one for signals.
    ''' </summary>
    Private _clsVisualizaGraficoPaginaGrupo As V15_LibClasesVB.clsGraficoPaginaGrupo
    Private _clsVisualizaGraficoPaginaContadores As V15_LibClasesVB.clsGraficoPagina
    Private _clsVisualizaGraficoPaginaSenales As V15_LibClasesVB.clsGraficoPagina

    'Adquisición
    Private _clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is allocated; check it before
    ''' indexing or reading Length.
    ''' </summary>
    Private _udtAdquisicionDemandaEventosDispositivoActual() As V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda
    ''' <summary>
    ''' A Date field starts at Date.MinValue until it is assigned.
    ''' </summary>
    Private _dtmAdquisicionDemandaFechaInicio As Date
    Private _blnAdquisicionDemandaEjecucionTareas As Boolean
    ''' <summary>
    ''' Starts as Nothing, not an empty string.
    ''' </summary>
    Private _strAdquisicionDemandaNombreFicheroGrabacionActual As String
    Private _udtDemandaDatoBuffer As V15_LibreriaDispositivos.clsAdquisicion.udtDatoBuffer
    ''' <summary>
    ''' Start and end of a time frame, both at Date.MinValue until set.
    ''' </summary>
    Private _dtmGrabacionDemaManualMarcoInicio As Date
    Private _dtmGrabacionDemaManualMarcoFinal As Date

#End Region

    ''' <summary>
    ''' Marks the method as non-user code so the debugger steps over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Runs before the components are released, on both the disposing and finalizer paths,
            ' since it ignores the flag.
            subLlamaDestructor()
            ' AndAlso skips the Nothing check's right side, and managed components are released
            ' only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form is disposed even if the teardown call or
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
#End Region
