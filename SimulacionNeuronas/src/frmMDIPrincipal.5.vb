' Plays back acquired data on the main MDI form in two ways. In demand mode, one timer tick
' configures the current device, loads a table of timed events, may open a .BUF/.DAT file pair,
' and then polls in place until the acquisition state becomes Parada. At each pass it sends every
' due event to an acquire, display or record routine chosen by device type. In the replay paths, a
' reader on proDispositivoGrabacion supplies samples that go to every open frmHijoAdquisicion
' child, with a time value scaled from each sample's tick count. Manual replay keeps a window of
' units between _sngGrabacionManualMarcoIncio and _sngGrabacionManualMarcoFinal; the navigation
' routines move that window and then redraw it through subGrabacionManualColocaMarco.
Option Strict Off
Option Explicit On

Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsError
Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibreriaDispositivos
Imports V15_LibreriaDispositivos.clsAdquisicion
Imports V15_LibreriaDispositivos.clsAdquisicion.enuEstado

Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

    'V1.5
    Private Const CONST_ERROR_2 As String = "frmMDI-Error al iniciar el motor"

#End Region

#Region "Eventos"
    ''' <summary>
    ''' Runs the whole demand session inside one tick. The timer is switched off first so that no
    ''' second tick enters while the polling loop below is running, and control stays here until the
    ''' acquisition state becomes Parada. The timer is not switched back on in this method.
    ''' </summary>
    Private Sub tmrAdquisicionDemandaActivaTareas_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrAdquisicionDemandaActivaTareas.Tick
        Dim clsError As New clsError
        Dim blnAdquisicion As Boolean = False
        Dim intNumeroFichero As Integer
        Dim dtmFechaActual As Date
        Dim shtNumeroEvento As Short
        Dim shtNumeroEvento2 As Short
        Dim strTrozos As String()

        'Detener la generacion de eventos
        tmrAdquisicionDemandaActivaTareas.Enabled = False

        'Configuracion particular de cada dispositivo
        'USB_DTD
        'USB_DxD
        'Grabacion
        subAdquisicionDemandaConfiguraDispositivo(clsError)

        ' A configuration failure is logged with the collected messages, and the session is
        ' stopped without building the event table or opening any file.
        If clsError.proHayErrores Then
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Configura dispositivo " & clsError.proTextoMensajes)
            subAdquisicionPara()
        Else
            'Preparar la tablas de evntos para el dispositivo actual
            strTrozos = _clsAdquisicion.proDispositivoActual.proDemaEventos.Split("~"c)
            ' Each "~"-separated piece of proDemaEventos describes one event, and its
            ' btyDatosComando(0) selects acquire, display or record. ReDim with strTrozos.Length
            ' as the upper bound allocates one more element than there are pieces. The polling
            ' loop below visits only the pieces.
            ReDim _udtAdquisicionDemandaEventosDispositivoActual(strTrozos.Length)
            For shtNumeroEvento = 0 To strTrozos.Length - 1
                _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).subReserva(shtNumeroEvento, 18)
                _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).subCargaEvento(strTrozos(shtNumeroEvento))
                ' A single record event sets blnAdquisicion, and only then are the buffer files
                ' created and later closed.
                If _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).btyDatosComando(0) = clsAdquisicion.enuTipo.gGraba Then
                    blnAdquisicion = True
                End If
            Next shtNumeroEvento

            ' This is the start time of the schedule; recording devices start at once.
            _dtmAdquisicionDemandaFechaInicio = [Now]

            ' Solamente en el caso de grabaciones modificamos la hora de inicio
            If _clsAdquisicion.proDispositivoActual.proTipo <> clsDispositivo.enuTipo.gGrabacion Then
                ' Other devices wait for the next whole minute: the seconds are removed and one
                ' minute is added, so 10:15:42 becomes 10:15:00 and then 10:16:00. Fractions of a
                ' second taken from Now are kept.
                _dtmAdquisicionDemandaFechaInicio = DateAdd(DateInterval.Second, -1 * _dtmAdquisicionDemandaFechaInicio.Second, _dtmAdquisicionDemandaFechaInicio)
                _dtmAdquisicionDemandaFechaInicio = DateAdd(DateInterval.Minute, 1, _dtmAdquisicionDemandaFechaInicio)
            End If

            ' Every active event gets the same start time as both its last and its next firing, so
            ' all of them fire together on the first due pass.
            For shtNumeroEvento = 0 To _udtAdquisicionDemandaEventosDispositivoActual.Length - 1
                If _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).blnActivo Then
                    _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).dtmFechaUltimo = _dtmAdquisicionDemandaFechaInicio
                    _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).dtmFechaSiguiente = _dtmAdquisicionDemandaFechaInicio
                End If
            Next shtNumeroEvento

            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Tareas iniciadas")

            'Si hay algun evento que hay que grabar se abre el buffer
            If blnAdquisicion Then
                'Abrimos el fichero donde se van a ir registrando los datos
                _strAdquisicionDemandaNombreFicheroGrabacionActual = _dtmAdquisicionDemandaFechaInicio.Date.Year.ToString("0000") & "_" &
                                            _dtmAdquisicionDemandaFechaInicio.Date.Month.ToString("00") & "_" &
                                            _dtmAdquisicionDemandaFechaInicio.Date.Day.ToString("00") & "_" &
                                            _dtmAdquisicionDemandaFechaInicio.Hour.ToString("00") & "_" &
                                            _dtmAdquisicionDemandaFechaInicio.Minute.ToString("00") & "_" &
                                            _dtmAdquisicionDemandaFechaInicio.Second.ToString("00") &
                                            "_BufferMotor"
                ' The base name is the start time as year_month_day_hour_minute_second plus
                ' "_BufferMotor". The .BUF file holds the header and is closed at once, while the
                ' .DAT file stays open for the whole session.
                intNumeroFichero = FreeFile()
                'Cabecera
                FileOpen(intNumeroFichero, gstrDirectorioInicial & "\GrabacionesBuffer\" & _strAdquisicionDemandaNombreFicheroGrabacionActual & ".BUF", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                PrintLine(intNumeroFichero, "[General]")
                PrintLine(intNumeroFichero, "Modo=" & CStr(_clsAdquisicion.proModo))
                PrintLine(intNumeroFichero, "Versión Buffer=Motor Buffer 1.0")
                ' The first 19 characters are the timestamp part of the name: 4 for the year plus
                ' five groups of one underscore and two digits.
                PrintLine(intNumeroFichero, "Fecha=" & _strAdquisicionDemandaNombreFicheroGrabacionActual.Substring(0, 19))
                PrintLine(intNumeroFichero, "Escala=" & 3)
                PrintLine(intNumeroFichero, "Número Muestras Escala=2000")
                PrintLine(intNumeroFichero, "Número Entradas Analógicas=" & _clsAdquisicion.proSenalesAnalogicasActivasNumero.ToString)
                PrintLine(intNumeroFichero, "Número Entradas Digitales=" & _clsAdquisicion.proSenalesDigitalesActivasNumero.ToString)

                PrintLine(intNumeroFichero, "")
                FileClose(intNumeroFichero)

                ' This handle stays open through the polling loop and is passed to every record
                ' operation. It is assigned only when blnAdquisicion is true, which is also the
                ' only case in which a record event exists to use it.
                intNumeroFichero = FreeFile()
                FileOpen(intNumeroFichero, gstrDirectorioInicial & "\GrabacionesBuffer\" & _strAdquisicionDemandaNombreFicheroGrabacionActual & ".DAT", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                PrintLine(intNumeroFichero, "[Datos]")
                _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Fichero Grabación creado" & _dtmAdquisicionDemandaFechaInicio)
            End If
            ' For recording devices the label shows the recording's own start date; for other
            ' devices it shows the rounded start computed above.
            If _clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.gGrabacion Then
                tsslAdquisicionDemamandaProximoDato.Text = _clsAdquisicion.proDispositivoGrabacion.proFechaInicio
            Else
                tsslAdquisicionDemamandaProximoDato.Text = _dtmAdquisicionDemandaFechaInicio
            End If


            ' Busy polling loop: each pass reads the clock once and fires every active event whose
            ' next time has arrived. It ends only when proEstado becomes Parada, which must be set
            ' by the dispatched operations or by UI events handled through DoEvents.
            Do
                dtmFechaActual = [Now]
                For shtNumeroEvento = 0 To strTrozos.Length - 1
                    If _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).blnActivo Then
                        ' Events whose next time has not yet come are skipped, and inactive events
                        ' never fire.
                        If _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).dtmFechaSiguiente <= dtmFechaActual Then

                            ' Messages are cleared before each firing, so the log line below shows
                            ' only this operation's errors.
                            clsError.subBorraMensajesError()
                            ' Command types other than acquire, display and record do nothing, but
                            ' they are still rescheduled below.
                            Select Case _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).btyDatosComando(0)
                                Case clsAdquisicion.enuTipo.gAdquiere
                                    subAdquisicionDemandaOperacionAdquiere(clsError, _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento))
                                Case clsAdquisicion.enuTipo.gVisualiza
                                    subAdquisicionDemandaOperacionVisualiza(clsError, _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento))
                                Case clsAdquisicion.enuTipo.gGraba
                                    ' intNumeroFichero here is the open .DAT handle.
                                    subAdquisicionDemandaOperacionGraba(clsError, _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento), intNumeroFichero)
                            End Select

                            _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).dtmFechaUltimo = dtmFechaActual
                            ' The next time advances from the previous scheduled time, not from
                            ' now, so the schedule does not drift; after a delay the event fires
                            ' on successive passes until it catches up. Example: with a period of
                            ' 60 s, a firing scheduled for 10:16:00 that runs at 10:16:03 gets
                            ' 10:17:00 as its next time.
                            _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).dtmFechaSiguiente = DateAdd(DateInterval.Second, _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).shtPeriodo, _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).dtmFechaSiguiente)

                            ' This is logged after every firing, even when no errors were
                            ' collected.
                            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Errores-" & clsError.proTextoMensajes)
                            ' Only the first event's next time is shown in the status bar.
                            If shtNumeroEvento = 0 Then
                                tsslAdquisicionDemamandaProximoDato.Text = _udtAdquisicionDemandaEventosDispositivoActual(shtNumeroEvento).dtmFechaSiguiente
                            End If
                            If _clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.gGrabacion Then
                            End If
                        End If
                    End If
                    ' Keeps the form responsive and lets stop commands run while this loop holds
                    ' the UI thread. It runs for every event checked, not only for the ones that
                    ' fire.
                    Application.DoEvents()
                Next shtNumeroEvento
            Loop While _clsAdquisicion.proEstado <> clsAdquisicion.enuEstado.Parada

            ' Closing sequence: the .DAT section is ended, and the end time is appended to the
            ' .BUF header in the same timestamp format as the file name.
            If blnAdquisicion Then
                PrintLine(intNumeroFichero, "[/Datos]")
                FileClose(intNumeroFichero)
                intNumeroFichero = FreeFile()
                ' Append mode keeps the header written at the start of the session.
                FileOpen(intNumeroFichero, gstrDirectorioInicial & "\GrabacionesBuffer\" & _strAdquisicionDemandaNombreFicheroGrabacionActual & ".BUF", OpenMode.Append, OpenAccess.Write, OpenShare.LockWrite)
                PrintLine(intNumeroFichero, "[Datos Finales]")
                dtmFechaActual = [Now]
                PrintLine(intNumeroFichero, "Fin Grabación=" & dtmFechaActual.Date.Year.ToString("0000") & "_" &
                                            dtmFechaActual.Date.Month.ToString("00") & "_" &
                                            dtmFechaActual.Date.Day.ToString("00") & "_" &
                                            dtmFechaActual.Hour.ToString("00") & "_" &
                                            dtmFechaActual.Minute.ToString("00") & "_" &
                                            dtmFechaActual.Second.ToString("00"))
                FileClose(intNumeroFichero)
                _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Fin Grabación " & _dtmAdquisicionDemandaFechaInicio)
            End If

            ' After the session the event table is emptied (an upper bound of -1 leaves zero
            ' elements) and the next-data label is cleared.
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & " Fin tareas " & _dtmAdquisicionDemandaFechaInicio)

            'Estado parada
            ReDim _udtAdquisicionDemandaEventosDispositivoActual(-1)


            tsslAdquisicionDemamandaProximoDato.Text = ""

        End If
    End Sub
#End Region


#Region "Activar Demanda"

    ''' <summary>
    ''' Device-specific setup before a demand session. Only recording devices do anything here;
    ''' serial and USBDRV devices fall through and leave clsError untouched.
    ''' </summary>
    Private Sub subAdquisicionDemandaConfiguraDispositivo(ByRef clsError As clsError)
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            Case clsDispositivo.enuTipo.gGrabacion
                subGrabacionDemaConfigura(clsError)
            Case clsDispositivo.enuTipo.gSerie
            Case clsDispositivo.enuTipo.gUSBDRV
        End Select
    End Sub

    ''' <summary>
    ''' Routes an acquire event by device type; serial devices do nothing.
    ''' </summary>
    Private Sub subAdquisicionDemandaOperacionAdquiere(ByRef clsError As clsError, ByRef udtEventoDemanda As udtEventoDemanda)
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            Case clsDispositivo.enuTipo.gGrabacion
                subGrabacionDemaOperacionAdquiere(clsError, udtEventoDemanda)
            Case clsDispositivo.enuTipo.gSerie
            Case clsDispositivo.enuTipo.gUSBDRV
                subUSBDRVDemaOperacionAdquiere(clsError, udtEventoDemanda)
        End Select
    End Sub

    ''' <summary>
    ''' Routes display events the same way; serial devices do nothing.
    ''' </summary>
    Private Sub subAdquisicionDemandaOperacionVisualiza(ByRef clsError As clsError, ByRef udtEventoDemanda As udtEventoDemanda)
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            Case clsDispositivo.enuTipo.gGrabacion
                subGrabacionDemaOperacionVisualiza(clsError, udtEventoDemanda)
            Case clsDispositivo.enuTipo.gSerie
            Case clsDispositivo.enuTipo.gUSBDRV
                subUSBDRVDemaOperacionVisualiza(clsError, udtEventoDemanda)
        End Select
    End Sub

    ''' <summary>
    ''' Routes record events the same way and passes on the open .DAT file number.
    ''' </summary>
    Private Sub subAdquisicionDemandaOperacionGraba(ByRef clsError As clsError, ByRef udtEventoDemanda As udtEventoDemanda, ByVal intNumeroFichero As Integer)
        Select Case _clsAdquisicion.proDispositivoActual.proTipo
            Case clsDispositivo.enuTipo.gGrabacion
                subGrabacionDemaOperacionGraba(clsError, udtEventoDemanda, intNumeroFichero)
            Case clsDispositivo.enuTipo.gSerie
            Case clsDispositivo.enuTipo.gUSBDRV
                subUSBDRVDemaOperacionGraba(clsError, udtEventoDemanda, intNumeroFichero)
        End Select
    End Sub

#End Region

#Region "Activar Grabacion de Instantaneo Grabacion (No Manual)"
    ''' <summary>
    ''' Prepares the recording device for instant replay. Its time scale is set to seconds, and its
    ''' per-sample and per-time-unit events are wired to the handlers below. Each call adds another
    ''' subscription to both events.
    ''' </summary>
    Private Sub subGrabacionConfigura(ByRef clsError As clsError)
        CType(_clsAdquisicion.proDispositivoGrabacion, clsDispositivo).proInstEscalaTemporal = V15_LibClasesVB.enuEscalaTemporal.gSegundos
        AddHandler _clsAdquisicion.proDispositivoGrabacion.evtInstProximoDato, AddressOf evtGrabacionInstProximoDato
        AddHandler _clsAdquisicion.proDispositivoGrabacion.evtInstUnidadTiempo, AddressOf evtGrabacionInstUnidadTemporal
    End Sub


#End Region

#Region "Activar modo Grabacion Manual"


    ''' <summary>
    ''' Redraws the current manual window. It seeks the reader to the window start, then reads and
    ''' draws samples until the window end, an error, a global stop or the reader's stop state. The
    ''' navigation commands are disabled meanwhile so they cannot be used while the window is being
    ''' drawn.
    ''' </summary>
    Private Sub subGrabacionManualColocaMarco(ByRef clsError As clsError)
        Dim shtNumeroMDI As Short
        Dim dblTiempo As Double

        'Desactivamos este menu contextual
        cmdtbAdqNavAtrasX.Enabled = False
        cmdtbAdqNavAtras.Enabled = False
        cmdtbAdqNavDelante.Enabled = False
        cmdtbAdqNavDelanteX.Enabled = False
        mnuAdqNavAtras.Enabled = False
        mnuAdqNavAtrasX.Enabled = False
        mnuAdqNavDelante.Enabled = False
        mnuAdqNavDelanteX.Enabled = False


        'Seleccionar la muestra
        _clsAdquisicion.proDispositivoGrabacion.enuInstFijaMuestraInicial(_sngGrabacionManualMarcoIncio, clsError)
        ' Restarts the samples-per-unit count for the new window.
        _intGrabacionMuestrasUnidad = 0

        shtNumeroMDI = -1
        Do
            _clsAdquisicion.proDispositivoGrabacion.subInstProximoDato(clsError)
            'Salir al finalizar de leer el fichero o cualquier otro error
            If clsError.proHayErrores Then Exit Do
            'Salir al superar la muestra final o cualquier otro error
            If _clsAdquisicion.proEstado = enuEstado.Parada Then Exit Do
            ' Sample time in display units is the tick count divided by the current scale delay;
            ' with a divisor of 1000, a tick count of 2500 gives 2.5.
            dblTiempo = _clsAdquisicion.proDispositivoGrabacion.proDatoBuffer.intTiempo / CDbl(_clsAdquisicion.proEscalaTemporalRetardoActual)
            ' The window end is exclusive. Example: a window from 3 to 8 draws times from 3 up to,
            ' but not including, 8.
            If dblTiempo >= _sngGrabacionManualMarcoFinal Then Exit Do

            ' Children are visited from last to first, and only frmHijoAdquisicion windows receive
            ' the sample.
            For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
                If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                    CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subVisualizaMuestra(clsError, dblTiempo, _clsAdquisicion.proDispositivoGrabacion.proDatoBuffer)
                End If
            Next shtNumeroMDI
            ' This check runs after drawing, so the last sample read before the reader stops is
            ' still shown.
            If _clsAdquisicion.proDispositivoGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.Parada Then Exit Do
        Loop

        'Activamos este menu contextual
        cmdtbAdqNavAtrasX.Enabled = True
        cmdtbAdqNavAtras.Enabled = True
        cmdtbAdqNavDelante.Enabled = True
        cmdtbAdqNavDelanteX.Enabled = True
        mnuAdqNavAtras.Enabled = True
        mnuAdqNavAtrasX.Enabled = True
        mnuAdqNavDelante.Enabled = True
        mnuAdqNavDelanteX.Enabled = True
    End Sub
    ''' <summary>
    ''' Moves the window one unit forward. Children first shift their graphs (True means forward,
    ''' step 1), and then the new window is drawn.
    ''' </summary>
    Private Sub subGrabacionesManualDelante()

        Dim clsError As New clsError
        Dim shtNumeroMDI As Short

        ' Start and end move together, so the window keeps the size
        ' _sngGrabacionManualMarcoTamano. Example: start 3 with size 5 becomes start 4 and end 9.
        _sngGrabacionManualMarcoIncio = _sngGrabacionManualMarcoIncio + 1
        _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoIncio + _sngGrabacionManualMarcoTamano

        For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
            If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                'Evitamos que se muestre el grafico
                CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subVisualizaAvanzaGraficos(True, 1)
            End If
        Next shtNumeroMDI
        subGrabacionManualColocaMarco(clsError)
    End Sub
    ''' <summary>
    ''' Works the same as the one-unit forward step, but by proManualPasoX units.
    ''' </summary>
    Private Sub subGrabacionesManualDelanteX()

        Dim clsError As New clsError
        Dim shtNumeroMDI As Short

        _sngGrabacionManualMarcoIncio = _sngGrabacionManualMarcoIncio + _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
        _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoIncio + _sngGrabacionManualMarcoTamano

        For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
            If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                'Evitamos que se muestre el grafico
                CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subVisualizaAvanzaGraficos(True, _clsAdquisicion.proDispositivoGrabacion.proManualPasoX)
            End If
        Next shtNumeroMDI
        subGrabacionManualColocaMarco(clsError)
    End Sub
    ''' <summary>
    ''' Moves the window one unit back. While the start is not above 0, nothing is moved or redrawn.
    ''' </summary>
    Private Sub subGrabacionesManualAtras()
        Dim clsError As New clsError
        Dim shtNumeroMDI As Short

        If _sngGrabacionManualMarcoIncio > 0 Then
            _sngGrabacionManualMarcoIncio = _sngGrabacionManualMarcoIncio - 1
            _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoIncio + _sngGrabacionManualMarcoTamano

            For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
                If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                    'Evitamos que se muestre el grafico
                    CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subVisualizaAvanzaGraficos(False, 1)
                End If
            Next shtNumeroMDI
            subGrabacionManualColocaMarco(clsError)
        End If
    End Sub

    Private Sub subGrabacionesManualAtrasX()
        Dim clsError As New clsError
        Dim shtNumeroMDI As Short

        ' A step back happens only when a full step fits, so the start cannot go below zero.
        ' Example: with a step of 5, a start of 3 stays put and a start of 7 becomes 2.
        If _sngGrabacionManualMarcoIncio >= _clsAdquisicion.proDispositivoGrabacion.proManualPasoX Then
            _sngGrabacionManualMarcoIncio = _sngGrabacionManualMarcoIncio - _clsAdquisicion.proDispositivoGrabacion.proManualPasoX
            _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoIncio + _sngGrabacionManualMarcoTamano

            For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
                If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                    'Evitamos que se muestre el grafico
                    CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subVisualizaAvanzaGraficos(False, _clsAdquisicion.proDispositivoGrabacion.proManualPasoX)
                End If
            Next shtNumeroMDI
            subGrabacionManualColocaMarco(clsError)
        End If
    End Sub

    ''' <summary>
    ''' Starts instant replay. It records the current multimedia timer count as the reference
    ''' millisecond, puts the device in normal mode, starts the reader, resets each child's graphs
    ''' and sets up the first window.
    ''' </summary>
    Private Sub subGrabacionInstIniciaAdq(ByRef clsError As clsError)

        Dim shtNumeroMDI As Short

        CType(_clsAdquisicion.proDispositivoGrabacion, clsDispositivo).proInstGrabacionActiva = False
        CType(_clsAdquisicion.proDispositivoGrabacion, clsDispositivo).proInstMiliSegundoInicial = timeGetTime()
        CType(_clsAdquisicion.proDispositivoGrabacion, clsDispositivo).proInstModo = clsDispositivo.enuModo.gNormal
        _clsAdquisicion.proDispositivoGrabacion.subInstInicia(clsError)

        For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
            If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subVisualizaIniciaGraficos()
                'Elegimos el minimo tamaño para visualizar
                If _sngGrabacionManualMarcoTamano < CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).proVisualizaMaximoNumeroUnidades Then
                    ' The window size becomes the largest proVisualizaMaximoNumeroUnidades among
                    ' the children. The size is not reset first, so a larger size left from an
                    ' earlier run is kept.
                    _sngGrabacionManualMarcoTamano = CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).proVisualizaMaximoNumeroUnidades
                End If
            End If
        Next shtNumeroMDI

        ' With no child windows, or with all maxima at 0, the window defaults to 5 units, from 0
        ' to 5.
        If _sngGrabacionManualMarcoTamano = 0 Then _sngGrabacionManualMarcoTamano = 5
        _sngGrabacionManualMarcoIncio = 0
        _sngGrabacionManualMarcoFinal = _sngGrabacionManualMarcoTamano
        _intGrabacionMuestrasUnidad = 0

        tsslAdquisicionInstantaneoMuestrasReales.Text = _intGrabacionMuestrasUnidad.ToString & " M/" & _clsAdquisicion.proEscalaTemporalAcronimoActual
        ' In manual mode the first window is drawn at once; otherwise samples arrive through
        ' evtGrabacionInstProximoDato.
        If _clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = V15_LibreriaDispositivos.clsDispositivoGrabacion.enuModoEjecucion.Manual Then
            subGrabacionManualColocaMarco(clsError)
        End If
        ' Any error from starting or from the first draw stops the reader again.
        If clsError.proHayErrores Then
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError)
        End If
    End Sub

    Private Sub subGrabacionInstParaAdq(ByRef clsError As clsError)
        _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError)
    End Sub

    ''' <summary>
    ''' Raised by the reader for each replayed sample. It draws the sample in every
    ''' frmHijoAdquisicion child and counts it for the samples-per-unit display.
    ''' </summary>
    Private Sub evtGrabacionInstProximoDato(ByVal sender As Object, ByVal e As System.EventArgs, ByVal clsError As clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
        Dim shtNumeroMDI As Short
        Dim dblTiempo As Double

        ' Samples that arrive after an error or a stop are dropped. A stopped reader also stops
        ' the replay; it stops with its last sample, which is still drawn.
        If clsError.proHayErrores Or _clsAdquisicion.proEstado = enuEstado.Parada Then Exit Sub
        If _clsAdquisicion.proDispositivoGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.Parada Then
            subGrabacionInstParaAdq(clsError)
        End If

        For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
            If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                ' The time uses the device's own intInstRetardoEscala, not the
                ' proEscalaTemporalRetardoActual used in manual mode.
                dblTiempo = udtBuffer.intTiempo / CType(_clsAdquisicion.proDispositivoGrabacion, clsDispositivo).intInstRetardoEscala()
                CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subVisualizaMuestra(clsError, dblTiempo, udtBuffer)
            End If
        Next shtNumeroMDI
        ' This counter is read and reset by evtGrabacionInstUnidadTemporal.
        _intGrabacionMuestrasUnidad = _intGrabacionMuestrasUnidad + 1
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Raised once per time unit. It shows how many samples arrived during that unit, for example
    ''' "200 M/" followed by the scale acronym, and then restarts the count.
    ''' </summary>
    Private Sub evtGrabacionInstUnidadTemporal(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        tsslAdquisicionInstantaneoMuestrasReales.Text = _intGrabacionMuestrasUnidad.ToString & " M/" & _clsAdquisicion.proEscalaTemporalAcronimoActual
        _intGrabacionMuestrasUnidad = 0
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

#Region "Activar modo Grabacion Demanda"

    ''' <summary>
    ''' Demand setup for recording devices. Without a data file, a message is added to clsError and
    ''' shown, but the reader is still started. The message stays in clsError, which the timer
    ''' handler checks after this call.
    ''' </summary>
    Private Sub subGrabacionDemaConfigura(ByRef clsError As clsError)

        Dim shtNumeroMDI As Short
        Dim fmr As V15_LibClasesVB.frmError

        If _clsAdquisicion.proDispositivoGrabacion.proFicheroDatos = "" Then
            clsError.subAnadeMensaje("Antes de iniciar la simulación debe seleccionar un fichero de datos")
            fmr = New V15_LibClasesVB.frmError
            fmr.enuMuestraError(CONST_ERROR_2, clsError)
        End If
        _clsAdquisicion.proDispositivoGrabacion.subInstInicia(clsError)

        ' Each child then adjusts its controls to the new acquisition state.
        For shtNumeroMDI = MdiChildren.Length - 1 To CShort(0) Step -1
            If TypeOf MdiChildren(shtNumeroMDI) Is frmHijoAdquisicion Then
                CType(MdiChildren(shtNumeroMDI), frmHijoAdquisicion).subAdquisicionAjustaEstado()
            End If
        Next shtNumeroMDI

    End Sub

    ''' <summary>
    ''' Acquire events do nothing for recording devices, though the polling loop still reschedules
    ''' them.
    ''' </summary>
    Private Sub subGrabacionDemaOperacionAdquiere(ByRef clsError As clsError, ByRef udtEventoDemanda As udtEventoDemanda)
    End Sub

    Private Sub subGrabacionDemaOperacionVisualiza(ByRef clsError As clsError, ByRef udtEventoDemanda As udtEventoDemanda)
        ' Once the reader reaches its stop state, the acquisition is stopped through
        ' subAdquisicionPara, so a finished recording can end the demand session.
        If _clsAdquisicion.proDispositivoGrabacion.proEstado = clsRecorreBuffer.enuEstadoLectura.Parada Then
            subAdquisicionPara()
        End If
    End Sub

#End Region
End Class
