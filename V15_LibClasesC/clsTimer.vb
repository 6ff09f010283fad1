Option Explicit On

Imports System.ComponentModel

'-----------------------------------------------------------------
' COMENTARIOS DEL COMPONENTE
'-----------------------------------------------------------------
' Descripcion:  temporizador de la aplicación. Lanza Tick en el hilo
'               de la interfaz (bucle de mensajes) cada proRetardo ms,
'               una sola vez (gSimple) o de forma repetida (gRepeticion)
' Dependencias: System.Windows.Forms.Timer
'-----------------------------------------------------------------

''' <summary>
''' Modo de disparo del temporizador
''' </summary>
Public Enum enuTimerModo
    gSimple = 0         'Un solo Tick tras Start
    gRepeticion = 1     'Tick repetido hasta Stop
    MULTIPLE = gRepeticion
End Enum

Public Class clsTimer
    Inherits Component

    Public Event Tick(ByVal sender As Object, ByVal e As EventArgs)

    Private WithEvents _tmrTemporizador As New System.Windows.Forms.Timer
    Private _enuModo As enuTimerModo = enuTimerModo.gSimple

    Public Sub New()
        MyBase.New()
        _tmrTemporizador.Interval = 100
    End Sub

    Public Sub New(ByVal container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    ' Modo de disparo
    Public Property Mode() As enuTimerModo
        Get
            Return _enuModo
        End Get
        Set(ByVal Value As enuTimerModo)
            _enuModo = Value
        End Set
    End Property

    ' Retardo entre Ticks en milisegundos (mínimo 1)
    Public Property proRetardo() As Integer
        Get
            Return _tmrTemporizador.Interval
        End Get
        Set(ByVal Value As Integer)
            _tmrTemporizador.Interval = Math.Max(1, Value)
        End Set
    End Property

    Public Sub Start()
        _tmrTemporizador.Start()
    End Sub

    Public Sub [Stop]()
        _tmrTemporizador.Stop()
    End Sub

    Private Sub _tmrTemporizador_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _tmrTemporizador.Tick
        ' En modo simple se para antes de avisar: un único Tick por Start
        If _enuModo = enuTimerModo.gSimple Then _tmrTemporizador.Stop()
        RaiseEvent Tick(Me, e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _tmrTemporizador.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
