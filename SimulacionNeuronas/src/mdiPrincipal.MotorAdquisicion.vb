Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

    '''''''''''''''
    ' ATENCION: Las llamadas a los messagebox directas han de ser sustituidas por
    ' llamadas a la clase de errores, ya que si se ha lanzado desde un plan automático
    ' el mensaje no aparecerá y el programa se queda colgado
    '''''''''''''''

    ' Local
    Private Const CONST_ERROR_1 As String = "frmMDI-Error al mostrar las grabaciones del motor"
    Private Const CONST_ERROR_3 As String = "frmMDI-Error al parar el motor"
    Private Const CONST_ERROR_4 As String = "frmMDI-Error al grabar el motor"
    Private Const CONST_ERROR_5 As String = "frmMDI-Error al realizar el test"


    ' Clase global de adquisición

    ' Intermitencia del indicador de estado
    Private _blnAdquisicionTemporizadorIntermito As Boolean

#Region "Declaraciones"


#End Region

#Region "Adquisición-Subs"

    '''''''''''''''
    ' ATENCION: Las llamadas a los messagebox directas han de ser sustituidas por
    ' llamadas a la clase de errores, ya que si se ha lanzado desde un plan automático
    ' el mensaje no aparecerá y el programa se queda colgado
    '''''''''''''''

    ''' <summary>
    ''' Gestiona el estado de las adquisiciones de los formularios hijos,
    ''' comprobando qué botones de control y elementos de menú han de estar habilitados
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionAjustaEstado()

        ' Only these three states change the controls. Any other state leaves menus and toolbar as
        ' they were.
        Select Case _clsAdquisicion.proEstado
            ' CONSTANTE-->
            Case clsAdquisicion.enuEstado.enuGraba_Adquisicion
                ' ARCHIVO-->
                ' No se ven
                mnuArcAbrir.Enabled = False
                mnuArcNuevo.Enabled = False

                ' DISPOSITIVO-->
                ' No se ven
                mnuAdqDispositivo.Enabled = False

                ' TEST-->
                ' No se ven
                mnuAdqDispositivoTest.Enabled = False

                ' GRABA-->
                ' No se ven
                mnuAdqGraba.Enabled = False

                ' INICIA-->
                mnuAdqInicia.Enabled = False
                ' PARA-->
                mnuAdqPara.Enabled = True

                ' PROPIEDADES-->
                ' No se ven
                mnuAdqPropiedades.Enabled = False

                ' GRABACIONES-->
                ' No se ven
                mnuAdqGrabaciones.Enabled = False

                ' NAVEGACIÓN
                mnuAdqNavAtras.Enabled = True
                mnuAdqNavAtrasX.Enabled = True
                mnuAdqNavDelante.Enabled = True
                mnuAdqNavDelanteX.Enabled = True

                ' HERRAMIENTAS-->
                ' Inhabilitado mientras se capturan datos
                mnuHerMotorAccess.Enabled = False
                mnuHerMotorAnalisis.Enabled = False

                ' DISPOSITIVO-->
                ' No se ven
                cmdtbAbrir.Enabled = False
                cmdtbNuevo.Enabled = False

                ' PROPIEDADES-->
                ' No se ven
                cmdtbAdqPropiedades.Enabled = False

                ' GRABA-->
                ' No se ven
                cmdtbAdqGraba.Enabled = False
                ' INICIA-->
                cmdtbAdqInicia.Enabled = False

                ' NAVEGACIÓN
                cmdtbAdqNavAtrasX.Enabled = True
                cmdtbAdqNavAtras.Enabled = True
                cmdtbAdqNavDelante.Enabled = True
                cmdtbAdqNavDelanteX.Enabled = True

                ' PARA-->
                cmdtbAdqPara.Enabled = True

                ' Estado ligthDemanda/HighInstantaneo
                tsslAdquisicionEstado.ImageIndex = 15
                ' CONSTANTE-->
            Case clsAdquisicion.enuEstado.enuInicia_Adquisicion
                ' ARCHIVO-->
                ' No se ven
                mnuArcAbrir.Enabled = False
                mnuArcNuevo.Enabled = False

                ' DISPOSITIVO-->
                ' No se ven
                mnuAdqDispositivo.Enabled = False

                ' TEST-->
                ' No se ven
                mnuAdqDispositivoTest.Enabled = False

                ' GRABA-->
                ' No se ven
                mnuAdqGraba.Enabled = False

                ' INICIA-->
                mnuAdqInicia.Enabled = False
                ' PARA-->
                mnuAdqPara.Enabled = True

                ' PROPIEDADES-->
                ' No se ven
                mnuAdqPropiedades.Enabled = False

                ' GRABACIONES-->
                ' No se ven
                mnuAdqGrabaciones.Enabled = False

                ' NAVEGACIÓN
                mnuAdqNavAtras.Enabled = True
                mnuAdqNavAtrasX.Enabled = True
                mnuAdqNavDelante.Enabled = True
                mnuAdqNavDelanteX.Enabled = True

                ' HERRAMIENTAS-->
                ' Inhabilitado mientras se capturan datos
                mnuHerMotorAccess.Enabled = False
                mnuHerMotorAnalisis.Enabled = False

                ' DISPOSITIVO-->
                ' No se ven
                cmdtbAbrir.Enabled = False
                cmdtbNuevo.Enabled = False

                ' PROPIEDADES-->
                ' No se ven
                cmdtbAdqPropiedades.Enabled = False

                ' GRABA-->
                ' No se ven
                cmdtbAdqGraba.Enabled = False
                ' INICIA-->
                cmdtbAdqInicia.Enabled = False

                ' NAVEGACIÓN
                cmdtbAdqNavAtrasX.Enabled = True
                cmdtbAdqNavAtras.Enabled = True
                cmdtbAdqNavDelante.Enabled = True
                cmdtbAdqNavDelanteX.Enabled = True

                ' PARA-->
                cmdtbAdqPara.Enabled = True

                ' Estado lightGraba/highinstantaneo
                tsslAdquisicionEstado.ImageIndex = 14
            Case clsAdquisicion.enuEstado.enuPara_Adquisicion
                ' ARCHIVO-->
                mnuArcAbrir.Enabled = True
                mnuArcNuevo.Enabled = True

                ' DISPOSITIVO-->
                mnuAdqDispositivo.Enabled = True

                ' TEST-->
                mnuAdqDispositivoTest.Enabled = True

                ' GRABA-->
                mnuAdqGraba.Enabled = True

                ' INICIA-->
                mnuAdqInicia.Enabled = True
                ' PARA-->
                mnuAdqPara.Enabled = False

                ' PROPIEDADES-->
                mnuAdqPropiedades.Enabled = True

                ' GRABACIONES-->
                mnuAdqGrabaciones.Enabled = True

                ' NAVEGACIÓN
                mnuAdqNavAtras.Enabled = False
                mnuAdqNavAtrasX.Enabled = False
                mnuAdqNavDelante.Enabled = False
                mnuAdqNavDelanteX.Enabled = False

                ' HERRAMIENTAS-->
                ' Habilitado
                mnuHerMotorAccess.Enabled = True
                mnuHerMotorAnalisis.Enabled = True

                ' DISPOSITIVO-->
                cmdtbAbrir.Enabled = True
                cmdtbNuevo.Enabled = True

                ' PROPIEDADES-->
                cmdtbAdqPropiedades.Enabled = True

                ' GRABA-->
                cmdtbAdqGraba.Enabled = True
                ' INICIA-->
                cmdtbAdqInicia.Enabled = True

                ' NAVEGACIÓN
                cmdtbAdqNavAtrasX.Enabled = False
                cmdtbAdqNavAtras.Enabled = False
                cmdtbAdqNavDelante.Enabled = False
                cmdtbAdqNavDelanteX.Enabled = False

                ' PARA-->
                cmdtbAdqPara.Enabled = False

                ' Estado lightNone/highnone
                tsslAdquisicionEstado.ImageIndex = 16
        End Select



        ' Menus que se ocultan siempre
        cmdtbAdqNavAtrasX.Visible = False
        ' Navigation is hidden first, then shown only for a recording device in manual mode. This
        ' keeps a stale visible state from surviving a device or mode change.
        cmdtbAdqNavAtras.Visible = False
        cmdtbAdqNavDelante.Visible = False
        cmdtbAdqNavDelanteX.Visible = False

        mnuAdqNavAtras.Visible = False
        mnuAdqNavAtrasX.Visible = False
        mnuAdqNavDelante.Visible = False
        mnuAdqNavDelanteX.Visible = False


        ' 29/01/2024 V1.5 Tiene que cuadrar con el ajuste del dispositivo grabación
        If Not IsNothing(_clsAdquisicion.proDispositivoGrabacion) Then
            If _clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.gGrabacion And
                _clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.enuManual Then

                cmdtbAdqNavAtrasX.Visible = True
                cmdtbAdqNavAtras.Visible = True
                cmdtbAdqNavDelante.Visible = True
                cmdtbAdqNavDelanteX.Visible = True

                ' Ajusta los menus
                cmdtbAdqNavAtrasX.ToolTipText = "Atrás " & _clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " " & _clsAdquisicion.proEscalaTemporalTextoActual
                cmdtbAdqNavAtras.ToolTipText = "Atrás 1 " & _clsAdquisicion.proEscalaTemporalTextoActual
                cmdtbAdqNavDelanteX.ToolTipText = "Delante " & _clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " " & _clsAdquisicion.proEscalaTemporalTextoActual
                cmdtbAdqNavDelante.ToolTipText = "Delante 1 " & _clsAdquisicion.proEscalaTemporalTextoActual

                mnuAdqNavAtras.Visible = True
                mnuAdqNavAtrasX.Visible = True
                mnuAdqNavDelante.Visible = True
                mnuAdqNavDelanteX.Visible = True

                ' The & marks the access key. The four items use different letters (A, t, e, l) so
                ' they do not clash in the same menu.
                mnuAdqNavAtrasX.Text = "&Atrás " & _clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " " & _clsAdquisicion.proEscalaTemporalTextoActual
                mnuAdqNavAtras.Text = "A&trás 1 " & _clsAdquisicion.proEscalaTemporalTextoActual
                mnuAdqNavDelanteX.Text = "D&elante " & _clsAdquisicion.proDispositivoGrabacion.proManualPasoX & " " & _clsAdquisicion.proEscalaTemporalTextoActual
                mnuAdqNavDelante.Text = "De&lante 1 " & _clsAdquisicion.proEscalaTemporalTextoActual
            End If
        End If

        ' V1.1-20090505-Añade-Visualización grafica modo Test
        If _enuConfiguracionNivelLog <> 0 Then
            tsslMensajes.Text = "Modo Test"
            tsslMensajes.ImageIndex = 38
        End If

        ' The status bar mode and device refresh only happens while the acquisition license is
        ' available.
        If gblnLicenciaAdquisicionDisponible Then
            ' Actualiza la barra de estado
            subAdquisicionCambiaModo(_clsAdquisicion.proModo)
            ' subAdquisicionCambiaDispositivo sets the toolbar navigation buttons' visibility
            ' again from proModoEjecucion, and it also re-fixes the current device. So when the
            ' license flag is set, its rule decides what the toolbar finally shows.
            subAdquisicionCambiaDispositivo(_clsAdquisicion.proDispositivoActual.proTipo)
        End If

        ' Ajusta el estado de las ventanas activas
        Dim intNumForm As Int16 = MdiChildren.Length - 1
        While intNumForm >= 0
            If TypeOf (MdiChildren(intNumForm)) Is frmHijoAdquisicion Then
                CType(MdiChildren(intNumForm), frmHijoAdquisicion).subAdquisicionAjustaEstado()
            End If
            intNumForm = intNumForm - 1
        End While

        ' Tiene que ser el último para que nos permita escribir en el log
        _clsAdquisicion.subLogEntradaLinea("Actualiza el estado")

    End Sub




    ''' <summary>
    ''' Inicia la adquisición de datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionInicia()
        ' The state is set and the UI adjusted before the device is started. If the start fails,
        ' the error block at the end rolls the state back to stopped.
        Dim clsError As New clsError

        ' Cambia de estado
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuInicia_Adquisicion
        ' Ajusta los botones y menus
        subAdquisicionAjustaEstado()
        ' Muestra en el log
        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Inicia-" & _clsAdquisicion.proModoTexto)



        ' Inicia los gráficos en todas las ventanas activas
        Dim intNumFormulario As Int16
        ' The child charts are started before the device tasks are launched.
        For intNumFormulario = 0 To MdiChildren.Length - 1 Step 1
            If TypeOf (MdiChildren(intNumFormulario)) Is frmHijoAdquisicion Then
                CType(MdiChildren(intNumFormulario), frmHijoAdquisicion).subVisualizaIniciaGraficos()
            End If
        Next


        ' Activa las tareas de adquisición
        ' OJO: PREGUNTAR x si es el primer dato a devolver
        '		el que lanza el dispositivo
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuInstantaneo Then
            ' Modo instantaneo
            Select Case _clsAdquisicion.proDispositivoActual.proTipo

                ' Only instant mode starts a device task here. A device type with no case starts
                ' nothing and reports no error.
                Case clsDispositivo.enuTipo.gUSBDRV
                    ' Inicia la captura de datos
                    subUSBDRVInstIniciaAdq(clsError)
                Case clsDispositivo.enuTipo.gSerie
                    ' Inicia la captura de datos
                    subSerieInstIniciaAdq(clsError)
                Case clsDispositivo.enuTipo.gGrabacion
                    ' Inicia la captura de datos
                    subGrabacionInstIniciaAdq(clsError)
            End Select

        End If

        ' In demand mode the timers do the work, and the activity timer also drives the blinking
        ' status icon. That icon blinks only in this mode, because nothing else starts the timer.
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuDemanda Then
            ' Inicia a automático en modo igual de demanda adaptativa
            ' NO LO NECESITA
            tmrAdquisicionDemandaTemporizadorActividad.Start()
            tmrAdquisicionDemandaActivaTareas.Enabled = True
        End If


        ' Errors from the device start are gathered in clsError and shown once. The state is set
        ' back to stopped so the menus allow a new start.
        If clsError.proHayErrores Then
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuPara_Adquisicion
            subAdquisicionAjustaEstado()
            Dim fm As New frmError
            fm.enuMuestraError(CONST_ERROR_2, clsError)
        End If

    End Sub


    ''' <summary>
    ''' Inicia la grabación de datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionGraba()
        Dim clsError As New clsError

        Dim intNumFormulario As Int16

        ' Cambia de estado
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuGraba_Adquisicion
        ' Ajusta los botones y menus
        subAdquisicionAjustaEstado()

        ' Muestra en el log
        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Graba-" & _clsAdquisicion.proModoTexto)

        ' Inicia los gráficos en todas las ventanas activas
        For intNumFormulario = 0 To MdiChildren.Length - 1 Step 1
            If TypeOf (MdiChildren(intNumFormulario)) Is frmHijoAdquisicion Then
                CType(MdiChildren(intNumFormulario), frmHijoAdquisicion).subVisualizaIniciaGraficos()
            End If
        Next

        ' Activa las tareas de adquisición
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuInstantaneo Then
            ' Modo instantaneo y grabación
            Select Case _clsAdquisicion.proDispositivoActual.proTipo
                ' The recording device has no case here. Its record command is hidden by
                ' subAdquisicionCambiaDispositivo, so this path is only reached with USB or
                ' serial.
                Case clsDispositivo.enuTipo.gUSBDRV
                    ' Inicia la captura de datos
                    subUSBDRVInstIniciaAdq(clsError)
                Case clsDispositivo.enuTipo.gSerie
                    ' Inicia la captura de datos
                    subSerieInstIniciaAdq(clsError)
            End Select
        End If

        ' V1.1-20090503-Revisión-Adquisición Demanda
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuDemanda Then
            ' Inicia a automático en modo igual de demanda adaptativa
            ' NO LO NECESITA
            tmrAdquisicionDemandaTemporizadorActividad.Start()
            tmrAdquisicionDemandaActivaTareas.Enabled = True
        End If

        ' On failure the state returns to stopped before the error window is shown, so the
        ' controls match the real state.
        If clsError.proHayErrores Then
            _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuPara_Adquisicion
            subAdquisicionAjustaEstado()
            Dim fm As New frmError
            fm.enuMuestraError(CONST_ERROR_4, clsError)
        End If
    End Sub

    ''' <summary>
    ''' Para la adquisición de datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionPara()

        Dim clsError As New clsError

        ' The flag is cleared on every stop and set only when stopping from the record state. It
        ' must be read before proEstado is overwritten below, or the record state is lost.
        _blnAdquisicionFinGrabacion = False


        ' Lo sabemos porque el estado ajustado en el anterior ciclo era de enuGraba_Adquisicion
        If _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuGraba_Adquisicion Then
            _blnAdquisicionFinGrabacion = True
        End If

        ' Cambia de estado
        _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuPara_Adquisicion
        ' Ajusta los botones y menus
        subAdquisicionAjustaEstado()

        ' Muestra en el log
        _clsAdquisicion.subLogEntradaLinea(_clsAdquisicion.proModoTexto & "-Para-" & _clsAdquisicion.proModoTexto)


        ' Desactiva las tareas de adquisición
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuInstantaneo Then
            ' Each device type has its own stop routine. A type with no case is left running.
            Select Case _clsAdquisicion.proDispositivoActual.proTipo
                Case clsDispositivo.enuTipo.gUSBDRV
                    subUSBDRVInstParaAdq(clsError)
                Case clsDispositivo.enuTipo.gGrabacion
                    subGrabacionInstParaAdq(clsError)
                Case clsDispositivo.enuTipo.gSerie
                    subSerieInstParaAdq(clsError)
            End Select
        End If

        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuDemanda Then
            ' Para tareas continuas demanda
            tmrAdquisicionDemandaTemporizadorActividad.Stop()
            ' The recording device's reader is stopped as in instantaneous mode, so it releases the .DAT.
            If _clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.gGrabacion Then subGrabacionInstParaAdq(clsError)
            If tmrAdquisicionDemandaActivaTareas.Enabled Then
                tmrAdquisicionDemandaActivaTareas.Enabled = False
            End If
        End If

        ' The state is already stopped at this point, so only the error is shown.
        If clsError.proHayErrores Then
            Dim fm As New frmError
            fm.enuMuestraError(CONST_ERROR_3, clsError)
        End If

    End Sub


    ''' <summary>
    ''' Gestiona la selección del menú de propiedades
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionPropiedades()
        ' Muestra las propiedades del dispositivo actual
        If _clsAdquisicion.proModo <> clsAdquisicion.enuModo.enuDemanda Then
            _clsAdquisicion.proDispositivoActual.subPropiedades(clsDispositivo.enuPropiedadesPermisos.gInstantaneo)
        Else
            _clsAdquisicion.proDispositivoActual.subPropiedades(clsDispositivo.enuPropiedadesPermisos.gDemanda)
        End If
        ' Ajusta la configuración del modo si dispositivo sea grabación
        If _clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.gGrabacion Then
            subAdquisicionCambiaModo(_clsAdquisicion.proDispositivoGrabacion.proModo)
        End If
        ' Actualiza botones y menus para cambios configuración
        subAdquisicionAjustaEstado()
        ' Mensaje
        _clsAdquisicion.subLogEntradaLinea("Modifica propiedades")
    End Sub

    ''' <summary>
    ''' Gestiona el cambio de modo instantaneo/demanda
    ''' </summary>
    ''' <param name="enuModo">Modo al que cambiar</param>
    ''' <remarks></remarks>
    Private Sub subAdquisicionCambiaModo(ByVal enuModo As clsAdquisicion.enuModo)
        ' The status bar is rebuilt from the same label fields each time. Instant mode shows the
        ' maximum and real sample counts, and demand mode shows the next-data label instead.
        Select Case enuModo

            Case clsAdquisicion.enuModo.enuInstantaneo
                ' Modo instantaneo
                ' Código de imagen
                tsslAdquisicionModo.ImageIndex = 51
                ' Activa el modo instantaneo
                mnuAdqModoInstantaneo.Checked = True
                mnuAdqModoDemanda.Checked = False

                ' Activa la barra de estado
                ssBarraEstado.Items.Clear()
                ssBarraEstado.Items.AddRange(New ToolStripItem() {tsslAdquisicionModo, tsslAdquisicionDispositivo, _
                                                                  tsslAdquisicionEstado, tsslAdquisicionInstantaneoMuestrasMaximas, _
                                                                  tsslAdquisicionInstantaneoMuestrasReales, _
                                                                  tsslMensajes})

                cmdtbAdqGraba.Visible = True
                mnuAdqGraba.Visible = True

            Case clsAdquisicion.enuModo.enuDemanda
                ' Modo demanda
                ' Código de imagen
                tsslAdquisicionModo.ImageIndex = 50

                ' Activa el modo demanda
                mnuAdqModoInstantaneo.Checked = False
                mnuAdqModoDemanda.Checked = True
                ' Activa la Barra de estado
                ssBarraEstado.Items.Clear()
                ssBarraEstado.Items.AddRange(New ToolStripItem() {tsslAdquisicionModo, tsslAdquisicionDispositivo, tsslAdquisicionEstado, _
                    tsslAdquisicionDemamandaProximoDato, _
                    tsslMensajes})
                ' Recording is not offered in demand mode. subAdquisicionCambiaDispositivo applies
                ' the same rule after its own settings.
                cmdtbAdqGraba.Visible = False
                mnuAdqGraba.Visible = False

        End Select

        ' Asigna el modo
        _clsAdquisicion.proModo = enuModo
        ' Actualiza el tooltip con la imagen
        tsslAdquisicionModo.ToolTipText = "Adquisición: Modo " & _clsAdquisicion.proModoTexto
        ' Actualiza el log
        _clsAdquisicion.subLogEntradaLinea("Modifica Modo " & _clsAdquisicion.proModoTexto)
    End Sub

    ''' <summary>
    ''' Gestiona el cambio de tipo de dispositivo
    ''' </summary>
    ''' <param name="enuDispositivo">Dispositivo al que cambiar</param>
    ''' <remarks></remarks>
    Private Sub subAdquisicionCambiaDispositivo(ByVal enuDispositivo As clsDispositivo.enuTipo)
        ' Besides updating the menu checks, each case makes the matching device current in
        ' _clsAdquisicion.
        Select Case enuDispositivo
            Case clsDispositivo.enuTipo.gGrabacion

                mnuAdqDispositivoGrabacion.Checked = True
                mnuAdqDispositivoSerie.Checked = False
                mnuAdqDispositivoUSBDRV.Checked = False

                _clsAdquisicion.subDispositivoActualFijaGrabacion()
                tsslAdquisicionDispositivo.ImageIndex = 46

                ' Caracteristicas no validas para grabacion
                mnuAdqDispositivoTest.Visible = False
                ' Test, record and mode selection are not available for a recording device.
                mnuAdqGraba.Visible = False
                cmdtbAdqGraba.Visible = False
                mnuAdqModo.Visible = False

                ' Modifica el visible de los botones de navegación Adelante-Atras
                If _clsAdquisicion.proDispositivoGrabacion.proModoEjecucion = clsDispositivoGrabacion.enuModoEjecucion.enuReproduceAuto Then
                    ' Reproducción automática
                    cmdtbAdqNavAtrasX.Visible = False
                    cmdtbAdqNavAtras.Visible = False
                    cmdtbAdqNavDelante.Visible = False
                    cmdtbAdqNavDelanteX.Visible = False
                Else
                    cmdtbAdqNavAtrasX.Visible = True
                    cmdtbAdqNavAtras.Visible = True
                    cmdtbAdqNavDelante.Visible = True
                    cmdtbAdqNavDelanteX.Visible = True
                End If


            Case clsDispositivo.enuTipo.gSerie

                mnuAdqDispositivoGrabacion.Checked = False
                mnuAdqDispositivoSerie.Checked = True
                mnuAdqDispositivoUSBDRV.Checked = False

                _clsAdquisicion.subDispositivoActualFijaSerie()
                tsslAdquisicionDispositivo.ImageIndex = 48

                ' Caracteristicas válidas para serie
                mnuAdqDispositivoTest.Visible = True
                mnuAdqGraba.Visible = True
                cmdtbAdqGraba.Visible = True
                mnuAdqModo.Visible = True
                ' Oculta los botones de no grabación
                cmdtbAdqNavAtrasX.Visible = False
                cmdtbAdqNavAtras.Visible = False
                cmdtbAdqNavDelante.Visible = False
                cmdtbAdqNavDelanteX.Visible = False

            Case clsDispositivo.enuTipo.gUSBDRV

                mnuAdqDispositivoGrabacion.Checked = False
                mnuAdqDispositivoSerie.Checked = False
                mnuAdqDispositivoUSBDRV.Checked = True

                _clsAdquisicion.subDispositivoActualFijaUSBDRV()
                tsslAdquisicionDispositivo.ImageIndex = 45

                ' Caracteristicas válidas USB
                ' 19/01/2024 V1.5 Se activa
                mnuAdqDispositivoTest.Visible = True
                mnuAdqGraba.Visible = True
                cmdtbAdqGraba.Visible = True
                mnuAdqModo.Visible = True

                ' Oculta los botones de no grabación
                cmdtbAdqNavAtrasX.Visible = False
                cmdtbAdqNavAtras.Visible = False
                cmdtbAdqNavDelante.Visible = False
                cmdtbAdqNavDelanteX.Visible = False

        End Select

        ' Modifica los visibles si el modo es demanda
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuDemanda Then
            mnuAdqGraba.Visible = False
            cmdtbAdqGraba.Visible = False
        End If

        ' Tooltip
        tsslAdquisicionDispositivo.ToolTipText = "Adquisición: Dispositivo " & _clsAdquisicion.proDispositivoActualTexto

        ' V1.1-20081126-ESCALATEMPORAL
        ' Muestra las máximas
        tsslAdquisicionInstantaneoMuestrasMaximas.Text = _
            _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas & " M/" & _
            _clsAdquisicion.proEscalaTemporalAcronimoActual

        ' Log
        _clsAdquisicion.subLogEntradaLinea("Modifica Dispositivo " & _clsAdquisicion.proDispositivoActualTexto)
    End Sub

    ''' <summary>
    ''' Muestra las grabaciones del dispositivo actual
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionGrabaciones()
        Dim clsError As New clsError
        ' Realiza la búsqueda
        _clsAdquisicion.subGrabaciones(clsError)
        If clsError.proHayErrores Then
            ' Muestra los errores en el log
            _clsAdquisicion.subLogEntradaLinea("Grabaciones " & clsError.proTextoMensajes)
            Dim fm As New frmError
            fm.enuMuestraError(CONST_ERROR_1, clsError)
        End If
    End Sub

    ''' <summary>
    ''' Muestra la ventana del Test de dispositivos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subAdquisicionDispositivosTest()
        Dim clsError As New clsError

        ' Realiza la prueba
        _clsAdquisicion.proDispositivoActual.subDispositivoTest(clsError, Me)
        If clsError.proHayErrores Then
            ' Muestra los errores en el log
            _clsAdquisicion.subLogEntradaLinea("Dispositivos Test " & clsError.proTextoMensajes)
            Dim fm As New frmError
            fm.enuMuestraError(CONST_ERROR_5, clsError)
        End If
    End Sub

    ''' <summary>
    ''' Graba una línea de datos en el fichero indicado
    ''' </summary>
    ''' <param name="intNumeroFichero">Numero de Fichero</param>
    ''' <param name="udtInstDatoBuffer">Registro de datos a grabar</param>
    ''' <remarks></remarks>
    Private Sub subAdquisicionGrabaDato(ByVal intNumeroFichero As Integer, ByRef udtInstDatoBuffer As clsAdquisicion.udtDatoBuffer)

        Dim intDato As Integer

        Dim strLinea As String

        ' Formatea la cadena
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.enuInstantaneo Then
            strLinea = udtInstDatoBuffer.intTiempo.ToString & ";"
        Else
            strLinea = udtInstDatoBuffer.dtmFecha.ToString("dd/MM/yyyy HH:mm:ss") & ";"
        End If


        ' Both arrays must not be Nothing, or .Length fails. An empty array adds no fields.
        For intDato = 0 To udtInstDatoBuffer.sngValores.Length - 1
            strLinea = strLinea & udtInstDatoBuffer.sngValores(intDato).ToString & ";"
        Next

        For intDato = 0 To udtInstDatoBuffer.shtValores.Length - 1
            strLinea = strLinea & udtInstDatoBuffer.shtValores(intDato).ToString & ";"
        Next

        ' intNumeroFichero must be a file number already opened for output. PrintLine adds the
        ' line end.
        PrintLine(intNumeroFichero, strLinea)

    End Sub


#End Region

#Region "Tareas-Eventos"

    ''' <summary>
    ''' Hace tareas de temporización para la adquisición
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrAdquisicionDemandaTemporizadorActividad_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAdquisicionDemandaTemporizadorActividad.Tick

        ' Comprueba la licencia
        If Not gblnLicenciaAdquisicionDisponible Then
            Exit Sub
        End If

        ' Si la adquisición no está parada hace intermitente el indicador de estado
        If _clsAdquisicion.proEstado <> clsAdquisicion.enuEstado.enuPara_Adquisicion Then
            ' Each tick alternates between the state icon and no icon (-1), so one full blink
            ' takes two ticks.
            If _blnAdquisicionTemporizadorIntermito Then
                If _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuInicia_Adquisicion Then
                    tsslAdquisicionEstado.ImageIndex = 14
                End If

                If _clsAdquisicion.proEstado = clsAdquisicion.enuEstado.enuGraba_Adquisicion Then
                    tsslAdquisicionEstado.ImageIndex = 15
                End If
            Else
                tsslAdquisicionEstado.ImageIndex = -1
            End If
            _blnAdquisicionTemporizadorIntermito = Not _blnAdquisicionTemporizadorIntermito
        End If

    End Sub

    ''' <summary>
    ''' Temporizador de inicio automático
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmrAdquisicionAutoInicioActiva_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAdquisicionAutoInicioActiva.Tick

        ' PARA-->Inicia-->GraBA
        ' GraBA-->Para-->Inicia
        ' Inicia-->GraBA-->Para
        ' PARA-->Inicia-->GraBA
        Me.tmrAdquisicionAutoInicioActiva.Enabled = False
        ' proAutoInicioEstado selects which transition runs. Any state outside these three does
        ' nothing, and the timer stays off.
        Select Case _clsAdquisicion.proAutoInicioEstado
            Case clsAdquisicion.enuEstado.enuGraba_Adquisicion
                subAdquisicionGraba()
            Case clsAdquisicion.enuEstado.enuInicia_Adquisicion
                subAdquisicionInicia()
            Case clsAdquisicion.enuEstado.enuPara_Adquisicion
                subAdquisicionPara()
        End Select

    End Sub

#End Region

End Class
