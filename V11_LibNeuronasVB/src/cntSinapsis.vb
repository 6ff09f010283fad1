' Implements a Windows Forms user control that models a synapse. A stream of 0/1 pulse samples
' passed to subProximoDato becomes a membrane potential that rises and decays exponentially around
' a -80 baseline. The potential is plotted on the embedded CntGrafico1 and shown as an
' alpha-tinted label in the minimized view. The expected order is construction (which runs
' subReiniciaControl), then subIniciaSimulacion to reset axes, buffer and edge state, then
' repeated subProximoDato calls with increasing times in seconds. Edge-detection fields shared
' between these calls measure the pulse frequency and choose between rising and decaying.
' Properties, the properties dialog and the INI-style save and load routines expose the same
' settings, and evtCambio reports mode and property changes.
Imports V15_LibClasesVB.clsGraficoPagina
Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsGrafico
Imports V15_LibClasesVB.clsGraficoEje

Public Class cntSinapsis
    Inherits System.Windows.Forms.UserControl

    'PROPIEDADES, PROCEDIMIENTOS Y FUNCIONES PROPIOS DE LOS CONTROLES DE USUARIO

    'CONSTANTES PRIVADAS
    Private Const CONST_FORMATO_LARGO_MINIMO As Single = 172
    ''' <summary>
    ''' Minimum height and width enforced by OnResize while the control is not minimized.
    ''' </summary>
    Private Const CONST_FORMATO_MINIMO As Single = 152
    Private Const CONST_FORMATO_GROSOR_TRAZO As Single = 1

    ''' <summary>
    ''' Subtracted from the control height when sizing the graph in OnResize, so the graph is one
    ''' pixel shorter than the control.
    ''' </summary>
    Private Const CONST_DEPURACION_DISENO As Single = 1!
    'Constantes privadas particulares
    Private Const CONST_GENERADOR_PASO_MUESTRAS_SG As Single = 0.0001!
    Private Const CONST_TIEMPO_PULSOS_ALTO_BAJO_PATRON As Single = 0
    Private Const CONST_TIEMPO_PULSOS_ALTO_ALTO_PATRON As Single = 1
    Private Const CONST_TIEMPO_PULSOS_UNIDADES_SG_PATRON As Single = 500.0!
    Private Const CONST_TIEMPO_PULSOS_ANCHO_SG_PATRON As Single = 8 / 10000
    ''' <summary>
    ''' Bottom of the potential axis; subReiniciaControl derives the top from it and subProximoDato
    ''' uses it in the PIPS mirroring and colour scaling.
    ''' </summary>
    Private Const CONST_TENSION_VALOR_INICIAL_ESCALA As Single = -100!
    ''' <summary>
    ''' Default rate for the rising exponential. It multiplies elapsed seconds in the exponent, so
    ''' 600 gives a time constant of 1/600 s, about 1.67 ms.
    ''' </summary>
    Public Const CONST_TIEMPO_CONSTANTE_MEMBRANA_SUBIDA As Single = 600
    ''' <summary>
    ''' Default rate for the decaying exponential; 300 gives a time constant of 1/300 s, about 3.33
    ''' ms.
    ''' </summary>
    Public Const CONST_TIEMPO_CONSTANTE_MEMBRANA_BAJADA As Single = 300

    'CONSTANTES PARTICULARES DEL CONTROL
    Private CONST_FORMATO_COLOR_TIPO_PEPS As Color = Color.Green
    Private CONST_FORMATO_COLOR_TIPO_PIPS As Color = Color.Red

    ''' <summary>
    ''' Object code sent with evtCambio; it equals enuTipoObjeto.gSinapsis, the fourth member
    ''' counted from 0.
    ''' </summary>
    Private Const CONST_TIPO_OBJETO As Short = 3

    'VARIABLES PRIVADAS
    Private _enuTipo As enuSinapsisTipos

    'Imagenes utilizadas para representar el modo de la Sipnasis (PEPS o PIPS)
    Private _clsImagenes As clsImagenes
    ''' <summary>
    ''' True while only the gMarco01 frame is shown; subModoMinimizado and OnResize branch on it.
    ''' </summary>
    Private _blnModoIconoMinimizado As Boolean
    ''' <summary>
    ''' Size saved when switching to the minimized view and restored by subModoMinimizado. Both stay
    ''' 0 until the first switch to minimized.
    ''' </summary>
    Private _intWidthMaximizado As Integer
    Private _intHeightMaximizado As Integer
    ''' <summary>
    ''' Used in the graph title, the saved INI section name and every evtCambio; set it before
    ''' subLeeDatosFichero so the right section is read.
    ''' </summary>
    Private _intNumeroSinapsis As Integer

    Private _blnPropiedadesActivas As Boolean

    'Todo esto es para propiedades útiles en este desarrollo
    Private _sngUnidadInicial As Single
    ''' <summary>
    ''' Axis range copied into the graph by subIniciaSimulacion; 0 to 75 matches the X range set in
    ''' subReiniciaControl, in milliseconds.
    ''' </summary>
    Private _sngUnidadFinal As Single = 75 'el eje de tiempos que dibuja subReiniciaControl

    ''' <summary>
    ''' Lets subReiniciaControl run its setup only until it succeeds once. It stays True after a
    ''' failed image load, so a later call can retry.
    ''' </summary>
    Private _blnReinicia As Boolean = True

    'Variables útiles en la implementación de los tipos de sipnasis las variables útiles para ambos tipos
    Private _dblTiempoContanteTiempoMembranaSubida As Double
    Private _dblTiempoContanteTiempoMembranaBajada As Double

    ''' <summary>
    ''' Frequency measured from the first two rising edges, and the amplitude that
    ''' dblGeneralFrecuenciaCargaMaximaCondensador derives from it for the rise.
    ''' </summary>
    Private _dblFrecuenciaValor As Double
    Private _dblFrecuenciaCorrespondenciaTension As Double

    ''' <summary>
    ''' Edge state machine: ascending 1, descending 1, ascending 2 and descending 2 are set in that
    ''' order by subProximoDato and cleared together when the pulse train stops.
    ''' </summary>
    Private _blnFrecuenciaFlancoAscendenteDetecta1 As Boolean
    Private _blnFrecuenciaFlancoDescendenteDetecta1 As Boolean
    Private _dblFrecuenciaFlancoAscendenteTiempo1 As Double

    Private _blnFrecuenciaFlancoAscendenteDetecta2 As Boolean
    Private _blnFrecuenciaFlancoDescendenteDetecta2 As Boolean
    Private _dblFrecuenciaFlancoAscendenteTiempo2 As Double

    ''' <summary>
    ''' Plotted potential in mV. For PIPS it is the mirrored value.
    ''' </summary>
    Private _dblSalidaValor As Double
    ''' <summary>
    ''' Unmirrored potential measured above the -80 baseline. It is the starting level for the next
    ''' rise or decay and drives the label colour.
    ''' </summary>
    Private _dblSalidaValorInterno As Double
    ''' <summary>
    ''' True while rising after the second falling edge, False while decaying.
    ''' </summary>
    Private _blnCargaDescarga As Boolean

    ''' <summary>
    ''' Time of the most recent sample whose input was 1, used to detect the end of a pulse train.
    ''' </summary>
    Private _dblTiempoDesdeUltimoPulso As Double

    ''' <summary>
    ''' Start time and starting level of the decay. The field named Carga is set when the decay
    ''' begins.
    ''' </summary>
    Private _dblTiempoCarga As Double
    Private _dblValorInicialCarga As Double

    ''' <summary>
    ''' Start time and starting level of the rise. The field named Descarga is set when the rise
    ''' begins.
    ''' </summary>
    Private _dblTiempoDescarga As Double
    Private _dblValorInicialDescarga As Double

    ''' <summary>
    ''' Raised with the object code, the synapse number and an action code: 0 (gModo) from
    ''' proModoIconoMinimizado, gPropiedades after the properties dialog is accepted.
    ''' </summary>
    Public Event evtCambio(ByVal shtTipoObjeto As Short, ByVal intNumero As Integer, ByVal shtTipoAccion As Short)

    'Tipo de la sinapsis
    Public Enum enuSinapsisTipos
        PEPS = 0
        PIPS = 1
    End Enum

    'Tipo de elemento
    Public Enum enuTipoObjeto
        gGenerador
        gAxon
        gRegistro
        gSinapsis
    End Enum

    Public Enum enuTipoAccion
        gModo
        gPropiedades
    End Enum

    Public Sub New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Runs once the designer-created child controls exist, because the setup reads and formats
        ' CntGrafico1 and gMarco01.
        subInvocaDesdeConstructor()

    End Sub

    'Procedimiento invocado desde el constructor de la clase
    Private Sub subInvocaDesdeConstructor()

        ' Default number 1, giving the title "G 1" and the INI section "Sipnasis 01" until the
        ' number is changed.
        _intNumeroSinapsis = 1

        'Avisa de que se tiene que reiniciar
        subReiniciaControl(System.IO.Directory.GetCurrentDirectory & "\Iconos")

    End Sub

    'Procedimiento que muestra las imágenes de activiad de la neurona o un color sólido, dependiendo del valor de la variable _blnModoIconoMinimizado
    Private Sub subModoMinimizado()

        ' In the minimized view the control shrinks to the frame size. Otherwise it returns to the
        ' saved size, which before any minimize is 0 by 0, so OnResize's minimums then apply.
        If _blnModoIconoMinimizado = True Then
            gMarco01.Visible = True
            CntGrafico1.Visible = False
            mnuVistaMinimizada.Checked = True
            gMarco01.Location = New Point(0, 0)
            Me.Height = gMarco01.Height
            Me.Width = gMarco01.Width
        Else
            gMarco01.Visible = False
            CntGrafico1.Location = New Point(0, 0)
            CntGrafico1.Visible = True
            mnuVistaMinimizada.Checked = False
            Me.Width = _intWidthMaximizado
            Me.Height = _intHeightMaximizado
        End If

    End Sub

    ''' <summary>
    ''' One-time graph setup: loads the state images from the given folder, then formats the title,
    ''' a dashed-grid X axis from 0 to 75 ms and a Y axis from -100 to -60 mV, and sets the default
    ''' rates.
    ''' </summary>
    Public Sub subReiniciaControl(ByVal strDirectorioArchivos As String)

        Dim clsError As New clsError

        ' After one successful run every later call returns here, so repeated calls cannot
        ' overwrite user formatting.
        If _blnReinicia = False Then
            Exit Sub
        End If

        'Inicializo el manejador de las imágenes de los diferentes estados
        _clsImagenes = New clsImagenes(strDirectorioArchivos, clsError)
        ' If the images fail to load, nothing below runs and _blnReinicia stays True so the next
        ' call tries again.
        If clsError.proHayErrores = True Then
            _blnReinicia = True
            Exit Sub
        Else
            _blnReinicia = False
        End If
        'Título del gráfico
        With CntGrafico1.proGrafico(0)
            ' proTipo reads _enuTipo, which defaults to PEPS (0), so a new control gets the green
            ' title.
            If proTipo = enuSinapsisTipos.PEPS Then
                .proTituloColor = CONST_FORMATO_COLOR_TIPO_PEPS
            Else
                .proTituloColor = CONST_FORMATO_COLOR_TIPO_PIPS
            End If

            .proTitulo = "G " & _intNumeroSinapsis.ToString
            .proTituloTipoLetra = New Font("Tahoma", 10, FontStyle.Bold)

            'Formato del eje de tiempos 
            .proEjeGridEntreUnidadesTipo(enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesTipo(enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesColor(enuGrupoEjes.gEjesX, 0) = Color.LightGray
            .proEjeGridUnidadesVisible(enuGrupoEjes.gEjesX, 0) = True
            .proEjeGridEntreUnidadesVisible(enuGrupoEjes.gEjesX, 0) = False
            'Formato del eje de tiempos
            .proEjeEscalaTipoLetra(enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
            .proEjeTitulo(enuGrupoEjes.gEjesX, 0) = "msg"
            .proEjeTituloTipoLetra(enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
            .proEjeUnidadesNumeroDigitosPrecision(enuGrupoEjes.gEjesX, 0) = 0
            .proEjeEscalaTipo(enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gUnidades
            .proEjeUnidadesNumeroMarcasEntreUnidades(enuGrupoEjes.gEjesX, 0) = 2
            ' Five major units with two marks between each over the 0 to 75 ms range.
            .proEjeUnidadesNumero(enuGrupoEjes.gEjesX, 0) = 5
 
            'Punto inicial y final del eje de tiempos
            .proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesX) = 0
            .proEjeUnidadesUnidadFinal(enuGrupoEjes.gEjesX) = 75

            'Formato del eje de potenciales
            .proEjeGridEntreUnidadesTipo(enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesTipo(enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesVisible(enuGrupoEjes.gEjesY, 0) = True
            .proEjeGridEntreUnidadesVisible(enuGrupoEjes.gEjesY, 0) = False
            .proEjeEscalaTipoLetra(enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
            .proEjeUnidadesNumeroDigitosPrecision(enuGrupoEjes.gEjesY, 0) = 0
            .proEjeTituloTipoLetra(enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
            .proEjeTitulo(enuGrupoEjes.gEjesY, 0) = "mV"
            .proEjeGridUnidadesColor(enuGrupoEjes.gEjesY, 0) = Color.LightGray
            .proEjeUnidadesNumero(enuGrupoEjes.gEjesY, 0) = 4
            'Punto inicial y final del eje de potenciales
            .proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesY, 0) = CONST_TENSION_VALOR_INICIAL_ESCALA
            ' Top of the Y axis: -100 + (-100 × -0.4) = -100 + 40 = -60 mV, a 40 mV span split
            ' into 4 units.
            .proEjeUnidadesUnidadFinal(enuGrupoEjes.gEjesY, 0) = CONST_TENSION_VALOR_INICIAL_ESCALA + (CONST_TENSION_VALOR_INICIAL_ESCALA * -0.4)

            .proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesY) = CONST_TENSION_VALOR_INICIAL_ESCALA

            .proCursorActivo = False

            ' Later replaced by 1000 in subIniciaSimulacion before any samples are drawn.
            .proBufferMuestrasUnidad = 500

            'Efecto en los grifincos
            .proMenuContextualActivo = False

            'Formato del trazo
            .proTrazoGrosor(0) = 2

            .proDatosInstantaneosActivo = True
            .proDatosInstantaneosTipoLetra = New Font("Tahoma", 6, FontStyle.Bold)
            .proDatosInstantaneosPintado = clsGrafico.enuDatosInstantaneosPintado.gHorizontal
            ' Shows the current value as text in the upper-right corner while samples arrive.
            .proDatosInstantaneosPosicion = clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha

            .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gContinuo
            
        End With
        CntGrafico1.Refresh()

        ' Keeps the minimized frame's text colour in step with the type colour.
        gMarco01.ForeColor = CntGrafico1.proGrafico(0).proTituloColor
        ' Going through the property shows the full graph and raises evtCambio with action 0.
        proModoIconoMinimizado = False

        _dblTiempoContanteTiempoMembranaSubida = CONST_TIEMPO_CONSTANTE_MEMBRANA_SUBIDA
        _dblTiempoContanteTiempoMembranaBajada = CONST_TIEMPO_CONSTANTE_MEMBRANA_BAJADA

    End Sub

    ''' <summary>
    ''' Prepares a run: applies the stored X range, clears the sample buffer, repaints, zeroes the
    ''' rise and decay state, clears all edge flags and sets the trace colour from the type. Call it
    ''' before the first subProximoDato of each run.
    ''' </summary>
    Public Sub subIniciaSimulacion()

        Dim clsError As New clsError

        'Buffer de muestras
        CntGrafico1.proGrafico(0).proBufferMuestrasUnidad = 1000 'Saco en el eje de ordenadas 1000 muestras por segundo
        CntGrafico1.proGrafico(0).proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesX, 0) = _sngUnidadInicial
        CntGrafico1.proGrafico(0).proEjeUnidadesUnidadFinal(enuGrupoEjes.gEjesX, 0) = _sngUnidadFinal

        'Buffer de datos
        CntGrafico1.proGrafico(0).subBufferInicializa(clsError)
        'Pinto el gráfico
        CntGrafico1.proGrafico(0).subPintaActualiza(clsError)

        ' With the levels zeroed and _blnCargaDescarga False, the first samples decay from nothing
        ' and plot exactly -80.
        _dblSalidaValor = 0

        _dblTiempoCarga = 0
        _dblValorInicialCarga = 0

        _blnFrecuenciaFlancoDescendenteDetecta1 = False
        _blnFrecuenciaFlancoAscendenteDetecta1 = False
        _dblFrecuenciaFlancoAscendenteTiempo1 = 0

        _blnFrecuenciaFlancoDescendenteDetecta2 = False
        _blnFrecuenciaFlancoAscendenteDetecta2 = False
        _dblFrecuenciaFlancoAscendenteTiempo2 = 0

        _dblTiempoDescarga = 0
        _dblValorInicialDescarga = 0

        _blnCargaDescarga = False

        ' The trace colour is chosen only here, so a type change through proTipo affects the trace
        ' from the next run.
        Select Case _enuTipo

            Case enuSinapsisTipos.PEPS
                CntGrafico1.proGrafico(0).proTrazoColor(0) = CONST_FORMATO_COLOR_TIPO_PEPS
            Case enuSinapsisTipos.PIPS
                CntGrafico1.proGrafico(0).proTrazoColor(0) = CONST_FORMATO_COLOR_TIPO_PIPS

        End Select

    End Sub

    ''' <summary>
    ''' Advances the model by one sample: dblTiempoValorActual is the time in seconds and
    ''' dblValorEntrada is 1 during a pulse and 0 otherwise. The order matters: edges are checked
    ''' first, then the possible end of the train, then the potential is computed, plotted and
    ''' turned into a label colour.
    ''' </summary>
    Public Sub subProximoDato(ByVal dblTiempoValorActual As Double, ByVal dblValorEntrada As Double)

        Dim blnDisenoModo As Boolean = True
        Dim clsError As New clsError

        ' blnDisenoModo is always True, so in the designer the method stops before touching any
        ' state. Because of the ElseIf, the last-pulse time is recorded only outside the designer.
        If DesignMode And blnDisenoModo Then
            Exit Sub
        ElseIf dblValorEntrada = 1 Then
            ' Updated on every high sample, so for a pulse several samples wide it holds the last
            ' high sample.
            _dblTiempoDesdeUltimoPulso = dblTiempoValorActual
        End If

        'Comprobación de los flancos
        If dblValorEntrada = 1 And _blnFrecuenciaFlancoAscendenteDetecta1 = False And _blnFrecuenciaFlancoDescendenteDetecta1 = False And _blnFrecuenciaFlancoAscendenteDetecta2 = False And _blnFrecuenciaFlancoDescendenteDetecta2 = False Then
            'Flanco Ascendente 1
            _blnFrecuenciaFlancoAscendenteDetecta1 = True
            _dblFrecuenciaFlancoAscendenteTiempo1 = dblTiempoValorActual
        End If
        ' First falling edge: the first sample at 0 after edge 1.
        If dblValorEntrada = 0 And _blnFrecuenciaFlancoAscendenteDetecta1 = True And _blnFrecuenciaFlancoDescendenteDetecta1 = False And _blnFrecuenciaFlancoAscendenteDetecta2 = False And _blnFrecuenciaFlancoDescendenteDetecta2 = False Then
            _blnFrecuenciaFlancoDescendenteDetecta1 = True
        End If
        ' Second rising edge: the frequency is the inverse of the time between the two rising
        ' edges. For example, edges at 0.010 s and 0.030 s give 1 / 0.020 = 50 Hz.
        If dblValorEntrada = 1 And _blnFrecuenciaFlancoAscendenteDetecta1 = True And _blnFrecuenciaFlancoDescendenteDetecta1 = True And _blnFrecuenciaFlancoAscendenteDetecta2 = False And _blnFrecuenciaFlancoDescendenteDetecta2 = False Then
            _blnFrecuenciaFlancoAscendenteDetecta2 = True
            _dblFrecuenciaFlancoAscendenteTiempo2 = dblTiempoValorActual
            _dblFrecuenciaValor = 1 / (_dblFrecuenciaFlancoAscendenteTiempo2 - _dblFrecuenciaFlancoAscendenteTiempo1)
            _dblFrecuenciaCorrespondenciaTension = dblGeneralFrecuenciaCargaMaximaCondensador(_dblFrecuenciaValor)
        End If
        ' Second falling edge starts the rise from the current internal level, so a new rise
        ' builds on any level left from an earlier decay.
        If dblValorEntrada = 0 And _blnFrecuenciaFlancoAscendenteDetecta1 = True And _blnFrecuenciaFlancoDescendenteDetecta1 = True And _blnFrecuenciaFlancoAscendenteDetecta2 = True And _blnFrecuenciaFlancoDescendenteDetecta2 = False Then
            _blnFrecuenciaFlancoDescendenteDetecta2 = True
            _blnCargaDescarga = True

            _dblValorInicialCarga = _dblSalidaValorInterno
            _dblTiempoDescarga = dblTiempoValorActual

        End If

        ' With all four flags set, any further pulses match none of the edge tests above. The
        ' measured frequency is therefore kept for the whole train.
        If _blnFrecuenciaFlancoAscendenteDetecta1 = True And _blnFrecuenciaFlancoDescendenteDetecta1 = True And _blnFrecuenciaFlancoAscendenteDetecta2 = True And _blnFrecuenciaFlancoDescendenteDetecta2 = True Then

            ' Guards the 1 / frequency below, since a frequency of 0 would divide by zero.
            If Not _dblFrecuenciaValor = 0 Then

                ' The train counts as ended when more than one measured period passes since the
                ' last high sample. At 50 Hz, 0.020 s without a 1 clears the flags and starts the
                ' decay from the current level. The next rising edge then becomes edge 1 again.
                If 1 / _dblFrecuenciaValor < dblTiempoValorActual - _dblTiempoDesdeUltimoPulso Then

                    _blnFrecuenciaFlancoAscendenteDetecta1 = False
                    _blnFrecuenciaFlancoDescendenteDetecta1 = False

                    _blnFrecuenciaFlancoAscendenteDetecta2 = False
                    _blnFrecuenciaFlancoDescendenteDetecta2 = False

                    _blnCargaDescarga = False

                    _dblValorInicialDescarga = _dblSalidaValorInterno
                    _dblTiempoCarga = dblTiempoValorActual

                End If

            End If
        End If


        Select Case _enuTipo
            Case enuSinapsisTipos.PEPS

                If _blnCargaDescarga = True Then
                    ' Rise: -80 + start level + amplitude × (1 − e^(−elapsed × rate)). With start
                    ' 0, amplitude 20 and rate 600, after 1/600 s the result is -80 + 20 × 0.632 ≈
                    ' -67.4 mV.
                    _dblSalidaValor = -80 + _dblValorInicialCarga + _dblFrecuenciaCorrespondenciaTension * (1 - Math.Pow(Math.E, -((dblTiempoValorActual - _dblTiempoDescarga) * _dblTiempoContanteTiempoMembranaSubida)))
                Else
                    ' Decay: -80 + start level × e^(−elapsed × rate). With start 12.6 and rate
                    ' 300, after 1/300 s the result is -80 + 12.6 × 0.368 ≈ -75.4 mV.
                    _dblSalidaValor = -80 + (_dblValorInicialDescarga * Math.Pow(Math.E, -((dblTiempoValorActual - _dblTiempoCarga) * _dblTiempoContanteTiempoMembranaBajada)))
                End If

                'Pinto el dato proximo
                CntGrafico1.proGrafico(0).subTrazoPintaValorDinamico(clsError, 0, dblTiempoValorActual * 1000, _dblSalidaValor)

                ' Subtracting -80 stores the height above baseline, the form that the next rise or
                ' decay and the colour step expect.
                _dblSalidaValorInterno = _dblSalidaValor - -80

                _dblSalidaValor = _dblSalidaValor

            Case enuSinapsisTipos.PIPS

                ' The PIPS branch computes the same unmirrored potential, held here in a Single,
                ' and mirrors only the plotted value.
                Dim vlg_dblUnidadValor As Single
                If _blnCargaDescarga = True Then
                    vlg_dblUnidadValor = -80 + _dblValorInicialCarga + _dblFrecuenciaCorrespondenciaTension * (1 - Math.Pow(Math.E, -((dblTiempoValorActual - _dblTiempoDescarga) * _dblTiempoContanteTiempoMembranaSubida)))
                Else
                    vlg_dblUnidadValor = -80 + (_dblValorInicialDescarga * Math.Pow(Math.E, -((dblTiempoValorActual - _dblTiempoCarga) * _dblTiempoContanteTiempoMembranaBajada)))
                End If

                ' Plotted value = -v - (100 - (span + -100)), where span is the Y unit count ×
                ' unit increment. If the span is 40 mV this is -v - 160, a reflection about -80.
                ' For example, v = -70 plots as -90, and v = -80 stays at -80.
                _dblSalidaValor = ((-1 * vlg_dblUnidadValor) - (+1 * (100 - ((CntGrafico1.proGrafico(0).proEjeUnidadesNumero(enuGrupoEjes.gEjesY, 0) * CntGrafico1.proGrafico(0).proEjeUnidadesEvIncrementoUnidad(enuGrupoEjes.gEjesY, 0)) + CONST_TENSION_VALOR_INICIAL_ESCALA))))

                'Pinto el dato proximo
                CntGrafico1.proGrafico(0).subTrazoPintaValorDinamico(clsError, 0, dblTiempoValorActual * 1000, _dblSalidaValor)

                _dblSalidaValor = _dblSalidaValor
                ' The internal level stays unmirrored, so PIPS and PEPS rise and decay identically
                ' and differ only in the plotted sign.
                _dblSalidaValorInterno = vlg_dblUnidadValor - -80

        End Select

        ' Half the Y span is the level that gives full colour. If the span is 40 mV, an internal
        ' level of 10 mV gives 10/20 × 255 = 127.5, which the Integer conversion rounds to 128.
        Dim dblPotencialDefinicion As Double = (CntGrafico1.proGrafico(0).proEjeUnidadesNumero(enuGrupoEjes.gEjesY, 0) * CntGrafico1.proGrafico(0).proEjeUnidadesEvIncrementoUnidad(enuGrupoEjes.gEjesY, 0)) / 2
        Dim intValorColor As Integer = (_dblSalidaValorInterno / dblPotencialDefinicion) * 255
        ' Clamped to the 0 to 255 range accepted by Color.FromArgb, since levels above half the
        ' span or below baseline would fall outside it.
        If intValorColor > 255 Then
            intValorColor = 255
        End If
        If intValorColor < 0 Then
            intValorColor = 0
        End If

        Select Case _enuTipo
            Case enuSinapsisTipos.PEPS
                ' The level becomes the alpha of the trace colour, so the minimized label fades
                ' from transparent at baseline to the solid type colour.
                lblActividad.BackColor = Color.FromArgb(intValorColor, CntGrafico1.proGrafico(0).proTrazoColor(0))
            Case enuSinapsisTipos.PIPS
                lblActividad.BackColor = Color.FromArgb(intValorColor, CntGrafico1.proGrafico(0).proTrazoColor(0))
        End Select

    End Sub

    ''' <summary>
    ''' Repaints the whole graph page. Errors from the repaint stay in the local clsError and are
    ''' not passed on.
    ''' </summary>
    Public Sub subActualiza()

        Dim clsError As New clsError

        CntGrafico1.proGraficoPagina.subPintadoActualiza(clsError)

    End Sub

    ''' <summary>
    ''' Copies the current trace colour, X range and rates into a modal dialog. Only on OK are they
    ''' written back through the properties and evtCambio raised with gPropiedades; Cancel leaves
    ''' everything unchanged.
    ''' </summary>
    Public Sub subPropiedades()

        Dim frmFormularioSinapsisPropiedades As New frmSinapsisPropiedades

        With frmFormularioSinapsisPropiedades

            'Lleno los parámetros del formulario de opciones
            .proColorTrazo = proColorTrazo
            .proEjeXUnidadInicial = proEjeXUnidadInicial
            .proEjeXUnidadFinal = proEjeXUnidadFinal

            .proConstanteMembranaSubida = proConstanteMembranaSubida
            .proConstanteMembranaBajada = proConstanteMembranaBajada

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                'Asigno a las propiedades el valor seleccionado en el formulario

                proColorTrazo = .proColorTrazo
                proEjeXUnidadInicial = .proEjeXUnidadInicial
                proEjeXUnidadFinal = .proEjeXUnidadFinal

                ' A rate of 0 returned by the dialog is ignored by the setters, so the previous
                ' rate stays.
                proConstanteMembranaSubida = .proConstanteMembranaSubida
                proConstanteMembranaBajada = .proConstanteMembranaBajada
                RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroSinapsis, enuTipoAccion.gPropiedades)

            Else
                'No ha pulsado "OK" así que no hago nada

            End If
        End With

    End Sub

    ''' <summary>
    ''' Appends one INI-style section named "[Sipnasis NN]" followed by key=value lines and a blank
    ''' line. FreeFile supplies an unused file number and Append creates the file if it does not
    ''' exist.
    ''' </summary>
    Public Sub subGrabaDatosFichero(ByVal strFichero As String)

        Dim intFichero As Integer = FreeFile()

        FileOpen(intFichero, strFichero, OpenMode.Append)
        'Titulo
        PrintLine(intFichero, "[Sipnasis " & proNumeroSinapsis.ToString("00") & "]")
        ' The colour is stored as its ARGB integer, which Color.FromArgb turns back into a colour
        ' on load.
        PrintLine(intFichero, "Color Trazo=" & proColorTrazo.ToArgb.ToString)
        PrintLine(intFichero, "Constante Membrana Bajada=" & proConstanteMembranaBajada.ToString)
        PrintLine(intFichero, "Constante Membrana Subida=" & proConstanteMembranaSubida.ToString)
        PrintLine(intFichero, "EjeX Unidad Final=" & proEjeXUnidadFinal.ToString)
        PrintLine(intFichero, "EjeX Marcas=" & proEjeXMarcas.ToString)
        PrintLine(intFichero, "EjeX Unidad Inicial=" & proEjeXUnidadInicial.ToString)
        ' CInt of True is -1 in Visual Basic, so the flag is saved as -1 or 0; the type is saved
        ' as 0 (PEPS) or 1 (PIPS).
        PrintLine(intFichero, "Modo Icono Minimizado=" & CInt(proModoIconoMinimizado).ToString)
        PrintLine(intFichero, "Tipo=" & CInt(proTipo).ToString)
        PrintLine(intFichero, "Título=" & proTitulo)
        'Línea en blanco
        PrintLine(intFichero, "")
        FileClose(intFichero)

    End Sub

    ''' <summary>
    ''' Reads back the keys written by subGrabaDatosFichero from the section named after the current
    ''' synapse number. Each value is applied through its property, so the setters' side effects
    ''' (redraws, mode switch, zero rates ignored) apply.
    ''' </summary>
    Public Sub subLeeDatosFichero(ByVal strFichero As String, ByVal clsError As clsError)

        Dim strTitulo As String = "Sipnasis " & proNumeroSinapsis.ToString("00")
        Try
            proColorTrazo = Color.FromArgb(fntLeeParametroFicheroINI(strTitulo, "Color Trazo", strFichero))
            proConstanteMembranaBajada = fntLeeParametroFicheroINI(strTitulo, "Constante Membrana Bajada", strFichero)
            proConstanteMembranaSubida = fntLeeParametroFicheroINI(strTitulo, "Constante Membrana Subida", strFichero)
            proEjeXUnidadFinal = fntLeeParametroFicheroINI(strTitulo, "EjeX Unidad Final", strFichero)
            proEjeXMarcas = fntLeeParametroFicheroINI(strTitulo, "EjeX Marcas", strFichero)
            proEjeXUnidadInicial = fntLeeParametroFicheroINI(strTitulo, "EjeX Unidad Inicial", strFichero)
            ' Applying the mode through the property resizes the control and raises evtCambio
            ' during loading.
            proModoIconoMinimizado = fntLeeParametroFicheroINI(strTitulo, "Modo Icono Minimizado", strFichero)
            proTipo = fntLeeParametroFicheroINI(strTitulo, "Tipo", strFichero)
            proTitulo = fntLeeParametroFicheroINI(strTitulo, "Título", strFichero)
        Catch ex As Exception
            ' The first failing key stops the rest from loading. Its exception is added to the
            ' caller's clsError instead of being thrown.
            clsError.subAnadeMensaje(ex)
        End Try

    End Sub

    ''' <summary>
    ''' In the minimized view any resize is undone by snapping back to the frame size. Otherwise the
    ''' control is held at least 172 wide and 152 high and the graph is stretched to fill it.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        If _blnModoIconoMinimizado = True Then
            subModoMinimizado()
        Else
            If Me.Height < CONST_FORMATO_MINIMO Then
                Me.Height = CONST_FORMATO_MINIMO
            End If
            If Me.Width < CONST_FORMATO_LARGO_MINIMO Then
                Me.Width = CONST_FORMATO_LARGO_MINIMO
            End If

            CntGrafico1.Width = Me.Width
            CntGrafico1.Height = Me.Height - CONST_DEPURACION_DISENO

            ' The page can be Nothing in early resizes, so the repaint runs only once it exists.
            If Not IsNothing(CntGrafico1.proGraficoPagina) Then
                CntGrafico1.proGraficoPagina.subPintadoActualiza(New clsError)
            End If
        End If
 
    End Sub

#Region " PROPIEDADES PUBICAS "

    'Propiedades públicas
    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.ToolboxItem(True), _
     System.ComponentModel.Description("Activa propiedades")> _
     Public Property proPropiedadesActivas() As Boolean
        Set(ByVal Value As Boolean)
            ' The flag only enables or disables the Properties menu item; subPropiedades itself
            ' can still be called directly.
            _blnPropiedadesActivas = Value

            If Value = False Then
                mnuPropiedades.Enabled = False
            Else
                mnuPropiedades.Enabled = True
            End If
        End Set
        Get
            Return _blnPropiedadesActivas
        End Get
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Tipo de Sipnasis")> _
    Public Property proTipo() As enuSinapsisTipos
        Get
            Return _enuTipo
        End Get
        Set(ByVal Value As enuSinapsisTipos)
            ' Changes only the title and frame colours now. The trace colour follows the type at
            ' the next subIniciaSimulacion, and subProximoDato chooses its formula from _enuTipo
            ' on every sample.
            _enuTipo = Value

            'Color del title
            If _enuTipo = enuSinapsisTipos.PEPS Then
                CntGrafico1.proGrafico(0).proTituloColor = CONST_FORMATO_COLOR_TIPO_PEPS
            Else
                CntGrafico1.proGrafico(0).proTituloColor = CONST_FORMATO_COLOR_TIPO_PIPS
            End If
            gMarco01.ForeColor = CntGrafico1.proGrafico(0).proTituloColor
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Número de Sipnasis")> _
     Public Property proNumeroSinapsis() As Integer
        Get
            Return _intNumeroSinapsis
        End Get
        Set(ByVal Value As Integer)
            _intNumeroSinapsis = Value
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Título de la Sipnasis")> _
    Public Property proTitulo() As String
        Get
            Return CntGrafico1.proGrafico(0).proTitulo
        End Get
        Set(ByVal Value As String)
            ' Also sets the minimized frame's caption so both views show the same title.
            CntGrafico1.proGrafico(0).proTitulo = Value
            gMarco01.Text = Value
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Color Trazo")> _
        Public Property proColorTrazo() As Color
        Get
            Return CntGrafico1.proGrafico(0).proTrazoColor(0)
        End Get
        Set(ByVal Value As Color)
            CntGrafico1.proGrafico(0).proTrazoColor(0) = Value
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Eje X: Unidad Inicial")> _
    Public Property proEjeXUnidadInicial() As Single
        Get
            Return _sngUnidadInicial
        End Get
        Set(ByVal Value As Single)
            ' The value is kept in a field as well as the axis because subIniciaSimulacion
            ' reapplies the field to the axis at each run.
            _sngUnidadInicial = Value
            CntGrafico1.proGrafico(0).proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesX, 0) = Value
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Eje X: Unidad Final")> _
    Public Property proEjeXUnidadFinal() As Single
        Get
            Return _sngUnidadFinal
        End Get
        Set(ByVal Value As Single)
            _sngUnidadFinal = Value
            CntGrafico1.proGrafico(0).proEjeUnidadesUnidadFinal(enuGrupoEjes.gEjesX, 0) = Value
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Eje X: Marcas")> _
    Public Property proEjeXMarcas() As Integer
        Get
            Return CntGrafico1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(enuGrupoEjes.gEjesX, 0)
        End Get
        Set(ByVal Value As Integer)
            CntGrafico1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(enuGrupoEjes.gEjesX, 0) = Value
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Formato"), _
     System.ComponentModel.Description("Indica si se visualiza minimizado")> _
    Public Property proModoIconoMinimizado() As Boolean
        Get
            Return _blnModoIconoMinimizado
        End Get
        Set(ByVal Value As Boolean)

            ' The size is saved only when moving from the full view to minimized. Repeated
            ' minimizes therefore do not overwrite it with the frame's size.
            If Value = True And _blnModoIconoMinimizado = False Then
                _intWidthMaximizado = Me.Width
                _intHeightMaximizado = Me.Height
            End If

            _blnModoIconoMinimizado = Value
            subModoMinimizado()

            ' Raised on every set, even when the value is unchanged. Action 0 corresponds to
            ' enuTipoAccion.gModo.
            RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroSinapsis, 0)
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Actividad"), _
     System.ComponentModel.Description("Valor de salida de la Sinapsis generador")> _
    Public ReadOnly Property proSalidaValor() As Double
        Get
            Return _dblSalidaValor
        End Get
    End Property

    <System.ComponentModel.Category("Neuronas-Actividad"), _
     System.ComponentModel.Description("Valor de salida de la Sinapsis generador con cero en 0")> _
    Public ReadOnly Property proSalidaValorRespectoCero() As Double
        Get
            ' Plotted value above the -80 baseline. For PIPS this is the mirrored value, so it
            ' goes negative while the synapse is active.
            Return _dblSalidaValor - -80
        End Get
    End Property
    <System.ComponentModel.Category("Neuronas-Actividad"), _
     System.ComponentModel.Description("Tensión donde se encuentra el cero")> _
    Public ReadOnly Property proValorCero() As Double
        Get
            Return -80
        End Get
    End Property

    <System.ComponentModel.Category("Neuronas-Actividad"), _
     System.ComponentModel.Description("Valor de constante de tiempo de membrana de subida")> _
    Public Property proConstanteMembranaSubida() As Double
        Get
            Return _dblTiempoContanteTiempoMembranaSubida
        End Get
        Set(ByVal Value As Double)
            ' A zero rate would make the exponent 0 and freeze the exponential, so 0 is silently
            ' ignored.
            If Value = 0 Then
                Exit Property
            End If
            _dblTiempoContanteTiempoMembranaSubida = Value
        End Set
    End Property

    <System.ComponentModel.Category("Neuronas-Actividad"), _
     System.ComponentModel.Description("Valor de constante de tiempo de membrana de bajada")> _
    Public Property proConstanteMembranaBajada() As Double
        Get
            Return _dblTiempoContanteTiempoMembranaBajada
        End Get
        Set(ByVal Value As Double)
            ' Same rule as the rising rate: 0 leaves the current decay rate in place.
            If Value = 0 Then
                Exit Property
            End If
            _dblTiempoContanteTiempoMembranaBajada = Value
        End Set
    End Property

#End Region

    Private Sub mnuVistaMinimizada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVistaMinimizada.Click

        ' The property setter already updates the check mark through subModoMinimizado; this line
        ' sets it to the same value.
        proModoIconoMinimizado = Not proModoIconoMinimizado
        mnuVistaMinimizada.Checked = proModoIconoMinimizado

    End Sub

    Private Sub mnuPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPropiedades.Click

        ' The menu item is usable only while proPropiedadesActivas is True.
        subPropiedades()

    End Sub


End Class
