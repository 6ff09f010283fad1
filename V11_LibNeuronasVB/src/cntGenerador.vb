' A Windows Forms user control that produces a periodic pulse train, optionally gated into
' repeating bursts, and plots each sample on the single graph of CntGraficoPagina1. The
' constructor runs subReiniciaControl once to set up the graph and the default pulse timing.
' subIniciaSimulacion then arms the first pulse and burst, after which the caller passes
' increasing times in seconds to subProximoDato and reads proSalidaValor and proSalidaInhibida.
' Settings arrive through the properties, the frmGeneradorPropiedades dialog or an INI-style file,
' and changes of view or settings raise evtCambio. The control switches between a full graph view
' and a small icon frame, gMarco01.
Option Explicit On

#Region " Librerias "

Imports System.ComponentModel
Imports V15_LibClasesVB

#End Region

Partial Public Class cntGenerador

    ''' <summary>
    ''' InitializeComponent must run before subInvocaDesdeConstructor, because the reset configures
    ''' CntGraficoPagina1, gMarco01 and the check boxes that the designer code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Llamada necesaria para el Diseñador de Windows Forms
        InitializeComponent()
        subInvocaDesdeConstructor()
    End Sub

#Region " Declaraciones "

    'Dimensiones mínimas de la malla por defecto (pixeles)
    Private Const CONST_FORMATO_LARGO_MINIMO As Integer = 172
    ''' <summary>
    ''' Minimum height 152 and width 172, enforced by OnResize only while the control is expanded.
    ''' </summary>
    Private Const CONST_FORMATO_MINIMO As Integer = 152
    'Grosor del trazo por defecto (pixeles)
    Private Const CONST_FORMATO_GROSOR_TRAZO As Integer = 1
    'Depuración del generador
    Private Const CONST_DEPURACION_DISENO As Integer = 1
    'Tiempos definidos por defecto para generar los pulsos periodicamente
    Public Const CONST_TIEMPO_PULSOS_RETARDO_PRIMER_PULSO As Integer = 0
    ''' <summary>
    ''' Low and high output levels. The low value 0 is passed through a setter that ignores zero, so
    ''' the field simply keeps its Double default of 0.
    ''' </summary>
    Private Const CONST_TIEMPO_PULSOS_ALTO_BAJO_PATRON As Integer = 0
    Private Const CONST_TIEMPO_PULSOS_ALTO_ALTO_PATRON As Integer = 1
    ''' <summary>
    ''' Used during the reset both as the default pulses per second and as the graph's buffer sample
    ''' unit. subIniciaSimulacion later replaces the buffer unit with 1000.
    ''' </summary>
    Public Const CONST_TIEMPO_PULSOS_UNIDADES_SG_PATRON As Integer = 500
    Public Const CONST_TIEMPO_PULSOS_ANCHO_SG_PATRON As Double = 0.0008
    ''' <summary>
    ''' Default burst timing: 0.02 s of pulses followed by 0.03 s of silence, so one burst cycle
    ''' lasts 0.05 s.
    ''' </summary>
    Private Const CONST_TIEMPO_ANCHO_RAFAGAS_ACTIVAS_SG As Double = 0.02
    Private Const CONST_TIEMPO_ANCHO_RAFAGAS_PARADAS_SG As Double = 0.03

    ''' <summary>
    ''' Index of the one trace on graph 0, and also the object-type value sent with evtCambio. Its
    ''' value 0 equals enuTipoObjeto.gGenerador.
    ''' </summary>
    Private Const CONST_TIPO_OBJETO As Short = 0

    Public Enum enuTipoObjeto As Integer
        gGenerador
        gAxon
        gRegistro
        gSinapsis
    End Enum

    ''' <summary>
    ''' Third evtCambio argument: gModo when the icon or graph view changes, gPropiedades after the
    ''' dialog is accepted or burst mode is toggled.
    ''' </summary>
    Public Enum enuTipoAccion As Integer
        gModo
        gPropiedades
    End Enum

    'Variables
    Private _clsImagenes As clsImagenes
    'Objeto gráfico
    Private _blnModoIconoMinimizado As Boolean
    ''' <summary>
    ''' Expanded size, captured only when switching from expanded to minimized and restored by
    ''' subModoMinimizado. Both fields start at 0.
    ''' </summary>
    Private _intWidthMaximizado As Integer
    Private _intHeightMaximizado As Integer
    Private _intNumeroGenerador As Integer
    Private _blnPropiedadesActivas As Boolean
    'Pulsos de gráfico
    Private _sngUnidadInicial As Single
    Private _sngUnidadFinal As Single = 75 'el eje de tiempos que dibuja subReiniciaControl
    ''' <summary>
    ''' Stays True until one subReiniciaControl call loads the images without error. After that, any
    ''' further reset returns at once.
    ''' </summary>
    Private _blnReinicia As Boolean = True
    Private _intPulsosNumeroSegundo As Double
    Private _dblPulsosAnchoEnSg As Double
    Private _dblPulsosLargoAltoEnUnidades As Double
    Private _dblPulsosLargoBajoEnUnidades As Double
    ''' <summary>
    ''' Idle gap after each pulse, computed by subPulsosGenera from the count and width.
    ''' </summary>
    Private _dblPulsosDistanciaEntrePulsoSg As Double
    Private _dblPulsosTiempoRetardoPrimerPulso As Double
    ''' <summary>
    ''' Start time in seconds of the next pulse, compared against sample times in subProximoDato.
    ''' </summary>
    Private _dblPulsosTiempoSiguientePulso As Double
    ''' <summary>
    ''' True while the next pulse time is already scheduled. Emitting a pulse clears it, so the
    ''' first low sample afterwards advances the schedule exactly once.
    ''' </summary>
    Private _blnPulsosTiempoFijadoSiguientePulso As Boolean
    Private _dblPulsosTiempoAnchoRafagasActivas As Double
    Private _dblPulsosTiempoAnchoRafagasParadas As Double
    ''' <summary>
    ''' Start time of the current or next active burst window.
    ''' </summary>
    Private _dblPulsosTiempoInicioRafagas As Double
    ''' <summary>
    ''' True once the next burst start has been scheduled during a pause, so later paused samples do
    ''' not keep pushing it forward.
    ''' </summary>
    Private _blnPulsosTiempoRafagasProgramadas As Boolean
    Private _blnPulsosTiempoRafagasActivas As Boolean
    ''' <summary>
    ''' Set from either check box or from proPulsosInhibeSalida. When True, it forces the output to
    ''' the low level.
    ''' </summary>
    Private _blnPulsosTiempoInhibe As Boolean
    Private _dblSalidaValor As Double
    Private _blnSalidaInhibida As Boolean

    'Define los eventos que genera el objeto
    Public Event evtCambio(ByVal shtTipoObjeto As Short, ByVal intNumero As Integer, ByVal shtTipoAccion As Short)

#End Region

#Region " Rutinas auxiliares"

    ''' <summary>
    ''' Sets generator 1 before the reset so that the graph title built there reads "G 1". The
    ''' images folder is resolved against the process's current directory.
    ''' </summary>
    Private Sub subInvocaDesdeConstructor()
        _intNumeroGenerador = 1
        'Reiniciamos el objeto
        subReiniciaControl(IO.Directory.GetCurrentDirectory() & "\" & "Iconos")
    End Sub

    ''' <summary>
    ''' Splits each second into n pulses of the set width plus n equal gaps: gap = (1 - n*width)/n.
    ''' With 500 pulses and 0.0008 s, 1 - 0.4 leaves 0.6 s idle, so the gap is 0.0012 s and a pulse
    ''' starts every 0.002 s. The next pulse is reset to time 0 and marked as scheduled.
    ''' </summary>
    Private Sub subPulsosGenera()
        Dim dblTiempoInactividad As Double
        dblTiempoInactividad = 1 - proPulsosNumeroSegundo * proPulsosAnchoEnSg
        _dblPulsosDistanciaEntrePulsoSg = dblTiempoInactividad / proPulsosNumeroSegundo
        _dblPulsosTiempoSiguientePulso = 0
        _blnPulsosTiempoFijadoSiguientePulso = True
    End Sub

    ''' <summary>
    ''' Lays out the control for the current _blnModoIconoMinimizado. Minimized shows only gMarco01
    ''' and shrinks the control to its size. Expanded shows the graph, restores the saved size and
    ''' pins chkInhibeSalida1 to the top right.
    ''' </summary>
    Private Sub subModoMinimizado()
        If _blnModoIconoMinimizado Then
            'Modo icono minimizado
            Me.chkInhibeSalida1.Visible = False
            'Mostramos el icono
            Me.gMarco01.Visible = True
            'Ocultamos el gráfico
            Me.CntGraficoPagina1.Visible = False
            Me.mnuVistaMinimizada.Checked = True
            Me.gMarco01.Location = New Point(0, 0)
            ' Changing the size raises OnResize, which sees minimized mode and calls back here.
            ' The calls stop once the sizes no longer change.
            Me.Width = Me.gMarco01.Width
            Me.Height = Me.gMarco01.Height
        Else
            'Modo izquierda derecha
            Me.CntGraficoPagina1.Location = New Point(0, 0)
            'Ocultamos el icono
            Me.gMarco01.Visible = False
            'Mostramos el gráfico
            Me.CntGraficoPagina1.Visible = True
            Me.mnuVistaMinimizada.Checked = False
            ' On the first expansion after construction the saved size is still 0 by 0. The
            ' resulting OnResize calls raise it to the 172 by 152 minimum.
            Me.Width = _intWidthMaximizado
            Me.Height = _intHeightMaximizado
            ' Set after the size is restored, because the x position depends on the new width.
            Me.chkInhibeSalida1.Location = New Point(Me.Width - Me.chkInhibeSalida1.Width, 0)
            Me.chkInhibeSalida1.Visible = True
        End If
    End Sub

#End Region

#Region " Rutinas publicas"

    ''' <summary>
    ''' Runs its body only while _blnReinicia is True. It loads images from strDirectorioArchivos,
    ''' then formats graph 0 (title, X axis 0 to 75 in msg, Y axis for the pulse level), sets the
    ''' default pulse and burst timing, and finally switches to the expanded view.
    ''' </summary>
    Public Sub subReiniciaControl(ByVal strDirectorioArchivos As String)
        'Borramos las entradas realizadas
        Dim clsError As New clsError
        With CntGraficoPagina1
            If Not _blnReinicia Then
                Exit Sub
            End If
            'Leer ficheros de configuración
            _clsImagenes = New clsImagenes(strDirectorioArchivos, clsError)
            ' On an image load error, _blnReinicia stays True so a later call can retry. The graph
            ' and pulse settings are left as they were.
            If clsError.proHayErrores Then
                _blnReinicia = True
                Exit Sub
            End If
            _blnReinicia = False

            'Reiniciamos valores por defecto, iremos obteniendo los datos del formulario de diseño del usuario

            '1.- Preparamos el gráfico para ver pulsos
            With CntGraficoPagina1.proGrafico(0)
                .proTitulo = "G " & _intNumeroGenerador.ToString
                .proTituloTipoLetra = New Font("Tahoma", 10, FontStyle.Bold)
                'EjeX
                .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
                .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
                .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.LightGray
                .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
                .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = "msg"
                .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
                .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
                .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gUnidades
                .proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0) = 2
                .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesX, 0) = 5
                .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0
                ' 75 matches the initial _sngUnidadFinal, so the axis and the field agree until
                ' one of them is changed.
                .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = 75
                'EjeY
                .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
                .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
                .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.LightGray
                .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
                .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Pulso"
                .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
                .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = -1
                .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
                .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 1
                ' The Y axis ends up spanning 0 to 1, which matches the default low and high
                ' levels.
                .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = 0
                .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY) = 1

                'Objeto Gráfico
                .proCursorActivo = False
                .proBufferMuestrasUnidad = CONST_TIEMPO_PULSOS_UNIDADES_SG_PATRON
                .proMenuContextualActivo = False

                .proTrazoGrosor(CONST_TIPO_OBJETO) = CONST_FORMATO_GROSOR_TRAZO

                'Modo Dinámico
                .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos

            End With
            Me.CntGraficoPagina1.Refresh()

            'Los diferentes objetos del control
            Me.gMarco01.ForeColor = CntGraficoPagina1.proGrafico(0).proTituloColor
            Me.lblActividad.BackColor = Color.White
            Me.chkInhibeSalida1.BackColor = CntGraficoPagina1.proGrafico(0).proMarcoColor


            '2.- Generamos los pulsos
            Me.proPulsosNumeroSegundo = CONST_TIEMPO_PULSOS_UNIDADES_SG_PATRON
            Me.proPulsosAnchoEnSg = CONST_TIEMPO_PULSOS_ANCHO_SG_PATRON
            Me.proPulsosLargoAltoEnUnidades = CONST_TIEMPO_PULSOS_ALTO_ALTO_PATRON
            Me.proPulsosLargoBajoEnUnidades = CONST_TIEMPO_PULSOS_ALTO_BAJO_PATRON
            Me.lblActividad.BackColor = Color.White

            Me.proPulsosTiempoAnchoRafagasActivas = CONST_TIEMPO_ANCHO_RAFAGAS_ACTIVAS_SG
            Me.proPulsosTiempoAnchoRafagasParadas = CONST_TIEMPO_ANCHO_RAFAGAS_PARADAS_SG
            ' Burst state is cleared here, and subIniciaSimulacion arms it again before sampling
            ' starts.
            _dblPulsosTiempoInicioRafagas = 0
            _blnPulsosTiempoRafagasProgramadas = False
            Me.proPulsosTiempoRafagasActivas = True
            _blnPulsosTiempoInhibe = False
            _dblPulsosTiempoRetardoPrimerPulso = 0

            'Lo ponemos en modo deplegado
            Me.proModoIconoMinimizado = False

        End With
    End Sub

    ''' <summary>
    ''' Prepares graph 0 for a run and arms the timers. It must be called before the first
    ''' subProximoDato, otherwise the burst and pulse times keep the values left by the reset or the
    ''' previous run.
    ''' </summary>
    Public Sub subIniciaSimulacion()
        Dim clsError As New clsError
        With CntGraficoPagina1
            ' Buffer unit and X range are set before subBufferInicializa so that the new buffer is
            ' built with them.
            .proGrafico(0).proBufferMuestrasUnidad = 1000
            ' These fields hold only what was set through proEjeXUnidadInicial and
            ' proEjeXUnidadFinal, the dialog or the file. Otherwise they still hold 0 and 75.
            .proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = _sngUnidadInicial
            .proGrafico(0).proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = _sngUnidadFinal
            .proGrafico(0).subBufferInicializa(clsError)
            .proGrafico(0).subPintaActualiza(clsError)
            CntGraficoPagina1.Refresh()

            'Iniciamos el primer ciclo de dos eventos
            _dblPulsosTiempoInicioRafagas = _dblPulsosTiempoRetardoPrimerPulso
            _blnPulsosTiempoRafagasProgramadas = True
            'Los señales del generador
            Me.chkInhibeSalida1.Checked = False
            _dblPulsosTiempoSiguientePulso = _dblPulsosTiempoRetardoPrimerPulso
            _blnPulsosTiempoFijadoSiguientePulso = True
        End With
    End Sub

    ''' <summary>
    ''' Computes the output for time dblTiempoValorActual in seconds and plots it. Outside an active
    ''' burst the output is low and the pulse schedule is held at the current time. Inside a burst,
    ''' or when burst mode is off, the output is high only while the time falls within the current
    ''' pulse. Times are expected to increase from call to call.
    ''' </summary>
    Public Sub subProximoDato(ByVal dblTiempoValorActual As Double)
        'Calculamos el siguiente punto a pintar
        Dim clsError As New clsError
        Dim blnModoNormal As Boolean = True
        ' Returns in the designer so that design-time painting does not advance the simulation.
        If Me.DesignMode Then Exit Sub
        'El svalor de la próxima muestra '
        '1.- Si el impulso está dentro de la ráfaga, o estamos programando la ráfaga, ponemos el signal a inactivo
        '   Exponemos el inicio de la rafaga hasta que se cambie
        If Not (_dblPulsosTiempoInicioRafagas <= dblTiempoValorActual And (_dblPulsosTiempoInicioRafagas + _dblPulsosTiempoAnchoRafagasActivas) > dblTiempoValorActual) And proPulsosTiempoRafagasActivas Then
            'Empezamos con los eventos de ráfaga, inicio (_blnPulsosTiempoRafagasProgramadas -> false)
            If Not _blnPulsosTiempoRafagasProgramadas Then
                ' The next window starts one paused width after the first sample outside the
                ' active one. For example, leaving a window at t = 0.02 with a 0.03 s pause puts
                ' the next start at 0.05.
                _dblPulsosTiempoInicioRafagas = dblTiempoValorActual + proPulsosTiempoAnchoRafagasParadas
                _blnPulsosTiempoRafagasProgramadas = True
            End If
            'Ponemos los pulsos a nivel bajo
            _dblSalidaValor = proPulsosLargoBajoEnUnidades
            _blnSalidaInhibida = True
            ' Keeping the next pulse at the current time makes pulses resume right at the start of
            ' the next window.
            _dblPulsosTiempoSiguientePulso = dblTiempoValorActual
            _blnPulsosTiempoFijadoSiguientePulso = True
        Else
            'Reiniciamos al contador de tiempo para que calcule el próximo tiempo
            _blnPulsosTiempoRafagasProgramadas = False
            '2.- Si no hay que inhibir la salida, escribimos pulso
            'No inhibe la salida
            'Escribe un pulso cuando toca
            _dblSalidaValor = proPulsosLargoBajoEnUnidades
            ' Both bounds are strict, so a sample exactly at the pulse start is low. With the
            ' defaults and next = 0, samples from 0.0001 to 0.0007 are high. The sample at 0.0008
            ' is low and moves next to 0.002. A pulse shows only if some sample falls strictly
            ' inside its 0.0008 s width.
            If _dblPulsosTiempoSiguientePulso < dblTiempoValorActual And dblTiempoValorActual < _dblPulsosTiempoSiguientePulso + proPulsosAnchoEnSg Then
                _dblSalidaValor = proPulsosLargoAltoEnUnidades
                _blnPulsosTiempoFijadoSiguientePulso = False
                _blnSalidaInhibida = False
            Else
                'Es el momento de escribir un pulso o no es el momento
                If Not _blnPulsosTiempoFijadoSiguientePulso Then
                    'Es el momento del siguiente pulso
                    _dblPulsosTiempoSiguientePulso = _dblPulsosTiempoSiguientePulso + proPulsosAnchoEnSg + _dblPulsosDistanciaEntrePulsoSg
                    _blnPulsosTiempoFijadoSiguientePulso = True
                End If
                ' Marks that no pulse was emitted on this sample.
                _blnSalidaInhibida = True
            End If
        End If
        ' Inhibition forces the low level but leaves _blnSalidaInhibida as the pulse logic set it.
        If _blnPulsosTiempoInhibe Then
            _dblSalidaValor = proPulsosLargoBajoEnUnidades
        End If
        ' The activity label takes the trace colour only while the output equals the high level.
        If _dblSalidaValor = proPulsosLargoAltoEnUnidades Then
            lblActividad.BackColor = CntGraficoPagina1.proGrafico(0).proTrazoColor(CONST_TIPO_OBJETO)
        Else
            lblActividad.BackColor = Color.White
        End If
        'Dibujamos el punto en el gráfico
        CntGraficoPagina1.proGrafico(0).subTrazoPintaValorDinamico(clsError, CONST_TIPO_OBJETO, dblTiempoValorActual * 1000, _dblSalidaValor)
    End Sub

    Public Sub subActualiza()
        Me.CntGraficoPagina1.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the properties dialog pre-filled with the current values. Only on OK does it copy them
    ''' back, recompute the pulse timing and raise evtCambio with gPropiedades. The graph is
    ''' refreshed in either case.
    ''' </summary>
    Public Sub subPropiedades()
        'instanciamos el formularios
        With New frmGeneradorPropiedades
            .proColorTrazo = proColorTrazo
            .proEjeXUnidadInicial = _sngUnidadInicial
            .proEjeXUnidadFinal = _sngUnidadFinal
            .proPulsosAnchoSg = proPulsosAnchoEnSg
            .proPulsosNumeroSegundo = proPulsosNumeroSegundo
            .proPulsosAnchoRafagaActivaSg = proPulsosTiempoAnchoRafagasActivas
            .proPulsosAnchoRafagaParadaSg = proPulsosTiempoAnchoRafagasParadas
            .proPulsosRetardoPrimerPulsoSg = proPulsosRetardoPrimerPulsoEnSg
            ' The setters ignore zero for width, count and burst widths, so a zero entered in the
            ' dialog leaves the old value in place.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                proColorTrazo = .proColorTrazo
                proEjeXUnidadInicial = .proEjeXUnidadInicial
                proEjeXUnidadFinal = .proEjeXUnidadFinal
                proPulsosAnchoEnSg = .proPulsosAnchoSg
                proPulsosNumeroSegundo = .proPulsosNumeroSegundo
                proPulsosTiempoAnchoRafagasActivas = .proPulsosAnchoRafagaActivaSg
                proPulsosTiempoAnchoRafagasParadas = .proPulsosAnchoRafagaParadaSg
                proPulsosRetardoPrimerPulsoEnSg = .proPulsosRetardoPrimerPulsoSg
                'Calculamos como hay q ir generando los pulsos
                subPulsosGenera()
                RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroGenerador, enuTipoAccion.gPropiedades)
            End If
            Me.CntGraficoPagina1.Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Appends one INI-style section named after proNumeroGenerador, for example [Generador 01],
    ''' followed by a blank line. Several generators can therefore share one file. The key texts
    ''' must match those read by subLeeDatosFichero.
    ''' </summary>
    Public Sub subGrabaDatosFichero(ByVal strFichero As String)
        Dim hndFichero As Integer
        hndFichero = FreeFile()
        FileOpen(hndFichero, strFichero, OpenMode.Append)
        PrintLine(hndFichero, "[Generador " & proNumeroGenerador.ToString("00") & "]")
        PrintLine(hndFichero, "Color Trazo=" & proColorTrazo.ToArgb.ToString)
        PrintLine(hndFichero, "EjeX Marcas=" & proEjeXMarcas.ToString)
        PrintLine(hndFichero, "EjeX Unidad Inicial=" & proEjeXUnidadInicial.ToString)
        PrintLine(hndFichero, "EjeX Unidad Final=" & proEjeXUnidadFinal.ToString)
        ' CInt of True is -1 in VB, so this flag is stored as -1 or 0. CBool on reading turns any
        ' nonzero value back into True.
        PrintLine(hndFichero, "Modo Icono Minimizado=" & CInt(proModoIconoMinimizado).ToString)
        PrintLine(hndFichero, "Pulsos Ancho En Sg=" & proPulsosAnchoEnSg.ToString)
        PrintLine(hndFichero, "Pulsos Largo Alto En Unidades=" & proPulsosLargoAltoEnUnidades.ToString)
        PrintLine(hndFichero, "Pulsos Largo Bajo En Unidades=" & proPulsosLargoBajoEnUnidades.ToString)
        PrintLine(hndFichero, "Pulsos Número Segundo=" & proPulsosNumeroSegundo.ToString)
        PrintLine(hndFichero, "Pulsos Retardo Primer Pulso En Sg=" & proPulsosRetardoPrimerPulsoEnSg.ToString)
        PrintLine(hndFichero, "Pulsos Tiempo Ancho Rafagas Activas=" & proPulsosTiempoAnchoRafagasActivas.ToString)
        PrintLine(hndFichero, "Pulsos Tiempo Ancho Rafagas Paradas=" & proPulsosTiempoAnchoRafagasParadas.ToString)
        PrintLine(hndFichero, "Pulsos Tiempo Rafagas Activas=" & CInt(proPulsosTiempoRafagasActivas).ToString)
        PrintLine(hndFichero, "Título=" & proTitulo)
        'ESPACIO ENTRE GRÁFICOS
        PrintLine(hndFichero, "")
        FileClose(hndFichero)
    End Sub

    ''' <summary>
    ''' Reads the section for proNumeroGenerador and applies each key through its property setter,
    ''' so the zero-ignoring rules and side effects of those setters apply.
    ''' </summary>
    Public Sub subLeeDatosFichero(ByVal strFichero As String, ByVal clsError As clsError)
        Dim strSeccion As String = "Generador " & proNumeroGenerador.ToString("00")

        'Rehacemos elgrafico con los valores del fichero de configuracion
        Try
            proColorTrazo = System.Drawing.Color.FromArgb(CInt(fntLeeParametroFicheroINI(strSeccion, "Color Trazo", strFichero)))
            proEjeXMarcas = CInt(CDbl(fntLeeParametroFicheroINI(strSeccion, "EjeX Marcas", strFichero)))
            proEjeXUnidadInicial = CSng(CDbl(fntLeeParametroFicheroINI(strSeccion, "EjeX Unidad Inicial", strFichero)))
            proEjeXUnidadFinal = CSng(CDbl(fntLeeParametroFicheroINI(strSeccion, "EjeX Unidad Final", strFichero)))
            ' This setter also lays out the control again and raises evtCambio with gModo.
            proModoIconoMinimizado = CBool(fntLeeParametroFicheroINI(strSeccion, "Modo Icono Minimizado", strFichero))
            proPulsosAnchoEnSg = CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Ancho En Sg", strFichero))
            proPulsosLargoAltoEnUnidades = CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Largo Alto En Unidades", strFichero))
            proPulsosLargoBajoEnUnidades = CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Largo Bajo En Unidades", strFichero))
            ' CDbl runs first so that stored decimal text converts, then CInt rounds it.
            proPulsosNumeroSegundo = CInt(CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Número Segundo", strFichero)))
            proPulsosRetardoPrimerPulsoEnSg = CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Retardo Primer Pulso En Sg", strFichero))
            proPulsosTiempoAnchoRafagasActivas = CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Tiempo Ancho Rafagas Activas", strFichero))
            proPulsosTiempoAnchoRafagasParadas = CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Tiempo Ancho Rafagas Paradas", strFichero))
            ' Any nonzero stored number turns burst mode on.
            proPulsosTiempoRafagasActivas = CDbl(fntLeeParametroFicheroINI(strSeccion, "Pulsos Tiempo Rafagas Activas", strFichero)) <> 0
            proTitulo = fntLeeParametroFicheroINI(strSeccion, "Título", strFichero)
        Catch e As Exception
            clsError.subAnadeMensaje(e)
        End Try
    End Sub

#End Region

#Region " Eventos Formularios"
    ''' <summary>
    ''' In minimized mode the icon layout decides the size and no minimum applies. Expanded, it
    ''' enforces the minimum size and stretches the graph over the control.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        'Actualizamos el objeto en modo dibujo, una vez se ha formado el objeto/control
        If _blnModoIconoMinimizado Then
            subModoMinimizado()
            Exit Sub
        End If
        If Me.Height < CONST_FORMATO_MINIMO Then
            ' Setting Height or Width here raises another resize, which then finds the size within
            ' bounds.
            Me.Height = CONST_FORMATO_MINIMO
        End If
        If Me.Width < CONST_FORMATO_LARGO_MINIMO Then
            Me.Width = CONST_FORMATO_LARGO_MINIMO
        End If
        'Modo Izquierda derecha
        Me.CntGraficoPagina1.Width = Me.Width
        ' The graph is one trace width shorter than the control.
        Me.CntGraficoPagina1.Height = Me.Height - CONST_FORMATO_GROSOR_TRAZO
        Me.CntGraficoPagina1.Refresh()
    End Sub

    ''' <summary>
    ''' The two boxes mirror each other. Setting Checked to its current value raises no
    ''' CheckedChanged event, so the pair stops after one round.
    ''' </summary>
    Private Sub chkInhibeSalida_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInhibeSalida1.CheckedChanged
        _blnPulsosTiempoInhibe = Me.chkInhibeSalida1.Checked
        Me.chkInhibeSalida2.Checked = Me.chkInhibeSalida1.Checked
    End Sub
    Private Sub chkInhibeSalida2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInhibeSalida2.CheckedChanged
        _blnPulsosTiempoInhibe = Me.chkInhibeSalida2.Checked
        Me.chkInhibeSalida1.Checked = Me.chkInhibeSalida2.Checked
    End Sub
#End Region

#Region " Declaración de propiedades "

    ''' <summary>
    ''' When False, both the properties and burst-mode menu items are disabled. The setting is not
    ''' applied to the other menu items.
    ''' </summary>
    <Category("Neuronas-Formato"), Description("Activa propiedades"), ToolboxItem(True)> _
    Public Property proPropiedadesActivas() As Boolean
        Get
            Return _blnPropiedadesActivas
        End Get
        Set(ByVal Value As Boolean)
            _blnPropiedadesActivas = Value
            If Not Value Then
                Me.mnuPropiedades.Enabled = False
                Me.mnuModoRafaga.Enabled = False
            Else
                Me.mnuPropiedades.Enabled = True
                Me.mnuModoRafaga.Enabled = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' The number also selects the section name used to save and load. The graph title "G n" built
    ''' during the reset is not rebuilt here.
    ''' </summary>
    <Category("Neuronas-Formato"), Description("Número de generador"), ToolboxItem(True)> _
    Public Property proNumeroGenerador() As Integer
        Get
            Return _intNumeroGenerador
        End Get
        Set(ByVal Value As Integer)
            _intNumeroGenerador = Value
            'Forzamos a que se vuelva a dibujar
            Me.Invalidate()
            Me.CntGraficoPagina1.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Writes the text to both the graph title and the icon frame, so the two views show the same
    ''' name.
    ''' </summary>
    <Category("Neuronas-Formato"), Description("Título del generador"), ToolboxItem(True)> _
    Public Property proTitulo() As String
        Get
            Return Me.CntGraficoPagina1.proGrafico(0).proTitulo
        End Get
        Set(ByVal Value As String)
            Me.CntGraficoPagina1.proGrafico(0).proTitulo = Value
            Me.gMarco01.Text = Value
            'Forzamos a que se vuelva a dibujar
            Me.Invalidate()
            Me.CntGraficoPagina1.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Stored as the colour of trace CONST_TIPO_OBJETO. subProximoDato also paints the activity
    ''' label with it during a pulse.
    ''' </summary>
    <Category("Neuronas-Formato"), Description("Color Trazo"), ToolboxItem(True)> _
    Public Property proColorTrazo() As System.Drawing.Color
        Get
            Return CntGraficoPagina1.proGrafico(0).proTrazoColor(CONST_TIPO_OBJETO)
        End Get
        Set(ByVal Value As System.Drawing.Color)
            CntGraficoPagina1.proGrafico(0).proTrazoColor(CONST_TIPO_OBJETO) = Value
            'Forzamos a que se vuelva a dibujar
            Me.Invalidate()
            Me.CntGraficoPagina1.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Stored in the field as well as on the axis, because subIniciaSimulacion reapplies the field
    ''' after changing the buffer.
    ''' </summary>
    <Category("Neuronas-Formato"), Description("Eje X: Unidad Inicial"), ToolboxItem(True)> _
    Public Property proEjeXUnidadInicial() As Single
        Get
            Return _sngUnidadInicial
        End Get
        Set(ByVal Value As Single)
            CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = Value
            _sngUnidadInicial = Value
            'Forzamos a que se vuelva a dibujar
            Me.Invalidate()
            Me.CntGraficoPagina1.Refresh()
        End Set
    End Property

    <Category("Neuronas-Formato"), Description("Eje X: Unidad Final"), ToolboxItem(True)> _
    Public Property proEjeXUnidadFinal() As Single
        Get
            Return _sngUnidadFinal
        End Get
        Set(ByVal Value As Single)
            _sngUnidadFinal = Value
            CntGraficoPagina1.proGrafico(0).proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = Value
            'Forzamos a que se vuelva a dibujar
            Me.Invalidate()
            Me.CntGraficoPagina1.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' The value is narrowed with CShort, so numbers outside the Short range throw an
    ''' OverflowException.
    ''' </summary>
    <Category("Neuronas-Formato"), Description("Eje X: Marcas"), ToolboxItem(True)> _
    Public Property proEjeXMarcas() As Integer
        Get
            Return CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0)
        End Get
        Set(ByVal Value As Integer)
            CntGraficoPagina1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0) = CShort(Value)
            'Forzamos a que se vuelva a dibujar
            Me.Invalidate()
            Me.CntGraficoPagina1.Refresh()
        End Set
    End Property
    <Category("Neuronas-Formato"), Description("Indica si se visualiza minimizado"), ToolboxItem(True)> _
    Public Property proModoIconoMinimizado() As Boolean
        Get
            Return _blnModoIconoMinimizado
        End Get
        Set(ByVal Value As Boolean)
            'Guardamos las dimensiones máximas del control
            If Value And Not _blnModoIconoMinimizado Then
                _intWidthMaximizado = Me.Width
                _intHeightMaximizado = Me.Height
            End If
            _blnModoIconoMinimizado = Value
            'Actualizamos el objeto en modo dibujo
            subModoMinimizado()

            'Indicamos al contenedor que hemos modificado el generador, levantando un evento
            RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroGenerador, enuTipoAccion.gModo)
        End Set
    End Property
    ''' <summary>
    ''' Zero is ignored, which keeps the division in subPulsosGenera from having a zero divisor. Any
    ''' other value recomputes the gap.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Número pulsos sg"), ToolboxItem(True)> _
    Public Property proPulsosNumeroSegundo() As Integer
        Get
            Return _intPulsosNumeroSegundo
        End Get
        Set(ByVal Value As Integer)
            If Value = 0 Then Exit Property
            _intPulsosNumeroSegundo = Value
            subPulsosGenera()
        End Set
    End Property
    ''' <summary>
    ''' Zero is ignored. Any other value recomputes the gap and resets the next pulse to time 0.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Ancho pulso sg"), ToolboxItem(True)> _
    Public Property proPulsosAnchoEnSg() As Double
        Get
            Return _dblPulsosAnchoEnSg
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then Exit Property
            _dblPulsosAnchoEnSg = Value
            subPulsosGenera()
        End Set
    End Property
    ''' <summary>
    ''' Accepts any value, including 0. It takes effect at the next subIniciaSimulacion, which uses
    ''' it for the first pulse and the first burst start.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Retardo Del Primer Pulso sg"), ToolboxItem(True)> _
    Public Property proPulsosRetardoPrimerPulsoEnSg() As Double
        Get
            Return _dblPulsosTiempoRetardoPrimerPulso
        End Get
        Set(ByVal Value As Double)
            _dblPulsosTiempoRetardoPrimerPulso = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets the flag without updating either check box.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Inhibe la salida"), ToolboxItem(True)> _
    Public Property proPulsosInhibeSalida() As Boolean
        Get
            Return (_blnPulsosTiempoInhibe)
        End Get
        Set(ByVal Value As Boolean)
            _blnPulsosTiempoInhibe = Value
        End Set
    End Property
    ''' <summary>
    ''' Zero is ignored and leaves the previous level in place.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Largo Alto Unidades"), ToolboxItem(True)> _
    Public Property proPulsosLargoAltoEnUnidades() As Double
        Get
            Return _dblPulsosLargoAltoEnUnidades
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then
                Exit Property
            Else
                _dblPulsosLargoAltoEnUnidades = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Zero is ignored, so this level cannot be set back to 0 through this property once it holds
    ''' another value.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Largo Bajo Unidades"), ToolboxItem(True)> _
    Public Property proPulsosLargoBajoEnUnidades() As Double
        Get
            Return _dblPulsosLargoBajoEnUnidades
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then
                Exit Property
            Else
                _dblPulsosLargoBajoEnUnidades = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Zero is ignored. The value is the length in seconds of each pulsing window.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Ráfagas programadas Ancho (sg) de la ráfaga cuando está activa"), ToolboxItem(True)> _
    Public Property proPulsosTiempoAnchoRafagasActivas() As Double
        Get
            Return _dblPulsosTiempoAnchoRafagasActivas
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then
                Exit Property
            Else
                _dblPulsosTiempoAnchoRafagasActivas = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Zero is ignored. The value is the silence in seconds between pulsing windows.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Ráfagas programadas Ancho (sg) de la ráfaga cuando está parada"), ToolboxItem(True)> _
    Public Property proPulsosTiempoAnchoRafagasParadas() As Double
        Get
            Return _dblPulsosTiempoAnchoRafagasParadas
        End Get
        Set(ByVal Value As Double)
            If Value = 0 Then
                Exit Property
            Else
                _dblPulsosTiempoAnchoRafagasParadas = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Keeps the burst-mode menu tick in step with the flag.
    ''' </summary>
    <Category("Neuronas-Pulsos"), Description("Ráfagas programadas Activas"), ToolboxItem(True)> _
    Public Property proPulsosTiempoRafagasActivas() As Boolean
        Get
            Return _blnPulsosTiempoRafagasActivas
        End Get
        Set(ByVal Value As Boolean)
            _blnPulsosTiempoRafagasActivas = Value
            Me.mnuModoRafaga.Checked = Value
        End Set
    End Property
    ''' <summary>
    ''' The value from the last subProximoDato call: the high or low level, with inhibition already
    ''' forcing it low.
    ''' </summary>
    <Category("Neuronas-Actividad"), Description("Valor de salida del generador"), ToolboxItem(True)> _
    Public ReadOnly Property proSalidaValor() As Double
        Get
            Return _dblSalidaValor
        End Get
    End Property

    ''' <summary>
    ''' True when the last sample emitted no pulse. The inhibit check boxes do not change this flag.
    ''' </summary>
    <Category("Neuronas-Actividad"), Description("Valor de salida de la inhibición del generador"), ToolboxItem(True)> _
    Public ReadOnly Property proSalidaInhibida() As Boolean
        Get
            Return _blnSalidaInhibida
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Toggling through the property saves or restores the size and raises evtCambio with gModo.
    ''' </summary>
    Private Sub mnuVistaMinimizada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVistaMinimizada.Click
        'Seleccionamos la opcion On/Off
        Me.proModoIconoMinimizado = Not Me.proModoIconoMinimizado
        Me.mnuVistaMinimizada.Checked = Me.proModoIconoMinimizado

    End Sub

    Private Sub mnuPropiedades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPropiedades.Click
        Me.subPropiedades()
    End Sub

    ''' <summary>
    ''' Toggles burst mode and reports it as a settings change.
    ''' </summary>
    Private Sub mnuModoRafaga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModoRafaga.Click
        Me.proPulsosTiempoRafagasActivas = Not Me.proPulsosTiempoRafagasActivas
        RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroGenerador, enuTipoAccion.gPropiedades)
    End Sub

End Class
