''' <summary>
''' Lets the user set up and preview a piecewise function: 0 before t0, A0 from t0 to t1, a
''' semicircle of radius (t2 - t1) / 2 raised by A0 from t1 to t2, and A0 again after t2. The
''' function can repeat with a period and be drawn upward, downward or alternating. The parameters
''' live in text boxes and checkboxes that the public properties read and write, and bAceptar closes
''' with OK only after blnTestaDatos accepts the time order. Starting a test copies the text boxes
''' into the _sngFuncion fields, resizes the graph and starts a repeating timer whose ticks call
''' evtVisualizacionProximoDato, which evaluates the function at _sngTiempo, plots it and advances
''' time. subVisualizacionAjustaEstado swaps the static picture for the live graph and locks or
''' unlocks the inputs to match _enuTestEstado.
''' </summary>
Public Class frmGeneradorFuncionesRadialPropiedades

    ''' <summary>
    ''' Prefix put in front of the routine name in every error dialog this form shows.
    ''' </summary>
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmGenFunLinPro"
    Public Const CONST_FORMATO_GROSOR_TRAZO As Integer = 2
    ''' <summary>
    ''' Each timer tick advances _sngTiempo by 1 / 10 = 0.1, so ten ticks make one unit on the time
    ''' axis, whatever the real tick delay is.
    ''' </summary>
    Public Const CONST_MUESTRAS_SEGUNDO As Integer = 10

    Private Enum enuTestEstado
        gIniciado
        gParado
    End Enum

    ''' <summary>
    ''' Drives subVisualizacionAjustaEstado; it is set to gIniciado only after blnTestaDatos passes
    ''' and back to gParado after the timer is stopped.
    ''' </summary>
    Private _enuTestEstado As enuTestEstado
    ''' <summary>
    ''' Created once in subInvocacionDespuesConstructor and reused for every test run; its Tick is
    ''' the only caller of evtVisualizacionProximoDato.
    ''' </summary>
    Private _clsTimerMuestra As V15_LibClasesC.clsTimer
    Private _intMuestrasUnidad As Integer
    ''' <summary>
    ''' Unwrapped test time, reset to 0 on each start; it is the X value plotted, while the function
    ''' itself may be evaluated at a wrapped copy.
    ''' </summary>
    Private _sngTiempo As Single
    Private _sngFuncionA0 As Single
    Private _sngFunciont0 As Single
    Private _sngFunciont1 As Single
    Private _sngFunciont2 As Single
    ''' <summary>
    ''' Snapshot of the cyclic period taken at start; values of 0 or less skip the period count used
    ''' for alternation.
    ''' </summary>
    Private _sngFuncionPeriodo As Single
    Private _sngFuncionRadio As Single
    ''' <summary>
    ''' Current direction for alternating mode: False draws the arc upward and True downward; reset
    ''' to False on each start.
    ''' </summary>
    Private _blnFuncionInvertidoAlternanciaEstado As Boolean
    ''' <summary>
    ''' Number of the next completed period at which the alternating direction flips; starts at 1 so
    ''' period 0 is drawn upward.
    ''' </summary>
    Private _shtFuncionInvertidoAlternanciaModifica As Short

    ''' <summary>
    ''' The error and image objects are only passed on to subInvocacionDespuesConstructor.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        ' Must follow InitializeComponent, because it sets images and graph settings on controls
        ' that call creates.
        Call subInvocacionDespuesConstructor(clsError, clsImagenes)

    End Sub

    ''' <summary>
    ''' Assigns icons, builds the initial graph layout, wires the timer and shows the stopped state;
    ''' it needs clsImagenes to hold both radial bitmaps.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)

        'Imagenes
        Me.pbFuncionGrafico.Image = clsImagenes.bmpImagen("GeneradorFuncionesRadialA.bmp")
        Me.pbFuncionTransferencia.Image = clsImagenes.bmpImagen("GeneradorFuncionesRadialB.bmp")
        Me.mnuTestInicia.Image = clsImagenes.proImgIcono16(clsImagenes.enuIconos16.gIniciaMotor)
        Me.mnuTestPara.Image = clsImagenes.proImgIcono16(clsImagenes.enuIconos16.gParaMotor)
        Me.tsBarraHerramientas.ImageList = clsImagenes.proListaImagenes16
        Me.tsbEjecucionInicia.ImageIndex = clsImagenes.enuIconos16.gIniciaMotor
        Me.tsbEjecucionPara.ImageIndex = clsImagenes.enuIconos16.gParaMotor

        ' Initial layout shows X from 0 to 25 and Y from 0 to 10; subVisializacionAjustaGrafico
        ' replaces the Y range, digits and buffer size each time a test starts.
        With cntGraficoPagina1.proGrafico(0)

            '---Trazos---
            .proTrazoGrosor(0) = CONST_FORMATO_GROSOR_TRAZO

            '---Titulo---
            .proTituloColor = Color.Brown
            .proTitulo = "Función"
            .proTituloTipoLetra = New Font("Tahoma", 10, FontStyle.Bold)

            '--- Eje X ---
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
            .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
            .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New Font("Tahoma", 7)
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gUnidades
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = "tiempo (sg)"
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.LightGray
            .proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0) = 2
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesX, 0) = 5
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX) = 25

            '--- Eje Y  ---
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
            .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
            .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Font("Tahoma", 7)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Salida"
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.LightGray
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = 0
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY) = 10

            '--- Puntero  ---
            .proCursorActivo = False

            '--- Buffer  ---
            .proBufferMuestrasUnidad = 500

            .proMenuContextualActivo = False
            .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gContinuo

        End With
        Me.cntGraficoPagina1.Refresh()

        ' Repeating mode keeps ticking until subEjecucionPara stops it; the handler is added once
        ' here, so starting again does not duplicate ticks.
        Me._clsTimerMuestra = New V15_LibClasesC.clsTimer()
        Me._clsTimerMuestra.Mode = V15_LibClasesC.enuTimerModo.gRepeticion
        Me._clsTimerMuestra.proRetardo = 100
        AddHandler _clsTimerMuestra.Tick, AddressOf Me.evtVisualizacionProximoDato


        ' The form opens stopped, with the static picture visible and every input enabled.
        Me._enuTestEstado = enuTestEstado.gParado
        subVisualizacionAjustaEstado(clsError)

    End Sub

    ''' <summary>
    ''' Returns True only when 0 &lt;= t0 &lt;= t1 &lt;= t2. An order violation shows a message box,
    ''' and non-numeric text makes CSng throw into the Catch, which shows the error form; both
    ''' return False.
    ''' </summary>
    Private Function blnTestaDatos() As Boolean

        blnTestaDatos = False

        Try

            ' VB's And evaluates every comparison, so all three texts are converted even when an
            ' earlier test already fails; t0 = 0, t1 = 2, t2 = 2 passes.
            If 0 <= CSng(cntt0.proCajaTexto) And CSng(cntt0.proCajaTexto) <= CSng(cntt1.proCajaTexto) And CSng(cntt1.proCajaTexto) <= CSng(cntt2.proCajaTexto) Then

            Else
                Dim frmMsg As frmMensaje

                frmMsg = New frmMensaje("Atención", "Los parámetros de tiempo deben ser 0<=t0<=t1<=t2", frmMensaje.enuTiposMensajes.gAceptar)
                frmMsg.ShowDialog()

                Exit Function

            End If

        Catch Excep As Exception

            Dim frmMsgError As New frmError

            Call frmMsgError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " blnTestaDatos:", Excep)

            Exit Function

        End Try

        blnTestaDatos = True

    End Function

    ''' <summary>
    ''' The parameters must be copied before subVisializacionAjustaGrafico, because the Y axis range
    ''' is computed from _sngFuncionA0 and _sngFuncionRadio.
    ''' </summary>
    Private Sub subEjecucionInicia(ByRef clsError As clsError)

        If Not blnTestaDatos() Then Exit Sub

        _enuTestEstado = enuTestEstado.gIniciado

        _sngFuncionA0 = cntA0.proCajaTexto
        _sngFunciont0 = cntt0.proCajaTexto
        _sngFunciont1 = cntt1.proCajaTexto
        _sngFunciont2 = cntt2.proCajaTexto
        _sngFuncionPeriodo = Me.cntPeriodoCiclico.proCajaTexto

        ' Radius of the arc that spans t1 to t2; with t1 = 4 and t2 = 10 it is 3, centred at 7.
        _sngFuncionRadio = (_sngFunciont2 - _sngFunciont1) / 2

        ' Resetting the alternation state makes every run start with an upward arc in period 0 and
        ' first flip in period 1.
        _blnFuncionInvertidoAlternanciaEstado = False
        _shtFuncionInvertidoAlternanciaModifica = 1

        subVisualizacionAjustaEstado(clsError)

        subVisializacionAjustaGrafico(clsError)

        ' Time is reset before the timer starts so the first tick plots at X = 0 on the freshly
        ' initialised buffer.
        _sngTiempo = 0
        Call Me._clsTimerMuestra.Start()

    End Sub

    ''' <summary>
    ''' The timer is stopped first so no further tick plots after the inputs become editable again.
    ''' </summary>
    Private Sub subEjecucionPara(ByRef clsError As clsError)

        Call Me._clsTimerMuestra.Stop()

        _enuTestEstado = enuTestEstado.gParado

        subVisualizacionAjustaEstado(clsError)

    End Sub

    Private Sub subVisializacionAjustaGrafico(ByRef clsError As clsError)

        With Me.cntGraficoPagina1.proGrafico(0)

            ' With a positive A0, the Y axis starts at 0 so the zero level before t0 stays
            ' visible, or lower when the lower arc A0 - |r| drops below 0. Otherwise it starts at
            ' A0 - |r|. With A0 = 5 and r = 3, the axis runs from 0 to 8 and still holds the lower
            ' arc at 2.
            If _sngFuncionA0 > 0 Then

                .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = System.Math.Min(0, _sngFuncionA0 - System.Math.Abs(_sngFuncionRadio))

            Else

                .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY) = _sngFuncionA0 - System.Math.Abs(_sngFuncionRadio)

            End If

            ' The top is |A0| + |r|, the highest arc point for positive A0; with A0 = -2 and r = 3
            ' the axis runs from -5 to 5.
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY) = System.Math.Abs(_sngFuncionA0) + System.Math.Abs(_sngFuncionRadio)

            .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 2

            ' The buffer size is set before subBufferInicializa so the new buffer is built with
            ' it, and the X axis restarts at 0 for the new run.
            .proBufferMuestrasUnidad = 1000

            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0

            Call .subBufferInicializa(clsError)

            Call .subPintaActualiza(clsError)

        End With

        Me.cntGraficoPagina1.Refresh()

    End Sub

    ''' <summary>
    ''' While running, the live graph replaces the picture and every parameter control plus bAceptar
    ''' and bCancelar is disabled, so the snapshot in the fields stays consistent with what is
    ''' shown.
    ''' </summary>
    Private Sub subVisualizacionAjustaEstado(ByRef clsError As clsError)

        Select Case Me._enuTestEstado

            Case enuTestEstado.gIniciado
                pbFuncionGrafico.Visible = False
                cntGraficoPagina1.Visible = True
                mnuTestInicia.Enabled = False
                mnuTestPara.Enabled = True
                tsbEjecucionInicia.Enabled = False
                tsbEjecucionPara.Enabled = True
                bAceptar.Enabled = False
                bCancelar.Enabled = False
                cntA0.Enabled = False
                cntt0.Enabled = False
                cntt1.Enabled = False
                cntt2.Enabled = False
                Me.cntPeriodoCiclico.Enabled = False
                Me.cbCiclico.Enabled = False
                Me.cbInvertido.Enabled = False
                Me.cbInvertidoAlternancia.Enabled = False


            Case enuTestEstado.gParado
                pbFuncionGrafico.Visible = True
                cntGraficoPagina1.Visible = False
                mnuTestInicia.Enabled = True
                mnuTestPara.Enabled = False
                tsbEjecucionInicia.Enabled = True
                tsbEjecucionPara.Enabled = False
                Me.cbInvertidoAlternancia.Enabled = True
                cntA0.Enabled = True
                cntt0.Enabled = True
                cntt1.Enabled = True
                cntt2.Enabled = True
                Me.cntPeriodoCiclico.Enabled = True
                Me.cbCiclico.Enabled = True
                Me.cbInvertido.Enabled = True
                bAceptar.Enabled = True
                bCancelar.Enabled = True


        End Select

    End Sub

    ''' <summary>
    ''' Runs on every timer tick. Before t0 the value is 0, from t0 to t1 it is A0, from t1 to t2 it
    ''' is A0 plus or minus sqrt(r^2 - (t - centre)^2), and from t2 on it is A0 again.
    ''' </summary>
    Private Sub evtVisualizacionProximoDato(ByVal sender As Object, ByVal e As System.EventArgs)

        ' A fresh error object per tick; errors collected here are not shown anywhere.
        Dim clsError As New clsError

        Dim sngValor As Single = 0
        Dim shtPeriodosCompletados As Short
        Dim sngiT1Central As Single
        Dim sngTiempoAjustado As Single
        Dim sngiA0 As Single

        sngTiempoAjustado = _sngTiempo
        ' Arc centre t1 + r; with t1 = 4 and r = 3 it is 7.
        sngiT1Central = _sngFuncionRadio + _sngFunciont1
        sngiA0 = _sngFuncionA0
        ' Completed periods are counted from the unwrapped time, so with period 10 and time 23.4
        ' this is 2, even when cyclic mode is off.
        If _sngFuncionPeriodo > 0 Then shtPeriodosCompletados = Math.Floor(_sngTiempo / _sngFuncionPeriodo)

        If Me.cbCiclico.Checked Then

            If _sngFuncionPeriodo <= _sngTiempo Then

                ' This wraps the time into the current period. With period 10 and time 23.4, the
                ' result is 23.4 - 2*10 = 3.4. The wrap applies from one period on, so at exactly
                ' one period the time is 0.
                sngTiempoAjustado = _sngTiempo - Math.Floor(_sngTiempo / _sngFuncionPeriodo) * _sngFuncionPeriodo

            End If

        End If

        If sngTiempoAjustado < _sngFunciont0 Then

            sngValor = 0

        ElseIf sngTiempoAjustado >= _sngFunciont0 And sngTiempoAjustado < _sngFunciont1 Then

            sngValor = _sngFuncionA0

        ElseIf sngTiempoAjustado >= _sngFunciont1 And sngTiempoAjustado < _sngFunciont2 Then

            ' The flip happens on the first arc sample of the period whose number equals the
            ' counter, and the counter then moves on, so each such period flips the direction only
            ' once.
            If shtPeriodosCompletados = _shtFuncionInvertidoAlternanciaModifica Then

                _blnFuncionInvertidoAlternanciaEstado = Not _blnFuncionInvertidoAlternanciaEstado

                _shtFuncionInvertidoAlternanciaModifica += 1

            End If

            ' Alternating mode takes precedence over cbInvertido; the two checkbox handlers below
            ' keep at most one of them checked anyway.
            If cbInvertidoAlternancia.Checked Then

                If _blnFuncionInvertidoAlternanciaEstado Then

                    ' Lower half of the circle: with A0 = 5, r = 3 and t = 7 at the centre the
                    ' value is 5 - 3 = 2.
                    sngValor = (-1) * Math.Sqrt(Math.Pow(_sngFuncionRadio, 2) - Math.Pow(sngTiempoAjustado - sngiT1Central, 2)) + sngiA0

                Else

                    ' Upper half, since -1 * (-1) is +1: with A0 = 5, r = 3 and t = 5.5, sqrt(9 -
                    ' 2.25) = 2.598, giving 7.598.
                    sngValor = -1 * (-1) * Math.Sqrt(Math.Pow(_sngFuncionRadio, 2) - Math.Pow(sngTiempoAjustado - sngiT1Central, 2)) + sngiA0

                End If

            ElseIf Me.cbInvertido.Checked Then

                sngValor = (-1) * Math.Sqrt(Math.Pow(_sngFuncionRadio, 2) - Math.Pow(sngTiempoAjustado - sngiT1Central, 2)) + sngiA0

            Else

                sngValor = -1 * (-1) * Math.Sqrt(Math.Pow(_sngFuncionRadio, 2) - Math.Pow(sngTiempoAjustado - sngiT1Central, 2)) + sngiA0

            End If

        ElseIf sngTiempoAjustado >= _sngFunciont2 Then

            sngValor = _sngFuncionA0

        End If

        With Me.cntGraficoPagina1.proGrafico(0)

            ' Plots against the unwrapped _sngTiempo, so repeated periods appear side by side on a
            ' continuously scrolling axis instead of overwriting each other.
            Call .subTrazoPintaValorDinamico(clsError, 0, _sngTiempo, sngValor)

        End With

        ' Lets the form repaint and process clicks, such as the stop button, between ticks.
        System.Windows.Forms.Application.DoEvents()

        _intMuestrasUnidad += 1

        ' 0.1 per tick, from CONST_MUESTRAS_SEGUNDO = 10.
        _sngTiempo += 1 / CONST_MUESTRAS_SEGUNDO

    End Sub

    ''' <summary>
    ''' Called on every text change of the five numeric fields: non-numeric text is undone and the
    ''' caret moved to the start, then the radius label is refreshed from t1 and t2.
    ''' </summary>
    Private Sub subVisualizacionTestaValor(ByRef cntControl As V10_LibControlesVB.cntTexto)

        If Not IsNumeric(cntControl.proCajaTexto) Then
            cntControl.Undo()
            cntControl.SelectionStart = 0
        End If

        Try

            ' When either time cannot be converted the exception is swallowed and the label keeps
            ' its previous value; with t1 = 4 and t2 = 10 it shows 3.
            lRadio.Text = CStr((CSng(Me.cntt2.proCajaTexto) - CSng(Me.cntt1.proCajaTexto)) / 2)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cntt0_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntt0.evtTextChanged
        Call Me.subVisualizacionTestaValor(Me.cntt0)
    End Sub

    Private Sub cntt1_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntt1.evtTextChanged
        Call Me.subVisualizacionTestaValor(Me.cntt1)
    End Sub

    Private Sub cntt2_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntt2.evtTextChanged
        Call Me.subVisualizacionTestaValor(Me.cntt2)
    End Sub

    Private Sub cntA0_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntA0.evtTextChanged
        Call Me.subVisualizacionTestaValor(Me.cntA0)
    End Sub

    Private Sub cntPeriodoCiclico_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntPeriodoCiclico.evtTextChanged
        Call Me.subVisualizacionTestaValor(Me.cntPeriodoCiclico)
    End Sub

    Private Sub cbInvertido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInvertido.CheckedChanged
        ' Keeps fixed inversion and alternation mutually exclusive; only checking acts, so
        ' clearing the other box does not cascade back.
        If Me.cbInvertido.Checked Then Me.cbInvertidoAlternancia.Checked = False
    End Sub

    Private Sub cbInvertidoAlternancia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInvertidoAlternancia.CheckedChanged
        If Me.cbInvertidoAlternancia.Checked Then Me.cbInvertido.Checked = False
    End Sub

    ''' <summary>
    ''' When validation fails the form stays open, since blnTestaDatos has already shown the reason.
    ''' </summary>
    Private Sub bAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAceptar.Click
        If blnTestaDatos() = False Then
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked

        Dim clsError As clsError
        Dim frmMsgError As frmError
        Dim shtIndice As Integer

        ' The toolbar is dispatched by position: item 0 starts and item 1 stops, and any other
        ' item does nothing.
        shtIndice = Me.tsBarraHerramientas.Items.IndexOf(e.ClickedItem)

        clsError = New clsError

        Select Case shtIndice

            Case 0

                Call subEjecucionInicia(clsError)

            Case 1

                Call subEjecucionPara(clsError)

        End Select

        ' Errors gathered by the start or stop routines are shown once after the call returns.
        If clsError.proHayErrores = True Then

            frmMsgError = New frmError()
            frmMsgError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " tsBarraHerramientas_ItemClicked", clsError)

        End If

    End Sub

    Private Sub mnuTestInicia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTestInicia.Click

        Dim clsError As clsError
        Dim frmMsgError As frmError

        clsError = New clsError
        Call Me.subEjecucionInicia(clsError)

        If clsError.proHayErrores = True Then

            frmMsgError = New frmError()
            frmMsgError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuArcSalir_Click", clsError)

        End If

    End Sub

    Private Sub mnuTestPara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTestPara.Click

        Dim clsError As clsError
        Dim frmMsgError As frmError

        clsError = New clsError
        Call Me.subEjecucionPara(clsError)

        If clsError.proHayErrores = True Then

            frmMsgError = New frmError()
            frmMsgError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " mnuArcSalir_Click", clsError)

        End If

    End Sub

    ''' <summary>
    ''' Fills the inputs for a circular wave from a frequency in millihertz; cancelling the input
    ''' box returns an empty string and exits, and non-numeric entries ask again.
    ''' </summary>
    Private Sub mnuHerrAsistenteOndaCircular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHerrAsistenteOndaCircular.Click

        Dim sngFrecuencia_mHz As Single
        Dim sValorFrecuencia_mHz As String

        Try

            Do

                sValorFrecuencia_mHz = InputBox("Valor Frecuencia (mHz):", "Asistente Onda Circular", CStr(100))

                If sValorFrecuencia_mHz = "" Then Exit Sub

            Loop Until IsNumeric(sValorFrecuencia_mHz) = True

            ' Converts millihertz to hertz: 100 mHz gives 0.1 Hz, so a full period is 10 and a
            ' half period is 5.
            sngFrecuencia_mHz = CSng(sValorFrecuencia_mHz) / 1000

            ' For 100 mHz this sets A0 = 5, t0 = t1 = 0, t2 = 5 and period 5, so each period is
            ' one arc of radius 2.5, and alternation makes consecutive arcs point up and down.
            cntA0.proCajaTexto = ((1 / sngFrecuencia_mHz) / 2).ToString
            cntt0.proCajaTexto = CStr(0)
            cntt1.proCajaTexto = CStr(0)
            cntt2.proCajaTexto = CStr((1 / sngFrecuencia_mHz) / 2)
            Me.cntPeriodoCiclico.proCajaTexto = CStr((1 / sngFrecuencia_mHz) / 2)
            Me.cbInvertidoAlternancia.Checked = True

        Catch Excep As Exception

        End Try

    End Sub

    Private Sub mnuAyuAcercaDe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAyuAcercaDe.Click

        Dim strSalida As New System.IO.StringWriter

        strSalida.WriteLine("")
        strSalida.WriteLine("Generador Funciones Radial")
        strSalida.WriteLine("")
        strSalida.WriteLine("Autores: Ana Pérez Gil y Luis Ruiz Soto © 2008")
        strSalida.WriteLine("")

        MsgBox(strSalida.ToString, MsgBoxStyle.Information, "Acerca de...")

    End Sub

    ''' <summary>
    ''' The numeric properties read the text boxes as Single, so a getter throws on non-numeric
    ''' text; setters write the value with ToString in the current culture.
    ''' </summary>
    Public Property prot0() As Single
        Get

            Return Me.cntt0.proCajaTexto

        End Get
        Set(ByVal value As Single)

            Me.cntt0.proCajaTexto = value.ToString

        End Set
    End Property

    Public Property prot1() As Single
        Get

            Return Me.cntt1.proCajaTexto

        End Get
        Set(ByVal value As Single)

            Me.cntt1.proCajaTexto = value.ToString

        End Set
    End Property

    Public Property prot2() As Single
        Get

            Return Me.cntt2.proCajaTexto

        End Get
        Set(ByVal value As Single)

            Me.cntt2.proCajaTexto = value.ToString

        End Set
    End Property

    Public Property proA0() As Single
        Get

            Return Me.cntA0.proCajaTexto

        End Get
        Set(ByVal value As Single)

            Me.cntA0.proCajaTexto = value.ToString

        End Set
    End Property

    Public Property proCiclicoActivo() As Boolean
        Get

            Return Me.cbCiclico.Checked

        End Get
        Set(ByVal value As Boolean)

            Me.cbCiclico.Checked = value

        End Set
    End Property

    Public Property proCiclicoValor() As Single
        Get

            Return Me.cntPeriodoCiclico.proCajaTexto

        End Get
        Set(ByVal value As Single)

            Me.cntPeriodoCiclico.proCajaTexto = value.ToString

        End Set
    End Property

    ''' <summary>
    ''' Setting this to True also clears proInvertidoAlternancia through the CheckedChanged handler,
    ''' and the reverse holds for proInvertidoAlternancia.
    ''' </summary>
    Public Property proInvertido() As Boolean
        Get

            Return Me.cbInvertido.Checked

        End Get
        Set(ByVal value As Boolean)

            Me.cbInvertido.Checked = value

        End Set
    End Property

    Public Property proInvertidoAlternancia() As Boolean
        Get

            Return Me.cbInvertidoAlternancia.Checked

        End Get
        Set(ByVal value As Boolean)

            Me.cbInvertidoAlternancia.Checked = value

        End Set
    End Property

End Class
