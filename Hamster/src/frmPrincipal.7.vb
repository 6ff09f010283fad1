' Handles live readings and recorded replay for the two data records _udtVisualizaJaulaDatos(0)
' and (1). Live mode reserves a serial device, reads six counters or a set of analog voltages,
' converts them into each record's values, paints them on the counter and signal graphs and writes
' them to a recording file. Each demand runs in phases: configure, acquire, visualize and save.
' The phases share _udtDemandaDatoBuffer, and each phase ends by moving the buffer date to the
' event's next date. Replay mode keeps a manual frame of whole days: the navigation methods shift
' its start, restart the charts and refill them from the recording reader until a sample reaches
' the frame end. The other handlers toggle traces, cursors and zoom, redraw on resize, route
' toolbar clicks by position and turn navigation errors into a stop.
Option Strict Off
Option Explicit On

Imports V15_LibClasesVB.modLIbTrazas
Imports V15_LibClasesVB.modPrincipal

Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.text
Imports System.threading

Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pushes the Comida, Rueda and Bebida visibility flags into trace slots 0, 1 and 2 of both
    ''' counter graphs, proGrafico(0) and proGrafico(1). It then swaps each toolbar icon and tooltip
    ''' to offer the opposite action and redraws. Exceptions are caught and added to clsError rather
    ''' than thrown, so callers must check proHayErrores afterwards.
    ''' </summary>
    Private Sub subVisualizaTrazosContadoresActualiza(ByRef clsError As clsError)
        '-------------------------------------------------------------------------------
        '   actualiza el visualizado/ocultado de trazos (selectores, etc..)
        '-------------------------------------------------------------------------------

        Try

            'actualiza selectores
            If _blnVisualizaTrazosComidaVisible Then
                ' While the trace is visible the button shows the Apagada icon and offers hiding
                ' it. While hidden it shows the Activa icon and offers showing it, so in both
                ' states the button shows what a click would do.
                cmdtbVisualizaComida.Image = modDeclaracionesPlataforma.gclsImagenes.bmpImagen("ComidaApagada.ico")
                cmdtbVisualizaComida.ToolTipText = "Oculta Contador Comida"
            Else
                cmdtbVisualizaComida.Image = modDeclaracionesPlataforma.gclsImagenes.bmpImagen("ComidaActiva.ico")
                cmdtbVisualizaComida.ToolTipText = "Visualiza Contador Comida"
            End If

            ' Trace index 0 is Comida on both graphs, 1 is Rueda and 2 is Bebida. The paint calls
            ' in subSerieDemaOperacionVisualiza and subGrabacionDemaVisualiza use the same order,
            ' so changing an index here alone would hide the wrong series.
            _clsVisualizaGraficoPaginaContadores.proGrafico(0).proTrazoVisible(0) = _blnVisualizaTrazosComidaVisible
            _clsVisualizaGraficoPaginaContadores.proGrafico(1).proTrazoVisible(0) = _blnVisualizaTrazosComidaVisible

            If _blnVisualizaTrazosRuedaVisible Then
                cmdtbVisualizaRueda.Image = modDeclaracionesPlataforma.gclsImagenes.bmpImagen("RuedaApagada.ico")
                cmdtbVisualizaRueda.ToolTipText = "Oculta Contador Rueda"
            Else
                cmdtbVisualizaRueda.Image = modDeclaracionesPlataforma.gclsImagenes.bmpImagen("RuedaActiva.ico")
                cmdtbVisualizaRueda.ToolTipText = "Visualiza Contador Rueda"
            End If

            _clsVisualizaGraficoPaginaContadores.proGrafico(0).proTrazoVisible(1) = _blnVisualizaTrazosRuedaVisible
            _clsVisualizaGraficoPaginaContadores.proGrafico(1).proTrazoVisible(1) = _blnVisualizaTrazosRuedaVisible

            If _blnVisualizaTrazosBebidaVisible Then
                cmdtbVisualizaBebida.Image = modDeclaracionesPlataforma.gclsImagenes.bmpImagen("BebidaApagada.ico")
                cmdtbVisualizaBebida.ToolTipText = "Oculta Contador Bebida"
            Else
                cmdtbVisualizaBebida.Image = modDeclaracionesPlataforma.gclsImagenes.bmpImagen("BebidaActiva.ico")
                cmdtbVisualizaBebida.ToolTipText = "Visualiza Contador Bebida"
            End If

            _clsVisualizaGraficoPaginaContadores.proGrafico(0).proTrazoVisible(2) = _blnVisualizaTrazosBebidaVisible
            _clsVisualizaGraficoPaginaContadores.proGrafico(1).proTrazoVisible(2) = _blnVisualizaTrazosBebidaVisible

            ' Redraws the counter graphs so the changed trace flags appear on screen. The same
            ' refresh runs when tpContadores is resized.
            subVisualizaRefrescoGraficosContadores(clsError)

        Catch excepcion As Exception
            clsError.subAnadeMensaje("frmPrin subVisualizaTrazosSenalesActualiza:" & excepcion.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the cursor and zoom flags into the group page graphs, then updates the toolbar button
    ''' and View menu item for each. This method has no Try block, so an exception from the image
    ''' lookups reaches the caller instead of clsError.
    ''' </summary>
    Private Sub subVisualizaCursorZoomActualiza(ByRef clsError As clsError)
        '-------------------------------------------------------------------------------
        'actualiza el visualizado/ocultado de cursor y zoom
        '-------------------------------------------------------------------------------

        _clsVisualizaGraficoPaginaGrupo.proGraficosCursoresActivo = _blnVisualizaCursorVisible
        _clsVisualizaGraficoPaginaGrupo.proGraficosZoomActivo = _blnVisualizaZoomVisible

        If _blnVisualizaCursorVisible Then
            ' The toolbar button takes an index into its image list, while the menu item takes an
            ' image from gclsImagenes. Both use the same enuIconos16 value. The Negados icon is
            ' shown while cursors are visible, so both controls offer hiding them.
            cmdtbVisualizaCursores.ImageIndex = clsImagenes.enuIconos16.gCursoresNegados
            mnuViCursores.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCursoresNegados)
            cmdtbVisualizaCursores.ToolTipText = "Oculta Cursores"
        Else
            cmdtbVisualizaCursores.ImageIndex = clsImagenes.enuIconos16.gCursores
            mnuViCursores.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCursores)
            cmdtbVisualizaCursores.ToolTipText = "Visualiza Cursores"
        End If

        ' Zoom follows the same pattern: gZoomNegado and an Oculta tooltip while zoom is active,
        ' gZoom and a Visualiza tooltip while it is not.
        If _blnVisualizaZoomVisible Then
            cmdtbVisualizaZoom.ImageIndex = clsImagenes.enuIconos16.gZoomNegado
            mnuViZoom.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gZoomNegado)
            cmdtbVisualizaZoom.ToolTipText = "Oculta Zoom"
        Else
            cmdtbVisualizaZoom.ImageIndex = clsImagenes.enuIconos16.gZoom
            mnuViZoom.Image = modDeclaracionesPlataforma.gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gZoom)
            cmdtbVisualizaZoom.ToolTipText = "Visualiza Zoom"
        End If

    End Sub

    '----------------------------------------------------------------------------------------
    ' Funciones para manejo de las ventanas que visualizan y adquieren 
    ' las demandas del puerto serie
    '----------------------------------------------------------------------------------------
    Private Sub subSerieConfigura(ByRef clsError As clsError)
        '-------------------------------------------------------------------------------
        '   configura la ejecuciond de las demandas del puerto serie
        '-------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Runs before the live demand. subReserva(6S, 6S) sizes the shared buffer, and its six counter
    ''' slots and six analog slots are the ones filled by indices 0 to 5 in
    ''' subSerieDemaOperacionGraba.
    ''' </summary>
    Private Sub subSerieDemaConfigura(ByRef clsError As clsError)
        '-------------------------------------------------------------------------------
        '   antes de la demanda emision y recepcion de ordenes por puerto serie
        '-------------------------------------------------------------------------------

        'inicia valores
        _udtDemandaDatoBuffer.subReserva(6S, 6S)

    End Sub

    ''' <summary>
    ''' Acquire phase. It takes the serial device and sends the read command chosen by
    ''' btyDatosComando(1): 0 reads counters, 1 reads ADC registers. It unpacks the reply into both
    ''' _udtVisualizaJaulaDatos records, releases the device and advances the buffer date. Any other
    ''' command value sends nothing but still reserves, releases and advances the date. When the
    ''' device reports an error, unpacking is skipped and both records keep their previous values.
    ''' </summary>
    Private Sub subSerieDemaOperacionAdquiere(ByRef clsError As clsError,
                                              ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda)
        '-------------------------------------------------------------------------------
        '   fase de operacion de adquisicion de la demanda 
        '-------------------------------------------------------------------------------
        Dim intReservaPuertoSerie As Integer
        ' intContadores holds the six combined counter readings by device channel. sngVoltajes
        ' holds the readings by ADC channel, first raw and then converted to volts.
        Dim intContadores() As Integer
        Dim sngVoltajes() As Single

        '----reserva la demanda del dispositivo
        With _clsAdquisicion.proDispositivoSerie
            ' The first loop waits until no other operation holds the device, pumping window
            ' messages so the form stays responsive. The second loop asks for a reservation and
            ' retries while the device still reports busy. The token kept is the one from the
            ' final pass, and it is what subLiberaDispositivo receives below. Because DoEvents
            ' runs other event handlers, clicks can be processed while this method is waiting.
            Do
                System.Windows.Forms.Application.DoEvents()
            Loop While .proOcupado
            Do
                System.Windows.Forms.Application.DoEvents()
                intReservaPuertoSerie = .intReservaDispositivo()
            Loop While .proOcupado

            'en funcion de la tarea, envia un comando de leer o iniciar la conversion
            Select Case udtEventoDemanda.btyDatosComando(1)
                Case 0
                    'lee los valores de los 6 contadores
                    ReDim intContadores(5)
                    ' The counter command is sent with no payload. The reply is read as twelve
                    ' received values, two per counter.
                    .proEmisionComando = clsDispositivoSerie.enuComandos.proxy_CONTADORES_LEE_VALOR
                    .proEmisionNumeroDatos = 0
                    .subEjecutaComando(clsError)
                    If Not clsError.proHayErrores Then
                        'agrupa datos por ejemplo 0F 0F => 0FF
                        intContadores(0) = .proRecepcionDatos(0) * 16 + .proRecepcionDatos(1)
                        intContadores(1) = .proRecepcionDatos(2) * 16 + .proRecepcionDatos(3)
                        intContadores(2) = .proRecepcionDatos(4) * 16 + .proRecepcionDatos(5)
                        intContadores(3) = .proRecepcionDatos(6) * 16 + .proRecepcionDatos(7)
                        intContadores(4) = .proRecepcionDatos(8) * 16 + .proRecepcionDatos(9)
                        intContadores(5) = .proRecepcionDatos(10) * 16 + .proRecepcionDatos(11)
                        'actualiza los contadores 
                        _udtVisualizaJaulaDatos(0).intContadorComidaValor =
                                              intContadores(_udtVisualizaJaulaDatos(0).shtContadorComidaCanal)
                        ' Each record picks its counter through its own channel number, as Comida
                        ' does just above. The values in shtContadorComidaCanal,
                        ' shtContadorRuedaCanal and shtContadorBebidaCanal must lie in 0 to 5. Two
                        ' fields that name the same channel get the same count.
                        _udtVisualizaJaulaDatos(0).intContadorRuedaValor =
                                              intContadores(_udtVisualizaJaulaDatos(0).shtContadorRuedaCanal)
                        _udtVisualizaJaulaDatos(0).intContadorBebidaValor =
                                              intContadores(_udtVisualizaJaulaDatos(0).shtContadorBebidaCanal)
                        _udtVisualizaJaulaDatos(1).intContadorComidaValor =
                                              intContadores(_udtVisualizaJaulaDatos(1).shtContadorComidaCanal)
                        _udtVisualizaJaulaDatos(1).intContadorRuedaValor =
                                              intContadores(_udtVisualizaJaulaDatos(1).shtContadorRuedaCanal)
                        _udtVisualizaJaulaDatos(1).intContadorBebidaValor =
                                              intContadores(_udtVisualizaJaulaDatos(1).shtContadorBebidaCanal)
                    End If
                Case 1
                    'lee los valores de los 6 registros de datos de voltaje
                    ReDim sngVoltajes(6)
                    ' The ADC command also carries no payload. The number of readings comes from
                    ' the reply length rather than being fixed, at two received values per
                    ' reading.
                    .proEmisionComando = clsDispositivoSerie.enuComandos.proxy_LEE_REGISTRO_DATOS_ADC
                    .proEmisionNumeroDatos = 0
                    .subEjecutaComando(clsError)

                    If Not clsError.proHayErrores Then
                        ' Walks the reply in pairs. With 12 received values the bound is 12 / 2 -
                        ' 1 = 5, covering readings 0 to 5. sngVoltajes has indices 0 to 6.
                        For shtI As Short = 0 To CShort(.proRecepcionNumeroDatos / 2 - 1)
                            'agrupa datos por ejemplo 0F 0F  => 0FF 
                            sngVoltajes(shtI) = .proRecepcionDatos(shtI * 2) * 16 + .proRecepcionDatos(shtI * 2 + 1)
                            'convierte en funcion de la resolucion 
                            Select Case .proHardware
                                Case clsDispositivoSerie.enuHardware.ArduinoUnoADC10
                                    'con una resolucion de 0-5 voltios
                                    sngVoltajes(shtI) = sngVoltajes(shtI) / 1023 * 5
                                Case clsDispositivoSerie.enuHardware.RaspberryPiADCS1015
                                    'con una resolucion de 0-5 voltios
                                    sngVoltajes(shtI) = sngVoltajes(shtI) / 4095 * 5
                            End Select
                        Next
                        ' Each record reads the voltage at its own temperature, light and humidity
                        ' channel and passes it through the matching converter. The channels must
                        ' index sngVoltajes. A channel the reply did not cover keeps the zero left
                        ' by ReDim, and that zero is still converted.
                        With _udtVisualizaJaulaDatos(0)
                            .sngTemperaturaValor = subAdquisicionDemandaVoltajeTemperatura(sngVoltajes(.shtTemperaturaCanal))
                            .sngLuzValor = subAdquisicionDemandaVoltajeLuz(sngVoltajes(.shtLuzCanal))
                            .sngHumedadValor = subAdquisicionDemandaVoltajeHumedad(sngVoltajes(.shtHumedadCanal))
                        End With
                        With _udtVisualizaJaulaDatos(1)
                            .sngTemperaturaValor = subAdquisicionDemandaVoltajeTemperatura(sngVoltajes(.shtTemperaturaCanal))
                            .sngLuzValor = subAdquisicionDemandaVoltajeLuz(sngVoltajes(.shtLuzCanal))
                            .sngHumedadValor = subAdquisicionDemandaVoltajeHumedad(sngVoltajes(.shtHumedadCanal))
                        End With
                    End If
            End Select

        End With

        'libera el puerto serie
        _clsAdquisicion.proDispositivoSerie.subLiberaDispositivo(clsError, intReservaPuertoSerie)

        'actualiza la fecha para obtener el siguiente dato
        _udtDemandaDatoBuffer.dtmFecha = udtEventoDemanda.dtmFechaSiguiente

    End Sub

    ''' <summary>
    ''' Visualize phase. It paints the values the acquire phase left in _udtVisualizaJaulaDatos at
    ''' the current buffer date: counters for command 0, signals for command 1, on the graphs of
    ''' records 0 and 1 with trace indices 0, 1 and 2. It does not touch the device, so it shows
    ''' whatever the last acquisition stored. Other command values paint nothing but still advance
    ''' the date.
    ''' </summary>
    Private Sub subSerieDemaOperacionVisualiza(ByRef clsError As clsError,
                                               ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda)
        '-------------------------------------------------------------------------------
        '   fase de operacion de adquisicion de la demanda 
        '-------------------------------------------------------------------------------

        'añade muestras al grafico general(visualizacion del dato adquirido)
        Select Case udtEventoDemanda.btyDatosComando(1)
            Case 0
                ' Trace 0 is Comida, 1 is Rueda and 2 is Bebida, matching the visibility slots set
                ' in subVisualizaTrazosContadoresActualiza.
                _clsVisualizaJaulaGraficoContadores(0).subTrazoPintaValorDinamico(clsError, 0,
                                                                                  _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(0).intContadorComidaValor)
                _clsVisualizaJaulaGraficoContadores(0).subTrazoPintaValorDinamico(clsError, 1,
                                                                                  _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(0).intContadorRuedaValor)
                _clsVisualizaJaulaGraficoContadores(0).subTrazoPintaValorDinamico(clsError, 2,
                                                                                  _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(0).intContadorBebidaValor)
                _clsVisualizaJaulaGraficoContadores(1).subTrazoPintaValorDinamico(clsError, 0,
                                                                                  _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(1).intContadorComidaValor)
                _clsVisualizaJaulaGraficoContadores(1).subTrazoPintaValorDinamico(clsError, 1,
                                                                                  _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(1).intContadorRuedaValor)
                _clsVisualizaJaulaGraficoContadores(1).subTrazoPintaValorDinamico(clsError, 2,
                                                                                  _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(1).intContadorBebidaValor)
            ' The signal traces are 0 temperature, 1 light and 2 humidity.
            ' subGrabacionDemaVisualiza replays sngValores 0 to 2 and 3 to 5 in this same order.
            Case 1
                'añade muestras al grafico general(visualizacion del dato adquirido)
                _clsVisualizaJaulaGraficoSenales(0).subTrazoPintaValorDinamico(clsError, 0,
                                                                               _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(0).sngTemperaturaValor)
                _clsVisualizaJaulaGraficoSenales(0).subTrazoPintaValorDinamico(clsError, 1,
                                                                               _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(0).sngLuzValor)
                _clsVisualizaJaulaGraficoSenales(0).subTrazoPintaValorDinamico(clsError, 2,
                                                                               _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(0).sngHumedadValor)
                _clsVisualizaJaulaGraficoSenales(1).subTrazoPintaValorDinamico(clsError, 0,
                                                                              _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(1).sngTemperaturaValor)
                _clsVisualizaJaulaGraficoSenales(1).subTrazoPintaValorDinamico(clsError, 1,
                                                                               _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(1).sngLuzValor)
                _clsVisualizaJaulaGraficoSenales(1).subTrazoPintaValorDinamico(clsError, 2,
                                                                              _udtDemandaDatoBuffer.dtmFecha, _udtVisualizaJaulaDatos(1).sngHumedadValor)
        End Select

        'actualiza la fecha para obtener el siguiente dato
        _udtDemandaDatoBuffer.dtmFecha = udtEventoDemanda.dtmFechaSiguiente

    End Sub

    ''' <summary>
    ''' Save phase. It copies all twelve current values into the shared buffer and writes it to the
    ''' file numbered intNumeroFichero. Counters and signals are both written on every call,
    ''' whatever the command. Each record therefore holds the latest value of each kind from the
    ''' most recent reads, stamped with the buffer date as it stands when this method starts.
    ''' </summary>
    Private Sub subSerieDemaOperacionGraba(ByRef clsError As clsError,
                                           ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda,
                                           ByVal intNumeroFichero As Integer)
        '-------------------------------------------------------------------------------
        '   fase de operacion de adquisicion de la demanda 
        '-------------------------------------------------------------------------------

        'si se esta grabando, se lleva al fichero de salida
        _udtDemandaDatoBuffer.shtValores(0) = _udtVisualizaJaulaDatos(0).intContadorComidaValor
        ' Slots 0 to 2 belong to record 0 and slots 3 to 5 to record 1, each in Comida, Rueda,
        ' Bebida order. subGrabacionDemaVisualiza reads the slots back by the same positions, so
        ' both methods must change together.
        _udtDemandaDatoBuffer.shtValores(1) = _udtVisualizaJaulaDatos(0).intContadorRuedaValor
        _udtDemandaDatoBuffer.shtValores(2) = _udtVisualizaJaulaDatos(0).intContadorBebidaValor
        _udtDemandaDatoBuffer.shtValores(3) = _udtVisualizaJaulaDatos(1).intContadorComidaValor
        _udtDemandaDatoBuffer.shtValores(4) = _udtVisualizaJaulaDatos(1).intContadorRuedaValor
        _udtDemandaDatoBuffer.shtValores(5) = _udtVisualizaJaulaDatos(1).intContadorBebidaValor
        ' sngValores uses the same record split, with temperature, light and humidity in each
        ' half.
        _udtDemandaDatoBuffer.sngValores(0) = _udtVisualizaJaulaDatos(0).sngTemperaturaValor
        _udtDemandaDatoBuffer.sngValores(1) = _udtVisualizaJaulaDatos(0).sngLuzValor
        _udtDemandaDatoBuffer.sngValores(2) = _udtVisualizaJaulaDatos(0).sngHumedadValor
        _udtDemandaDatoBuffer.sngValores(3) = _udtVisualizaJaulaDatos(1).sngTemperaturaValor
        _udtDemandaDatoBuffer.sngValores(4) = _udtVisualizaJaulaDatos(1).sngLuzValor
        _udtDemandaDatoBuffer.sngValores(5) = _udtVisualizaJaulaDatos(1).sngHumedadValor
        ' The record is written with the buffer date before that date is moved to
        ' dtmFechaSiguiente below.
        subAdquisicionGrabaDato(intNumeroFichero, _udtDemandaDatoBuffer)

        'actualiza la fecha para obtener el siguiente dato
        _udtDemandaDatoBuffer.dtmFecha = udtEventoDemanda.dtmFechaSiguiente

    End Sub

    '----------------------------------------------------------------------------------------
    ' Funciones para manejo de las ventanas que visualizan  
    ' las grabaciones (de las demandas)
    '----------------------------------------------------------------------------------------
    Private Sub subGrabacionConfigura(ByRef clsError As clsError)
        '-------------------------------------------------------------------------------
        '   configura la lectura de las grabaciones
        '-------------------------------------------------------------------------------

        'inicia valores
        _udtDemandaDatoBuffer.subReserva(6S, 6S)

    End Sub

    ''' <summary>
    ''' First checks that a recording file is selected. Then it sizes the buffer, moves the
    ''' recording reader to its first point and takes that point's date as the start of the manual
    ''' frame. With an empty file name it reports the error and returns before any of this, so the
    ''' frame start keeps its previous value.
    ''' </summary>
    Private Sub subGrabacionDemaConfigura(ByRef clsError As clsError)
        '-------------------------------------------------------------------------------
        '   antes de la demanda lectura de grabaciones
        '-------------------------------------------------------------------------------

        If _clsAdquisicion.proDispositivoGrabacion.proFicheroDatos = "" Then
            clsError.subAnadeMensaje("Antes de iniciar la simulación debe seleccionar un fichero de datos")
            Exit Sub
        End If

        'inicia valores
        _udtDemandaDatoBuffer.subReserva(6S, 6S)

        'obtain first date
        _clsAdquisicion.proDispositivoGrabacion.subPuntoInicial(clsError)
        ' The navigation methods shift this date by whole days and rebuild the frame from it.
        _dtmGrabacionDemaManualMarcoInicio = _clsAdquisicion.proDispositivoGrabacion.proFechaInicio

    End Sub

    ''' <summary>
    ''' Replays one recorded sample. shtValores 0 to 5 go to traces 0 to 2 of counter graphs 0 and
    ''' 1, and sngValores 0 to 5 go to traces 0 to 2 of signal graphs 0 and 1, in the slot layout
    ''' written by subSerieDemaOperacionGraba. Unlike the live path, it paints counters and signals
    ''' together on every call.
    ''' </summary>
    Private Sub subGrabacionDemaVisualiza(ByRef clsError As clsError,
                                      ByRef udtDatoBuffer As clsAdquisicion.udtDatoBuffer)
        '-------------------------------------------------------------------------------
        '   visualiza una muestra
        '-------------------------------------------------------------------------------

        'añade muestras al grafico general(visualizacion del dato adquirido)
        _clsVisualizaJaulaGraficoContadores(0).subTrazoPintaValorDinamico(clsError, 0,
                                                                          udtDatoBuffer.dtmFecha, udtDatoBuffer.shtValores(0))
        _clsVisualizaJaulaGraficoContadores(0).subTrazoPintaValorDinamico(clsError, 1,
                                                                          udtDatoBuffer.dtmFecha, udtDatoBuffer.shtValores(1))
        _clsVisualizaJaulaGraficoContadores(0).subTrazoPintaValorDinamico(clsError, 2,
                                                                          udtDatoBuffer.dtmFecha, udtDatoBuffer.shtValores(2))
        _clsVisualizaJaulaGraficoContadores(1).subTrazoPintaValorDinamico(clsError, 0,
                                                                          udtDatoBuffer.dtmFecha, udtDatoBuffer.shtValores(3))
        _clsVisualizaJaulaGraficoContadores(1).subTrazoPintaValorDinamico(clsError, 1,
                                                                          udtDatoBuffer.dtmFecha, udtDatoBuffer.shtValores(4))
        _clsVisualizaJaulaGraficoContadores(1).subTrazoPintaValorDinamico(clsError, 2,
                                                                          udtDatoBuffer.dtmFecha, udtDatoBuffer.shtValores(5))
        'seniales
        _clsVisualizaJaulaGraficoSenales(0).subTrazoPintaValorDinamico(clsError, 0,
                                                                            udtDatoBuffer.dtmFecha, udtDatoBuffer.sngValores(0))
        _clsVisualizaJaulaGraficoSenales(0).subTrazoPintaValorDinamico(clsError, 1,
                                                                            udtDatoBuffer.dtmFecha, udtDatoBuffer.sngValores(1))
        _clsVisualizaJaulaGraficoSenales(0).subTrazoPintaValorDinamico(clsError, 2,
                                                                            udtDatoBuffer.dtmFecha, udtDatoBuffer.sngValores(2))
        _clsVisualizaJaulaGraficoSenales(1).subTrazoPintaValorDinamico(clsError, 0,
                                                                            udtDatoBuffer.dtmFecha, udtDatoBuffer.sngValores(3))
        _clsVisualizaJaulaGraficoSenales(1).subTrazoPintaValorDinamico(clsError, 1,
                                                                            udtDatoBuffer.dtmFecha, udtDatoBuffer.sngValores(4))
        _clsVisualizaJaulaGraficoSenales(1).subTrazoPintaValorDinamico(clsError, 2,
                                                                            udtDatoBuffer.dtmFecha, udtDatoBuffer.sngValores(5))
    End Sub

    ''' <summary>
    ''' Moves the frame one day forward, restarts the charts at the new start, computes the frame
    ''' end and refills the frame from the recording. The frame length in days is the larger of the
    ''' two unit counts, counted from midnight of the start day. For example, a start at 10:30 with
    ''' 3 counter units and 5 signal units ends at 00:00 five days later, so the first day of the
    ''' frame is partial.
    ''' </summary>
    Private Sub subGrabacionesManualDelante(ByRef clsError As clsError)
        'añade un dia al inicio del marco
        _dtmGrabacionDemaManualMarcoInicio = DateAdd(DateInterval.Day, 1, _dtmGrabacionDemaManualMarcoInicio)

        'inicia la visualizacion en esa fecha
        subVisualizaInicia(clsError, _dtmGrabacionDemaManualMarcoInicio)

        'identifica numero total de unidades
        Dim shtNumeroTotalUnidades As Short = _shtVisualizaContadoresNumeroUnidades
        If _shtVisualizaSenalesNumeroUnidades > shtNumeroTotalUnidades Then shtNumeroTotalUnidades = _
            _shtVisualizaSenalesNumeroUnidades
        'calcula la fecha final de la simulacion
        _dtmGrabacionDemaManualMarcoFinal = DateAdd(DateInterval.Day, shtNumeroTotalUnidades, _
                                    _dtmGrabacionDemaManualMarcoInicio.Date)

        'coloca el marco del buffer para operar
        subGrabacionManualColocaMarco(clsError)

    End Sub

    ''' <summary>
    ''' Same as the one-day move, but the step is proManualPasoX days. The start keeps its time of
    ''' day, while the end is again counted from midnight of the start day.
    ''' </summary>
    Private Sub subGrabacionesManualDelanteX(ByRef clsError As clsError)
        'añade un intervalo al inicio del marco
        _dtmGrabacionDemaManualMarcoInicio = DateAdd(DateInterval.Day, _clsAdquisicion.proDispositivoGrabacion.proManualPasoX,
                                                     _dtmGrabacionDemaManualMarcoInicio)

        'inicia la visualizacion en esa fecha
        subVisualizaInicia(clsError, _dtmGrabacionDemaManualMarcoInicio)

        'identifica numero total de unidades
        Dim shtNumeroTotalUnidades As Short = _shtVisualizaContadoresNumeroUnidades
        If _shtVisualizaSenalesNumeroUnidades > shtNumeroTotalUnidades Then shtNumeroTotalUnidades = _
            _shtVisualizaSenalesNumeroUnidades
        'calcula la fecha final de la simulacion
        _dtmGrabacionDemaManualMarcoFinal = DateAdd(DateInterval.Day, shtNumeroTotalUnidades, _
                                    _dtmGrabacionDemaManualMarcoInicio.Date)

        'coloca el marco del buffer para operar
        subGrabacionManualColocaMarco(clsError)

    End Sub


    ''' <summary>
    ''' Mirror of subGrabacionesManualDelante with a step of minus one day. The end is recomputed
    ''' from the new start in the same way before the refill.
    ''' </summary>
    Private Sub subGrabacionesManualAtras(ByRef clsError As clsError)
        'resta un dia al inicio del marco
        _dtmGrabacionDemaManualMarcoInicio = DateAdd(DateInterval.Day, -1, _dtmGrabacionDemaManualMarcoInicio)

        'inicia la visualizacion en esa fecha
        subVisualizaInicia(clsError, _dtmGrabacionDemaManualMarcoInicio)

        'identifica numero total de unidades
        Dim shtNumeroTotalUnidades As Short = _shtVisualizaContadoresNumeroUnidades
        If _shtVisualizaSenalesNumeroUnidades > shtNumeroTotalUnidades Then shtNumeroTotalUnidades = _
            _shtVisualizaSenalesNumeroUnidades
        'calcula la fecha final de la simulacion
        _dtmGrabacionDemaManualMarcoFinal = DateAdd(DateInterval.Day, shtNumeroTotalUnidades, _
                                    _dtmGrabacionDemaManualMarcoInicio.Date)

        'coloca el marco del buffer para operar
        subGrabacionManualColocaMarco(clsError)

    End Sub

    ''' <summary>
    ''' Mirror of subGrabacionesManualDelanteX: the start moves back by proManualPasoX days, because
    ''' the step is negated, and then the frame is rebuilt.
    ''' </summary>
    Private Sub subGrabacionesManualAtrasX(ByRef clsError As clsError)
        'resta un intervalo al inicio del marco
        _dtmGrabacionDemaManualMarcoInicio = DateAdd(DateInterval.Day, -1 * _clsAdquisicion.proDispositivoGrabacion.proManualPasoX,
                                                     _dtmGrabacionDemaManualMarcoInicio)

        'inicia la visualizacion en esa fecha
        subVisualizaInicia(clsError, _dtmGrabacionDemaManualMarcoInicio)

        'identifica numero total de unidades
        Dim shtNumeroTotalUnidades As Short = _shtVisualizaContadoresNumeroUnidades
        If _shtVisualizaSenalesNumeroUnidades > shtNumeroTotalUnidades Then shtNumeroTotalUnidades = _
            _shtVisualizaSenalesNumeroUnidades
        'calcula la fecha final de la simulacion
        _dtmGrabacionDemaManualMarcoFinal = DateAdd(DateInterval.Day, shtNumeroTotalUnidades, _
                                    _dtmGrabacionDemaManualMarcoInicio.Date)

        'coloca el marco del buffer para operar
        subGrabacionManualColocaMarco(clsError)

    End Sub

    ''' <summary>
    ''' Refills the current frame. It disables the navigation and values controls and positions the
    ''' recording reader at the frame start. It then reads and paints samples in file order until
    ''' the reader ends, a sample reaches the frame end, painting reports an error or acquisition is
    ''' set to FinTarea. The controls are re-enabled whichever condition stopped the loop, and any
    ''' error is left in clsError for the calling click handler.
    ''' </summary>
    Private Sub subGrabacionManualColocaMarco(ByRef clsError As clsError)
        'coloca el marco del buffer para operar
        cmdtbNavAtrasX.Enabled = False
        cmdtbNavAtras.Enabled = False
        cmdtbNavDelante.Enabled = False
        cmdtbNavDelanteX.Enabled = False
        mnuAdqNavAtras.Enabled = False
        mnuAdqNavAtrasX.Enabled = False
        mnuAdqNavDelante.Enabled = False
        mnuAdqNavDelanteX.Enabled = False
        mnuViValores.Enabled = False
        cmdtbVisualizaValores.Enabled = False

        ' Positions the reader from the frame start; the loop below takes samples from that point
        ' on.
        _clsAdquisicion.proDispositivoGrabacion.enuFijaMuestraInicial(_dtmGrabacionDemaManualMarcoInicio, clsError)

        Do
            ' Checked before reading, so a reader already at its end paints nothing.
            If _clsAdquisicion.proDispositivoGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.EstadoLecturaFin Then _
                Exit Do
            ' Advances the reader; the new sample is then read from proDatoBuffer.
            _clsAdquisicion.proDispositivoGrabacion.subInstProximoDato(clsError)
            '
            Dim udtDatoBuffer As clsAdquisicion.udtDatoBuffer = _clsAdquisicion.proDispositivoGrabacion.proDatoBuffer
            ' Samples are read in file order. The first one dated at or after the frame end stops
            ' the loop and is not drawn (the chart would scroll on it, as clsGrafico does at >=).
            If udtDatoBuffer.dtmFecha >= _dtmGrabacionDemaManualMarcoFinal Then Exit Do
            '
            subGrabacionDemaVisualiza(clsError, _clsAdquisicion.proDispositivoGrabacion.proDatoBuffer)
            ' Stops at the first painting error so the click handler can report it; no further
            ' samples are read.
            If clsError.proHayErrores Then Exit Do
            '
            If _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.FinTarea Then Exit Do
            ' A reader that reached its end during this pass stops the loop here, after the
            ' current sample has been painted.
            If _clsAdquisicion.proDispositivoGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.EstadoLecturaFin Then _
                Exit Do
        Loop

        'coloca el marco del buffer para operar
        cmdtbNavAtrasX.Enabled = True
        cmdtbNavAtras.Enabled = True
        cmdtbNavDelante.Enabled = True
        cmdtbNavDelanteX.Enabled = True
        mnuAdqNavAtras.Enabled = True
        mnuAdqNavAtrasX.Enabled = True
        mnuAdqNavDelante.Enabled = True
        mnuAdqNavDelanteX.Enabled = True
        mnuViValores.Enabled = True
        cmdtbVisualizaValores.Enabled = True

    End Sub


    '-------------------------------------------------------------------------------
    ' Eventos del objeto Formulario
    '-------------------------------------------------------------------------------
    Private Sub frmPrincipal_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) _
                Handles Me.Closing
        ' The form closes only when blnSalirAplicacion returns True; False cancels the close.
        e.Cancel = Not blnSalirAplicacion()
    End Sub

    ''' <summary>
    ''' Each resize uses a fresh clsError. Any error is shown in a frmError labelled with this
    ''' handler's name instead of propagating.
    ''' </summary>
    Private Sub tpContadores_Resize(sender As Object, e As EventArgs) _
                Handles tpContadores.Resize
        'captura de errores
        Dim clsError As New clsError

        'redimensiona la visualizacion de graficos contadores
        subVisualizaRefrescoGraficosContadores(clsError)

        'visualiza mensaje de error
        If clsError.proHayErrores Then
            Dim frmI As New frmError
            frmI.enuMuestraError("frmPrin tpContadores_Resize", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the counters tab, redrawing the signal graphs instead.
    ''' </summary>
    Private Sub tpSenales_Resize(sender As Object, e As EventArgs) _
                Handles tpSenales.Resize
        'captura de errores
        Dim clsError As New clsError

        'redimensiona la visualizacion de graficos señales
        subVisualizaRefrescoGraficosSenales(clsError)

        'visualiza mensaje de error
        If clsError.proHayErrores Then
            Dim frmI As New frmError
            frmI.enuMuestraError("frmPrin tpSenales_Resize", clsError)
        End If

    End Sub
    '-------------------------------------------------------------------------------
    ' Eventos del objeto Barra de Herramientas
    '-------------------------------------------------------------------------------
    ''' <summary>
    ''' click sobre los items de la barra de herramientas
    ''' </summary>
    ''' <param name="sender">objeto que origina el evento</param>
    ''' <param name="e">parametros del evento</param>
    Private Sub tlbBarraHerramientas_ItemClicked(ByVal sender As Object,
                                                 ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
                Handles tlbBarraHerramientas.ItemClicked
        ' Dispatches on the clicked item's position in Items, not on the item itself. Positions 0,
        ' 2, 4 and 9 run exit, properties, start and stop; every other position does nothing.
        ' Adding, removing or reordering toolbar items changes which action each position runs.
        Select Case tlbBarraHerramientas.Items.IndexOf(e.ClickedItem)
            Case 0
                ' The returned value is not used here, unlike in the Closing handler.
                blnSalirAplicacion()
            Case 2
                subAdqPropiedades()
            Case 4
                subAdqInicia()
            Case 9
                subAdqPara()
            Case Else

        End Select
    End Sub

    '-------------------------------------------------------------------------------
    ' Eventos del objeto Submenú de Visualización
    '-------------------------------------------------------------------------------

    Private Sub cmdtbNavAtras_Click(sender As Object, e As EventArgs) _
                Handles cmdtbNavAtras.Click
        'captura de errores
        Dim clsError As New clsError

        'mueve el grafico un determinado intervalo hacia atras
        subGrabacionesManualAtras(clsError)

        'visualiza mensaje de error
        If clsError.proHayErrores Then
            'logs
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.FinTarea
            ' On a navigation error the state is set to FinTarea first, so the log line and
            ' subAdqAjustaEstado work from a finished task. The error text is logged together with
            ' the mode text.
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Para-Error: " & clsError.proTextoMensajes)
            'actualizacion de estado por el mensaje anterior
            subAdqAjustaEstado(Nothing)
            ' Any message added while stopping goes into the same clsError that is shown next.
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError) 'suelta el .DAT de la reproducción, como Para
            'muestra anomalia
            Dim frmI As New frmError
            ' The error is shown last, after the state change, log entry and stop have all run.
            frmI.enuMuestraError("frmPrin cmdtbNavAtras_Click", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Wired to the toolbar button only. The error path is identical to cmdtbNavAtras_Click apart
    ''' from its label.
    ''' </summary>
    Private Sub cmdtbNavDelante_Click(sender As Object, e As EventArgs) _
                Handles cmdtbNavDelante.Click
        'captura de errores
        Dim clsError As New clsError

        'mueve el grafico un determinado intervalo hacia delante
        subGrabacionesManualDelante(clsError)

        'visualiza mensaje de error
        If clsError.proHayErrores Then
            'logs
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.FinTarea
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Para-Error: " & clsError.proTextoMensajes)
            'actualizacion de estado por el mensaje anterior
            subAdqAjustaEstado(Nothing)
            ' The recording device is stopped with the clsError that already holds the navigation
            ' error, so its own messages are shown together with it.
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError) 'suelta el .DAT de la reproducción, como Para
            'muestra anomalia
            Dim frmI As New frmError
            frmI.enuMuestraError("frmPrin cmdtbNavDelante_Click", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Serves both the toolbar button and mnuAdqNavDelanteX, so both share one path and one error
    ''' label.
    ''' </summary>
    Private Sub cmdtbNavDelanteX_Click(sender As Object, e As EventArgs) _
                Handles cmdtbNavDelanteX.Click, mnuAdqNavDelanteX.Click
        'captura de errores
        Dim clsError As New clsError

        'mueve el grafico un determinado intervalo hacia delante
        subGrabacionesManualDelanteX(clsError)

        'visualiza mensaje de error
        If clsError.proHayErrores Then
            'logs
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.FinTarea
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Para-Error: " & clsError.proTextoMensajes)
            'actualizacion de estado por el mensaje anterior
            subAdqAjustaEstado(Nothing)
            ' As in the other handlers, stopping the recording device adds any messages to the
            ' clsError that frmError then shows.
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError) 'suelta el .DAT de la reproducción, como Para
            'muestra anomalia
            Dim frmI As New frmError
            frmI.enuMuestraError("frmPrin cmdtbNavDelanteX_Click", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Serves both the toolbar button and mnuAdqNavAtrasX. The error path matches the other
    ''' navigation handlers.
    ''' </summary>
    Private Sub cmdtbNavAtrasX_Click(sender As Object, e As EventArgs) _
                Handles cmdtbNavAtrasX.Click, mnuAdqNavAtrasX.Click
        'captura de errores
        Dim clsError As New clsError

        'mueve el grafico un determinado intervalo hacia atras
        subGrabacionesManualAtrasX(clsError)

        'visualiza mensaje de error
        If clsError.proHayErrores Then
            'logs
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.FinTarea
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Para-Error: " & clsError.proTextoMensajes)
            'actualizacion de estado por el mensaje anterior
            subAdqAjustaEstado(Nothing)
            ' Stopping after an error releases the replay in the same way the stop command does,
            ' before the error is shown.
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError) 'suelta el .DAT de la reproducción, como Para
            'muestra anomalia
            Dim frmI As New frmError
            frmI.enuMuestraError("frmPrin cmdtbNavAtrasX_Click", clsError)
        End If

    End Sub


End Class
