' Runs the main window's acquisition lifecycle. After construction it sets icons and captions,
' then reads a licence character to decide whether to create an acquisition object with serial and
' recording devices. It then configures the visualisation, serial and recording views and sets the
' acquisition state to Operativo. The start and stop routines move that object between Espera and
' Operativo, and after each change subAdqAjustaEstado recomputes which menus and toolbar buttons
' are enabled or visible, from the state and the current device. The form fields _clsAdquisicion,
' _udtVisualizaJaulaDatos and the manual frame dates carry data between these routines, and errors
' are gathered in a clsError and shown in a frmError dialog.
Imports Microsoft.VisualBasic.FileIO
Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsConstantes
Imports V15_LibClasesVB.enuConstantes
Imports V15_LibreriaDispositivos

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region " Procedimientos Privados "

    ''' <summary>
    ''' Runs once the form is built, and the order matters. Icons and captions come first, then the
    ''' licence decides whether _clsAdquisicion is created. Only after devices, configuration and
    ''' licence switches are in place are the visual, serial and recording views configured, the
    ''' state set to Operativo and the controls adjusted. The same clsError is passed to each step
    ''' and collects their errors instead of cutting the sequence short.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError)

        '------------------------------------------------
        ' inicializaciones
        '------------------------------------------------
        _enuNivelLog = enuNivelLog.gNinguno
        ' Toolbar buttons take ImageIndex values into this shared 16-pixel list, so the list is
        ' assigned before any index is set.
        Me.tlbBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16
        Me.cmdtbSalida.ImageIndex = clsImagenes.enuIconos16.gSalir
        Me.cmdtbAquisicionPropiedades.ImageIndex = clsImagenes.enuIconos16.gPropiedades
        Me.cmdtbAquisicionInicia.ImageIndex = clsImagenes.enuIconos16.gInica
        Me.cmdtbNavAtrasX.ImageIndex = clsImagenes.enuIconos16.gAtrasX
        Me.cmdtbNavAtras.ImageIndex = clsImagenes.enuIconos16.gAtras
        Me.cmdtbNavDelante.ImageIndex = clsImagenes.enuIconos16.gInica
        Me.cmdtbNavDelanteX.ImageIndex = clsImagenes.enuIconos16.gIniciaX
        Me.cmdtbAquisicionPara.ImageIndex = clsImagenes.enuIconos16.gPausa
        Me.cmdtbVisualizaCursores.ImageIndex = clsImagenes.enuIconos16.gCursores
        Me.cmdtbVisualizaValores.ImageIndex = clsImagenes.enuIconos16.gGrafico
        '
        Me.mnuPrincipal.ImageList = gclsImagenes.proListaImagenes16
        ' Menu items take Image objects rather than indexes, each fetched from the same 16-pixel
        ' icon set by its enumeration value.
        Me.mnuArcPresentacionPreliminar.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gVistaPreliminar)
        Me.mnuArcPropiedadesImpresion.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gPropiedadesImpresion)
        Me.mnuArcImprimir.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gImprimir)
        Me.mnuArcSalir.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gSalir)
        Me.mnuAdqDispositivoTest.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gTest)
        Me.mnuAdqInicia.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gInica)
        Me.mnuAdqGraba.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gGraba)
        Me.mnuAdqNavAtrasX.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAtrasX)
        Me.mnuAdqNavAtras.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAtras)
        Me.mnuAdqNavDelante.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gInica)
        Me.mnuAdqNavDelanteX.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gIniciaX)
        Me.mnuAdqPara.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gPausa)
        Me.mnuAdqPropiedades.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gPropiedades)
        Me.mnuAdqGrabaciones.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCarpeta)
        Me.mnuViCursores.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCursores)
        Me.mnuViValores.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gGrafico)
        Me.mnuViPropiedades.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gPropiedadesCanales)
        Me.mnuHerMotorAnalisis.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gBuscar)
        Me.mnuHerMotorAccess.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAccess)
        Me.mnuAydBorrarLicencia.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gCancelar)

        ' The status strip shares the list, so its labels, such as tsslAdquisicionEstado and
        ' tsslDispositivoActual, can later be switched by ImageIndex alone.
        Me.tsBarraEstado.ImageList = gclsImagenes.proListaImagenes16
        '
        Me.Text = "Hamster"
        Me.WindowState = FormWindowState.Maximized
        '
        Me.mnuAydAcercaDe.Text = "Acerca &de Hamster..."
        '
        CONST_04_BOTONES_ESTATICOS_BARRA_PRINCIPAL = 24
        ' The constant is assigned right before subBorraBotonesSobrantesBarraPrincipal runs on the
        ' toolbar; keep these two steps in this order when changing the value.
        Call subBorraBotonesSobrantesBarraPrincipal(Me.tlbBarraHerramientas)
        '
        gstrLicArchivosDisponibles = "Archivo de Texto (*.txt)|*.txt"

        Me.mnuAydBorrarLicencia.Enabled = False

        ' The second character of gstrLicenciaAtributos (index 1) selects the licence: "A" grants
        ' acquisition and "B" denies it. Any other character leaves
        ' gblnLicenciaAdquisicionDisponible as it was, and a string shorter than two characters
        ' makes Substring throw.
        Select Case gstrLicenciaAtributos.Substring(1, 1)
            Case "A"
                ' tiene disponible la Adquisición
                gblnLicenciaAdquisicionDisponible = True
            Case "B"
                '  NO tiene disponible la Adquisición
                gblnLicenciaAdquisicionDisponible = False
        End Select

        ' The acquisition object gets the data, buffer-recording, log and template folders. Both
        ' devices are registered before subLeeConfiguracion, so the configuration is read with
        ' them present. The mode is then forced to Demanda, so a mode read from the configuration
        ' does not survive this step.
        If gblnLicenciaAdquisicionDisponible Then

            '
            _clsAdquisicion = New clsAdquisicion(gstrDirectorioDatos,
                                                 gstrDirectorioDatos & "\GrabacionesBuffer",
                                                 gstrDirectorioDatos & "\Log",
                                                 gstrDirectorioInicial & "\Plantillas",
                                                 6, 6,
                                                 enuNivelLog.gNinguno,
                                                 clsError, gclsImagenes)
            '
            _clsAdquisicion.subDispositivoAnade(clsError, New clsDispositivoSerie(_clsAdquisicion))
            _clsAdquisicion.subDispositivoAnade(clsError, New clsDispositivoGrabacion(_clsAdquisicion))
            _clsAdquisicion.subLeeConfiguracion(clsError)
            _clsAdquisicion.proModo = clsAdquisicion.enuModo.Demanda
            '
            Select Case gstrLicenciaAtributos.Substring(1, 1)
                Case "A"
                    ' tiene disponible la Adquisición
                    _clsAdquisicion.proLicActivoDispositivoGrabacion = True
                    _clsAdquisicion.proLicActivoDispositivoSerie = True
                    _clsAdquisicion.proLicActivoDispositivoUSBDRV = True
                    _clsAdquisicion.proLicActivoModoDemanda = True
                    _clsAdquisicion.proLicActivoModoInstantaneo = True
                    Me.mnuAdqDispositivoSerie.Visible = True
                    Me.mnuAdqDispositivoGrabacion.Visible = True
                Case "B"
                    '  NO tiene disponible la Adquisición
                    _clsAdquisicion.proLicActivoDispositivoGrabacion = False
                    _clsAdquisicion.proLicActivoDispositivoSerie = False
                    _clsAdquisicion.proLicActivoDispositivoUSBDRV = False
                    _clsAdquisicion.proLicActivoModoDemanda = False
                    _clsAdquisicion.proLicActivoModoInstantaneo = False
                    Me.mnuAdqDispositivoSerie.Visible = False
                    Me.mnuAdqDispositivoGrabacion.Visible = False
            End Select

            ' cambia el Dispositivo inicial 
            Call subAdqCambiaDispositivo(_clsAdquisicion.proDispositivoActual.proTipo)

        Else
            '
            Me.mnuHerramientas.Visible = False
            ' Without the acquisition licence the tools menu is hidden and the status strip is
            ' emptied, so its device and state labels are no longer displayed.
            Me.tsBarraEstado.Items.Clear()
            '
        End If

        ' Visualiza
        Call subVisualizaConfigura(clsError)

        ' Serie
        Call subSerieConfigura(clsError)

        ' Grabación
        Call subGrabacionConfigura(clsError)

        '
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Operativo
        '
        Call subAdqAjustaEstado(clsError)

        ' Autoarranca
        If proAutoIniciado Then
            ' With proAutoIniciado set, acquisition starts at once, after the state is Operativo
            ' and the controls are adjusted, exactly as if the user had chosen start.
            Call subAdqInicia()
        End If

    End Sub

    Private Sub subLlamaDestructor()
    End Sub

    ''' <summary>
    ''' Confirma con el Usuario Salir de la Aplicación
    ''' </summary>
    ''' <remarks></remarks>
    Private Function blnSalirAplicacion() As Boolean

        ' Returns False when the user cancels. On acceptance the End statement terminates the
        ' process, so the function never hands True back to a caller.
        Dim frmMen As frmMensaje

        ' pregunta
        frmMen = New frmMensaje(CONST_MEN_1,
                                "¿Deseas salir de la aplicación?",
                                 frmMensaje.enuTiposMensajes.gAceptarCancelar)
        '
        If frmMen.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Return False
        End If

        '
        gblnSalidaAplicacion = True

        ' guarda  la configuración
        If gblnLicenciaAdquisicionDisponible Then

            ' gblnSalidaAplicacion is raised before the configuration is saved and the
            ' visualisation engine is finalised. Saving runs only with the licence, because this
            ' file creates _clsAdquisicion only in that case.
            Call _clsAdquisicion.subGuardaConfiguracion()

        End If

        ' consolida el Motor de Visualización
        Call subVisualizaFinaliza()

        ' Finaliza Aplicación
        End

    End Function

    ''' <summary>
    ''' Modifica los Elementos visuales ara adaptarse al Estado de Operación
    ''' </summary>
    ''' <param name="clsError"></param>
    ''' <remarks></remarks>
    Private Sub subAdqAjustaEstado(ByRef clsError As clsError)

        ' Estado
        Select Case _clsAdquisicion.proEstado

            ' Retardo and Espera are the running states. Stop and day navigation are enabled,
            ' while file, print, start, properties, device and tools items are disabled so
            ' settings cannot change mid-run. Retardo also disables the values view, which Espera
            ' allows.
            Case clsAdquisicion.enuEstado.Retardo
                '
                Me.mnuArcGuardarImagenComo.Enabled = False
                Me.mnuArcImprimir.Enabled = False
                Me.mnuArcImprimirDialogo.Enabled = False
                Me.mnuArcPresentacionPreliminar.Enabled = False
                Me.mnuArcPropiedadesImpresion.Enabled = False
                '
                Me.mnuAdqDispositivoActual.Enabled = False
                Me.mnuAdqDispositivoTest.Enabled = False
                Me.mnuAdqGraba.Enabled = False
                Me.mnuAdqInicia.Enabled = False
                Me.mnuAdqPara.Enabled = True
                Me.mnuAdqPropiedades.Enabled = False
                Me.mnuAdqGrabaciones.Enabled = False
                Me.mnuAdqNavAtras.Enabled = True
                Me.mnuAdqNavAtrasX.Enabled = True
                Me.mnuAdqNavDelante.Enabled = True
                Me.mnuAdqNavDelanteX.Enabled = True
                '
                Me.mnuViModo.Enabled = False
                Me.mnuViMoFondoClaro.Enabled = False
                Me.mnuViMoFondoOscuro.Enabled = False
                Me.mnuViValores.Enabled = False
                '
                Me.mnuHerMotorAccess.Enabled = False
                Me.mnuHerMotorAnalisis.Enabled = False
                '
                Me.cmdtbAquisicionInicia.Enabled = False
                Me.cmdtbAquisicionPara.Enabled = True
                Me.cmdtbAquisicionPropiedades.Enabled = False
                Me.cmdtbVisualizaValores.Enabled = False
                Me.cmdtbNavAtrasX.Enabled = True
                Me.cmdtbNavAtras.Enabled = True
                Me.cmdtbNavDelante.Enabled = True
                Me.cmdtbNavDelanteX.Enabled = True
                '
                Me.tsslAdquisicionEstado.ImageIndex = 15

            ' Espera matches Retardo except that the values view stays enabled in both the menu
            ' and the toolbar, and a different status icon is shown.
            Case clsAdquisicion.enuEstado.Espera
                '
                Me.mnuArcGuardarImagenComo.Enabled = False
                Me.mnuArcImprimir.Enabled = False
                Me.mnuArcImprimirDialogo.Enabled = False
                Me.mnuArcPresentacionPreliminar.Enabled = False
                Me.mnuArcPropiedadesImpresion.Enabled = False
                '
                Me.mnuAdqDispositivoActual.Enabled = False
                Me.mnuAdqDispositivoTest.Enabled = False
                Me.mnuAdqGraba.Enabled = False
                Me.mnuAdqInicia.Enabled = False
                Me.mnuAdqPara.Enabled = True
                Me.mnuAdqPropiedades.Enabled = False
                Me.mnuAdqGrabaciones.Enabled = False
                Me.mnuAdqNavAtras.Enabled = True
                Me.mnuAdqNavAtrasX.Enabled = True
                Me.mnuAdqNavDelante.Enabled = True
                Me.mnuAdqNavDelanteX.Enabled = True
                '
                Me.mnuHerMotorAccess.Enabled = False
                Me.mnuHerMotorAnalisis.Enabled = False
                '
                Me.cmdtbAquisicionInicia.Enabled = False
                Me.cmdtbAquisicionPara.Enabled = True
                Me.cmdtbAquisicionPropiedades.Enabled = False
                Me.cmdtbVisualizaValores.Enabled = True
                Me.cmdtbNavAtrasX.Enabled = True
                Me.cmdtbNavAtras.Enabled = True
                Me.cmdtbNavDelante.Enabled = True
                Me.cmdtbNavDelanteX.Enabled = True
                '
                '
                Me.mnuViModo.Enabled = False
                Me.mnuViMoFondoClaro.Enabled = False
                Me.mnuViMoFondoOscuro.Enabled = False
                Me.mnuViValores.Enabled = True
                '
                Me.tsslAdquisicionEstado.ImageIndex = 14

            ' Operativo is the idle state and mirrors the running ones: everything is enabled
            ' except stop and day navigation, which act only during a run.
            Case clsAdquisicion.enuEstado.Operativo
                '
                Me.mnuArcGuardarImagenComo.Enabled = True
                Me.mnuArcImprimir.Enabled = True
                Me.mnuArcImprimirDialogo.Enabled = True
                Me.mnuArcPresentacionPreliminar.Enabled = True
                Me.mnuArcPropiedadesImpresion.Enabled = True
                '
                Me.mnuAdqDispositivoActual.Enabled = True
                Me.mnuAdqDispositivoTest.Enabled = True
                Me.mnuAdqGraba.Enabled = True
                Me.mnuAdqInicia.Enabled = True
                Me.mnuAdqPara.Enabled = False
                Me.mnuAdqPropiedades.Enabled = True
                Me.mnuAdqGrabaciones.Enabled = True
                Me.mnuAdqNavAtras.Enabled = False
                Me.mnuAdqNavAtrasX.Enabled = False
                Me.mnuAdqNavDelante.Enabled = False
                Me.mnuAdqNavDelanteX.Enabled = False
                '
                Me.mnuHerMotorAccess.Enabled = True
                Me.mnuHerMotorAnalisis.Enabled = True
                '
                Me.mnuViModo.Enabled = True
                Me.mnuViMoFondoClaro.Enabled = True
                Me.mnuViMoFondoOscuro.Enabled = True
                Me.mnuViValores.Enabled = True
                '
                Me.cmdtbAquisicionInicia.Enabled = True
                Me.cmdtbAquisicionPara.Enabled = False
                Me.cmdtbAquisicionPropiedades.Enabled = True
                Me.cmdtbVisualizaValores.Enabled = True
                Me.cmdtbNavAtrasX.Enabled = False
                Me.cmdtbNavAtras.Enabled = False
                Me.cmdtbNavDelante.Enabled = False
                Me.cmdtbNavDelanteX.Enabled = False
                '
                Me.tsslAdquisicionEstado.ImageIndex = 16

        End Select

        ' Estado de la Visualización
        If _clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.Manual And
           _clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.gGrabacion Then
            '
            Me.cmdtbNavAtrasX.Visible = True
            ' Navigation is shown only when the recording device is current and runs in manual
            ' mode; this overrides the visibility set by subAdqCambiaDispositivo. The X items step
            ' proManualPasoX days and the others one day, so with proManualPasoX = 7 the labels
            ' read "Atrás 7 Día" and "Delante 7 Día".
            Me.cmdtbNavAtras.Visible = True
            Me.cmdtbNavDelante.Visible = True
            Me.cmdtbNavDelanteX.Visible = True
            Me.cmdtbNavAtrasX.ToolTipText = "Atrás " + CStr(_clsAdquisicion.proDispositivoGrabacion.proManualPasoX) + " Día"
            Me.cmdtbNavAtras.ToolTipText = "Atrás 1 Día"
            Me.cmdtbNavDelanteX.ToolTipText = "Delante " + CStr(_clsAdquisicion.proDispositivoGrabacion.proManualPasoX) + " Día"
            Me.cmdtbNavDelante.ToolTipText = "Delante 1 Día"
            '
            Me.mnuAdqNavAtras.Visible = True
            Me.mnuAdqNavAtrasX.Visible = True
            Me.mnuAdqNavDelante.Visible = True
            Me.mnuAdqNavDelanteX.Visible = True
            Me.mnuAdqNavAtrasX.Text = "&Atrás " + CStr(_clsAdquisicion.proDispositivoGrabacion.proManualPasoX) + " Día"
            Me.mnuAdqNavAtras.Text = "A&trás 1 Día"
            Me.mnuAdqNavDelanteX.Text = "D&elante " + CStr(_clsAdquisicion.proDispositivoGrabacion.proManualPasoX) + " Día"
            Me.mnuAdqNavDelante.Text = "De&lante 1 Día"
            '
            Me.mnuViValores.Enabled = True
            Me.cmdtbVisualizaValores.Enabled = True
            '
        Else
            '
            Me.cmdtbNavAtrasX.Visible = False
            ' Outside manual recording, every navigation button and menu item is hidden, whatever
            ' the state block set before.
            Me.cmdtbNavAtras.Visible = False
            Me.cmdtbNavDelante.Visible = False
            Me.cmdtbNavDelanteX.Visible = False
            '
            Me.mnuAdqNavAtras.Visible = False
            Me.mnuAdqNavAtrasX.Visible = False
            Me.mnuAdqNavDelante.Visible = False
            Me.mnuAdqNavDelanteX.Visible = False
            '
        End If

        ' Modo
        If _enuNivelLog <> enuNivelLog.gNinguno Then
            ' The test-mode label appears only when _enuNivelLog is not gNinguno. Nothing here
            ' clears it, so once shown it stays.
            Me.tsslMensajes.Text = "Modo Test"
            Me.tsslMensajes.ImageIndex = clsImagenes.enuIconos16.gTest
        End If

    End Sub

    ''' <summary>
    ''' Inicia la Adquisición
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdqInicia()

        ' A fresh clsError collects every error of this start attempt, and only its final state
        ' decides whether the start is rolled back.
        Dim clsError As New clsError
        Dim frmError As frmError
        Dim shtV As Short

        ' The state becomes Espera and the controls are adjusted before any device work, so start,
        ' properties and device menus are locked while the run is being set up.
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Espera
        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto + "-Inicia-")

        Call subAdqAjustaEstado(Nothing)

        ' según el Modo
        Select Case _clsAdquisicion.proDispositivoActual.proTipo

            ' For the recording device, the display starts at _dtmGrabacionDemaManualMarcoInicio
            ' rather than now, and only if configuring the device raised no error.
            Case clsDispositivo.enuTipo.gGrabacion

                ' Configura el Dispositivo
                Call subAdquisicionDemandaConfiguraDispositivo(clsError)
                '
                ' hay error ??
                If clsError.proHayErrores = False Then

                    ' visualiza iniciar
                    Call subVisualizaInicia(clsError, _dtmGrabacionDemaManualMarcoInicio)

                    ' longitud de navegación 
                    shtV = _shtVisualizaContadoresNumeroUnidades
                    ' The frame length in days is the larger of the counter and signal unit
                    ' counts, and the end is that many days after the start's date at midnight.
                    ' For example, 3 counter units and 7 signal units give 7, so a start at 14:30
                    ' on day D ends at 00:00 of day D+7. subGrabacionManualColocaMarco then loads
                    ' data for that frame.
                    If _shtVisualizaSenalesNumeroUnidades > shtV Then
                        shtV = _shtVisualizaSenalesNumeroUnidades
                    End If
                    _dtmGrabacionDemaManualMarcoFinal = DateAdd(DateInterval.Day, shtV, _dtmGrabacionDemaManualMarcoInicio.Date)

                    ' carga los datos.
                    Call subGrabacionManualColocaMarco(clsError)

                End If
                '
            Case Else

                ' visualiza iniciar
                Call subVisualizaInicia(clsError, Now)

                ' habilita tareas
                Me.tmrAdquisicionDemandaTemporizadorActividad.Start()
                ' Other devices display from Now and run on two timers: the activity timer is
                ' started and the task timer enabled. subAdqPara stops both.
                Me.tmrAdquisicionDemandaActivaTareas.Enabled = True

                '
        End Select

        ' hay error ??
        If clsError.proHayErrores Then
            '
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Operativo
            ' Any error undoes the start. The state goes back to Operativo, the controls are
            ' restored and the recording device's subInstPara is called as a stop would, all
            ' before the error dialog appears.
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto + "-Para-Error: " + clsError.proTextoMensajes)
            Call subAdqAjustaEstado(Nothing)
            _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError) 'suelta el .DAT de la reproducción, como Para
            '
            frmError = New frmError
            Call frmError.enuMuestraError(CONST_ERROR_2, clsError)
            Exit Sub
            '
        End If

    End Sub

    ''' <summary>
    ''' Para la Adquisición
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdqPara()

        Dim clsError As New clsError
        Dim frmError As frmError

        ' Stopping sets Operativo and adjusts the controls first, then stops the activity timer,
        ' releases the playback .DAT through subInstPara and disables the task timer. All steps
        ' share one clsError, so each still runs, and errors are logged and shown only at the end.
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.Operativo
        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto + "-Para-")

        ' actualiza el estado
        Call subAdqAjustaEstado(clsError)

        ' deshabilita la Grabación
        Me.tmrAdquisicionDemandaTemporizadorActividad.Stop()
        ' el dispositivo de grabación suelta el fichero .DAT de la reproducción
        _clsAdquisicion.proDispositivoGrabacion.subInstPara(clsError)

        ' pararda DemandaTareas
        If Me.tmrAdquisicionDemandaActivaTareas.Enabled Then
            ' The task timer is switched off only if it is on; the recording start path never
            ' enables it.
            Me.tmrAdquisicionDemandaActivaTareas.Enabled = False
        End If

        ' hay error ??
        If clsError.proHayErrores Then
            _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto + "-Para-Error: " + clsError.proTextoMensajes)
            frmError = New frmError
            Call frmError.enuMuestraError(CONST_ERROR_3, clsError)
        End If

    End Sub

    ''' <summary>
    ''' Muestra las Propiedades de la Adquisición
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdqPropiedades()

        ' The properties form receives the current device type and all three devices, so it can
        ' present settings for whichever one is active.
        Dim tpDisp As clsDispositivo.enuTipo = _clsAdquisicion.proDispositivoActual.proTipo
        Dim frmAdqProp As frmAdqPropiedades

        ' instancia el formulario
        frmAdqProp = New frmAdqPropiedades(tpDisp, _clsAdquisicion.proDispositivoGrabacion, _clsAdquisicion.proDispositivoSerie, _clsAdquisicion.proDispositivoUSBDRV)
        '
        With frmAdqProp

            ''-------------------------------
            ' asigna los objetos
            ''-------------------------------
            ' contador Comida:
            .proComidaCanal(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtContadorComidaCanal
            ' Channel numbers for both cages are copied into the form as Short values. Edits reach
            ' _udtVisualizaJaulaDatos only through the copy-back below.
            .proRuedaCanal(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtContadorRuedaCanal
            .proBebidaCanal(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtContadorBebidaCanal
            ' Temperatura Canal
            .proTemperaturaCanal(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtTemperaturaCanal
            ' Luz Canal
            .proLuzCanal(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtLuzCanal
            ' Humedad Canal
            .proHumedadCanal(enuJaula.gJaula1) = _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtHumedadCanal
            ''-------------------------------
            ' contador Comida:
            .proComidaCanal(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtContadorComidaCanal
            .proRuedaCanal(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtContadorRuedaCanal
            .proBebidaCanal(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtContadorBebidaCanal
            ' Temperatura Canal
            .proTemperaturaCanal(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtTemperaturaCanal
            ' Luz Canal
            .proLuzCanal(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtLuzCanal
            ' Humedad Canal
            .proHumedadCanal(enuJaula.gJaula2) = _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtHumedadCanal

            ' Only OK copies every channel back for both cages; Cancel or closing the form keeps
            ' the previous assignments. The state adjustment afterwards runs in every case.
            If .ShowDialog() = DialogResult.OK Then

                ''-------------------------------
                ' asigna los objetos
                ' contador Comida
                _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtContadorComidaCanal = .proComidaCanal(enuJaula.gJaula1)
                _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtContadorRuedaCanal = .proRuedaCanal(enuJaula.gJaula1)
                _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtContadorBebidaCanal = .proBebidaCanal(enuJaula.gJaula1)
                ' Temperatura Canal
                _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtTemperaturaCanal = .proTemperaturaCanal(enuJaula.gJaula1)
                ' Luz Canal
                _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtLuzCanal = .proLuzCanal(enuJaula.gJaula1)
                ' Humedad Canal
                _udtVisualizaJaulaDatos(enuJaula.gJaula1).shtHumedadCanal = .proHumedadCanal(enuJaula.gJaula1)
                ''-------------------------------
                ' contador Comida
                _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtContadorComidaCanal = .proComidaCanal(enuJaula.gJaula2)
                _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtContadorRuedaCanal = .proRuedaCanal(enuJaula.gJaula2)
                _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtContadorBebidaCanal = .proBebidaCanal(enuJaula.gJaula2)
                ' Temperatura Canal
                _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtTemperaturaCanal = .proTemperaturaCanal(enuJaula.gJaula2)
                ' Luz Canal
                _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtLuzCanal = .proLuzCanal(enuJaula.gJaula2)
                ' Humedad Canal
                _udtVisualizaJaulaDatos(enuJaula.gJaula2).shtHumedadCanal = .proHumedadCanal(enuJaula.gJaula2)
            End If

        End With

        ' libera la Instancia del Dispositivo
        frmAdqProp = Nothing

        ' actualiza el estado
        Call subAdqAjustaEstado(Nothing)

    End Sub

    ''' <summary>
    ''' Makes the given device current and matches the menus to it. The recording device is chosen
    ''' by its Id, while serial and USB-DRV use their own setters. Recording hides the test and
    ''' record items and shows navigation, and the other two do the opposite. subAdqAjustaEstado
    ''' later narrows navigation to manual recording.
    ''' </summary>
    Private Sub subAdqCambiaDispositivo(ByVal enuDispositivo As clsDispositivo.enuTipo)

        Select Case enuDispositivo
            Case clsDispositivo.enuTipo.gGrabacion
                Me.mnuAdqDispositivoGrabacion.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
                Me.mnuAdqDispositivoSerie.Image = Nothing
                _clsAdquisicion.proDispositivoActualFijaId = _clsAdquisicion.proDispositivoGrabacion.proId
                Me.tsslDispositivoActual.ImageIndex = clsImagenes.enuIconos16.gDispGrabacion
                Me.mnuAdqDispositivoTest.Visible = False
                Me.mnuAdqGraba.Visible = False
                Me.cmdtbNavAtrasX.Visible = True
                Me.cmdtbNavAtras.Visible = True
                Me.cmdtbNavDelante.Visible = True
                Me.cmdtbNavDelanteX.Visible = True
                Me.mnuAdqNavAtras.Visible = True
                Me.mnuAdqNavAtrasX.Visible = True
                Me.mnuAdqNavDelante.Visible = True
                Me.mnuAdqNavDelanteX.Visible = True
                Me.tsslDispositivoActual.ToolTipText = "Dispositivo Actual: Grabación"
            Case clsDispositivo.enuTipo.gSerie
                Me.mnuAdqDispositivoSerie.Image = gclsImagenes.proImgIcono16(clsImagenes.enuIconos16.gAceptar)
                Me.mnuAdqDispositivoGrabacion.Image = Nothing
                _clsAdquisicion.subDispositivoActualFijaSerie()
                Me.tsslDispositivoActual.ImageIndex = clsImagenes.enuIconos16.gDispSerie
                Me.mnuAdqDispositivoTest.Visible = True
                Me.mnuAdqGraba.Visible = True
                Me.cmdtbNavAtrasX.Visible = False
                Me.cmdtbNavAtras.Visible = False
                Me.cmdtbNavDelante.Visible = False
                Me.cmdtbNavDelanteX.Visible = False
                Me.mnuAdqNavAtras.Visible = False
                Me.mnuAdqNavAtrasX.Visible = False
                Me.mnuAdqNavDelante.Visible = False
                Me.mnuAdqNavDelanteX.Visible = False
                Me.tsslDispositivoActual.ToolTipText = "Dispositivo Actual: Serie"
            Case clsDispositivo.enuTipo.gUSBDRV
                _clsAdquisicion.subDispositivoActualFijaUSBDRV()
                Me.tsslDispositivoActual.ImageIndex = clsImagenes.enuIconos16.gDispUSBDRV
                Me.cmdtbNavAtrasX.Visible = False
                Me.cmdtbNavAtras.Visible = False
                Me.cmdtbNavDelante.Visible = False
                Me.cmdtbNavDelanteX.Visible = False
                Me.mnuAdqDispositivoTest.Visible = True
                Me.mnuAdqGraba.Visible = True
                Me.mnuAdqNavAtras.Visible = False
                Me.mnuAdqNavAtrasX.Visible = False
                Me.mnuAdqNavDelante.Visible = False
                Me.mnuAdqNavDelanteX.Visible = False
                Me.tsslDispositivoActual.ToolTipText = "Dispositivo Actual: USB-DRV"
        End Select

    End Sub

    Private Sub subAdqGrabaciones()

        Dim clsError As New clsError

        ' Errors from subGrabaciones are gathered in clsError and shown with CONST_ERROR_1; no
        ' acquisition state is changed here.
        Call _clsAdquisicion.subGrabaciones(clsError)
        If clsError.proHayErrores Then
            Dim frmError As New frmError
            Call frmError.enuMuestraError(CONST_ERROR_1, clsError)
        End If

    End Sub

    Private Sub subAdqDispositivosTest()

        Dim clsError As New clsError

        ' The test runs on whichever device is current and receives this form; any errors gathered
        ' are shown with CONST_ERROR_5.
        Call _clsAdquisicion.proDispositivoActual.subDispositivoTest(clsError, Me)
        If clsError.proHayErrores Then
            Dim frmError As New frmError
            Call frmError.enuMuestraError(CONST_ERROR_5, clsError)
        End If

    End Sub

    ''' <summary>
    ''' Almacena los Valores de todos los Dispositivos en Disco
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionGrabaDato(intNumeroFichero As Integer,
                                        ByRef udtInstDatoBuffer As clsAdquisicion.udtDatoBuffer)

        '
        Dim i As Integer
        Dim strLinea As String

        ' objeto Buffer
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.Instantaneo Then
            ' Each line starts with a time field: intTiempo in Instantaneo mode, otherwise
            ' dtmFecha as day/month/year with 24-hour time to the second.
            strLinea = udtInstDatoBuffer.intTiempo.ToString + ";"
        Else
            strLinea = udtInstDatoBuffer.dtmFecha.ToString("dd/MM/yyyy HH:mm:ss") + ";"
        End If

        ' matriz de Señalde SNG
        For i = 0 To udtInstDatoBuffer.sngValores.Length - 1
            ' Every Single value and then every Short value is appended, each followed by ";". For
            ' example, intTiempo 125, sngValores {1.5, 2} and shtValores {3} give "125;1.5;2;3;",
            ' with decimals in the current culture's format. Empty arrays leave only the time
            ' field.
            strLinea = strLinea + udtInstDatoBuffer.sngValores(i).ToString + ";"
        Next

        ' matriz de Señalde SHT
        For i = 0 To udtInstDatoBuffer.shtValores.Length - 1
            ' intNumeroFichero must be a file number already opened for output, because PrintLine
            ' writes the finished line, with its line terminator, to that file.
            strLinea = strLinea + udtInstDatoBuffer.shtValores(i).ToString + ";"
        Next

        ' añade la linea
        PrintLine(intNumeroFichero, strLinea)

    End Sub

#End Region

End Class
