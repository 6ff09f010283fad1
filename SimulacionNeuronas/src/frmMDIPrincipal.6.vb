' Connects the USB and serial acquisition devices to the main MDI form and routes the form's menus
' and toolbar to the shared acquisition routines. For each device, the configure routine
' subscribes to its per-sample and per-time-unit events. The start routine packs channel base,
' channel count and sample rate into a four-byte configure command and starts the device. Each
' sample is sent to every open frmHijoAdquisicion and counted, and the per-unit event shows that
' count in the status bar and then clears it. In demand mode, the Adquiere routines send the
' command bytes carried by the demand event, and the Graba routines write the sample held in
' _udtDemandaDatoBuffer. The remaining handlers dispatch clicks, paint check icons on toggle items
' and cancel closing when the exit routine refuses.
Option Strict On
Option Explicit On

Imports V15_LibreriaDispositivos.clsAdquisicion
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos
Imports System.ComponentModel


Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Title of the yes/no dialog shown by mnuArcAperturaAutomatica_Click when it asks whether the
    ''' auto-opened document should be maximized.
    ''' </summary>
    Private Const CONST_MEN_2 As String = "frmMDI-Auto Inicio"


    Private Sub subGrabacionDemaOperacionGraba(ByRef clsError As clsError, ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda, ByVal intNumeroFichero As Integer)

    End Sub

#Region " Dispositivo USBDRV"

    ''' <summary>
    ''' Each call adds one more subscription to both device events, so a second call without
    ''' RemoveHandler would make every sample be drawn and counted twice and the rate label be
    ''' updated twice per unit.
    ''' </summary>
    Private Sub subUSBDRVConfigura(ByRef clsError As clsError)

        ' Units scale is the only scale for which subUSBDRVInstIniciaAdq sets the rate byte, so it
        ' becomes the default before acquisition is started.
        _clsAdquisicion.proDispositivoUSBDRV.proInstEscalaTemporal = enuEscalaTemporal.gUnidades
        AddHandler _clsAdquisicion.proDispositivoUSBDRV.evtInstProximoDato, AddressOf evtUSBDRVInstProximoDato
        AddHandler _clsAdquisicion.proDispositivoUSBDRV.evtInstUnidadTiempo, AddressOf evtUSBDRVInstUnidadTemporal
    End Sub

    ''' <summary>
    ''' Starts instantaneous acquisition on the USB device, or adds an error to clsError and starts
    ''' nothing when the device is not set to its A/D inputs.
    ''' </summary>
    Private Sub subUSBDRVInstIniciaAdq(ByRef clsError As clsError)


        If _clsAdquisicion.proDispositivoUSBDRV.proInstEntradasAD = False Then
            clsError.subAnadeMensaje("frmMDI subUSBDRVInstIniciaAdq: Sólo activo para las entradas A/D")
        Else

            ' Only instantaneous mode records to a buffer file, named from the current time as
            ' yyyy_MM_dd_HH_mm_ss_BufferMotor.BUF inside GrabacionesBuffer under
            ' gstrDirectorioInicial; every other mode turns recording off.
            If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gInstantaneo Then
                With _clsAdquisicion.proDispositivoUSBDRV
                    .proInstGrabacionFichero = gstrDirectorioInicial & "\GrabacionesBuffer\" & Date.Now.Date.Year.ToString("0000") & "_" & Date.Now.Date.Month.ToString("00") & "_" & Date.Now.Date.Day.ToString("00") & "_" & Date.Now.Hour.ToString("00") & "_" & Date.Now.Minute.ToString("00") & "_" & Date.Now.Second.ToString("00") & "_BufferMotor.BUF"
                End With
                _clsAdquisicion.proDispositivoUSBDRV.proInstGrabacionActiva = True
            Else
                _clsAdquisicion.proDispositivoUSBDRV.proInstGrabacionActiva = False
            End If
            ' Reference time in milliseconds from timeGetTime, which the device can use to time
            ' samples from the start of this acquisition.
            _clsAdquisicion.proDispositivoUSBDRV.proInstMiliSegundoInicial = timeGetTime() 'milisegundos actuales

            ' USB payload layout: byte 0 is the fast-rate flag, byte 1 the rate code, byte 2 the
            ' first channel and byte 3 the channel count. CByte raises an overflow error for a
            ' channel value above 255.
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionComando = clsDispositivoUSBDRV.enuComandos.AdquisicionInstantaneaConfigura
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionNumeroDatos = 4
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(0) = 0
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = 0
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(2) = CByte(_clsAdquisicion.proDispositivoUSBDRV.proInstCanalBase)
            _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(3) = CByte(_clsAdquisicion.proDispositivoUSBDRV.proInstNumeroCanales)
            ' At or below 200 maximum samples, bytes 0 and 1 stay 0 and proInstModo is left as it
            ' was. Above 200 in units scale, the flag is set and the rate is coded 500→0, 1000→1,
            ' 1500→2, 2000→3. Any other value above 200 falls back to code 0, the same as 500.
            ' Example: 1500 samples, base 0, 4 channels gives {1, 2, 0, 4}.
            If _clsAdquisicion.proDispositivoUSBDRV.proInstEscalaTemporal = enuEscalaTemporal.gUnidades And _clsAdquisicion.proDispositivoUSBDRV.proInstMuestrasMaximas > 200 Then
                _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(0) = 1
                _clsAdquisicion.proDispositivoUSBDRV.proInstModo = clsDispositivo.enuModo.gNormal
                Select Case _clsAdquisicion.proDispositivoUSBDRV.proInstMuestrasMaximas
                    Case 500
                        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = 0
                    Case 1000
                        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = 1
                    Case 1500
                        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = 2
                    Case 2000
                        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = 3
                    Case Else
                        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = 0
                End Select
            End If

            ' The counter is cleared only after the start call, so the first per-unit label counts
            ' from this start.
            _clsAdquisicion.proDispositivoUSBDRV.subInstInicia(clsError)
            _intUSBDRVMuestrasUnidad = 0   'Para hacer las muestras reales

            ' A failed start stops the device again, so it is not left running after an error.
            If clsError.proHayErrores Then
                _clsAdquisicion.proDispositivoUSBDRV.subInstPara(clsError)
            End If

        End If
    End Sub
    Private Sub subUSBDRVInstParaAdq(ByRef clsError As clsError)
        _clsAdquisicion.proDispositivoUSBDRV.subInstPara(clsError)
    End Sub
    ''' <summary>
    ''' Runs once per sample delivered by the USB device. It draws the sample in every acquisition
    ''' child window and adds one to the count shown by evtUSBDRVInstUnidadTemporal.
    ''' </summary>
    Private Sub evtUSBDRVInstProximoDato(ByVal sender As Object, ByVal e As System.EventArgs, ByVal clsError As clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
        Dim intMens As Short
        Dim dblDivisorCanal As Double
        ' In demand state the sample is the demand read: Graba records it and it is drawn. Samples
        ' with errors are neither drawn nor counted.
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gDemanda Then _udtDemandaDatoBuffer = udtBuffer
        If clsError.proHayErrores Then Return

        ' Only replies to the instantaneous configure command (or demand reads) are drawn, but
        ' every sample that gets past the first check is counted below.
        If _clsAdquisicion.proDispositivoUSBDRV.proRecepcionComando = clsDispositivoUSBDRV.enuComandos.AdquisicionInstantaneaConfigura Or _clsAdquisicion.proModo = clsAdquisicion.enuModo.gDemanda Then

            ' Walks the MDI children backwards and skips any child that is not frmHijoAdquisicion,
            ' so the sample goes to every open acquisition window.
            For intMens = CShort(MdiChildren.Length - 1) To 0 Step -1
                If TypeOf MdiChildren(intMens) Is frmHijoAdquisicion Then
                    With CType(MdiChildren(intMens), frmHijoAdquisicion)
                        ' The sample time is divided by intInstRetardoEscala before drawing.
                        ' Example: intTiempo 250 with a divisor of 1000 gives 0.25. Because the
                        ' division is Double, a divisor of 0 yields Infinity (NaN for time 0)
                        ' instead of an exception.
                        dblDivisorCanal = _clsAdquisicion.proDispositivoUSBDRV.intInstRetardoEscala
                        .subVisualizaMuestra(clsError, CDbl(udtBuffer.intTiempo) / dblDivisorCanal, udtBuffer)
                    End With
                End If
            Next intMens

        End If
        ' Counts every sample that passed the error check, including ones that were not drawn.
        _intUSBDRVMuestrasUnidad += 1
        ' Lets the UI repaint and process input between samples. This also allows menu and toolbar
        ' handlers to run in the middle of the stream.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Fires once per time unit. It shows the samples counted since the previous tick with the
    ''' current scale acronym, for example 487 samples shows "487 M/" followed by that acronym, then
    ''' clears the count for the next unit.
    ''' </summary>
    Private Sub evtUSBDRVInstUnidadTemporal(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        tsslAdquisicionInstantaneoMuestrasReales.Text = _intUSBDRVMuestrasUnidad.ToString & " M/" & _clsAdquisicion.proEscalaTemporalAcronimoActual
        _intUSBDRVMuestrasUnidad = 0
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Prepares demand mode: starts the USB device, then has every acquisition child window update
    ''' its state for the new mode.
    ''' </summary>
    Private Sub subUSBDRVDemaConfigura(ByRef clsError As clsError)
        Dim intMens As Short

        _clsAdquisicion.proDispositivoUSBDRV.subInstInicia(clsError)

        For intMens = CShort(MdiChildren.Length - 1) To 0 Step -1
            If TypeOf MdiChildren(intMens) Is frmHijoAdquisicion Then
                CType(MdiChildren(intMens), frmHijoAdquisicion).subAdquisicionAjustaEstado()
            End If
        Next intMens
    End Sub
    ''' <summary>
    ''' Performs one demand read. Byte 1 of btyDatosComando is the command, and bytes 2 and 3 go to
    ''' payload slots 1 and 2. Slot 0 and proEmisionNumeroDatos are not set here, so they keep their
    ''' values from the previous command.
    ''' </summary>
    Private Sub subUSBDRVDemaOperacionAdquiere(ByRef clsError As clsError, ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda)
        ' Inicia

        _clsAdquisicion.proDispositivoUSBDRV.proEmisionComando = CType(udtEventoDemanda.btyDatosComando(1), clsDispositivoUSBDRV.enuComandos)
        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(1) = udtEventoDemanda.btyDatosComando(2)
        _clsAdquisicion.proDispositivoUSBDRV.proEmisionDatos(2) = udtEventoDemanda.btyDatosComando(3)
        _clsAdquisicion.proDispositivoUSBDRV.proInstGrabacionActiva = False   ' la demanda graba con su evento Graba, no en el buffer del instantáneo
        _clsAdquisicion.proDispositivoUSBDRV.subInstInicia(clsError)
        _clsAdquisicion.proDispositivoUSBDRV.subInstPara(clsError)   ' la lectura de demanda es una muestra: el dispositivo no sigue muestreando
        ' Stamps the held demand sample with the event's next date; the matching Graba call writes
        ' the buffer exactly as it stands at that point.
        _udtDemandaDatoBuffer.dtmFecha = udtEventoDemanda.dtmFechaSiguiente


    End Sub
    Private Sub subUSBDRVDemaOperacionVisualiza(ByRef clsError As clsError, ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda)

    End Sub
    ''' <summary>
    ''' Writes _udtDemandaDatoBuffer to the open file number intNumeroFichero. The data is the last
    ''' sample that evtUSBDRVInstProximoDato stored in demand mode, so it is only current if
    ''' Adquiere ran first.
    ''' </summary>
    Private Sub subUSBDRVDemaOperacionGraba(ByRef clsError As clsError, ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda, ByVal intNumeroFichero As Integer)
        subAdquisicionGrabaDato(intNumeroFichero, _udtDemandaDatoBuffer)
    End Sub

#End Region

#Region " Dispositivo Serie"

    ''' <summary>
    ''' Same wiring as subUSBDRVConfigura, but for the serial device. A repeated call likewise adds
    ''' duplicate subscriptions.
    ''' </summary>
    Private Sub subSerieConfigura(ByRef clsError As clsError)

        _clsAdquisicion.proDispositivoSerie.proInstEscalaTemporal = enuEscalaTemporal.gUnidades
        AddHandler _clsAdquisicion.proDispositivoSerie.evtInstProximoDato, AddressOf evtSerieInstProximoDato
        AddHandler _clsAdquisicion.proDispositivoSerie.evtInstUnidadTiempo, AddressOf evtSerieInstUnidadTemporal
    End Sub

    ''' <summary>
    ''' Starts instantaneous acquisition on the serial device. It adds an error and starts nothing
    ''' when the device is not on its A/D inputs, or when units scale is selected with 200, 500 or
    ''' 1000 maximum samples.
    ''' </summary>
    Private Sub subSerieInstIniciaAdq(ByRef clsError As clsError)


        If _clsAdquisicion.proDispositivoSerie.proInstEntradasAD = False Then
            clsError.subAnadeMensaje("frmMDI subSerieIniciaAdq: Sólo activo para las entradas A/D")
        ElseIf _clsAdquisicion.proDispositivoSerie.proInstEscalaTemporal = enuEscalaTemporal.gUnidades And (_clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas = 200 Or _clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas = 500 Or _clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas = 1000) Then
            clsError.subAnadeMensaje("frmMDI subSerieIniciaAdq: Para la escala de Segundos no está permitido seleccionar 200, 500 o 1000 muestras")
        Else
            If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gInstantaneo Then
                With _clsAdquisicion.proDispositivoSerie
                    .proInstGrabacionFichero = gstrDirectorioInicial & "\GrabacionesBuffer\" & Date.Now.Date.Year.ToString("0000") & "_" & Date.Now.Date.Month.ToString("00") & "_" & Date.Now.Date.Day.ToString("00") & "_" & Date.Now.Hour.ToString("00") & "_" & Date.Now.Minute.ToString("00") & "_" & Date.Now.Second.ToString("00") & "_BufferMotor.BUF"
                End With
                _clsAdquisicion.proDispositivoSerie.proInstGrabacionActiva = True
            Else
                _clsAdquisicion.proDispositivoSerie.proInstGrabacionActiva = False
            End If
            _clsAdquisicion.proDispositivoSerie.proInstMiliSegundoInicial = timeGetTime() 'milisegundos actuales

            ' The serial payload orders its bytes differently from USB: byte 0 is the first
            ' channel, byte 1 the channel count, byte 2 the units-scale flag and byte 3 the rate
            ' code.
            _clsAdquisicion.proDispositivoSerie.proEmisionComando = clsDispositivoSerie.enuComandos.AdquisicionInstantaneaConfigura
            _clsAdquisicion.proDispositivoSerie.proEmisionNumeroDatos = 4
            _clsAdquisicion.proDispositivoSerie.proEmisionDatos(0) = CByte(_clsAdquisicion.proDispositivoSerie.proInstCanalBase)
            _clsAdquisicion.proDispositivoSerie.proEmisionDatos(1) = CByte(_clsAdquisicion.proDispositivoSerie.proInstNumeroCanales)
            _clsAdquisicion.proDispositivoSerie.proEmisionDatos(2) = 0
            _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 0
            ' In units scale the flag is always set, whatever the sample count. The rate is coded
            ' 1→0, 5→1, 10→2, 50→3, 100→4, and anything else gives 0. Example: 50 samples, base 2,
            ' 3 channels gives {2, 3, 1, 3}.
            If _clsAdquisicion.proDispositivoSerie.proInstEscalaTemporal = enuEscalaTemporal.gUnidades Then
                _clsAdquisicion.proDispositivoSerie.proEmisionDatos(2) = 1
                _clsAdquisicion.proDispositivoSerie.proInstModo = clsDispositivo.enuModo.gNormal
                Select Case _clsAdquisicion.proDispositivoSerie.proInstMuestrasMaximas
                    Case 1
                        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 0
                    Case 5
                        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 1
                    Case 10
                        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 2
                    Case 50
                        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 3
                    Case 100
                        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 4
                    Case Else
                        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(3) = 0
                End Select
            End If

            _clsAdquisicion.proDispositivoSerie.subInstInicia(clsError)
            _intSerieMuestrasUnidad = 0   'Para hacer las muestras reales

            ' A failed start stops the serial device again, as in the USB routine.
            If clsError.proHayErrores Then
                _clsAdquisicion.proDispositivoSerie.subInstPara(clsError)
            End If


        End If
    End Sub
    Private Sub subSerieInstParaAdq(ByRef clsError As clsError)
        _clsAdquisicion.proDispositivoSerie.subInstPara(clsError)
    End Sub
    ''' <summary>
    ''' Differs from the USB handler: in demand mode it returns before drawing or counting anything,
    ''' and it never stores the sample in _udtDemandaDatoBuffer.
    ''' </summary>
    Private Sub evtSerieInstProximoDato(ByVal sender As Object, ByVal e As System.EventArgs, ByVal clsError As clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
        Dim intMens As Short
        Dim dblDivisorCanal As Double

        If clsError.proHayErrores Or _clsAdquisicion.proModo = clsAdquisicion.enuModo.gDemanda Then Return

        ' Only replies to the instantaneous configure command are drawn. All other non-error
        ' samples are still counted below.
        If _clsAdquisicion.proDispositivoSerie.proRecepcionComando = clsDispositivoSerie.enuComandos.AdquisicionInstantaneaConfigura Then

            For intMens = CShort(MdiChildren.Length - 1) To 0 Step -1
                If TypeOf MdiChildren(intMens) Is frmHijoAdquisicion Then
                    With CType(MdiChildren(intMens), frmHijoAdquisicion)
                        dblDivisorCanal = _clsAdquisicion.proDispositivoSerie.intInstRetardoEscala
                        .subVisualizaMuestra(clsError, CDbl(udtBuffer.intTiempo) / dblDivisorCanal, udtBuffer)
                    End With
                End If
            Next intMens

        End If
        ' Read and cleared once per time unit by evtSerieInstUnidadTemporal.
        _intSerieMuestrasUnidad += 1
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Serial counterpart of evtUSBDRVInstUnidadTemporal. Both write to the same status label.
    ''' </summary>
    Private Sub evtSerieInstUnidadTemporal(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        tsslAdquisicionInstantaneoMuestrasReales.Text = _intSerieMuestrasUnidad.ToString & " M/" & _clsAdquisicion.proEscalaTemporalAcronimoActual
        _intSerieMuestrasUnidad = 0
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Prepares serial demand mode the same way as subUSBDRVDemaConfigura: starts the device, then
    ''' updates each acquisition child's state.
    ''' </summary>
    Private Sub subSerieDemaConfigura(ByRef clsError As clsError)
        Dim intMens As Short

        _clsAdquisicion.proDispositivoSerie.subInstInicia(clsError)

        For intMens = CShort(MdiChildren.Length - 1) To 0 Step -1
            If TypeOf MdiChildren(intMens) Is frmHijoAdquisicion Then
                CType(MdiChildren(intMens), frmHijoAdquisicion).subAdquisicionAjustaEstado()
            End If
        Next intMens
    End Sub
    ''' <summary>
    ''' Serial demand read. Unlike the USB version it neither clears buffer recording nor stops the
    ''' device after starting it. As in the USB version, payload slot 0 and the byte count keep
    ''' their earlier values.
    ''' </summary>
    Private Sub subSerieDemaOperacionAdquiere(ByRef clsError As clsError, ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda)

        ' Inicia

        _clsAdquisicion.proDispositivoSerie.proEmisionComando = CType(udtEventoDemanda.btyDatosComando(1), clsDispositivoSerie.enuComandos)
        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(1) = udtEventoDemanda.btyDatosComando(2)
        _clsAdquisicion.proDispositivoSerie.proEmisionDatos(2) = udtEventoDemanda.btyDatosComando(3)
        _clsAdquisicion.proDispositivoSerie.subInstInicia(clsError)
        ' Stamps the held demand sample with the event's next date. The serial sample handler does
        ' not fill this buffer, so the other fields hold whatever was last stored there.
        _udtDemandaDatoBuffer.dtmFecha = udtEventoDemanda.dtmFechaSiguiente

    End Sub
    Private Sub subSerieDemaOperacionVisualiza(ByRef clsError As clsError, ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda)

    End Sub
    ''' <summary>
    ''' Writes _udtDemandaDatoBuffer to the open file number intNumeroFichero. In this form only the
    ''' USB sample handler fills that buffer.
    ''' </summary>
    Private Sub subSerieDemaOperacionGraba(ByRef clsError As clsError, ByRef udtEventoDemanda As clsAdquisicion.udtEventoDemanda, ByVal intNumeroFichero As Integer)
        subAdquisicionGrabaDato(intNumeroFichero, _udtDemandaDatoBuffer)
    End Sub


#End Region

    ''' <summary>
    ''' Closing goes ahead only when blnSalirAplicacion returns True; a False result cancels it and
    ''' leaves the form open.
    ''' </summary>
    Private Sub frmMDIPrincipal_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = Not blnSalirAplicacion()
    End Sub


#Region " Eventos Barras de Controles "

    ''' <summary>
    ''' Dispatches by the clicked item's position in the toolbar, not by its name. Positions not
    ''' listed, such as 1, 4 and 6, do nothing. Inserting or reordering toolbar items changes which
    ''' action each button runs.
    ''' </summary>
    Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked


        Select Case tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
            Case 0 ' Salir
                ' The Boolean result is not used on this path.
                blnSalirAplicacion()
            Case 2 ' Documento Nuevo
                subNuevoDocumento()
            Case 3 ' Documento Abrir
                subAbreDocumentoNormal()
            Case 5 ' Propiedades Adquisición
                subAdquisicionPropiedades()
            Case 7 ' Inicia Adquisción
                subAdquisicionInicia()
            Case 8 ' Graba Adquisición
                subAdquisicionGraba()
            Case 9 ' Grabaciones.Atrás Varios
                subGrabacionesManualAtrasX()
            Case 10 ' Grabaciones.Atrás Uno
                subGrabacionesManualAtras()
            Case 11 ' Grabaciones.Delante Uno
                subGrabacionesManualDelante()
            Case 12 ' Grabaciones.Delante Varios
                subGrabacionesManualDelanteX()
            Case 13 ' Para Adquisición
                subAdquisicionPara()
            Case Else
        End Select



    End Sub

    ''' <summary>
    ''' Lays out the content panel's controls in a row at y = 0, each starting where the previous
    ''' one ends. Example: a first control at x 0 with width 120 puts the second at x 120. The first
    ''' control keeps its own position, and with zero or one control nothing moves.
    ''' </summary>
    Private Sub tsBarraHerramientas_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsBarraHerramientas.Resize
        Dim intAux As Integer
        Dim tamAnt As Size

        ' Cada objeto lo situa seguido del anterior
        tamAnt = New Size
        With tscPrincipal.ContentPanel
            For intAux = 1 To .Controls.Count - 1
                tamAnt = .Controls(intAux - 1).Size
                .Controls(intAux).Location = New Point(.Controls(intAux - 1).Location.X + tamAnt.Width, 0)
            Next intAux
        End With

    End Sub

#End Region

#Region " Eventos Menú Archivo "

    Private Sub mnuArcNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcNuevo.Click
        subNuevoDocumento()
    End Sub
    Private Sub mnuArcAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcAbrir.Click
        subAbreDocumentoNormal()
    End Sub


    ''' <summary>
    ''' The icon follows the checked state: accept when checked, cancel when cleared.
    ''' </summary>
    Private Sub mnuArcGuardaConfiguracion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcGuardaConfiguracion.CheckedChanged
        If mnuArcGuardaConfiguracion.Checked Then
            mnuArcGuardaConfiguracion.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
        Else
            mnuArcGuardaConfiguracion.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCancelar)
        End If
    End Sub
    ''' <summary>
    ''' Toggling Checked here fires CheckedChanged, which updates the icon.
    ''' </summary>
    Private Sub mnuArcGuardaConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcGuardaConfiguracion.Click
        mnuArcGuardaConfiguracion.Checked = Not mnuArcGuardaConfiguracion.Checked
    End Sub

    Private Sub mnuArcAperturaAutomatica_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcAperturaAutomatica.CheckedChanged
        If mnuArcAperturaAutomatica.Checked Then
            mnuArcAperturaAutomatica.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
        Else
            mnuArcAperturaAutomatica.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCancelar)
        End If

    End Sub
    ''' <summary>
    ''' Switching auto-open on asks for the file and whether to maximize it. Switching it off asks
    ''' nothing and leaves _strAperturaAutomaticaFichero and _blnAperturaAutomaticaMaximiza as they
    ''' were.
    ''' </summary>
    Private Sub mnuArcAperturaAutomatica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcAperturaAutomatica.Click

        Dim clsMensaje As frmMensaje

        mnuArcAperturaAutomatica.Checked = Not mnuArcAperturaAutomatica.Checked

        If mnuArcAperturaAutomatica.Checked Then
            dlgAbrirFichero.Title = "Fichero para la Apertura Automática"
            ' The file-type filter comes from gstrLicArchivosDisponibles, and the dialog starts in
            ' the process's current working directory.
            dlgAbrirFichero.Filter = gstrLicArchivosDisponibles
            dlgAbrirFichero.InitialDirectory = System.IO.Directory.GetCurrentDirectory
            If dlgAbrirFichero.ShowDialog() = Windows.Forms.DialogResult.OK Then
                _strAperturaAutomaticaFichero = dlgAbrirFichero.FileName
                clsMensaje = New frmMensaje(CONST_MEN_2, "¿Se maximiza al abrir?", frmMensaje.enuTiposMensajes.gSiNo)
                ' Any answer other than Yes stores False for maximize.
                If clsMensaje.ShowDialog = Windows.Forms.DialogResult.Yes Then
                    _blnAperturaAutomaticaMaximiza = True
                Else
                    _blnAperturaAutomaticaMaximiza = False
                End If
            Else
                ' Cancelling the file dialog unchecks the item again, which puts the cancel icon
                ' back through CheckedChanged.
                mnuArcAperturaAutomatica.Checked = False
            End If
        End If


    End Sub

    Private Sub mnuArcSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArcSalir.Click
        blnSalirAplicacion()
    End Sub

#End Region

#Region " Eventos Menú Adquisición "

    ''' <summary>
    ''' Mode and device items show the accept icon only while checked and no image otherwise, unlike
    ''' the file-menu toggles, which switch to a cancel icon.
    ''' </summary>
    Private Sub mnuAdqModoInstantaneo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqModoInstantaneo.CheckedChanged
        If mnuAdqModoInstantaneo.Checked Then
            mnuAdqModoInstantaneo.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
        Else
            mnuAdqModoInstantaneo.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Both mode items go through subAdquisicionCambiaModo; these click handlers do not change
    ''' Checked themselves.
    ''' </summary>
    Private Sub mnuAdqModoInstantaneo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqModoInstantaneo.Click
        subAdquisicionCambiaModo(enuModo.Instantaneo)
    End Sub
    Private Sub mnuAdqModoDemanda_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqModoDemanda.CheckedChanged
        If mnuAdqModoDemanda.Checked Then
            mnuAdqModoDemanda.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
        Else
            mnuAdqModoDemanda.Image = Nothing
        End If
    End Sub
    Private Sub mnuAdqModoDemanda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqModoDemanda.Click
        subAdquisicionCambiaModo(enuModo.Demanda)
    End Sub

    Private Sub mnuAdqDispositivoGrabacion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoGrabacion.CheckedChanged
        If mnuAdqDispositivoGrabacion.Checked Then
            mnuAdqDispositivoGrabacion.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
        Else
            mnuAdqDispositivoGrabacion.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Device selection is handled by subAdquisicionCambiaDispositivo. Grabación, serial and USB
    ''' each pass their own enuTipo value.
    ''' </summary>
    Private Sub mnuAdqDispositivoGrabacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoGrabacion.Click
        subAdquisicionCambiaDispositivo(clsDispositivo.enuTipo.gGrabacion)
    End Sub
    Private Sub mnuAdqDispositivoSerie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoSerie.CheckedChanged
        If mnuAdqDispositivoSerie.Checked Then
            mnuAdqDispositivoSerie.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
        Else
            mnuAdqDispositivoSerie.Image = Nothing
        End If
    End Sub
    Private Sub mnuAdqDispositivoSerie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoSerie.Click
        subAdquisicionCambiaDispositivo(clsDispositivo.enuTipo.gSerie)
    End Sub
    Private Sub mnuAdqDispositivoUSBDRV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoUSBDRV.CheckedChanged
        If mnuAdqDispositivoUSBDRV.Checked Then
            mnuAdqDispositivoUSBDRV.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
        Else
            mnuAdqDispositivoUSBDRV.Image = Nothing
        End If

    End Sub
    Private Sub mnuAdqDispositivoUSBDRV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoUSBDRV.Click
        subAdquisicionCambiaDispositivo(clsDispositivo.enuTipo.gUSBDRV)
    End Sub
    ''' <summary>
    ''' Device testing is reachable from this menu only; the toolbar dispatch has no entry for it.
    ''' </summary>
    Private Sub mnuAdqDispositivoTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqDispositivoTest.Click
        subAdquisicionDispositivosTest()
    End Sub


    ''' <summary>
    ''' Start, record, navigation and stop menu items call the same routines as toolbar positions 7
    ''' to 13, so both entry points behave identically.
    ''' </summary>
    Private Sub mnuAdqInicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqInicia.Click
        subAdquisicionInicia()
    End Sub
    Private Sub mnuAdqGraba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqGraba.Click
        subAdquisicionGraba()
    End Sub

    Private Sub mnuAdqNavAtrasX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavAtrasX.Click
        subGrabacionesManualAtrasX()
    End Sub
    Private Sub mnuAdqNavDelanteX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavDelanteX.Click
        subGrabacionesManualDelanteX()
    End Sub
    Private Sub mnuAdqNavDelante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavDelante.Click
        subGrabacionesManualDelante()
    End Sub
    Private Sub mnuAdqNavAtras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqNavAtras.Click
        subGrabacionesManualAtras()
    End Sub
    Private Sub mnuAdqPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqPara.Click
        subAdquisicionPara()
    End Sub

    Private Sub mnuAdqPropiedades_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqPropiedades.Click
        subAdquisicionPropiedades()
    End Sub

    ''' <summary>
    ''' The recordings dialog is reachable only from this menu item.
    ''' </summary>
    Private Sub mnuAdqGrabaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdqGrabaciones.Click
        subAdquisicionGrabaciones()
    End Sub

#End Region

End Class
