' Windows Forms window for running a test on a USB device object. It holds the controls and the
' state that the test uses. The constructor builds the designer controls first, then passes the
' device and error objects to subInvocacionDespuesConstructor. Menu items and toolbar buttons
' offer starting and stopping the test, next to a timer, a drawing panel and a status bar. Error
' texts are prefixed with the form descriptor, so a message shows which form raised it.
Imports V10_LibControlesVB
Imports V15_LibClasesVB

Partial Public Class frmDispositivoUSBDRVTest
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both arguments are ByRef, so the routine called after initialization receives the caller's
    ''' own variables, not copies of their references.
    ''' </summary>
    Public Sub New(ByRef clsDispositivoUSBDRV As clsDispositivoUSBDRV, ByRef clsError As clsError)
        InitializeComponent()
        ' This call comes after InitializeComponent so that every designer control already exists
        ' when the device and error objects are handed over.
        subInvocacionDespuesConstructor(clsDispositivoUSBDRV, clsError)
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' components can be Nothing, and disposing is False on the finalizer path, where
            ' managed objects must not be released.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        ' The base Form disposal runs whether or not components existed, so the window and its
        ' child controls are always released.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents toolAyuda As System.Windows.Forms.ToolTip
    Friend WithEvents tmrMuestraAltaVelocidad As System.Windows.Forms.Timer
    Friend WithEvents pGrafico As System.Windows.Forms.Panel
    Friend WithEvents ssBarraEstado As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslMuestrasEscala As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArcSalir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTestInicia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTestPara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAyuAcercaDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBarraHerramientas As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssGuion00 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEjecucionInicia As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEjecucionPara As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssGuion01 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents lblDispositivoUSBHardware As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta28 As System.Windows.Forms.Label
    Public WithEvents lblDispositivoUSBInstancia As System.Windows.Forms.Label
    Public WithEvents lblEtiqueta27 As System.Windows.Forms.Label
    Public WithEvents lblDispositivoUSBPID As System.Windows.Forms.Label

#Region "Declaraciones"
    '
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmDisUSBDRVTest"
    '
    Private Const CONST_ERROR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error en los datos del test"
    ''' <summary>
    ''' Each message starts with CONST_DESCRIPTOR_FORMULARIO, giving for example
    ''' "frmDisUSBDRVTest-Error al iniciar el test".
    ''' </summary>
    Private Const CONST_ERROR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al iniciar el test"
    Private Const CONST_ERROR_3 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al rellenar un dato del buffer"
    '
    Private Const CONST_VALOR_0 As Integer = 0
    Private Const CONST_VALOR_1 As Integer = 2
    '
    'Objeto con la referencia del dispositivo
    Private _clsDispositivoUSBDRV As clsDispositivoUSBDRV
    '
    'Objeto grafico que realizar los pintados de los resultados
    Private _clsGrafico As clsGrafico
    '
    Private _enuTestEstado As enuTestEstado
    Private _shtNumeroTrazos As Short
    Private _intSalidaDigital As Integer
    Private _intRetardoEscala As Integer
    Private _intMuestrasUnidad As Integer
    Private _shtComado As Integer
    '
    Private Declare Function timeGetTime Lib "winmm.dll" () As Integer
#End Region
End Class
