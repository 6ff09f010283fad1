' Runs timed acquisition for the main form and prepares its two graph pages. One timer blinks the
' acquisition status icon. A second timer splits the current device's event list into scheduled
' events and loops until the acquisition state becomes finished, sending each due event to an
' acquire, display or record routine chosen by device type. When any active event records, it
' writes a header file and a data file. The loop, the dispatchers and the status bar share the
' event array, the start time and the recording file name kept on the form. The display setup sets
' defaults for two cages, reads the configuration file and then builds a counters page and a
' signals page, each with one graph per cage.
Option Explicit On

Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos.clsAdquisicion
Imports V15_LibClasesVB.clsGraficoPagina
Imports V15_LibClasesVB.clsGrafico
Imports V15_LibreriaDispositivos.clsDispositivo
Imports V15_LibClasesVB.clsAplicacion
Imports V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda
Imports V15_LibClasesVB.clsError
Imports V15_LibClasesVB.clsConstantes

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Estructuras.Válidas.Contadores.Apertura/Cierre"


#End Region 'Estructuras.Válidas.Contadores.Apertura/Cierre

#Region "Estructuras.Adquisición"

#End Region 'Estructuras.Adquisición

#Region "Acceso.Barra.Estado"

#End Region 'Acceso.Barra.Estado

#Region "Acceso.Pestañas"

#End Region 'Acceso.Pestañas

#Region "Acceso.Barra.Estado.Proximo"

#End Region 'Acceso.Barra.Estado.Proximo

#Region "Acceso.Temporizador"

#End Region 'Acceso.Temporizador

#Region "Eventos.Adquisición.ParaVisualización"
    ''' <summary>
    ''' Blinks the status icon by switching between the state image and no image on each tick. Once
    ''' acquisition reaches the finished state, switching stops and the last image stays.
    ''' </summary>
    Private Sub tmrAdquisicionDemandaTemporizadorActividad_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAdquisicionDemandaTemporizadorActividad.Tick
        ' Static keeps its value between ticks and starts as False, so the first tick clears the
        ' image.
        Static blnVisible As Boolean

        ' Without an acquisition licence, the icon is never changed.
        If Not gblnLicenciaAdquisicionDisponible Then Exit Sub

        If _clsAdquisicion.proEstado <> enuEstado.gFinalizada Then
            If blnVisible Then
                If (_clsAdquisicion.proEstado = enuEstado.gInicializada) Then
                    tsslAdquisicionEstado.ImageIndex = 14
                End If
                If (_clsAdquisicion.proEstado = enuEstado.gIniciada) Then
                    tsslAdquisicionEstado.ImageIndex = 15
                End If
            Else
                ' An ImageIndex of -1 shows the label with no image.
                tsslAdquisicionEstado.ImageIndex = -1
            End If
            blnVisible = Not blnVisible
        End If
    End Sub
    Private Sub tmrAdquisicionAutoInicioActiva_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAdquisicionAutoInicioActiva.Tick

    End Sub
    ''' <summary>
    ''' Runs the whole event session inside one tick. It configures the device, builds the schedule,
    ''' optionally opens the recording files, and loops until acquisition is finished. It then
    ''' closes the files and clears the schedule.
    ''' </summary>
    Private Sub tmrAdquisicionDemandaActivaTareas_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrAdquisicionDemandaActivaTareas.Tick
        Dim clsError As New clsError
        Dim intNumeroFichero As Integer
        Dim blnGrabando As Boolean
        Dim i, j As Short
        Dim dtmFecha As Date
        Dim strEventos() As String

        blnGrabando = False

        ' Disables its own timer first. The loop below calls DoEvents, which would otherwise let
        ' further ticks re-enter this handler while it is still running.
        tmrAdquisicionDemandaActivaTareas.Enabled = False

        ' If configuration reports errors, the failure is logged and acquisition is stopped
        ' through subAdqPara before any schedule or file exists.
        Call subAdquisicionDemandaConfiguraDispositivo(clsError)
        If clsError.proHayErrores Then
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Configura dispositivo " & clsError.proTextoMensajes)
            Call subAdqPara()
            Exit Sub
        End If

        With _clsAdquisicion.proDispositivoActual
            ' Events are separated by "~", so "A~B~C" gives three pieces, one per event.
            strEventos = .proDemaEventos.Split(CType("~", Char))
            ' The bound given is strEventos.Length, so the array has one element more than there
            ' are pieces. That last element is never loaded and keeps the default values of the
            ' structure.
            _udtAdquisicionDemandaEventosDispositivoActual = New V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda(strEventos.Length) {}
            For i = 0 To strEventos.Length - 1
                ' Each element is prepared with its index and 18 before its text is parsed into
                ' it.
                Call _udtAdquisicionDemandaEventosDispositivoActual(i).subReserva(i, 18)
                Call _udtAdquisicionDemandaEventosDispositivoActual(i).subCargaEvento(strEventos(i))
                ' Recording is on when any active event's first command byte is the record type.
                ' And is not short-circuit, so the command byte is also read for inactive events.
                If _udtAdquisicionDemandaEventosDispositivoActual(i).blnActivo And _
                    (_udtAdquisicionDemandaEventosDispositivoActual(i).btyDatosComando(0) = V15_LibreriaDispositivos.clsAdquisicion.enuTipo.gGraba) Then
                    blnGrabando = True
                End If
            Next i

            ' For every device type except recording, the start is moved to the next whole minute.
            ' For example, 10:15:42.3 loses 42 s to give 10:15:00.3, then gains a minute to give
            ' 10:16:00.3. Milliseconds are kept, because only the seconds are subtracted.
            _dtmAdquisicionDemandaFechaInicio = Now
            If .proTipo <> V15_LibreriaDispositivos.clsDispositivo.enuTipo.gGrabacion Then
                _dtmAdquisicionDemandaFechaInicio = DateAdd(DateInterval.Second, -1 * _dtmAdquisicionDemandaFechaInicio.Second, _dtmAdquisicionDemandaFechaInicio)
                _dtmAdquisicionDemandaFechaInicio = DateAdd(DateInterval.Minute, 1, _dtmAdquisicionDemandaFechaInicio)
            End If
            ' Every active event gets the start time as both its last and its next time, so all of
            ' them first fire in the first loop pass at or after the start.
            For i = 0 To _udtAdquisicionDemandaEventosDispositivoActual.Length - 1
                If _udtAdquisicionDemandaEventosDispositivoActual(i).blnActivo Then
                    _udtAdquisicionDemandaEventosDispositivoActual(i).dtmFechaUltimo = _dtmAdquisicionDemandaFechaInicio
                    _udtAdquisicionDemandaEventosDispositivoActual(i).dtmFechaSiguiente = _dtmAdquisicionDemandaFechaInicio
                End If
            Next i
        End With

        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Tareas iniciadas")

        If blnGrabando Then
            ' The name has the form YYYY_MM_DD_hh_mm_ss_BufferMotor. Its first 19 characters
            ' (4+1+2+1+2+1+2+1+2+1+2) are the timestamp reused as Fecha in the header.
            _strAdquisicionDemandaNombreFicheroGrabacionActual = _
                _dtmAdquisicionDemandaFechaInicio.Date.Year.ToString("0000") & _
                "_" & _dtmAdquisicionDemandaFechaInicio.Date.Month.ToString("00") & _
                "_" & _dtmAdquisicionDemandaFechaInicio.Date.Day.ToString("00") & _
                "_" & _dtmAdquisicionDemandaFechaInicio.Hour.ToString("00") & _
                "_" & _dtmAdquisicionDemandaFechaInicio.Minute.ToString("00") & _
                "_" & _dtmAdquisicionDemandaFechaInicio.Second.ToString("00") & _
                "_" & "BufferMotor"
            ' The .BUF header is written and closed at once. The .DAT file opened next stays open
            ' through the whole loop, and its number is handed to each record operation.
            intNumeroFichero = FreeFile()
            ' The GrabacionesBuffer folder under gstrDirectorioDatos must already exist for this
            ' open to succeed. LockWrite stops other processes from writing to the file while it
            ' is open.
            Call FileOpen(intNumeroFichero, gstrDirectorioDatos & "\GrabacionesBuffer\" & _strAdquisicionDemandaNombreFicheroGrabacionActual & ".BUF", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
            PrintLine(intNumeroFichero, "[" & "General" & "]")
            PrintLine(intNumeroFichero, "Modo=" & _clsAdquisicion.proModo)
            PrintLine(intNumeroFichero, "Versión Buffer=Motor Buffer 1.0")
            PrintLine(intNumeroFichero, "Fecha=" & _strAdquisicionDemandaNombreFicheroGrabacionActual.Substring(0, 19))
            PrintLine(intNumeroFichero, "Escala=" & 3)
            PrintLine(intNumeroFichero, "Número Muestras Escala=2000")
            PrintLine(intNumeroFichero, "Número Entradas Analógicas=" & _clsAdquisicion.proSenalesAnalogicasActivasNumero.ToString())
            PrintLine(intNumeroFichero, "Número Entradas Digitales=" & _clsAdquisicion.proSenalesDigitalesActivasNumero.ToString())
            PrintLine(intNumeroFichero, "")
            Call FileClose(intNumeroFichero)

            ' When recording is off, this file is never opened. No record operation can be
            ' dispatched then either, because recording is on whenever any active event has the
            ' record type.
            intNumeroFichero = FreeFile()
            Call FileOpen(intNumeroFichero, gstrDirectorioDatos & "\GrabacionesBuffer\" & _strAdquisicionDemandaNombreFicheroGrabacionActual & ".DAT", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
            PrintLine(intNumeroFichero, "[" & "Datos" & "]")
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Fichero Grabación creado" & _dtmAdquisicionDemandaFechaInicio)
        End If

        ' Shows the start time as the first pending time. The Date is converted to text
        ' implicitly.
        tsslAdquisicionDemamandaProximoDato.Text = _dtmAdquisicionDemandaFechaInicio
        ' Busy loop. Each pass reads Now once and fires every active event whose next time has
        ' arrived. DoEvents after each event keeps the form responsive and lets other code set the
        ' finished state, which is the only way out of the loop.
        Do
            dtmFecha = Now
            For j = 0 To strEventos.Length - 1
                If _udtAdquisicionDemandaEventosDispositivoActual(j).blnActivo Then
                    If _udtAdquisicionDemandaEventosDispositivoActual(j).dtmFechaSiguiente <= dtmFecha Then
                        ' Messages are cleared so that the log line written after the operation
                        ' holds only this event's errors.
                        clsError.subBorraMensajesError()
                        Select Case _udtAdquisicionDemandaEventosDispositivoActual(j).btyDatosComando(0)
                            Case V15_LibreriaDispositivos.clsAdquisicion.enuTipo.gAdquiere
                                Call subAdquisicionDemandaOperacionAdquiere(clsError, _udtAdquisicionDemandaEventosDispositivoActual(j))
                            Case V15_LibreriaDispositivos.clsAdquisicion.enuTipo.gVisualiza
                                Call subAdquisicionDemandaOperacionVisualiza(clsError, _udtAdquisicionDemandaEventosDispositivoActual(j))
                            Case V15_LibreriaDispositivos.clsAdquisicion.enuTipo.gGraba
                                Call subAdquisicionDemandaOperacionGraba(clsError, _udtAdquisicionDemandaEventosDispositivoActual(j), intNumeroFichero)
                        End Select
                        ' The next time is advanced from the previous scheduled time, not from
                        ' now, so the schedule does not drift. For example, with a period of 60,
                        ' an event due at 10:16:00 that runs at 10:16:00.4 is next due at
                        ' 10:17:00. An event that falls several periods behind fires on
                        ' consecutive passes until it catches up, and a period of 0 makes it fire
                        ' on every pass.
                        _udtAdquisicionDemandaEventosDispositivoActual(j).dtmFechaUltimo = dtmFecha
                        _udtAdquisicionDemandaEventosDispositivoActual(j).dtmFechaSiguiente = _
                            DateAdd(DateInterval.Second, _udtAdquisicionDemandaEventosDispositivoActual(j).shtPeriodo, _udtAdquisicionDemandaEventosDispositivoActual(j).dtmFechaSiguiente)
                        ' A log line is written after every fired event, even when it has no error
                        ' text.
                        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Errores-" & clsError.proTextoMensajes)
                        ' The status bar tracks only the first event's next time.
                        If j = 0 Then tsslAdquisicionDemamandaProximoDato.Text = _udtAdquisicionDemandaEventosDispositivoActual(j).dtmFechaSiguiente
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
            Next j
        Loop Until _clsAdquisicion.proEstado = enuEstado.gFinalizada

        ' The data section is closed with its end tag. The header file is then reopened in Append
        ' mode to add a final section holding the end time, in the same underscore format as the
        ' name.
        If blnGrabando Then
            PrintLine(intNumeroFichero, "[/" & "Datos" & "]")
            Call FileClose(intNumeroFichero)

            intNumeroFichero = FreeFile()
            Call FileOpen(intNumeroFichero, gstrDirectorioDatos & "\GrabacionesBuffer\" & _strAdquisicionDemandaNombreFicheroGrabacionActual & ".BUF", OpenMode.Append, OpenAccess.Write, OpenShare.LockWrite)
            PrintLine(intNumeroFichero, "[" & "Datos Finales" & "]")
            PrintLine(intNumeroFichero, "Fin Grabación=" & _
                System.DateTime.Now.Date.Year.ToString("0000") & _
                "_" & System.DateTime.Now.Date.Month.ToString("00") & _
                "_" & System.DateTime.Now.Date.Day.ToString("00") & _
                "_" & System.DateTime.Now.Hour.ToString("00") & _
                "_" & System.DateTime.Now.Minute.ToString("00") & _
                "_" & System.DateTime.Now.Second.ToString("00"))
            Call FileClose(intNumeroFichero)
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Fin Grabación " & _dtmAdquisicionDemandaFechaInicio)
        End If
        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Fin tareas " & _dtmAdquisicionDemandaFechaInicio)
        ' ReDim to -1 leaves an empty array, so no stale events remain for the next session.
        ReDim _udtAdquisicionDemandaEventosDispositivoActual(-1)
        tsslAdquisicionDemamandaProximoDato.Text = ""
    End Sub
    ''' <summary>
    ''' Chooses the configuration routine by device type: recording or serial. Any other type does
    ''' nothing and adds no error, so the session goes on unconfigured.
    ''' </summary>
    Private Sub subAdquisicionDemandaConfiguraDispositivo(ByRef clsError As clsError)

        With _clsAdquisicion.proDispositivoActual
            Select Case .proTipo
                Case V15_LibreriaDispositivos.clsDispositivo.enuTipo.gGrabacion
                    Call subGrabacionDemaConfigura(clsError)
                Case V15_LibreriaDispositivos.clsDispositivo.enuTipo.gSerie
                    Call subSerieDemaConfigura(clsError)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Only serial devices carry out acquire events; for other types the event is consumed without
    ''' effect. The event is passed ByRef, so the handler can change the scheduled entry itself.
    ''' </summary>
    Private Sub subAdquisicionDemandaOperacionAdquiere(ByRef clsError As clsError, _
                                                        ByRef udtEventoDemanda As V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda)
        With _clsAdquisicion.proDispositivoActual
            Select Case .proTipo
                Case V15_LibreriaDispositivos.clsDispositivo.enuTipo.gSerie
                    Call subSerieDemaOperacionAdquiere(clsError, udtEventoDemanda)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' As with acquire, display events are carried out only for serial devices.
    ''' </summary>
    Private Sub subAdquisicionDemandaOperacionVisualiza(ByRef clsError As clsError, _
                                                        ByRef udtEventoDemanda As V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda)
        With _clsAdquisicion.proDispositivoActual
            Select Case .proTipo
                Case V15_LibreriaDispositivos.clsDispositivo.enuTipo.gSerie
                    Call subSerieDemaOperacionVisualiza(clsError, udtEventoDemanda)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Record events are carried out only for serial devices, which write through the open .DAT
    ''' file number passed in.
    ''' </summary>
    Private Sub subAdquisicionDemandaOperacionGraba(ByRef clsError As clsError, _
                                                    ByRef udtEventoDemanda As V15_LibreriaDispositivos.clsAdquisicion.udtEventoDemanda, _
                                                    ByVal intNumeroFichero As Integer)
        With _clsAdquisicion.proDispositivoActual
            Select Case .proTipo
                Case V15_LibreriaDispositivos.clsDispositivo.enuTipo.gSerie
                    Call subSerieDemaOperacionGraba(clsError, udtEventoDemanda, intNumeroFichero)
            End Select
        End With
    End Sub
#End Region 'Eventos.Adquisición.ParaVisualización
    ''' <summary>
    ''' Scales a 0 to 5 reading linearly to 0 to COSNT_CONVERSION_TEMPERATURA_MAXIMO. For example,
    ''' 2.5 gives half that maximum. The added 0 is a zero offset.
    ''' </summary>
    Private Function subAdquisicionDemandaVoltajeTemperatura(ByVal sngValor As Single) As Single
        Return (sngValor / 5 * COSNT_CONVERSION_TEMPERATURA_MAXIMO) + 0
    End Function
    ''' <summary>
    ''' Scales a 0 to 5 reading to 0 to 100, so 2.5 gives 50.
    ''' </summary>
    Private Function subAdquisicionDemandaVoltajeHumedad(ByVal sngValor As Single) As Single
        Return (sngValor / 5 * 100) + 0
    End Function
    ''' <summary>
    ''' Uses the same 0 to 5 to 0 to 100 scaling as humidity, so 1 gives 20.
    ''' </summary>
    Private Function subAdquisicionDemandaVoltajeLuz(ByVal sngValor As Single) As Single
        Return (sngValor / 5 * 100) + 0
    End Function

#Region "Visualización.Configuración"

    ''' <summary>
    ''' The order matters here. Defaults are set first, the configuration file can then override
    ''' them, and only then are the graphs built and adjusted from the resulting values.
    ''' </summary>
    Private Sub subVisualizaConfigura(ByRef clsError As clsError)
        Try
            _enuVisualizaJaulaEstado = enuJaula.gTodas
            proFondo = enuFondo.gOscuro
            _blnVisualizaTrazosTemperaturaVisible = True
            _blnVisualizaTrazosLuzVisible = True
            _blnVisualizaTrazosHumedadVisible = True
            _blnVisualizaTrazosComidaVisible = True
            _blnVisualizaTrazosRuedaVisible = True
            _blnVisualizaTrazosBebidaVisible = True
            _shtVisualizaContadoresNumeroUnidades = 5
            _shtVisualizaSenalesNumeroUnidades = 5
            _shtVisualizaSenalesGridEjeY = 0
            _shtVisualizaSenalesZoomEjeY = 0
            _sngVisualizaContadoresEjeYMinimo = 0
            _sngVisualizaContadoresEjeYMaximo = 100
            ' Cage 0 uses channels 0 to 2 and cage 1 uses channels 3 to 5, for both the counters
            ' and the signals. Food, wheel and drink, and temperature, light and humidity, use the
            ' colours red, blue and green.
            With _udtVisualizaJaulaDatos(0)
                .shtContadorComidaCanal = 0 : .shtContadorRuedaCanal = 1 : .shtContadorBebidaCanal = 2
                .shtTemperaturaCanal = 0 : .shtLuzCanal = 1 : .shtHumedadCanal = 2
                .cContadorComidaColor = Color.Red : .cContadorRuedaColor = Color.Blue : .cContadorBebidaColor = Color.Green
                .cTemperaturaColor = Color.Red : .cLuzColor = Color.Blue : .cHumedadColor = Color.Green
            End With
            With _udtVisualizaJaulaDatos(1)
                .shtContadorComidaCanal = 3 : .shtContadorRuedaCanal = 4 : .shtContadorBebidaCanal = 5
                .shtTemperaturaCanal = 3 : .shtLuzCanal = 4 : .shtHumedadCanal = 5
                .cContadorComidaColor = Color.Red : .cContadorRuedaColor = Color.Blue : .cContadorBebidaColor = Color.Green
                .cTemperaturaColor = Color.Red : .cLuzColor = Color.Blue : .cHumedadColor = Color.Green
            End With
            ' Read after the defaults so its values win, and before graph creation so the adjust
            ' calls below see them.
            Call subVisualizaLeeArchivoConfiguracion()

            ' Pages are added in order, which fixes the indices used later: index 0 is the
            ' counters page on tpContadores and index 1 is the signals page on tpSenales.
            _clsVisualizaGraficoPaginaGrupo = New clsGraficoPaginaGrupo(clsError, gclsImagenes, CONST_VISUALIZA_NOMBRE_GRAFICO, System.IO.Directory.GetCurrentDirectory)
            Call _clsVisualizaGraficoPaginaGrupo.subPaginaAnade(clsError, tpContadores, enuDistribucionGraficos.gLongitud)

            _clsVisualizaGraficoPaginaContadores = _clsVisualizaGraficoPaginaGrupo.proPagina(0)
            With _clsVisualizaGraficoPaginaContadores
                .proTitulo = "V3.0-Hamster-Contadores"
                .proGraficosNumeroPaginaImpresa = 1
                With _clsVisualizaGraficoPaginaContadores
                    ' Two graphs are added in order. Graph 0 is cage 1 and graph 1 is cage 2,
                    ' matching the array slots filled just below.
                    .subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamico, 0, 0, 0.3, 0.3)
                    .subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamico, 0, 0, 0.3, 0.3)
                End With
            End With
            _clsVisualizaJaulaGraficoContadores(0) = _clsVisualizaGraficoPaginaGrupo.proPagina(0).proGrafico(0)
            _clsVisualizaJaulaGraficoContadores(1) = _clsVisualizaGraficoPaginaGrupo.proPagina(0).proGrafico(1)
            ' Each graph is adjusted from its cage data, then given 500 samples per unit before
            ' its buffer is initialised, so the buffer is sized with that value.
            Call subVisualizaGraficosContadoresAjusta(clsError, _clsVisualizaJaulaGraficoContadores(0), _udtVisualizaJaulaDatos(0))
            _clsVisualizaJaulaGraficoContadores(0).proBufferMuestrasUnidad = 500
            Call _clsVisualizaJaulaGraficoContadores(0).subBufferInicializa(clsError)
            Call subVisualizaGraficosContadoresAjusta(clsError, _clsVisualizaJaulaGraficoContadores(1), _udtVisualizaJaulaDatos(1))
            _clsVisualizaJaulaGraficoContadores(1).proBufferMuestrasUnidad = 500
            Call _clsVisualizaJaulaGraficoContadores(1).subBufferInicializa(clsError)
            _clsVisualizaJaulaGraficoContadores(0).proTitulo = "Jaula 1-Contadores"
            _clsVisualizaJaulaGraficoContadores(1).proTitulo = "Jaula 2-Contadores"

            ' The second page must be added before proPagina(1) is read.
            Call _clsVisualizaGraficoPaginaGrupo.subPaginaAnade(clsError, tpSenales, enuDistribucionGraficos.gLongitud)
            _clsVisualizaGraficoPaginaSenales = _clsVisualizaGraficoPaginaGrupo.proPagina(1)
            With _clsVisualizaGraficoPaginaSenales
                .proTitulo = "V3.0-Hamster-Señales"
                .proGraficosNumeroPaginaImpresa = 1
                With _clsVisualizaGraficoPaginaGrupo.proPagina(1)
                    .subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamico, 0, 0, 0.3, 0.3)
                    .subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamico, 0, 0, 0.3, 0.3)
                End With
            End With
            _clsVisualizaJaulaGraficoSenales(0) = _clsVisualizaGraficoPaginaGrupo.proPagina(1).proGrafico(0)
            _clsVisualizaJaulaGraficoSenales(1) = _clsVisualizaGraficoPaginaGrupo.proPagina(1).proGrafico(1)
            ' The signal graphs follow the same order: adjust, set 500 samples per unit, then
            ' initialise the buffer.
            Call subVisualizaGraficosSenalesAjusta(clsError, _clsVisualizaJaulaGraficoSenales(0), _udtVisualizaJaulaDatos(0))
            _clsVisualizaJaulaGraficoSenales(0).proBufferMuestrasUnidad = 500
            Call _clsVisualizaJaulaGraficoSenales(0).subBufferInicializa(clsError)

            Call subVisualizaGraficosSenalesAjusta(clsError, _clsVisualizaJaulaGraficoSenales(1), _udtVisualizaJaulaDatos(1))
            _clsVisualizaJaulaGraficoSenales(1).proBufferMuestrasUnidad = 500
            Call _clsVisualizaJaulaGraficoSenales(1).subBufferInicializa(clsError)
            _clsVisualizaJaulaGraficoSenales(0).proTitulo = "Jaula 1-Señales"
            _clsVisualizaJaulaGraficoSenales(1).proTitulo = "Jaula 2-Señales"

            ' These run only once all four graphs exist, applying the cage selection, trace
            ' visibility and cursor or zoom state to them.
            Call subVisualizaJaulasActualiza(clsError)
            subVisualizaTrazosContadoresActualiza(clsError)
            subVisualizaTrazosSenalesActualiza(clsError)
            Call subVisualizaCursorZoomActualiza(clsError)
        Catch ex As Exception
            clsError.subAnadeMensaje("frmPrin subVisualizaConfigura:" & ex.Message)
        End Try
    End Sub

#End Region 'Visualización.Configuración
End Class
