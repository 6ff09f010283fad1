''' <summary>
''' Filtro digital de señal aplicado muestra a muestra. La frecuencia de muestreo es
''' shtMuestrasMaximas muestras por unidad de la escala temporal.
''' </summary>
Public Class clsFiltroSenal

#Region "Descripción"
    '*******************************************************************************
    '* Descripción
    '* -----------
    '* Filtros IIR de segundo orden (transformada bilineal) en forma directa I:
    '* - [00] Rechazo banda de 50Hz: filtro notch centrado en 50Hz (Q = 10).
    '* - [01] Paso banda de 0.05Hz a 100Hz: paso alto de primer orden a 0.05Hz
    '*   seguido de un paso bajo Butterworth de segundo orden a 100Hz.
    '* Una etapa cuya frecuencia no queda por debajo de la mitad de la frecuencia
    '* de muestreo (Nyquist) deja pasar la señal sin cambios.
    '*******************************************************************************
#End Region

#Region "Constantes y tipos"

    ''' <summary>
    ''' Modo del motor de filtrado: gActivo filtra, gInactivo devuelve la entrada sin cambios.
    ''' </summary>
    Public Enum enuModo
        gActivo = 0
        gInactivo = 1
    End Enum

    ''' <summary>
    ''' El valor es el número "[NN]" de frmGrupoFiltroSenalNuevo.
    ''' </summary>
    Public Enum enuFiltros
        gRechazoBanda50Hz = 0
        gPasoBanda005Hz100Hz = 1
    End Enum

    ''' <summary>
    ''' Una etapa bicuadrática: coeficientes normalizados (a0 = 1) y estado.
    ''' </summary>
    Private Class clsEtapa
        Public b0, b1, b2, a1, a2 As Double
        Public x1, x2, y1, y2 As Double
        Public blnActiva As Boolean

        Public Function dblPaso(ByVal dblX As Double) As Double
            Dim dblY As Double

            If Not blnActiva Then Return dblX
            dblY = b0 * dblX + b1 * x1 + b2 * x2 - a1 * y1 - a2 * y2
            x2 = x1 : x1 = dblX
            y2 = y1 : y1 = dblY
            Return dblY
        End Function

        Public Sub subInicia()
            x1 = 0 : x2 = 0 : y1 = 0 : y2 = 0
        End Sub
    End Class

#End Region

#Region "Variables"
    Private _enuFiltro As enuFiltros
    Private _enuModo As enuModo
    Private _enuEscalaTemporal As enuEscalaTemporal
    Private _strDirectorioAyuda As String
    Private _shtMuestrasMaximas As Short
    Private _clsEtapas() As clsEtapa = {New clsEtapa, New clsEtapa}
#End Region

#Region "Constructor"
    Public Sub New(ByVal enuFiltro As enuFiltros, _
                   ByVal enuModo As enuModo, _
                   ByVal enuEscalaTemporal As enuEscalaTemporal, _
                   ByVal strDirectorioAyuda As String, _
                   ByVal shtMuestrasMaximas As Short)

        _enuFiltro = enuFiltro
        _enuModo = enuModo
        _enuEscalaTemporal = enuEscalaTemporal
        _strDirectorioAyuda = strDirectorioAyuda
        _shtMuestrasMaximas = shtMuestrasMaximas

        subCalculaCoeficientes()
        subInicia()
    End Sub
#End Region

#Region "Métodos públicos"

    ' Borra el estado del filtro (muestras anteriores)
    Public Sub subInicia()
        For Each clsEtapa As clsEtapa In _clsEtapas
            clsEtapa.subInicia()
        Next
    End Sub

    ' Filtra una muestra y devuelve la salida
    Public Function dblNuevoValor(ByVal dblValor As Double) As Double
        Dim dblResultado As Double = dblValor

        If _enuModo = enuModo.gInactivo Then Return dblValor
        For Each clsEtapa As clsEtapa In _clsEtapas
            dblResultado = clsEtapa.dblPaso(dblResultado)
        Next
        Return dblResultado
    End Function

    ' Muestra la descripción del filtro y su frecuencia de muestreo
    Public Sub subInformacionFiltro()
        Dim frmMsgBox As frmMensaje
        Dim strTexto As String

        strTexto = proTextoFiltro() & vbCrLf & _
                   "Frecuencia de muestreo: " & dblFrecuenciaMuestreo().ToString("0.######") & " Hz" & vbCrLf & _
                   "Muestras por unidad de tiempo: " & _shtMuestrasMaximas.ToString & " (" & _enuEscalaTemporal.ToString & ")"
        If Not (_clsEtapas(0).blnActiva And (_clsEtapas(1).blnActiva Or _enuFiltro = enuFiltros.gRechazoBanda50Hz)) Then   ' el rechazo de banda no usa la etapa 2
            strTexto &= vbCrLf & "Aviso: alguna etapa supera la mitad de la frecuencia de muestreo y no filtra"
        End If
        If _enuModo = enuModo.gInactivo Then strTexto &= vbCrLf & "Filtro inactivo"

        frmMsgBox = New frmMensaje("Información del filtro", strTexto, frmMensaje.enuTiposMensajes.gAceptar)
        frmMsgBox.ShowDialog()
    End Sub

#End Region

#Region "Métodos privados"

    ' Frecuencia de muestreo en Hz: muestras por unidad / segundos de la unidad
    Private Function dblFrecuenciaMuestreo() As Double
        Dim dblSegundosUnidad As Double

        Select Case _enuEscalaTemporal
            Case enuEscalaTemporal.gMinutos
                dblSegundosUnidad = 60
            Case enuEscalaTemporal.gHoras
                dblSegundosUnidad = 3600
            Case enuEscalaTemporal.gDias
                dblSegundosUnidad = 86400
            Case Else   'gSegundos y gUnidades: la unidad es el segundo
                dblSegundosUnidad = 1
        End Select
        Return _shtMuestrasMaximas / dblSegundosUnidad
    End Function

    ' Coeficientes de las dos etapas según el filtro y la frecuencia de muestreo
    Private Sub subCalculaCoeficientes()
        Dim dblFs As Double = dblFrecuenciaMuestreo()

        Select Case _enuFiltro
            Case enuFiltros.gRechazoBanda50Hz
                subEtapaNotch(_clsEtapas(0), 50, 10, dblFs)
                _clsEtapas(1).blnActiva = False
            Case enuFiltros.gPasoBanda005Hz100Hz
                subEtapaPasoAlto(_clsEtapas(0), 0.05, dblFs)
                subEtapaPasoBajo(_clsEtapas(1), 100, dblFs)
        End Select
    End Sub

    ' Rechazo de banda en dblF0 con factor de calidad dblQ
    Private Sub subEtapaNotch(ByVal clsEtapa As clsEtapa, ByVal dblF0 As Double, ByVal dblQ As Double, ByVal dblFs As Double)
        Dim dblW0, dblAlfa, dblA0 As Double

        clsEtapa.blnActiva = dblF0 < dblFs / 2
        If Not clsEtapa.blnActiva Then Exit Sub
        dblW0 = 2 * Math.PI * dblF0 / dblFs
        dblAlfa = Math.Sin(dblW0) / (2 * dblQ)
        dblA0 = 1 + dblAlfa
        clsEtapa.b0 = 1 / dblA0
        clsEtapa.b1 = -2 * Math.Cos(dblW0) / dblA0
        clsEtapa.b2 = 1 / dblA0
        clsEtapa.a1 = -2 * Math.Cos(dblW0) / dblA0
        clsEtapa.a2 = (1 - dblAlfa) / dblA0
    End Sub

    ' Paso alto de primer orden en dblFc (elimina la componente continua)
    Private Sub subEtapaPasoAlto(ByVal clsEtapa As clsEtapa, ByVal dblFc As Double, ByVal dblFs As Double)
        Dim dblK As Double

        clsEtapa.blnActiva = dblFc < dblFs / 2
        If Not clsEtapa.blnActiva Then Exit Sub
        dblK = Math.Tan(Math.PI * dblFc / dblFs)
        clsEtapa.b0 = 1 / (1 + dblK)
        clsEtapa.b1 = -clsEtapa.b0
        clsEtapa.b2 = 0
        clsEtapa.a1 = (dblK - 1) / (dblK + 1)
        clsEtapa.a2 = 0
    End Sub

    ' Paso bajo Butterworth de segundo orden en dblFc
    Private Sub subEtapaPasoBajo(ByVal clsEtapa As clsEtapa, ByVal dblFc As Double, ByVal dblFs As Double)
        Dim dblW0, dblAlfa, dblA0 As Double

        clsEtapa.blnActiva = dblFc < dblFs / 2
        If Not clsEtapa.blnActiva Then Exit Sub
        dblW0 = 2 * Math.PI * dblFc / dblFs
        dblAlfa = Math.Sin(dblW0) / Math.Sqrt(2)
        dblA0 = 1 + dblAlfa
        clsEtapa.b0 = (1 - Math.Cos(dblW0)) / 2 / dblA0
        clsEtapa.b1 = (1 - Math.Cos(dblW0)) / dblA0
        clsEtapa.b2 = clsEtapa.b0
        clsEtapa.a1 = -2 * Math.Cos(dblW0) / dblA0
        clsEtapa.a2 = (1 - dblAlfa) / dblA0
    End Sub

#End Region

#Region "Propiedades"

    Public Property proMotorModo() As enuModo
        Get
            Return _enuModo
        End Get
        Set(ByVal Value As enuModo)
            _enuModo = Value
        End Set
    End Property

    ' Cambiar la escala o las muestras recalcula los coeficientes
    Public Property proEscalaTemporal() As enuEscalaTemporal
        Get
            Return _enuEscalaTemporal
        End Get
        Set(ByVal Value As enuEscalaTemporal)
            _enuEscalaTemporal = Value
            subCalculaCoeficientes()
        End Set
    End Property

    Public Property proMuestrasMaximas() As Short
        Get
            Return _shtMuestrasMaximas
        End Get
        Set(ByVal Value As Short)
            _shtMuestrasMaximas = Value
            subCalculaCoeficientes()
        End Set
    End Property

    ' Descripción del filtro, como en frmGrupoFiltroSenalNuevo
    Public ReadOnly Property proTextoFiltro() As String
        Get
            Select Case _enuFiltro
                Case enuFiltros.gRechazoBanda50Hz
                    Return "Rechazo banda de 50Hz"
                Case Else
                    Return "Paso banda de 0.05Hz a 100Hz"
            End Select
        End Get
    End Property

#End Region

End Class
