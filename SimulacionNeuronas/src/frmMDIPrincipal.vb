' Holds the declarations of the main application form: its open and save file dialogs, three
' acquisition timers plus a sampling timer, and its toolbar, menu and status bar items, together
' with error-message constants and acquisition and recording state fields. The constructor first
' builds the designer controls and then passes the caller's error object to a follow-up
' initialisation step. Dispose runs a teardown call before releasing the designer's component
' container and then the base form, so the form's own cleanup happens while its components are
' still alive.
#Region " Option "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos
Imports V11_LibreriaNeuronasVB
Imports V11_LibreriaNeuronasVB.V11_PersonalFunciones

#End Region

Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dialogs declared WithEvents so their events can be wired to handlers with Handles clauses;
    ''' one is used to pick a file to open and the other to save buffered data.
    ''' </summary>
    Friend WithEvents dlgAbrirFichero As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgGrabaBuffer As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Three timers whose names tie them to demand-mode task execution, auto-start and activity
    ''' timing; each raises Tick on the UI thread, so handlers can touch controls directly.
    ''' </summary>
    Friend WithEvents tmrAdquisicionDemandaActivaTareas As System.Windows.Forms.Timer
    Friend WithEvents tmrAdquisicionAutoInicioActiva As System.Windows.Forms.Timer
    Friend WithEvents tmrAdquisicionDemandaTemporizadorActividad As System.Windows.Forms.Timer
    ''' <summary>
    ''' Toolbar buttons mirror the acquisition menu items below (start, record, stop, and two pairs
    ''' of back/forward navigation steps), giving two entry points for the same commands.
    ''' </summary>
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdtbSalida As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbGuion1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAbrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbGuion2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtbAdqPropiedades As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbGuion3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdtbAdqInicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAdqGraba As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAdqNavAtrasX As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAdqNavAtras As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAdqNavDelante As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAdqNavDelanteX As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdtbAdqPara As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscPrincipal As System.Windows.Forms.ToolStripContainer
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcAbrir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcNuevo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcGuardaConfiguracion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcAperturaAutomatica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArcSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdquisicion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqModo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqModoInstantaneo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqModoDemanda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqDispositivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqDispositivoGrabacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqDispositivoSerie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqDispositivoUSBDRV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqDispositivoTest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAdqInicia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqGraba As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqNavAtrasX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqNavAtras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqNavDelante As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqNavDelanteX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqPara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAdqPropiedades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdqGrabaciones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerMotorAnalisis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHerMotorAccess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVentana As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenTituloHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenTituloVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenCascada As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVenArrastre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAyuBorrarLicencia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Status bar labels show the acquisition mode, device, state, maximum and actual sample
    ''' counts, the next demand-mode data point, and general messages.
    ''' </summary>
    Friend WithEvents ssBarraEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslAdquisicionModo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionDispositivo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionEstado As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionInstantaneoMuestrasMaximas As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionInstantaneoMuestrasReales As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslAdquisicionDemamandaProximoDato As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslMensajes As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Timer tied by name to fast sampling on the USBDRV device, separate from the other
    ''' acquisition timers.
    ''' </summary>
    Friend WithEvents tmrUSBDRVRapidosMuestra As System.Windows.Forms.Timer

#Region " atributos y propiedades "

#Region " Constantes "

    'Constantes del formulario
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmMDI"
    ''' <summary>
    ''' Error texts, numbered 0 to 4, for failures while changing engine properties, creating or
    ''' opening a document, and saving or reading the configuration.
    ''' </summary>
    Private Const CONST_ERROR_0 = "frmMDI-Error al modificar las propiedades del motor"
    Private Const CONST_ERR_1 = "frmMDI-Error al crear un documento nuevo"
    Private Const CONST_ERR_2 = "frmMDI-Error al abrir un documento"
    Private Const CONST_ERR_3 = "frmMDI-Error al guardar la configuración"
    Private Const CONST_ERR_4 = "frmMDI-Error al leer la configuración"
    ''' <summary>
    ''' Message text for leaving the application, kept apart from the error texts.
    ''' </summary>
    Private Const CONST_MEN_1 = "frmMDI-Salir aplicación"

#End Region

#Region " Variables "

    'Variables del formulario
    Private _blnCierraVentana As Boolean = False
    ''' <summary>
    ''' File name and maximise choice for automatic opening, tied by name to the
    ''' mnuArcAperturaAutomatica menu item.
    ''' </summary>
    Private _strAperturaAutomaticaFichero As String
    Private _blnAperturaAutomaticaMaximiza As Boolean
    Private _enuConfiguracionNivelLog As enuNivelLog
    Private _clsAdquisicion As clsAdquisicion
    Private _blnAdquisicionFinGrabacion As Boolean
    ''' <summary>
    ''' Array declared without bounds, so it stays Nothing until assigned; code reading it must
    ''' check for Nothing first.
    ''' </summary>
    Private _udtAdquisicionDemandaEventosDispositivoActual() As clsAdquisicion.udtEventoDemanda
    ''' <summary>
    ''' A Date field defaults to Date.MinValue, so it carries no real start time until it is set.
    ''' </summary>
    Private _dtmAdquisicionDemandaFechaInicio As Date
    Private _blnAdquisicionDemandaEjecucionTareas As Boolean
    Private _strAdquisicionDemandaNombreFicheroGrabacionActual As String
    Private _udtDemandaDatoBuffer As clsAdquisicion.udtDatoBuffer
    Private _intGrabacionMuestrasUnidad As Integer
    ''' <summary>
    ''' Start, end and size of the manual recording frame, kept as Single values.
    ''' </summary>
    Private _sngGrabacionManualMarcoIncio As Single
    Private _sngGrabacionManualMarcoFinal As Single
    Private _sngGrabacionManualMarcoTamano As Single
    ''' <summary>
    ''' Per-device sample unit counts for the USBDRV and serial devices, kept apart from the general
    ''' recording unit count.
    ''' </summary>
    Private _intUSBDRVMuestrasUnidad As Integer
    Private _intSerieMuestrasUnidad As Integer

#End Region

#Region " Propiedades "

#End Region

#End Region

    ''' <summary>
    ''' ByRef lets this constructor replace the caller's error object reference, not just change its
    ''' contents.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError)
        InitializeComponent()
        ' Runs after InitializeComponent because the WithEvents control fields are only assigned
        ' there; called earlier, they would still be Nothing.
        subInvocacionDespuesConstructor(clsError)
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs on both paths, explicit disposal and finalisation, before any component is
        ' released, so its teardown can still reach the form's components.
        subLlamaDestructor()
        ' Managed components are released only when disposing is True; on the finaliser path other
        ' managed objects may already be collected.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Base class disposal comes last so the underlying window is torn down after this form's
        ' own cleanup.
        MyBase.Dispose(disposing)
    End Sub

End Class
