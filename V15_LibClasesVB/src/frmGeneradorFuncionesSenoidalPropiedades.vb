''' <summary>
''' Lets the user set up a signal built from an offset A0, an amplitude A1, start times t0 and t1, a
''' frequency and optional cycle and inversion modes, and preview it live on a scrolling chart
''' before accepting the dialog. Starting a preview copies the text-box values into fields, rescales
''' and clears the chart, and starts a repeating timer. Each tick then computes one output from the
''' accumulated time and plots it. The run-state field decides which controls are enabled and
''' whether the static picture or the chart is visible, and only the start and stop routines change
''' it. The public properties read and write the same text boxes and check boxes, converting between
''' text and numbers.
''' </summary>
Public Class frmGeneradorFuncionesSenoidalPropiedades

#Region "Declaraciones"

  'Constantes de clase
  Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmGenFunLinPro"
  ''' <summary>
  ''' Line thickness applied to trace 0 of the chart when the form is set up.
  ''' </summary>
  Public Const CONST_FORMATO_GROSOR_TRAZO As Integer = 2
  Public Const CONST_MUESTRAS_SEGUNDO As Integer = 10

  'Declaraciones de enumerados
  Private Enum enuTestEstado As Integer
    gIniciado
    gParado
  End Enum

  'Variables de clase
  Private _enuTestEstado As enuTestEstado
  'Objetos de lase
  Private _clsTimerMuestra As V15_LibClasesC.clsTimer
  Private _intMuestrasUnidad As Integer
  ''' <summary>
  ''' Elapsed preview time. It is reset to 0 on each start and grows by 0.1 per timer tick, whatever
  ''' the real timer delay is.
  ''' </summary>
  Private _sngTiempo As Single

  ''' <summary>
  ''' Snapshot of the inputs taken at start. t2 marks where the sine window ends, and the frequency
  ''' is stored after dividing the entered value by 1000.
  ''' </summary>
  Private _sngFuncionA0, _sngFuncionA1, _sngFunciont0, _sngFunciont1, _sngFunciont2, _sngFuncionPeriodo, _sngFuncionFecuencia As Single
  ''' <summary>
  ''' Current sign for alternating inversion: False plots the sine as is, and True shifts its phase
  ''' by pi.
  ''' </summary>
  Private _blnFuncionInvertidoAlternanciaEstado As Boolean
  ''' <summary>
  ''' Next cycle number at which the alternation sign flips. It starts at 1 and goes up by one after
  ''' each flip, so each cycle flips at most once.
  ''' </summary>
  Private _shtFuncionInvertidoAlternanciaModifica As Short

#End Region

#Region "Rutinas y Funciones"

#Region "Ciclo de vida del formulario"

  ''' <summary>
  ''' The error and image objects go to the post-construction setup, which needs the designer
  ''' controls that InitializeComponent creates first.
  ''' </summary>
  Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)

    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    subInvocacionDespuesConstructor(clsError, clsImagenes)
  End Sub 'New

  ''' <summary>
  ''' Loads the bitmaps and icons and configures chart 0 with an X axis from 0 to 25 and a Y axis
  ''' from 0 to 10. It then creates the repeating sample timer and shows the stopped layout.
  ''' </summary>
  Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)

    'Cargamos las imagenes del generador de funciones senoidal
    pbFuncionGrafico.Image = clsImagenes.bmpImagen("GeneradorFuncionesSenoidalA.bmp")
    pbFuncionTransferencia.Image = clsImagenes.bmpImagen("GeneradorFuncionesSenoidalB.bmp")

    'Cargamos las imágenes de la barra de herramientas
    mnuTestInicia.Image = clsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gIniciaMotor)
    mnuTestPara.Image = clsImagenes.proImgIcono16(V15_LibClasesVB.clsImagenes.enuIconos16.gParaMotor)

    'Cargamos la imagenList de la barra de herramientas
    tsBarraHerramientas.ImageList = clsImagenes.proListaImagenes16
    ' The icon enum values double as indexes into the toolbar image list assigned just above.
    tsbEjecucionInicia.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gIniciaMotor
    tsbEjecucionPara.ImageIndex = V15_LibClasesVB.clsImagenes.enuIconos16.gParaMotor

    'Ajustamos el control del grafico
    With cntGraficoPagina1.proGrafico(0)

      'PONEMOS AQUI LAS PROPIDADES DEL GRAFICO
      .proTrazoGrosor(0) = CONST_FORMATO_GROSOR_TRAZO
      .proTituloColor = Color.Brown
      .proTitulo = "Función"
      .proTituloTipoLetra = New System.Drawing.Font("Tahoma", 10, FontStyle.Bold)
      .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
      .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
      .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
      .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
      .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New System.Drawing.Font("Tahoma", 7)
      .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
      .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesX, 0) = New System.Drawing.Font("Tahoma", 7)
      .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gUnidades
      .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = "tiempo (sg)"
      .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.LightGray
      .proEjeUnidadesNumeroMarcasEntreUnidades(clsGrafico.enuGrupoEjes.gEjesX, 0) = 2
      .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesX, 0) = 5
      .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
      .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX, 0) = 25
      .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
      .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
      .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
      .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
      .proEjeEscalaTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New System.Drawing.Font("Tahoma", 7)
      .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
      .proEjeTituloTipoLetra(clsGrafico.enuGrupoEjes.gEjesY, 0) = New System.Drawing.Font("Tahoma", 7)
      .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Salida"
      .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.LightGray
      .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
      .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
      .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0) = 10

      .proCursorActivo = False
      .proBufferMuestrasUnidad = 500
      .proMenuContextualActivo = False
      .proDinamicoScrollTipo = V15_LibClasesVB.clsGrafico.enuScrollTipo.gContinuo
    End With

    cntGraficoPagina1.Refresh()

    'Temporizador de muestras
    _clsTimerMuestra = New V15_LibClasesC.clsTimer
    ' Repeating mode keeps the tick handler running until subEjecucionPara stops the timer.
    _clsTimerMuestra.Mode = V15_LibClasesC.enuTimerModo.gRepeticion
    _clsTimerMuestra.proRetardo = 100
    AddHandler _clsTimerMuestra.Tick, AddressOf evtVisualizacionProximoDato

    'Establece ajuste
    _enuTestEstado = enuTestEstado.gParado
    ' Starts in the stopped state, so the static function picture is shown and the inputs are
    ' editable.
    subVisualizacionAjustaEstado(clsError)
    
  End Sub

#End Region

#Region "Métodos test"

  ''' <summary>
  ''' Returns True only when 0 &lt;= t0 &lt;= t1. Text that cannot be converted to Single throws
  ''' inside the Try; the error form is shown and the result stays False. Example: t0 = 3, t1 = 2
  ''' shows the warning and returns False.
  ''' </summary>
  Private Function blnTestaDatos() As Boolean
    blnTestaDatos = False

    Try
      If CType(Me.cntt0.proCajaTexto, Single) < 0 Or CType(Me.cntt0.proCajaTexto, Single) > CType(Me.cntt1.proCajaTexto, Single) Then
        Dim frmMensaje As New frmMensaje("Atención", "Los parámetros de tiempo deben ser 0<=t0<=t1", frmMensaje.enuTiposMensajes.gAceptar)
        frmMensaje.ShowDialog()
        Exit Function
      End If

    Catch Exc As Exception
      Dim frmError As New frmError
      frmError.enuMuestraError("frmGenFunLinPro blnTestaDatos:", Exc)
      Exit Function
    End Try

    blnTestaDatos = True

  End Function

#End Region

#Region "Métodos de ejecución"

  ''' <summary>
  ''' The order matters. Inputs are validated and copied into fields, the layout is switched, the
  ''' chart is rescaled and its buffer cleared, and time is reset. Only then is the timer started,
  ''' so the first tick plots at time 0 on an empty trace.
  ''' </summary>
  Private Sub subEjecucionInicia(ByRef clsError As clsError)

    'Si la entradas no son correctas salimos
    If Not blnTestaDatos() Then Exit Sub

    _enuTestEstado = enuTestEstado.gIniciado
    _sngFuncionA0 = CType(cntA0.proCajaTexto, Single)
    _sngFuncionA1 = CType(cntA1.proCajaTexto, Single)
    _sngFunciont0 = CType(cntt0.proCajaTexto, Single)
    _sngFunciont1 = CType(cntt1.proCajaTexto, Single)
    ' t2 is t1 plus half a period. The frequency is entered in mHz, so 100 becomes 0.1 Hz, which
    ' gives a 10 s period and a 5 s half-wave. With t1 = 2 the sine window runs from 2 to 7. A
    ' zero frequency yields infinity here instead of throwing, because the division is done on
    ' Single values.
    _sngFunciont2 = CType(cntt1.proCajaTexto, Single) + ((1 / (CType(cntFrecuencia.proCajaTexto, Single) / 1000)) / 2)
    _sngFuncionPeriodo = CType(cntPeriodoCiclico.proCajaTexto, Single)
    _sngFuncionFecuencia = CType(cntFrecuencia.proCajaTexto, Single) / 1000
    _blnFuncionInvertidoAlternanciaEstado = False
    ' With the counter at 1, the first alternation flip happens in cycle 1.
    _shtFuncionInvertidoAlternanciaModifica = 1

    'Establece el estado de la visualización
    subVisualizacionAjustaEstado(clsError)

    'Establece el estado del gráfico
    subVisializacionAjustaGrafico(clsError)

    'Establece el estado del gráfico
    _sngTiempo = 0

    'Inicia estado del test Generador de señales
    _clsTimerMuestra.Start()

  End Sub

  Private Sub subEjecucionPara(ByRef clsError As clsError)

    'Para estado del test del Generador de señales
    _clsTimerMuestra.Stop()

    'Establece el estado de la visualización
    _enuTestEstado = enuTestEstado.gParado
    subVisualizacionAjustaEstado(clsError)

  End Sub

  ''' <summary>
  ''' Rescales the Y axis to the signal's reach, restarts the X axis at 0, clears the sample buffer
  ''' and repaints before the timer starts.
  ''' </summary>
  Private Sub subVisializacionAjustaGrafico(ByRef clsError As clsError)

    With cntGraficoPagina1.proGrafico(0)

      ' The lower bound is A0 - |A1|, capped at 0 when A0 is positive, and the upper bound is |A0|
      ' + |A1|. Example: A0 = 2, A1 = 3 gives -1 to 5, and A0 = -2, A1 = 3 gives -5 to 5.
      If _sngFuncionA0 > 0 Then
        .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = Math.Min(0, _sngFuncionA0 - Math.Abs(_sngFuncionA1))
      Else
        .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = _sngFuncionA0 - Math.Abs(_sngFuncionA1)
      End If

      .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0) = Math.Abs(_sngFuncionA0) + Math.Abs(_sngFuncionA1)
      .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 2

      ' A buffer of 1000 samples per unit replaces the 500 set at construction.
      .proBufferMuestrasUnidad = 1000
      .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
      .subBufferInicializa(clsError)
      .subPintaActualiza(clsError)
    End With

    cntGraficoPagina1.Refresh()

  End Sub

  ''' <summary>
  ''' While running, shows the chart and locks the inputs and dialog buttons. When stopped, shows
  ''' the static picture and unlocks them.
  ''' </summary>
  Private Sub subVisualizacionAjustaEstado(ByRef clsError As clsError)
    Select Case _enuTestEstado
      Case enuTestEstado.gIniciado
        pbFuncionGrafico.Visible = False
        cntGraficoPagina1.Visible = True

        'Ajusta menús
        mnuTestInicia.Enabled = False
        mnuTestPara.Enabled = True

        'Ajusta botones barra herramientas
        tsbEjecucionInicia.Enabled = False
        tsbEjecucionPara.Enabled = True

        'Ajusta botones ventana
        bAceptar.Enabled = False
        bCancelar.Enabled = False

        cntA0.Enabled = False
        cntt0.Enabled = False
        cntt1.Enabled = False
        cntPeriodoCiclico.Enabled = False
        cbCiclico.Enabled = False
        cbInvertido.Enabled = False
        cbInvertidoAlternancia.Enabled = False


      Case enuTestEstado.gParado
        pbFuncionGrafico.Visible = True
        cntGraficoPagina1.Visible = False

        'Ajusta menús
        mnuTestInicia.Enabled = True
        mnuTestPara.Enabled = False

        'Ajusta botones barra herramientas
        tsbEjecucionInicia.Enabled = True
        tsbEjecucionPara.Enabled = False

        cbInvertidoAlternancia.Enabled = True


        'Ajusta botones ventana
        cntA0.Enabled = True
        cntt0.Enabled = True
        cntt1.Enabled = True
        cntPeriodoCiclico.Enabled = True
        cbCiclico.Enabled = True
        cbInvertido.Enabled = True
        bAceptar.Enabled = True
        bCancelar.Enabled = True

    End Select

  End Sub

  ''' <summary>
  ''' Computes and plots one sample. Time is first wrapped into the current cycle when cyclic mode
  ''' is on, then placed in one of four zones. Before t0 the output is 0, from t0 to t1 it is A0,
  ''' from t1 to t2 it is A0 plus a sine of the time since t1, and from t2 on it is A0 again.
  ''' </summary>
  Private Sub evtVisualizacionProximoDato(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim clsError As New clsError
    Dim shtCiclo As Short
    Dim sngY, sngTiempo As Single
    Dim sngConstanteH As Single

    'Obtenemos un valor de Y prev
    sngY = 0
    sngTiempo = _sngTiempo
    ' Cycle number taken from the unwrapped time. It stays 0 when no positive period is set, so
    ' alternation never flips.
    If _sngFuncionPeriodo > 0 Then shtCiclo = Math.Floor(_sngTiempo / _sngFuncionPeriodo)
    sngConstanteH = 2 * Math.PI * _sngFuncionFecuencia

    'Si es cíclico ajusta por el periodo
    If cbCiclico.Checked Then
      If _sngFuncionPeriodo <= _sngTiempo Then
        ' Example: a period of 5 and a time of 12.3 give floor(2.46) = 2, so the wrapped time is
        ' 12.3 - 10 = 2.3.
        sngTiempo = _sngTiempo - (Math.Floor(_sngTiempo / _sngFuncionPeriodo) * _sngFuncionPeriodo)
      End If
    End If

    'Calcula el punto y
    If sngTiempo < _sngFunciont0 Then
      sngY = 0
    ElseIf sngTiempo >= _sngFunciont0 And sngTiempo < _sngFunciont1 Then
      sngY = _sngFuncionA0
    ElseIf sngTiempo >= _sngFunciont1 And sngTiempo < _sngFunciont2 Then
      ' Flips the sign the first time a sample of cycle N falls in the sine window, with N
      ' starting at 1. With t0 = t1 = 0 and a period equal to the half-wave, cycle 0 plots the
      ' positive half, cycle 1 the negative half and cycle 2 the positive half again, rebuilding a
      ' full sine. The flip happens even when alternation is unchecked.
      If shtCiclo = _shtFuncionInvertidoAlternanciaModifica Then
        _blnFuncionInvertidoAlternanciaEstado = Not _blnFuncionInvertidoAlternanciaEstado
        _shtFuncionInvertidoAlternanciaModifica += 1
      End If
      If cbInvertidoAlternancia.Checked Then
        If _blnFuncionInvertidoAlternanciaEstado Then
          ' Adding pi to the phase negates the sine, which gives the mirrored half-wave.
          sngY = _sngFuncionA0 + _sngFuncionA1 * Math.Sin(sngConstanteH * (sngTiempo - _sngFunciont1) + Math.PI)
        Else
          sngY = _sngFuncionA0 + _sngFuncionA1 * Math.Sin(sngConstanteH * (sngTiempo - _sngFunciont1))
        End If
      ElseIf cbInvertido.Checked Then
        sngY = _sngFuncionA0 + _sngFuncionA1 * Math.Sin(sngConstanteH * (sngTiempo - _sngFunciont1) + Math.PI)
      Else
        sngY = _sngFuncionA0 + _sngFuncionA1 * Math.Sin(sngConstanteH * (sngTiempo - _sngFunciont1))
      End If

    ElseIf sngTiempo >= _sngFunciont2 Then
      sngY = _sngFuncionA0
    End If


    'Añadimos el punto al grafico
    cntGraficoPagina1.proGrafico(0).subTrazoPintaValorDinamico(clsError, 0, _sngTiempo, sngY)
    ' Lets the form process paint and input messages between samples.
    Application.DoEvents()

    'Avanza valores
    _intMuestrasUnidad += 1
    _sngTiempo += 0.1
  End Sub

  ''' <summary>
  ''' Rejects non-numeric text by undoing the last edit and moving the caret to the start.
  ''' </summary>
  Private Sub subVisualizacionTestaValor(ByRef cntControl As V10_LibControlesVB.cntTexto)

    If Not IsNumeric(cntControl.proCajaTexto) Then
      cntControl.Undo()
      cntControl.SelectionStart = 0
    End If

  End Sub

  Private Sub cntt0_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntt0.evtTextChanged
    subVisualizacionTestaValor(cntt0)
  End Sub

  Private Sub cntt1_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntt1.evtTextChanged
    subVisualizacionTestaValor(cntt1)

    Try
      ' Shows t2 for the current t1 and frequency, using the same formula as at start. A
      ' conversion failure leaves the label unchanged.
      lt2.Text = CType(cntt1.proCajaTexto, Single) + ((1 / (CType(cntFrecuencia.proCajaTexto, Single) / 1000)) / 2)
    Catch Exc As Exception

    End Try
   
  End Sub

  Private Sub cntA0_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntA0.evtTextChanged
    subVisualizacionTestaValor(cntA0)
  End Sub

  Private Sub cntPeriodoCiclico_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntPeriodoCiclico.evtTextChanged
    subVisualizacionTestaValor(cntPeriodoCiclico)
  End Sub

  Private Sub cbInvertido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInvertido.CheckedChanged
    ' Plain and alternating inversion exclude each other. Unchecking the other box fires its
    ' handler, which does nothing on uncheck, so no loop arises.
    If cbInvertido.Checked Then
      cbInvertidoAlternancia.Checked = False
    End If

  End Sub

  Private Sub cbInvertidoAlternancia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInvertidoAlternancia.CheckedChanged
    If cbInvertidoAlternancia.Checked Then
      cbInvertido.Checked = False
    End If
  End Sub

  Private Sub cntFrecuencia_evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntFrecuencia.evtTextChanged
    subVisualizacionTestaValor(cntFrecuencia)

    ' Recomputes the displayed t2 whenever the frequency changes.
    lt2.Text = CType(cntt1.proCajaTexto, Single) + ((1 / (CType(cntFrecuencia.proCajaTexto, Single) / 1000)) / 2)
  End Sub

  Private Sub bAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAceptar.Click
    ' Accepting requires the same 0 <= t0 <= t1 check as starting a preview.
    If Not blnTestaDatos() Then Exit Sub

    Me.DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()

  End Sub

#End Region

#Region "TestsFunciones"

  Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
    Dim subBoton As Integer

    'Obtenemos el boton de la barra de herramientas que ha desencadenado una acción
    subBoton = Me.tsBarraHerramientas.Items.IndexOf(e.ClickedItem)

    Dim clsError As New clsError
    Select Case subBoton
      Case 0
        subEjecucionInicia(clsError)
      Case 1
        subEjecucionPara(clsError)
    End Select

    ' Errors collected in clsError during start or stop are reported once here.
    If clsError.proHayErrores Then
      Dim frmError As New frmError
      frmError.enuMuestraError("frmGenFunLinPro tsBarraHerramientas_ItemClicked", clsError)
    End If

  End Sub

  Private Sub mnuTestInicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestInicia.Click
    Dim clsError As New clsError
    subEjecucionInicia(clsError)

    If clsError.proHayErrores Then
      Dim frmError As New frmError
      frmError.enuMuestraError("frmGenFunLinPro mnuArcSalir_Click", clsError)
    End If
  End Sub

  Private Sub mnuTestPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestPara.Click
    Dim clsError As New clsError
    subEjecucionPara(clsError)

    If clsError.proHayErrores Then
      Dim frmError As New frmError
      frmError.enuMuestraError("frmGenFunLinPro mnuArcSalir_Click", clsError)
    End If
  End Sub

#End Region

#Region "AyudaFunciones"

  ''' <summary>
  ''' Asks for a frequency in mHz and an amplitude. Cancel or empty input exits without changes, and
  ''' non-numeric input repeats the prompt. It then sets t0 = t1 = 0, sets the cycle period to half
  ''' a wave period and turns on alternating inversion.
  ''' </summary>
  Private Sub mnuHerrAsistenteOndaCircular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHerrAsistenteOndaSenoidal.Click
    Dim sngValorAmplitud As Single
    Dim sngValorFrecuencia As Single
    Dim strBuffer As String

    Try
      Do
        strBuffer = InputBox("Valor Frecuencia (mHz):", "Asistente Onda Senoidal", 100)
        If strBuffer = "" Then
          Exit Sub
        End If
      Loop While Not IsNumeric(strBuffer)
      sngValorFrecuencia = CType(strBuffer, Single)


      Do
        strBuffer = InputBox("Valor Amplitud:", "Asistente Onda Senoidal", 5)
        If strBuffer = "" Then
          Exit Sub
        End If
      Loop While Not IsNumeric(strBuffer)
      sngValorAmplitud = CType(strBuffer, Single)

      cntA1.proCajaTexto = sngValorAmplitud
      cntFrecuencia.proCajaTexto = sngValorFrecuencia
      cntt0.proCajaTexto = 0
      cntt1.proCajaTexto = 0

      ' Example: 100 mHz gives 1 / 0.1 / 2 = 5 s, so each cycle holds one half-wave and
      ' alternation supplies the opposite sign.
      cntPeriodoCiclico.proCajaTexto = (1 / (sngValorFrecuencia / 1000)) / 2

      cbInvertidoAlternancia.Checked = True

    Catch Exc As Exception
      
    End Try
  End Sub

#End Region

#Region "AcercaDe"

  Private Sub mnuAyuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAyuAcercaDe.Click
    ' Builds the about text line by line in a StringWriter and shows it in one message box.
    Dim StringWriter As New System.IO.StringWriter

    StringWriter.WriteLine("")
    StringWriter.WriteLine("Generador Funciones Radial")
    StringWriter.WriteLine("")
    StringWriter.WriteLine("Autores: Laura Ruiz Ortega y Pablo Díaz Serrano © 2008")
    StringWriter.WriteLine("")
    MsgBox(StringWriter.ToString, MsgBoxStyle.Information, "Acerca de...")
  End Sub

#End Region

#End Region

#Region "Propiedades Publicas"

    ''' <summary>
    ''' Getters convert the text box content to Single and throw if the text is not numeric; setters
    ''' write the value back as text.
    ''' </summary>
    Public Property prot0() As Single
    Get
      prot0 = CType(cntt0.proCajaTexto, Single)
    End Get
    Set(ByVal value As Single)
      cntt0.proCajaTexto = value.ToString
    End Set
  End Property

  Public Property prot1() As Single
    Get
    prot1 = CType(cntt1.proCajaTexto, Single)
    End Get
    Set(ByVal value As Single)
    cntt1.proCajaTexto = value.ToString
    End Set
  End Property

    Public Property proA0() As Single
    Get
    proA0 = CType(cntA0.proCajaTexto, Single)
    End Get
    Set(ByVal value As Single)
    cntA0.proCajaTexto = value.ToString
    End Set
  End Property

  Public Property proA1() As Single
    Get
      proA1 = CType(cntA1.proCajaTexto, Single)
    End Get
    Set(ByVal value As Single)
      cntA1.proCajaTexto = value.ToString
    End Set
  End Property

  Public Property proFrecuencia() As Single
    Get
      proFrecuencia = CType(cntFrecuencia.proCajaTexto, Single)
    End Get
    Set(ByVal value As Single)
      cntFrecuencia.proCajaTexto = value.ToString
    End Set
  End Property

  ''' <summary>
  ''' Maps straight to its check box. Setting the inversion properties further down goes through the
  ''' mutual-exclusion handlers, so turning one on clears the other.
  ''' </summary>
  Public Property proCiclicoActivo() As Boolean
    Get
    proCiclicoActivo = cbCiclico.Checked
    End Get
    Set(ByVal value As Boolean)
    cbCiclico.Checked = value
    End Set
  End Property

    Public Property proCiclicoValor() As Single
    Get
    proCiclicoValor = CType(cntPeriodoCiclico.proCajaTexto, Single)
    End Get
    Set(ByVal value As Single)
    cntPeriodoCiclico.proCajaTexto = value.ToString
    End Set
  End Property

  Public Property proInvertido() As Boolean
    Get
      proInvertido = cbInvertido.Checked
    End Get
    Set(ByVal value As Boolean)
      cbInvertido.Checked = value
    End Set
  End Property

  Public Property proInvertidoAlternancia() As Boolean
    Get
      proInvertidoAlternancia = cbInvertidoAlternancia.Checked
    End Get
    Set(ByVal value As Boolean)
      cbInvertidoAlternancia.Checked = value
    End Set
  End Property

#End Region
End Class
