' Runs a test window for one USB acquisition device. It shows the device's identity, lets the user
' pick a command, and sends it. Analog measurement and digital-input reading start a continuous
' run, in which device events draw each sample on a dynamic graph until the user stops it. The
' other commands are sent once. The window state in _enuTestEstado (stopped or started) decides
' which menus and buttons are enabled, and whether the window may close. _shtComado and
' _shtNumeroTrazos are set on start and read by the per-sample handler.
' subInvocacionDespuesConstructor must run before anything else, because every other method uses
' the device and graph it sets up.
Option Explicit On

Imports V15_LibClasesVB
Imports V15_LibClasesVB.clsError
Imports V15_LibClasesVB.modModuloGeneral

Partial Public Class frmDispositivoUSBDRVTest
    Inherits System.Windows.Forms.Form

#Region " Inicializaciones "

    ''' <summary>
    ''' Hooks the form to the caller's device object and prepares the window. The combos are filled
    ''' before subAjustaValoresDefecto can select values in them. The graph is built after that,
    ''' because its X axis takes its scale type and title from the selected time scale. Handlers are
    ''' attached last, after subInstAdd, so no sample event arrives before the graph and state
    ''' exist.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsDispositivoUSBDRV As clsDispositivoUSBDRV, ByRef clsError As clsError)

        _clsDispositivoUSBDRV = clsDispositivoUSBDRV

        lblDispositivoUSBPID.Text = _clsDispositivoUSBDRV.proMatchPID
        lblDispositivoUSBVID.Text = _clsDispositivoUSBDRV.proMatchVID
        lblDispositivoUSBInstancia.Text = CStr(_clsDispositivoUSBDRV.proInstancia)
        lblDispositivoUSBHardware.Text = _clsDispositivoUSBDRV.proHardwareTexto

        mnuArcSalir.Image = _clsDispositivoUSBDRV.proAdquisicion.proImagenes.proImgIcono16(clsImagenes.enuIconos16.gCancelar)
        mnuTestInicia.Image = _clsDispositivoUSBDRV.proAdquisicion.proImagenes.proImgIcono16(clsImagenes.enuIconos16.gInica)
        mnuTestPara.Image = _clsDispositivoUSBDRV.proAdquisicion.proImagenes.proImgIcono16(clsImagenes.enuIconos16.gPara)

        tsBarraHerramientas.ImageList = _clsDispositivoUSBDRV.proAdquisicion.proImagenes.proListaImagenes16
        tsbSalir.ImageIndex = clsImagenes.enuIconos16.gCancelar
        tsbEjecucionInicia.ImageIndex = clsImagenes.enuIconos16.gInica
        tsbEjecucionPara.ImageIndex = clsImagenes.enuIconos16.gPara
        tsbVisualizaPropiedades.ImageIndex = clsImagenes.enuIconos16.gPropiedades

        Call subAjustaValoresCombos(clsError)
        Call subAjustaValoresDefecto(clsError)
        Call subVisualizacionCreaGrafico(clsError)

        ' The window always opens stopped, so the menus and toolbar start with Start enabled and
        ' Stop disabled.
        _enuTestEstado = enuTestEstado.gParado
        Call subVisualizacionAjustaEstado(clsError)

        Call subAjustaComandosDisponibles()

        Call _clsDispositivoUSBDRV.subInstAdd(clsError)

        AddHandler _clsDispositivoUSBDRV.evtInstProximoDato, AddressOf evtInstProximoDato
        AddHandler _clsDispositivoUSBDRV.evtInstUnidadTiempo, AddressOf evtInstUnidadTemporal

    End Sub
#End Region


#Region " Visualización del Formulario"

#Region "Menúes y Validaciones "


    ''' <summary>
    ''' Closes only while stopped. During a run the call does nothing, and the Closing handler
    ''' cancels any other close attempt as well.
    ''' </summary>
    Private Sub subSalir(ByRef clsError As clsError)
        Try
            If _enuTestEstado = enuTestEstado.gParado Then
                Me.Close()
            End If

        Catch ex As Exception
            clsError.subAnadeMensaje("frmDisUSBDRVTest subSalir" & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the option lists. Entries written as "[nn] text" carry their number in brackets, and
    ''' the rest of the form reads that number back as the selected id and converts it with CShort
    ''' or CInt. For example, "[00010] 10 M" gives 10 samples per unit.
    ''' </summary>
    Private Sub subAjustaValoresCombos(ByRef clsError As clsError)
        Dim intIndice1 As Short

        With cntEscalaTemporal
            .Items.Clear()
            .Items.Add("[00] Segundos")
            .Items.Add("[01] Minutos ")
            .Items.Add("[02] Horas   ")
            .Items.Add("[03] Días    ")
        End With

        With cntCanalBase
            .Items.Clear()
            ' Base channel ids run from 0 to 21. The channel count (next block) runs from 1 to 16.
            For intIndice1 = 0 To 21 Step 1
                .subAddItem(CStr(intIndice1), "Canal " & intIndice1.ToString)
            Next intIndice1
        End With

        With cntNumeroCanales
            .Items.Clear()
            For intIndice1 = 1 To 16 Step 1
                .subAddItem(CStr(intIndice1), intIndice1.ToString)
            Next intIndice1
        End With

        With cntMuestras
            .Items.Clear()
            .Items.Add("[00001] 1 M")
            .Items.Add("[00005] 5 M")
            .Items.Add("[00010] 10 M")
            .Items.Add("[00050] 50 M")
            .Items.Add("[00100] 100 M")
            .Items.Add("[00200] 200 M")
            .Items.Add("[00500] 500 M")
            .Items.Add("[01000] 1000 M")
        End With

        With cntTipoMensajeLinea1
            .Items.Clear()
            .Items.Add("[0] Fijo")
            .Items.Add("[1] Móvil")

        End With
        With cntTipoMensajeLinea2
            .Items.Clear()
            .Items.Add("[0] Fijo")
            .Items.Add("[1] Móvil")

        End With

        With cntTiempoLinea1
            .Items.Clear()
        End With
        With cntTiempoLinea2
            .Items.Clear()
        End With

        ' The line-time lists hold bare numbers from 1 to 60, because their text, not an id, is
        ' converted with CInt when messages are sent.
        For intIndice1 = 1 To 60 Step 1
            cntTiempoLinea1.Items.Add(intIndice1.ToString)
            cntTiempoLinea2.Items.Add(intIndice1.ToString)
        Next

        ' All eight digital inputs start checked, so a digital read draws eight traces unless the
        ' user clears some.
        chkEntDigCa0.Checked = True
        chkEntDigCa1.Checked = True
        chkEntDigCa2.Checked = True
        chkEntDigCa3.Checked = True
        chkEntDigCa4.Checked = True
        chkEntDigCa5.Checked = True
        chkEntDigCa6.Checked = True
        chkEntDigCa7.Checked = True
    End Sub

    ''' <summary>
    ''' Rebuilds the command list for the device's hardware type. The plain type offers LCD, RAM,
    ''' digital and analog commands. The channel variant offers only the two RAM commands and analog
    ''' measurement. Any other hardware type leaves the list empty.
    ''' </summary>
    Private Sub subAjustaComandosDisponibles()

        cntComando.Items.Clear()
        Select Case _clsDispositivoUSBDRV.proHardware
            Case clsDispositivoUSBDRV.enuHardware.gBasico
                cntComando.subAddItem(CStr(clsDispositivoUSBDRV.enuComandos.gLCDEscribeTexto), "Escritura LCD")
                cntComando.subAddItem(CStr(clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre), "Lectura Buffer Libre")
                cntComando.subAddItem(CStr(clsDispositivoUSBDRV.enuComandos.gEscribeRAMLibre), "Escritura buffer libre")
                cntComando.subAddItem(CStr(clsDispositivoUSBDRV.enuComandos.gSalidaDigital), "Salidas Digitales")
                cntComando.subAddItem(CStr(CInt(clsDispositivoUSBDRV.enuComandos.gEntradaDigital)), "Entradas Digitales")
                cntComando.subAddItem(CStr(CInt(clsDispositivoUSBDRV.enuComandos.gMedida)), "Entradas Analógicas")
                cntComando.subAddItem(CStr(CInt(clsDispositivoUSBDRV.enuComandos.gLCDEscribeMensajes)), "Actualiza los mensajes del LCD")
                cntComando.subIdFija(CShort(clsDispositivoUSBDRV.enuComandos.gMedida))
                cntComando.SelectedIndex = 0

                cntCanalBase.Enabled = True
                cntNumeroCanales.Enabled = True
            Case clsDispositivoUSBDRV.enuHardware.gBasicoCanales
                cntComando.subAddItem(CStr(clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre), "Lectura Buffer Libre")
                cntComando.subAddItem(CStr(clsDispositivoUSBDRV.enuComandos.gEscribeRAMLibre), "Escritura buffer libre")
                cntComando.subAddItem(CStr(CInt(clsDispositivoUSBDRV.enuComandos.gMedida)), "Entradas Analógicas")
                cntComando.subIdFija(CShort(clsDispositivoUSBDRV.enuComandos.gMedida))
                cntCanalBase.SelectedIndex = 0
                cntNumeroCanales.subIdFija(CShort(clsDispositivoUSBDRV.enuComandos.gMedida))

                cntCanalBase.Enabled = True
                cntNumeroCanales.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Sets or clears one bit of the digital output mask that is sent as the single data byte of
    ''' the digital-output command. For channel 3, 2^3 = 8: checking ORs in 8, and unchecking ANDs
    ''' with Not 8, leaving every other bit unchanged.
    ''' </summary>
    Private Sub subAjustaBitSalidaDigital(ByVal chkSalidaCheck As CheckBox, ByVal shtCanal As Short)

        If chkSalidaCheck.Checked = True Then
            _intSalidaDigital = _intSalidaDigital Or CLng(2 ^ shtCanal)
        Else
            _intSalidaDigital = _intSalidaDigital And Not CLng(2 ^ shtCanal)
        End If
    End Sub

    ''' <summary>
    ''' Checks that a buffer text box holds a hexadecimal number by parsing it with the "&amp;h"
    ''' prefix. Valid text is upper-cased, for example "1f" becomes "1F". Invalid text shows the
    ''' error window and is reset to "00".
    ''' </summary>
    Private Sub subTestaDatoBuffer(ByVal txtValorBuffer As TextBox)
        Dim intValor As Integer
        Try
            intValor = CInt("&h" & txtValorBuffer.Text)
            txtValorBuffer.Text = txtValorBuffer.Text.ToUpper

        Catch ex As Exception
            Dim frmError As New frmError
            frmError.enuMuestraError(CONST_ERROR_3, ex)
            txtValorBuffer.Text = "00"
        End Try


    End Sub

    ''' <summary>
    ''' Counts the checked digital inputs, giving 0 to 8. The count sets how many traces a digital
    ''' read draws, and it must match how many values evtInstProximoDato packs per sample.
    ''' </summary>
    Private Function intNumeroEntradasDigitalesActivas() As Integer

        intNumeroEntradasDigitalesActivas = 0
        Select Case chkEntDigCa0.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
        Select Case chkEntDigCa1.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
        Select Case chkEntDigCa2.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
        Select Case chkEntDigCa3.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
        Select Case chkEntDigCa4.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
        Select Case chkEntDigCa5.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
        Select Case chkEntDigCa6.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
        Select Case chkEntDigCa7.Checked
            Case True
                intNumeroEntradasDigitalesActivas += 1
        End Select
    End Function

#End Region

#Region "Gráfico de medida"

    ''' <summary>
    ''' Creates the dynamic graph inside pGrafico, white on black. The Y axis is titled for voltage
    ''' and runs from 0 to 5 in 5 units, so the dashed grid marks each volt. The X axis starts at 0
    ''' and uses the selected time scale.
    ''' </summary>
    Private Sub subVisualizacionCreaGrafico(ByRef clsError As clsError)
        _clsGrafico = New clsGrafico(clsError, _clsDispositivoUSBDRV.proAdquisicion.proImagenes, pGrafico, clsGrafico.enuTipo.gDinamico, 0, 0, 1, 1, True)
        With _clsGrafico
            .proTitulo = " "
            .proTrazoGuardaValores = False
            .proMensajesErrores = False

            .proTituloColor = System.Drawing.Color.White
            .proFondoColor = System.Drawing.Color.Black

            .proDibujoLibreProfundidad = 2
            .proPintadoZonaTrazosMarco = True
            .proPintadoZonaTrazosMarcoColor = System.Drawing.Color.White

            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = CShort(cntEscalaTemporal.strIdSelecionado)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = cntEscalaTemporal.proTextoItem
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = System.Drawing.Color.White
            .proEjeFondoColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = System.Drawing.Color.Black
            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesX, 0) = System.Drawing.Color.White
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = System.Drawing.Color.White
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = System.Drawing.Color.White
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Voltaje"
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 0) = System.Drawing.Color.White
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = System.Drawing.Color.White
            .proEjeUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeFondoColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = System.Drawing.Color.Black
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = System.Drawing.Color.White
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = System.Drawing.Color.White
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

            ' A single yellow trace lets the empty graph paint before any test.
            ' subVisualizacionCreaTrazos removes it and adds one trace per channel when a run
            ' starts.
            Call .subTrazoAnade(clsError, clrNumeroColor(enuColores.gYELLOW), clsGraficoTrazo.enuTipo.gLinea, clrNumeroColor(enuColores.gYELLOW), True, 5, 1.0, 1.0, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorIzquierda)

            Call .subPintaActualiza(clsError)
        End With
    End Sub

    ''' <summary>
    ''' Replaces the graph's traces to match the command about to run. Analog measurement gets one
    ''' trace per selected channel, and digital input gets one per checked input. For any other
    ''' command _shtNumeroTrazos keeps its previous value.
    ''' </summary>
    Private Sub subVisualizacionCreaTrazos(ByRef clsError As clsError)
        Dim intIndice As Integer
        With _clsGrafico

            If _clsDispositivoUSBDRV.proHardware = clsDispositivoUSBDRV.enuHardware.gBasico Then
                Select Case _shtComado
                    Case clsDispositivoUSBDRV.enuComandos.gMedida
                        _shtNumeroTrazos = CShort(cntNumeroCanales.strIdSelecionado)
                    Case clsDispositivoUSBDRV.enuComandos.gEntradaDigital
                        _shtNumeroTrazos = CShort(intNumeroEntradasDigitalesActivas())
                End Select
            Else
                Select Case _shtComado
                    Case clsDispositivoUSBDRV.enuComandos.gMedida
                        _shtNumeroTrazos = CShort(cntNumeroCanales.strIdSelecionado)
                    Case clsDispositivoUSBDRV.enuComandos.gEntradaDigital
                        _shtNumeroTrazos = CShort(intNumeroEntradasDigitalesActivas())
                End Select
            End If
            Call clsError.subBorraMensajesError()

            ' Traces are removed one call at a time until subTrazoBorra reports an error. That
            ' error ends the loop and is cleared just after, so it does not reach the caller.
            Do
                Call .subTrazoBorra(clsError) ' Porque el borrado de alguno de los trazos genera evento de repintado y a dejado datos dibujados
            Loop Until clsError.proHayErrores

            Call clsError.subBorraMensajesError()
            ' Trace colours come from clrNumeroColor by trace index, so channel k keeps the same
            ' colour in every run.
            For intIndice = 0 To _shtNumeroTrazos - 1 Step 1
                Call .subTrazoAnade(clsError, clrNumeroColor(intIndice), clsGraficoTrazo.enuTipo.gLinea, clrNumeroColor(intIndice), True, 5, 2, 1.0, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorIzquierda)
            Next intIndice
            ' The samples-per-unit buffer size comes from the selected sample option. The X origin
            ' goes back to 0 before the buffer is reset and the graph repainted, so each run draws
            ' from the left edge.
            .proBufferMuestrasUnidad = CShort(cntMuestras.strIdSelecionado)
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0

            Call .subBufferInicializa(clsError)
            Call .subPintaActualiza(clsError)

        End With
    End Sub
    ''' <summary>
    ''' Does nothing if no graph exists. Otherwise it frees the graph's memory and drops the
    ''' reference, so later calls that check for Nothing skip it.
    ''' </summary>
    Private Sub subVisualizacionBorraGrafico(ByRef clsError As clsError)
        If IsNothing(_clsGrafico) Then
            Return
        Else
            Call _clsGrafico.subLiberaMemoria(clsError)
            _clsGrafico = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Repaints the graph if it exists. pGrafico can resize before a graph is created, hence the
    ''' Nothing check.
    ''' </summary>
    Private Sub subVisualizacionActualiza(ByRef clsError As clsError)
        If IsNothing(_clsGrafico) Then
            Return
        Else
            Call _clsGrafico.subPintaActualiza(clsError)
        End If
    End Sub

    ''' <summary>
    ''' Syncs menus and toolbar with the run state. While started, only Stop is enabled and the
    ''' properties panel is hidden. When stopped, everything except Stop is enabled, and the panel
    ''' follows the toggle button's checked state. The parameter groups are then refreshed for the
    ''' selected command.
    ''' </summary>
    Private Sub subVisualizacionAjustaEstado(ByRef clsError As clsError)
        Select Case _enuTestEstado
            Case enuTestEstado.gIniciado
                pPropiedades.Visible = False
                mnuArcSalir.Enabled = False
                mnuTestInicia.Enabled = False
                mnuTestPara.Enabled = True
                tsbSalir.Enabled = False
                tsbEjecucionInicia.Enabled = False
                tsbEjecucionPara.Enabled = True
                tsbVisualizaPropiedades.Enabled = False
            Case enuTestEstado.gParado
                pPropiedades.Visible = tsbVisualizaPropiedades.Checked
                mnuArcSalir.Enabled = True
                mnuTestInicia.Enabled = True
                mnuTestPara.Enabled = False
                tsbSalir.Enabled = True
                tsbEjecucionInicia.Enabled = True
                tsbEjecucionPara.Enabled = False
                tsbVisualizaPropiedades.Enabled = True
        End Select
        Call subVisualizacionAjustaParametrosEjecucion()
    End Sub

    ''' <summary>
    ''' Enables the one parameter group that belongs to the selected command and disables the
    ''' others. Both RAM commands share the loose-bytes group. With no command selected, the groups
    ''' keep their current state.
    ''' </summary>
    Private Sub subVisualizacionAjustaParametrosEjecucion()
        If cntComando.strIdSelecionado = "" Then

        Else
            Select Case CInt(cntComando.strIdSelecionado)
                Case clsDispositivoUSBDRV.enuComandos.gEntradaDigital
                    gbEntradasDigitales.Enabled = True
                    gbSalidasDigitales.Enabled = False
                    gbEntradasAnalogicas.Enabled = False
                    gbBytesSueltos.Enabled = False
                    gbLCD.Enabled = False
                    gbLCDMensajes.Enabled = False
                Case clsDispositivoUSBDRV.enuComandos.gSalidaDigital
                    gbEntradasDigitales.Enabled = False
                    gbSalidasDigitales.Enabled = True
                    gbEntradasAnalogicas.Enabled = False
                    gbBytesSueltos.Enabled = False
                    gbLCD.Enabled = False
                    gbLCDMensajes.Enabled = False
                Case clsDispositivoUSBDRV.enuComandos.gMedida
                    gbEntradasDigitales.Enabled = False
                    gbSalidasDigitales.Enabled = False
                    gbEntradasAnalogicas.Enabled = True
                    gbBytesSueltos.Enabled = False
                    gbLCD.Enabled = False
                    gbLCDMensajes.Enabled = False
                Case clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre
                    gbEntradasDigitales.Enabled = False
                    gbSalidasDigitales.Enabled = False
                    gbEntradasAnalogicas.Enabled = False
                    gbBytesSueltos.Enabled = True
                    gbLCD.Enabled = False
                    gbLCDMensajes.Enabled = False
                Case clsDispositivoUSBDRV.enuComandos.gEscribeRAMLibre
                    gbEntradasDigitales.Enabled = False
                    gbSalidasDigitales.Enabled = False
                    gbEntradasAnalogicas.Enabled = False
                    gbBytesSueltos.Enabled = True
                    gbLCD.Enabled = False
                    gbLCDMensajes.Enabled = False
                Case clsDispositivoUSBDRV.enuComandos.gLCDEscribeTexto
                    gbEntradasDigitales.Enabled = False
                    gbSalidasDigitales.Enabled = False
                    gbEntradasAnalogicas.Enabled = False
                    gbBytesSueltos.Enabled = False
                    gbLCD.Enabled = True
                    gbLCDMensajes.Enabled = False

                Case clsDispositivoUSBDRV.enuComandos.gLCDEscribeMensajes
                    gbEntradasDigitales.Enabled = False
                    gbSalidasDigitales.Enabled = False
                    gbEntradasAnalogicas.Enabled = False
                    gbBytesSueltos.Enabled = False
                    gbLCD.Enabled = False
                    gbLCDMensajes.Enabled = True
            End Select
        End If
    End Sub
#End Region

#End Region

#Region " Instrumentación "

#Region "Ejecución"


    ''' <summary>
    ''' Valores de los combos al abrir la ventana: los del dispositivo (escala, muestras, canal
    ''' base y número de canales), mensajes fijos y el primer tiempo.
    ''' </summary>
    Private Sub subAjustaValoresDefecto(ByRef clsError As clsError)
        ' Each subIdFija call selects the entry whose id equals the device's stored instrument
        ' setting. The message types select "[0]" and the line times select "1".
        cntEscalaTemporal.subIdFija(_clsDispositivoUSBDRV.proInstEscalaTemporal)
        cntMuestras.subIdFija(_clsDispositivoUSBDRV.proInstMuestrasMaximas)
        cntCanalBase.subIdFija(_clsDispositivoUSBDRV.proInstCanalBase)
        cntNumeroCanales.subIdFija(_clsDispositivoUSBDRV.proInstNumeroCanales)
        cntTipoMensajeLinea1.SelectedIndex = 0
        cntTipoMensajeLinea2.SelectedIndex = 0
        cntTiempoLinea1.SelectedIndex = 0
        cntTiempoLinea2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Ejecuta el comando elegido. La medida analógica y la lectura de entradas digitales arrancan
    ''' el modo instantáneo, que pinta cada muestra hasta subEjecucionPara; el resto de comandos se
    ''' envían una vez (la lectura de la RAM rellena sus 16 bytes).
    ''' </summary>
    Private Sub subEjecucionInicia(ByRef clsError As clsError)
        ' The array order maps text box k to RAM byte k for 0 to 15, and subTestBytes relies on
        ' this in both directions.
        Dim txtBytes() As TextBox = {txtByte0, txtByte1, txtByte2, txtByte3, txtByte4, txtByte5, txtByte6, txtByte7, _
                                     txtByte8, txtByte9, txtByte10, txtByte11, txtByte12, txtByte13, txtByte14, txtByte15}
        Try
            ' The traces are rebuilt before the device is touched. A graph error therefore aborts
            ' the start with nothing sent and the state unchanged.
            _shtComado = CInt(cntComando.strIdSelecionado)
            Call subVisualizacionCreaTrazos(clsError)
            If clsError.proHayErrores Then Exit Sub

            With _clsDispositivoUSBDRV
                ' The raw selected ids go to subTestPrepara. The measurement bytes below are then
                ' read back from the device's instrument properties, not from the combos.
                .subTestPrepara(_shtComado, cntEscalaTemporal.strIdSelecionado, cntMuestras.strIdSelecionado, cntCanalBase.strIdSelecionado, cntNumeroCanales.strIdSelecionado)
                Select Case _shtComado
                    Case clsDispositivoUSBDRV.enuComandos.gMedida
                        ' The measurement frame has 3 bytes: 0, then the base channel, then the
                        ' channel count.
                        .proEmisionNumeroDatos = 3
                        .proEmisionDatos(0) = 0
                        .proEmisionDatos(1) = .proInstCanalBase
                        .proEmisionDatos(2) = .proInstNumeroCanales
                    Case clsDispositivoUSBDRV.enuComandos.gSalidaDigital
                        .proEmisionNumeroDatos = 1
                        .proEmisionDatos(0) = _intSalidaDigital
                    Case clsDispositivoUSBDRV.enuComandos.gEscribeRAMLibre
                        .subTestBytes(txtBytes, False)
                    Case clsDispositivoUSBDRV.enuComandos.gLCDEscribeTexto
                        .proEmisionNumeroDatos = 81
                        .proEmisionDatos(0) = IIf(chkLedLCD.Checked, 1, 0)
                        .subEmisionTexto(1, txtLCDLinea1.Text, 20)
                        .subEmisionTexto(21, txtLCDLinea2.Text, 20)
                        .subEmisionTexto(41, txtLCDLinea3.Text, 20)
                        .subEmisionTexto(61, txtLCDLinea4.Text, 20)
                    Case clsDispositivoUSBDRV.enuComandos.gLCDEscribeMensajes
                        .subEmisionMensajes(CInt(cntTipoMensajeLinea1.strIdSelecionado), CInt(cntTiempoLinea1.proTextoItem), _
                                            CInt(cntTipoMensajeLinea2.strIdSelecionado), CInt(cntTiempoLinea2.proTextoItem), txtTextoLinea1.Text, txtTextoLinea2.Text)
                End Select

                ' Measurement and digital input start continuous acquisition, and the state
                ' becomes started only if subInstInicia reported no error. Every other command
                ' runs once. A RAM read copies its 16 result bytes back into the text boxes only
                ' on success.
                Select Case _shtComado
                    Case clsDispositivoUSBDRV.enuComandos.gMedida, clsDispositivoUSBDRV.enuComandos.gEntradaDigital
                        Call .subInstInicia(clsError)
                        If Not clsError.proHayErrores Then _enuTestEstado = enuTestEstado.gIniciado
                    Case Else
                        Call .subEjecutaComando(clsError)
                        If _shtComado = clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre And Not clsError.proHayErrores Then .subTestBytes(txtBytes, True)
                End Select
            End With

            ' Inside the Try, so an exception or the early exit above leaves the menus in their
            ' previous state.
            Call subVisualizacionAjustaEstado(clsError)
        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERROR_2 & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stops acquisition and marks the window stopped even if subInstPara reports an error, so the
    ''' user can always leave the running state.
    ''' </summary>
    Private Sub subEjecucionPara(ByRef clsError As clsError)

        Call _clsDispositivoUSBDRV.subInstPara(clsError)
        _enuTestEstado = enuTestEstado.gParado

        Call subVisualizacionAjustaEstado(clsError)
        Call subVisualizacionAjustaParametrosEjecucion()

    End Sub

    ''' <summary>
    ''' Handles each sample raised by the device during a run. It uses the device's received
    ''' command, not _shtComado, to decide how to draw. The X position is the sample time divided by
    ''' intInstRetardoEscala. If the incoming error object already holds errors, the sample is
    ''' ignored.
    ''' </summary>
    Private Sub evtInstProximoDato(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal clsError As clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
        Dim shtIndice As Short
        Dim sngVoltsMuestra As Double

        If clsError.proHayErrores Then
            Return
        End If
        Select Case _clsDispositivoUSBDRV.proRecepcionComando
            Case clsDispositivoUSBDRV.enuComandos.gMedida
                For shtIndice = 0 To _shtNumeroTrazos - 1
                    ' Analog samples may carry fewer values than there are traces. Extra traces
                    ' are skipped for that sample instead of reading past the array.
                    If shtIndice < udtBuffer.sngValores.Length Then
                        _clsGrafico.subTrazoPintaValorDinamico(clsError, shtIndice, udtBuffer.intTiempo / _clsDispositivoUSBDRV.intInstRetardoEscala, udtBuffer.sngValores(shtIndice))
                    End If
                Next shtIndice

            Case clsDispositivoUSBDRV.enuComandos.gEntradaDigital
                ' Each digital input is drawn in its own voltage band. Math.Round(0.625, 1) gives
                ' 0.6, so input i sits at 0.6 × i volts when low and 0.5 V higher when high. For
                ' example, input 3 high is drawn at 1.8 + 0.5 = 2.3. The eight bands stay within
                ' the 0 to 5 V axis.
                sngVoltsMuestra = Math.Round(5 / 8, 1)
                ' Values are packed in order of checked inputs only, so trace k belongs to the
                ' k-th checked input, not to input k.
                shtIndice = 0
                If chkEntDigCa0.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 0 + (sngVoltsMuestra - 0.1) * (udtBuffer.shtValores(0) And 1))
                    shtIndice += 1
                End If
                If chkEntDigCa1.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 1 + (sngVoltsMuestra - 0.1) * ((udtBuffer.shtValores(0) And 2) / 2))
                    shtIndice += 1
                End If
                If chkEntDigCa2.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 2 + (sngVoltsMuestra - 0.1) * ((udtBuffer.shtValores(0) And 4) / 4))
                    shtIndice += 1
                End If
                If chkEntDigCa3.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 3 + (sngVoltsMuestra - 0.1) * ((udtBuffer.shtValores(0) And 8) / 8))
                    shtIndice += 1
                End If
                If chkEntDigCa4.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 4 + (sngVoltsMuestra - 0.1) * ((udtBuffer.shtValores(0) And 16) / 16))
                    shtIndice += 1
                End If
                If chkEntDigCa5.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 5 + (sngVoltsMuestra - 0.1) * ((udtBuffer.shtValores(0) And 32) / 32))
                    shtIndice += 1
                End If
                If chkEntDigCa6.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 6 + (sngVoltsMuestra - 0.1) * ((udtBuffer.shtValores(0) And 64) / 64))
                    shtIndice += 1
                End If
                If chkEntDigCa7.Checked = True Then
                    udtBuffer.sngValores(shtIndice) = CSng(sngVoltsMuestra * 7 + (sngVoltsMuestra - 0.1) * ((udtBuffer.shtValores(0) And 128) / 128))
                    shtIndice += 1
                End If
                For shtIndice = 0 To _shtNumeroTrazos - 1
                    _clsGrafico.subTrazoPintaValorDinamico(clsError, shtIndice, udtBuffer.intTiempo / _clsDispositivoUSBDRV.intInstRetardoEscala, udtBuffer.sngValores(shtIndice))
                Next shtIndice
        End Select

        ' Counts samples drawn since the last time-unit event. evtInstUnidadTemporal displays this
        ' count and resets it.
        _intMuestrasUnidad += 1
        ' DoEvents lets the window repaint and respond, including to Stop, while samples keep
        ' arriving.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs once per time unit of the acquisition. It shows how many samples arrived during the
    ''' unit in the status bar, then resets the counter for the next unit.
    ''' </summary>
    Private Sub evtInstUnidadTemporal(ByVal sender As Object, ByVal e As System.EventArgs)


        tsslMuestrasEscala.Text = _intMuestrasUnidad.ToString
        _intMuestrasUnidad = 0
        Application.DoEvents()

    End Sub
#End Region


#End Region

#Region "Gestión de formularios y arranques de proyecto"

    ''' <summary>
    ''' Refuses to close during a run, so acquisition can't outlive the window. When stopped, it
    ''' calls subTestRestaura on the device before the form goes.
    ''' </summary>
    Private Sub frmDispositivoUSBDRVTest_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If _enuTestEstado = enuTestEstado.gIniciado Then
            e.Cancel = True
        Else
            e.Cancel = False
            _clsDispositivoUSBDRV.subTestRestaura()
        End If
    End Sub

    ''' <summary>
    ''' Releases the handlers attached to the caller-owned device when the form is destroyed.
    ''' </summary>
    Private Sub frmDispositivoUSBDRVTest_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The device is Nothing if the form is disposed before subInvocacionDespuesConstructor
        ' ran, and then there are no handlers to remove.
        If IsNothing(_clsDispositivoUSBDRV) Then Exit Sub
        RemoveHandler _clsDispositivoUSBDRV.evtInstProximoDato, AddressOf evtInstProximoDato
        RemoveHandler _clsDispositivoUSBDRV.evtInstUnidadTiempo, AddressOf evtInstUnidadTemporal
    End Sub

    ' Mono escala el formulario (AutoScale) al cargarlo, tras el Resize, y desplaza el panel ya centrado: se centra otra vez en Load
    Private Sub frmDispositivoUSBDRVTest_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.Load

        ' Centres the properties panel horizontally at the top. For a form 801 wide and a panel
        ' 300 wide, (801 − 300) / 2 = 250.5, which CInt rounds to 250.
        pPropiedades.Location = New Point(CInt((Me.Width - pPropiedades.Width) / 2), 0)

    End Sub

    ''' <summary>
    ''' Repaints the graph with its new size. Its own clsError is created here because a resize
    ''' event has no caller to return errors to.
    ''' </summary>
    Private Sub pGrafico_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pGrafico.Resize
        Dim clsError As New clsError
        Call subVisualizacionActualiza(clsError)
        If clsError.proHayErrores Then
            Dim frmError As New frmError
            frmError.enuMuestraError("frmDisUSBDRVTest pGrafico_Resize", clsError)
        End If
    End Sub
#End Region


#Region "Menús y Barras"
    ''' <summary>
    ''' Dispatches by the clicked item's position in the toolbar: 0 exits, 2 starts, 3 stops, and 5
    ''' toggles the properties panel. Other positions do nothing, so reordering the toolbar changes
    ''' what each button does. Any error collected by the called method is shown in the error
    ''' window.
    ''' </summary>
    Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        Dim clsError As clsError
        Dim intItem As Integer
        intItem = tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
        clsError = New clsError
        Select Case intItem
            Case 0
                Call subSalir(clsError)
            Case 2
                Call subEjecucionInicia(clsError)
            Case 3
                Call subEjecucionPara(clsError)
            Case 5
                tsbVisualizaPropiedades.Checked = Not tsbVisualizaPropiedades.Checked
                pPropiedades.Visible = tsbVisualizaPropiedades.Checked
        End Select
        If clsError.proHayErrores Then
            Dim frmError As New frmError
            frmError.enuMuestraError("frmDisUSBDRVTest tsBarraHerramientas_ItemClicked", clsError)
        End If
    End Sub

    ''' <summary>
    ''' After subCambiaDispositivo, the identity labels are refreshed. The command list is rebuilt
    ''' because the new device's hardware type may offer different commands, and the parameter
    ''' groups follow the new selection.
    ''' </summary>
    Private Sub bGeneralDispositivoUSB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bGeneralDispositivoUSB.Click
        _clsDispositivoUSBDRV.subCambiaDispositivo()
        Me.lblDispositivoUSBPID.Text = _clsDispositivoUSBDRV.proMatchPID
        Me.lblDispositivoUSBVID.Text = _clsDispositivoUSBDRV.proMatchVID
        Me.lblDispositivoUSBInstancia.Text = CStr(_clsDispositivoUSBDRV.proInstancia)
        lblDispositivoUSBHardware.Text = _clsDispositivoUSBDRV.proHardwareTexto
        subAjustaComandosDisponibles()
        subVisualizacionAjustaParametrosEjecucion()

    End Sub

    ''' <summary>
    ''' Keeps the enabled parameter group in step with the selected command.
    ''' </summary>
    Private Sub cntOperaciones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntComando.SelectedIndexChanged
        subVisualizacionAjustaParametrosEjecucion()
    End Sub

    ''' <summary>
    ''' Each of the four literals is padded to 20 characters, filling exactly the 20-byte slot each
    ''' LCD line gets when the text is sent.
    ''' </summary>
    Private Sub cmdLCDBorraContenido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLCDBorraContenido.Click
        txtLCDLinea1.Text = "      DEMO&LAB      "
        txtLCDLinea2.Text = "      (c) 2006      "
        txtLCDLinea3.Text = "                    "
        txtLCDLinea4.Text = " Protocolo/USB 2.0  "
    End Sub


    ''' <summary>
    ''' Output checkboxes 0 to 7 each update their own bit of the output mask as soon as they
    ''' change, so the mask is ready before a digital-output command is sent.
    ''' </summary>
    Private Sub chkSalDigCa0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa0.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa0, 0)
    End Sub

    Private Sub chkSalDigCa1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa1.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa1, 1)
    End Sub

    Private Sub chkSalDigCa2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa2.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa2, 2)
    End Sub

    Private Sub chkSalDigCa3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa3.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa3, 3)
    End Sub

    Private Sub chkSalDigCa4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa4.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa4, 4)
    End Sub

    Private Sub chkSalDigCa5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa5.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa5, 5)
    End Sub

    Private Sub chkSalDigCa6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa6.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa6, 6)
    End Sub

    Private Sub chkSalDigCa7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa7.CheckedChanged
        subAjustaBitSalidaDigital(chkSalDigCa7, 7)
    End Sub

#End Region

End Class
