' Extends the base timer class with one Boolean flag, held in a private field and read or written
' only through a public property, and a status bar panel. Both constructors just forward to the
' matching base constructor.
Option Explicit On 
Option Strict On

Imports V15_LibClasesC.ClsString
Imports V15_LibClasesC.ClsDecodificador_Fanuc
Imports V15_LibClasesC.ClsFallosFanuc

<CLSCompliant(False)> _
Public Class clsDispositivoTimer
Inherits V15_LibClasesC.clsTimer

#Region "Declaracion de variables"
Dim _blnBufferGrabacionFicheroAbierto As Boolean
''' <summary>
''' Each instance gets its own panel, and WithEvents lets handlers bind to its events.
''' </summary>
Friend WithEvents _stbAdquisicionMuestrasReales As New System.Windows.Forms.StatusBarPanel
#End Region

#Region "Constructor de la clase"
Public Sub New()
    MyBase.new()
End Sub
Public Sub New(ByVal container As System.ComponentModel.IContainer)
    MyBase.new(container)
End Sub
#End Region

#Region "propiedades"
''' <summary>
''' Get and Set only read and store the field, with no checks or side effects.
''' </summary>
Public Property proBufferGrabacionFicheroAbierto() As Boolean
    Get
        Return _blnBufferGrabacionFicheroAbierto
    End Get
    Set(ByVal Value As Boolean)
        _blnBufferGrabacionFicheroAbierto = Value
    End Set
End Property
#End Region

#Region "Sucesos del control a partir de las señales que emite el modulo DLL"

#End Region

End Class
