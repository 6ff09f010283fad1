Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos
Imports V15_LibreriaDispositivos.clsAdquisicion
Imports V15_LibClasesVB.clsGrafico

''' <summary>
''' Wizard that edits the chart page passed in. Step 0 picks the mode and the number of charts, and
''' step k (1..number of charts) edits chart k-1. Trace numbers are 1-based here, and the chart
''' class indexes traces from 0, so every call passes _shtTrazoActivo - 1.
''' </summary>
Public Class frmAsistenteHijoAdquisicionGraficos
    Inherits System.Windows.Forms.Form

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmAsiHijGraDinHis"
    Protected Const CONST_ERR_1 As String = "frmAsiHijGraDinHis-Asistente"

    'Máximo número de unidades en el eje de acotación temporal
    Private Const CONST_UNIDADES_EJEX_X As Integer = 5
    'Máximo número de gráficos que se pueden configurar en el programa
    Private Const CONST_GRAFICOS_MAXIMOS As Integer = 6
    'Intervalo máximo entre observaciones
    Private Const CONST_PASO_X_DEFECTO As Integer = 5

    ''' <summary>
    ''' gInicio is step 0, gFin is the step equal to the number of charts, and gMedio is any step in
    ''' between. subAjustaEstadoAsistente recomputes it from the step number.
    ''' </summary>
    Protected Enum enuEstadosAsistente
        gInicio
        gMedio
        gFin
    End Enum

    'Variables empleadas para guardar las referencias de las clases generales
    Private _clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion
    Private _clsPagina As V15_LibClasesVB.clsGraficoPagina

    'Variable empleada para guardar el número de gráficos
    Private _shtNumeroGraficos As Short

    'Variable empleada para guardar el tipo de adquisición de gráficos
    Private _enuTipoFuente As frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico

    'Variable empleada para indicar si son canales compuestos los canales empleados
    Private _blnCanalesCompuestosTrazos As Boolean
    'Variable empaleda para guardar la configuración de canales de los distintos trazos
    Private _strConfiguracionCanales(0, 0) As String
    'Variable empleada para guardar el fichero con los datos obtenidos con el último ensayo
    Private _strFicheroDatos As String = ""

    'Variable empleada para validar si se han inicializado los valores de los controles
    'y es posible guardar en la configuración/ el valor seleccionado en los mismos
    Private _blnIniciaClase As Boolean

    'Variables empleadas para guardar el estado actual del Asistente
    Private _enuEstado As enuEstadosAsistente

    'Identificativo del trazo activo
    Private _shtTrazoActivo As Short
    'Número de trazos del grafo actual
    Private _shtNumeroTrazosGrafico As Short

    'Varaibles empleada para indicar el paso actual del Asistente
    Private _shtPasoAsistente As Short


    ''' <summary>
    ''' InitializeComponent must run first because the setup below fills and selects items in the
    ''' designer's combos.
    ''' </summary>
    Public Sub New(ByRef clsPagina As V15_LibClasesVB.clsGraficoPagina, _
                    ByRef clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        Call subInvocacionDespuesConstructor(clsPagina, clsAdquisicion)

    End Sub


    Private Sub subInvocacionDespuesConstructor(ByRef clsPagina As V15_LibClasesVB.clsGraficoPagina, _
                                                ByRef clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)

        'Efectuamos el redimensionado de la configuración de canales
        ReDim _strConfiguracionCanales(CONST_GRAFICOS_MAXIMOS - 1, clsAdquisicion.proSenalesAnalogicasActivasNumero)

        _clsPagina = clsPagina

        'Guardamos la referencia a la clase
        _clsAdquisicion = clsAdquisicion

        'Indicamos que no se han iniciado los controles
        _blnIniciaClase = False

        Me.Text = "Asistente de los Gráficos Dinámicos "

        'Coloca las opciones del eje X
        Dim strPasoX As String

        'Duración máxima de los ensayos
        cboUnidadesEjeTemporal.Enabled = True
        cboUnidadesEjeTemporal.Items.Clear()
        Dim intContador As Integer
        For intContador = 0 To 9
            ' Builds a three-digit code in brackets followed by the plain count. For n=1 this
            ' gives "[001] 1 Unidades", and for n=10 "0010" is cut to its last three characters,
            ' giving "[010] 10 Unidades". Loading and saving parse the count back with
            ' Substring(1, 3), so the code must stay three digits at position 1.
            strPasoX = "[" & ("00" & (intContador + 1).ToString).Substring(("00" & (intContador + 1).ToString).Length - 3, 3) & "] " & (intContador + 1).ToString
            cboUnidadesEjeTemporal.Items.Add(strPasoX & " Unidades")
        Next

        picAsistente.Image = gclsImagenes.proImgImagen(V15_LibClasesVB.clsImagenes.enuImagenes.gAsistente)

        'Coloca los tipos de estilos de trazos
        With cboTipoTrazo
            .Items.Clear()
            ' The two digits inside the brackets are the stored trace type. They are read back
            ' with Substring(1, 2), so keep the "[nn]" prefix when adding styles.
            .Items.Add("[00] Puntos")
            .Items.Add("[01] Línea")
            .Items.Add("[02] Cuadrado Vacío")
            .Items.Add("[03] Cuadrado Relleno")
            .Items.Add("[04] Triangulo Vacío")
            .Items.Add("[05] Triangulo Relleno")
            .Items.Add("[06] Estrella Vacía")
            .Items.Add("[07] Estrella Rellena")
        End With

        'Coloca los tipos de modalidades de adquisición
        With cboModalidad
            .Items.Clear()
            ' The enum value is written inside the brackets and parsed back as a single character
            ' with Substring(1, 1). Each value listed here therefore has to be one digit.
            .Items.Add("[" & CInt(frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gAnalogico).ToString & "] Analógico")
            .Items.Add("[" & CInt(frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gDigital).ToString & "] Digital")

            ' Raises cboModalidad_SelectedIndexChanged now, which sets _blnCanalesCompuestosTrazos
            ' and the default channel table before any chart is shown.
            .SelectedIndex = 0
        End With

        cboTamanoBloque.Items.Clear()
        For intContador = 0 To 9
            cboTamanoBloque.Items.Add(intContador + 1)
        Next

        'Coloca los posibles valores en el Combo del número de Gráficos
        cboNumeroGrafos.Items.Clear()
        For intContador = 0 To 5
            cboNumeroGrafos.Items.Add(intContador + 1)
        Next

        'Colocamos el número de Gráficos
        cboNumeroGrafos.SelectedIndex = _clsPagina.proGraficosNumero - 1

        _shtNumeroGraficos = _clsPagina.proGraficosNumero


        'Indicamos que el estado es de inicio
        _enuEstado = enuEstadosAsistente.gInicio

        'Indicamos que el paso actual es el '0'
        _shtPasoAsistente = 0

        'Trazo del grafo actual que se visualiza
        _shtTrazoActivo = 1

        'Efectuamos el ajuste del estado del programa
        Call subAjustaEstadoAsistente()

        'Indicamos que ya se ha iniciado la clase
        _blnIniciaClase = True

    End Sub

    Private Sub subVentanaColor(ByRef clrColor As Color)
        Dim dlgColor As System.Windows.Forms.ColorDialog 'dialogo de color.

        Try
            dlgColor = New ColorDialog
            dlgColor.SolidColorOnly = False 'Se permiten crear colores propios.
            dlgColor.ShowHelp = False 'No muestra el botón de ayuda.
            dlgColor.Color = clrColor

            'Se muestra la ventana del dialogo y si se pulsa OK, el nuevo
            'color se devuelve en el parámetro

            If dlgColor.ShowDialog() = System.Windows.Forms.DialogResult.OK Then clrColor = dlgColor.Color
            dlgColor.Dispose()
        Catch excepcion As Exception
            MsgBox(excepcion.Message)
        End Try
    End Sub

    ''' <summary>
    ''' With 3 charts the steps are 0, 1, 2 and 3. Step 0 is gInicio, steps 1 and 2 are gMedio, and
    ''' step 3 is gFin. Only gFin relabels the button as Finalizar.
    ''' </summary>
    Private Sub subAjustaEstadoAsistente()

        'Coloca el número de paso
        lblPasoAsistente.Text = "Paso " & (_shtPasoAsistente + 1).ToString

        'Si se encuentra en el paso de selección de gráficos
        If _shtPasoAsistente = 0 Then _enuEstado = enuEstadosAsistente.gInicio
        'Si se encuentra en el último paso
        If _shtPasoAsistente = _shtNumeroGraficos Then _enuEstado = enuEstadosAsistente.gFin
        'Si se encuentra en un paso intermedio
        If _shtPasoAsistente <> 0 And _shtPasoAsistente <> _shtNumeroGraficos Then _enuEstado = enuEstadosAsistente.gMedio

        Select Case _enuEstado
            Case enuEstadosAsistente.gInicio
                cmdAtras.Visible = False

                cmdFinalizar.Enabled = True
                cmdFinalizar.Text = "&Continuar"

                lblTituloPaso.Text = "Selecciona el número de gráficos de la pantalla"

                fraPasosAsistente0.Visible = True
                fraPasosAsistente1.Visible = False

            Case enuEstadosAsistente.gMedio
                cmdAtras.Visible = True

                cmdFinalizar.Enabled = True
                cmdFinalizar.Text = "&Continuar"

                lblTituloPaso.Text = "Modifica los datos para el gráfico " & _shtPasoAsistente.ToString

                fraPasosAsistente0.Visible = False
                fraPasosAsistente1.Visible = True

                'CARGAMOS EL VALOR EN LOS CONTROLES
                Call subColocaValoresGrafico(_shtPasoAsistente - 1)

            Case enuEstadosAsistente.gFin
                cmdAtras.Visible = True

                cmdFinalizar.Enabled = True
                cmdFinalizar.Text = "&Finalizar"

                lblTituloPaso.Text = "Modifica los datos para el gráfico " & _shtPasoAsistente.ToString

                fraPasosAsistente0.Visible = False
                fraPasosAsistente1.Visible = True

                'CARGAMOS EL VALOR EN LOS CONTROLES
                Call subColocaValoresGrafico(_shtPasoAsistente - 1)

        End Select

    End Sub

    ''' <summary>
    ''' intGrafico is the zero-based chart index, that is, the step minus 1. The caller must have
    ''' set _shtNumeroTrazosGrafico and _shtTrazoActivo for this chart first.
    ''' </summary>
    Private Sub subColocaValoresGrafico(ByVal intGrafico As Integer)
        'Declaración de variables
        Dim intContador As Integer

        'Indicamos el trazo activo
        fraTrazos.Text = "Trazo " & _shtTrazoActivo.ToString & " de " & _shtNumeroTrazosGrafico.ToString

        'Configuramos los botones de desplazamiento por los distintos trazos
        Select Case _shtNumeroTrazosGrafico
            Case 1
                cmdTrazoAnterior.Visible = False
                cmdTrazoSiguiente.Visible = False
                cmdTrazoMenos.Visible = False
                cmdTrazoNuevo.Visible = True

            Case Is > 1
                cmdTrazoNuevo.Visible = True
                cmdTrazoMenos.Visible = True

                If _shtTrazoActivo = _shtNumeroTrazosGrafico Then
                    cmdTrazoAnterior.Visible = True
                    cmdTrazoSiguiente.Visible = False
                ElseIf _shtTrazoActivo = 1 Then
                    cmdTrazoAnterior.Visible = False
                    cmdTrazoSiguiente.Visible = True
                Else
                    cmdTrazoAnterior.Visible = True
                    cmdTrazoSiguiente.Visible = True
                End If

        End Select

        'Título del gráfico
        txtTituloGrafico.Text = _clsPagina.proGrafico(intGrafico).proTitulo

        'Escala máxima y mínima del gráfico
        txtAmplitudMinima.Text = _clsPagina.proGrafico(intGrafico).proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesY, CShort(0))
        ' The Y axis stores a start, a unit count and an increment, so the top is rebuilt from
        ' them. For example, a start of -5 with 10 units of 1 gives 5. Saving writes the start and
        ' the end instead.
        txtAmplitudMaxima.Text = _
                    _clsPagina.proGrafico(intGrafico).proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesY, CShort(0)) + _
                    _clsPagina.proGrafico(intGrafico).proEjeUnidadesNumero(enuGrupoEjes.gEjesY, CShort(0)) * _
                    _clsPagina.proGrafico(intGrafico).proEjeUnidadesEvIncrementoUnidad(enuGrupoEjes.gEjesY, CShort(0))

        'Selecciona la unidad de tiempo
        For intContador = 0 To cboUnidadesEjeTemporal.Items.Count - 1
            ' Selects each item in turn and stops at the first code that matches the axis unit
            ' count. When nothing matches, the loop ends with the last item, "[010]", selected.
            cboUnidadesEjeTemporal.SelectedIndex = intContador
            If _clsPagina.proGrafico(intGrafico).proEjeUnidadesNumero(enuGrupoEjes.gEjesX, CShort(0)) = CInt((CStr(cboUnidadesEjeTemporal.SelectedItem)).Substring(1, 3)) Then Exit For
        Next

        'Color del Bloque
        lblColorTrazo.BackColor = _clsPagina.proGrafico(intGrafico).proTrazoColor(_shtTrazoActivo - 1)
        lblColorBloque.BackColor = _clsPagina.proGrafico(intGrafico).proTrazoBloqueColor(_shtTrazoActivo - 1)

        'Selecciona el tamaño del bloque
        cboTamanoBloque.SelectedItem = CInt(_clsPagina.proGrafico(intGrafico).proTrazoBloqueTamano(_shtTrazoActivo - 1))

        'Selecciona el tipo de linea
        For intContador = 0 To cboTipoTrazo.Items.Count - 1
            cboTipoTrazo.SelectedIndex = intContador
            ' Selects each item in turn, and when no code matches the stored type the last style,
            ' "[07]", stays selected.
            If _clsPagina.proGrafico(intGrafico).proTrazoTipo(_shtTrazoActivo - 1) = CInt((CStr(cboTipoTrazo.SelectedItem)).Substring(1, 2)) Then Exit For
        Next

        'Carga el valor del canal
        If _blnCanalesCompuestosTrazos Then
            txtCanalCompuesto.Text = _strConfiguracionCanales(intGrafico, _shtTrazoActivo - 1)
        Else
            'Selecciona el número de canal elegido
            cboCanal.SelectedIndex = CInt(_strConfiguracionCanales(intGrafico, _shtTrazoActivo - 1))
        End If

    End Sub

    ''' <summary>
    ''' Copies the controls into chart intGrafico and its active trace. On a conversion error it
    ''' shows the message and returns False, and the callers then stay on the current step or trace.
    ''' Fields assigned before the failing line keep their new values.
    ''' </summary>
    Private Function blnGrabaGraficoSeleccionado(ByVal intGrafico As Integer) As Boolean
        'Declaración de variables
        Dim g_strNombreSubProceso As String = ""
        'obieto de la clase clsError
        Dim clsError As New V15_LibClasesVB.clsError

        Try
            'Indicamos que se trabaja en el modo de adquisición de datos
            _clsPagina.proGrafico(intGrafico).proEjeEscalaTipo(enuGrupoEjes.gEjesY, CShort(0)) = clsGraficoEje.enuEscalaTipo.gUnidades

            'Escala máxima y mínima del gráfico
            g_strNombreSubProceso = "Amplitud mínima no válida"
            ' g_strNombreSubProceso is set before each conversion so the error dialog names the
            ' field whose text CDbl could not convert.
            _clsPagina.proGrafico(intGrafico).proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesY, CShort(0)) = CDbl(txtAmplitudMinima.Text)
            g_strNombreSubProceso = "Amplitud máxima no válida"
            _clsPagina.proGrafico(intGrafico).proEjeUnidadesUnidadFinal(enuGrupoEjes.gEjesY, CShort(0)) = CDbl(txtAmplitudMaxima.Text)

            'Título del gráfico
            _clsPagina.proGrafico(intGrafico).proTitulo = txtTituloGrafico.Text

            'Selecciona la unidad de tiempo
            _clsPagina.proGrafico(intGrafico).proEjeUnidadesUnidadInicial(enuGrupoEjes.gEjesX, CShort(0)) = 0
            ' The X axis runs from 0 to the selected count with one division per unit. "[005] 5
            ' Unidades" gives an axis from 0 to 5 with 5 units.
            _clsPagina.proGrafico(intGrafico).proEjeUnidadesUnidadFinal(enuGrupoEjes.gEjesX, CShort(0)) = CInt((cboUnidadesEjeTemporal.Text).Substring(1, 3))
            _clsPagina.proGrafico(intGrafico).proEjeUnidadesNumero(enuGrupoEjes.gEjesX, CShort(0)) = CInt((cboUnidadesEjeTemporal.Text).Substring(1, 3))

            ' Card acquisition uses an accumulative time scale, and any other mode uses a variable
            ' scale.
            If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gAdquisicionDatosTarjetas Then
                'Indicamos que se trabaja en el modo de adquisición de datos
                _clsPagina.proGrafico(intGrafico).proEjeEscalaTipo(enuGrupoEjes.gEjesX, CShort(0)) = clsGraficoEje.enuEscalaTipo.gSegundos
            Else
                'Indicamos que se trabaja en el modo de adquisición de datos
                _clsPagina.proGrafico(intGrafico).proEjeEscalaTipo(enuGrupoEjes.gEjesX, CShort(0)) = clsGraficoEje.enuEscalaTipo.gFechaCorta
            End If

            ' Assigned ahead of subBufferInicializa, which follows immediately.
            _clsPagina.proGrafico(intGrafico).proBufferMuestrasUnidad = 1000

            Call _clsPagina.proGrafico(intGrafico).subBufferInicializa(clsError)

            'Color Trazo
            _clsPagina.proGrafico(intGrafico).proTrazoColor(_shtTrazoActivo - 1) = lblColorTrazo.BackColor

            'Color del Bloque
            _clsPagina.proGrafico(intGrafico).proTrazoBloqueColor(_shtTrazoActivo - 1) = lblColorBloque.BackColor

            'Selecciona el tamaño del bloque
            _clsPagina.proGrafico(intGrafico).proTrazoBloqueTamano(_shtTrazoActivo - 1) = CInt(cboTamanoBloque.SelectedItem)

            'Selecciona el tipo de linea
            _clsPagina.proGrafico(intGrafico).proTrazoTipo(_shtTrazoActivo - 1) = CInt((CStr(cboTipoTrazo.SelectedItem)).Substring(1, 2))

            'Colocamos si el trazo es un grupo de Canales o un canal singular
            If _blnCanalesCompuestosTrazos Then
                ' In compound mode the text from the channel editor is stored. Otherwise the
                ' cboCanal index is stored as text, and subColocaValoresGrafico converts it back
                ' with CInt.
                _strConfiguracionCanales(intGrafico, _shtTrazoActivo - 1) = txtCanalCompuesto.Text

            Else
                'Coloca el número de canal elegido
                _strConfiguracionCanales(intGrafico, _shtTrazoActivo - 1) = cboCanal.SelectedIndex.ToString

            End If

            blnGrabaGraficoSeleccionado = True
        Catch excepcion As Exception
            Dim frmObj As New V15_LibClasesVB.frmError

            Call frmObj.enuMuestraError(g_strNombreSubProceso, excepcion)

            blnGrabaGraficoSeleccionado = False
        End Try
    End Function

    Private Sub lblColorTrazo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColorTrazo.Click
        ' A property passed ByRef is copied back after the call, so the color chosen in the dialog
        ' lands in BackColor. When the dialog is cancelled, the same color is written back.
        subVentanaColor(lblColorTrazo.BackColor)
    End Sub

    Private Sub cmdColorBloque_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdColorBloque.Click
        subVentanaColor(lblColorBloque.BackColor)
    End Sub

    ''' <summary>
    ''' The shown chart is saved before stepping back. If saving fails, the step is not changed and
    ''' the screen is refreshed as it was.
    ''' </summary>
    Private Sub cmdAtras_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAtras.Click
        If _shtPasoAsistente <> 0 Then
            If blnGrabaGraficoSeleccionado(_shtPasoAsistente - 1) Then
                'Reducimos el contador de pasos
                _shtPasoAsistente -= 1

                ' Step 0 shows no chart, so the trace count is loaded only when returning to a
                ' chart step.
                If _shtPasoAsistente <> 0 Then
                    'Colocamos como trazo activo el primero
                    _shtTrazoActivo = 1
                    _shtNumeroTrazosGrafico = _clsPagina.proGrafico(_shtPasoAsistente - 1).proTrazoNumero
                End If
            End If
        End If

        'Efectuamos el ajuste del estado del programa
        Call subAjustaEstadoAsistente()

    End Sub

    ''' <summary>
    ''' Step 0 has no chart fields to save. Later steps advance only when saving succeeds.
    ''' </summary>
    Private Sub cmdFinalizar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFinalizar.Click
        'Si es el paso inicial
        If _shtPasoAsistente = 0 Then
            'Incrementamos el contador de pasos
            _shtPasoAsistente += 1

            'Colocamos como trazo activo el primero
            _shtTrazoActivo = 1

            'Colocamos el número de trazos siguientes
            _shtNumeroTrazosGrafico = _clsPagina.proGrafico(_shtPasoAsistente - 1).proTrazoNumero

            'Efectuamos el ajuste del estado del programa
            Call subAjustaEstadoAsistente()

        Else
            If blnGrabaGraficoSeleccionado(_shtPasoAsistente - 1) Then
                'Incrementamos el contador de pasos
                _shtPasoAsistente += 1

                'Si se ha terminado el proceso de creación
                If _shtPasoAsistente = _shtNumeroGraficos + 1 Then
                    'Cerramos la ventana
                    Me.Close()

                    'Devolvemos OK para seguir con el resto del formulario
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    ' Setting DialogResult on a modal form also closes it. The Exit Sub keeps the
                    ' same check below from running a second time.
                    Exit Sub
                End If

                'Colocamos como trazo activo el primero
                _shtTrazoActivo = 1

                'Colocamos el número de trazos siguientes
                _shtNumeroTrazosGrafico = _clsPagina.proGrafico(_shtPasoAsistente - 1).proTrazoNumero

                'Efectuamos el ajuste del estado del programa
                Call subAjustaEstadoAsistente()

            End If
        End If

        'Si se ha terminado el proceso de creación el estado
        If _shtPasoAsistente = _shtNumeroGraficos + 1 Then
            'Cerramos la ventana
            Me.Close()

            'Devolvemos OK para seguir con el resto del formulario
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes charts at the end of the page so the count matches the combo. Changes made
    ''' while _blnIniciaClase is False are ignored.
    ''' </summary>
    Private Sub cboNumeroGrafos_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNumeroGrafos.SelectedIndexChanged
        'Declaración de variables
        Dim intContador As Integer
        Dim clsError As New V15_LibClasesVB.clsError

        If _blnIniciaClase = True Then
            'Si deben existir más gráficos
            If _shtNumeroGraficos = cboNumeroGrafos.SelectedIndex + 1 Then
                Exit Sub
            ElseIf _shtNumeroGraficos < cboNumeroGrafos.SelectedIndex + 1 Then

                ' Runs SelectedIndex - n + 1 times, which equals the new count minus the old
                ' count. Going from 2 charts to index 4 (5 charts) adds three charts titled
                ' Gráfico3, Gráfico4 and Gráfico5.
                For intContador = 0 To cboNumeroGrafos.SelectedIndex - _shtNumeroGraficos
                    'Añadimos el gráfico
                    _clsPagina.subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamicoRapido, 0, 0, 1, 0.92)

                    'Colocamos el título del gráfico
                    _clsPagina.proGrafico(_clsPagina.proGraficosNumero - 1).proTitulo = "Gráfico" & (_shtNumeroGraficos + intContador + 1).ToString

                    'Colocamos el tipo de unidades 
                    _clsPagina.proGrafico(_clsPagina.proGraficosNumero - 1).proEjeTitulo(enuGrupoEjes.gEjesY, CShort(0)) = "Voltaje"

                    'Indicamos que el eje X no guarda los valores de los trazos
                    _clsPagina.proGrafico(_clsPagina.proGraficosNumero - 1).proTrazoGuardaValores = False

                    'Guardamos la clase de eje X con una escala acumulativa de tiempo
                    _clsPagina.proGrafico(_clsPagina.proGraficosNumero - 1).proEjeEscalaTipo(enuGrupoEjes.gEjesX, CShort(0)) = clsGraficoEje.enuEscalaTipo.gSegundos

                    'Colocamos el tipo de unidades 
                    _clsPagina.proGrafico(_clsPagina.proGraficosNumero - 1).proEjeTitulo(enuGrupoEjes.gEjesX, CShort(0)) = "Segundos"

                    'Añadimos un trazo 
                    _clsPagina.proGrafico(_clsPagina.proGraficosNumero - 1).subTrazoAnade(clsError, _
                            V15_LibClasesVB.clrNumeroColor(V15_LibClasesVB.enuColores.gBLACK), _
                            clsGraficoTrazo.enuTipo.gLinea, _
                            V15_LibClasesVB.clrNumeroColor(V15_LibClasesVB.enuColores.gRED), True, 5, 1, 1, _
                            True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
                Next
            End If

            'Si deben desaparecer gráficos
            If _shtNumeroGraficos > cboNumeroGrafos.SelectedIndex + 1 Then
                ' Removes old count - new count charts. Going from 5 to 2 calls subGraficoBorra
                ' three times.
                For intContador = 1 To _shtNumeroGraficos - (cboNumeroGrafos.SelectedIndex + 1)
                    'Borramos la última gráfica
                    _clsPagina.subGraficoBorra(clsError)
                Next
            End If

            'Guardamos el número de gráficos
            _shtNumeroGraficos = _clsPagina.proGraficosNumero

            'Colocamos el trazo activo
            _shtTrazoActivo = 1

        End If
        If clsError.proHayErrores Then
            Dim frmObj As New V15_LibClasesVB.frmError
            Call frmObj.enuMuestraError("frmAsiHijGraDinHis  cboNumeroGrafos_SelectedIndexChanged:", clsError)
        End If

    End Sub

    Private Sub cmdTrazoNuevo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrazoNuevo.Click
        Dim clsError As New V15_LibClasesVB.clsError

        'No se pueden crear más trazos
        If _shtNumeroTrazosGrafico = _clsAdquisicion.proSenalesAnalogicasActivasNumero Then
            Dim frmDlg As New V15_LibClasesVB.frmMensaje("Atención", "No se pueden crear más trazos", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
            frmDlg.ShowDialog()
            Exit Sub

        Else
            ' The trace color is the enuColores value at the current count + 1, and the block
            ' color is the value at count + 2.
            _clsPagina.proGrafico(_shtPasoAsistente - 1).subTrazoAnade(clsError, _
                    V15_LibClasesVB.clrNumeroColor(CType(_shtNumeroTrazosGrafico + 1, V15_LibClasesVB.enuColores)), _
                    clsGraficoTrazo.enuTipo.gLinea, _
                    V15_LibClasesVB.clrNumeroColor(CType(_shtNumeroTrazosGrafico + 2, V15_LibClasesVB.enuColores)), True, CONST_PASO_X_DEFECTO, 1, 1, _
                    True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)

            'Guardamos el canal actual
            If _blnCanalesCompuestosTrazos Then
                ' The new trace's zero-based index equals the old count, so its channel slot is
                ' filled before the count is incremented. The default has the same form as the one
                ' set when the mode changes.
                _strConfiguracionCanales(_shtPasoAsistente - 1, _shtNumeroTrazosGrafico) = "CA" & (_shtNumeroTrazosGrafico).ToString
            Else
                _strConfiguracionCanales(_shtPasoAsistente - 1, _shtNumeroTrazosGrafico) = (_shtNumeroTrazosGrafico).ToString
            End If

            'Incrementamos el número de trazos del gráfico actual
            _shtNumeroTrazosGrafico += 1

            'Colocamos como trazo activo el último generado
            _shtTrazoActivo = _shtNumeroTrazosGrafico

            'Guardamos los valores en los controles
            Call subColocaValoresGrafico(_shtPasoAsistente - 1)

            If clsError.proHayErrores Then
                Dim frmObj As New V15_LibClasesVB.frmError
                Call frmObj.enuMuestraError("frmAsiHijGraDinHis  cmdTrazoNuevo_Click:", clsError)
            End If
        End If

    End Sub

    Private Sub cmdTrazoMenos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrazoMenos.Click
        Dim clsError As New V15_LibClasesVB.clsError

        'Borramos el trazo seleccionado
        If _shtNumeroTrazosGrafico <> 1 Then
            'Decrementamos el número de trazos
            _shtNumeroTrazosGrafico -= 1

            _clsPagina.proGrafico(_shtPasoAsistente - 1).subTrazoBorra(clsError)
        Else
            Exit Sub
        End If

        'Colocamos como trazo activo el último generado
        _shtTrazoActivo = _shtNumeroTrazosGrafico

        'Guardamos los valores en los controles
        Call subColocaValoresGrafico(_shtPasoAsistente - 1)

        If clsError.proHayErrores Then
            Dim frmObj As New V15_LibClasesVB.frmError
            Call frmObj.enuMuestraError("frmAsiHijGraDinHis  cmdTrazoMenos_Click:", clsError)
        End If

    End Sub

    Private Sub cmdTrazoAnterior_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrazoAnterior.Click
        'Reducimos el número de trazos
        If _shtTrazoActivo <> 1 Then
            ' The current trace is saved before moving. If saving fails, the index stays the same,
            ' but the controls are still reloaded from the chart.
            If blnGrabaGraficoSeleccionado(_shtPasoAsistente - 1) Then
                _shtTrazoActivo -= 1
            End If
        End If

        'Representa los datos de los trazos
        Call subColocaValoresGrafico(_shtPasoAsistente - 1)

    End Sub

    Private Sub cmdTrazoSiguiente_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrazoSiguiente.Click
        'Incrementamos el número de trazos
        If _shtTrazoActivo < _shtNumeroTrazosGrafico Then
            ' Moves forward only after the current trace has been saved.
            If blnGrabaGraficoSeleccionado(_shtPasoAsistente - 1) Then
                _shtTrazoActivo += 1
            End If
        End If

        'Representa los datos de los trazos
        Call subColocaValoresGrafico(_shtPasoAsistente - 1)

    End Sub

    Private Sub cmdPropiedadesGrafico_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPropiedadesGrafico.Click
        Dim clsError As New V15_LibClasesVB.clsError

        ' The controls are reloaded afterwards so they show whatever the properties dialog
        ' changed.
        _clsPagina.proGrafico(_shtPasoAsistente - 1).subPropiedades(clsError)

        'Efectuamos la carga  de los datos generales
        Call subColocaValoresGrafico(_shtPasoAsistente - 1)

        If clsError.proHayErrores Then
            Dim frmObj As New V15_LibClasesVB.frmError
            Call frmObj.enuMuestraError("frmAsiHijGraDinHis  cmdPropiedadesGrafico_Click:", clsError)
        End If

    End Sub

    Private Sub cmdPropiedadesTrazo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPropiedadesTrazo.Click
        Dim clsError As New V15_LibClasesVB.clsError

        _clsPagina.proGrafico(_shtPasoAsistente - 1).subTrazoPropiedades(clsError, _shtTrazoActivo - 1)

        'Efectuamos la carga  de los datos generales
        Call subColocaValoresGrafico(_shtPasoAsistente - 1)

        If clsError.proHayErrores Then
            Dim frmObj As New V15_LibClasesVB.frmError
            Call frmObj.enuMuestraError("frmAsiHijGraDinHis  cmdPropiedadesTrazo_Click:", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Edits the compound channel of the active trace. The table and the text box change only when
    ''' the editor returns OK.
    ''' </summary>
    Private Sub cmdCambioCanalCompuesto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCambioCanalCompuesto.Click
        Dim frmCanAna As New frmCanalesCompuestosEditorCanal(_clsAdquisicion)

        'Colocamos el valor inicial
        frmCanAna.proValorCompuestoCanal = _strConfiguracionCanales(_shtPasoAsistente - 1, _shtTrazoActivo - 1)

        If frmCanAna.ShowDialog() = Windows.Forms.DialogResult.OK Then
            _strConfiguracionCanales(_shtPasoAsistente - 1, _shtTrazoActivo - 1) = frmCanAna.proValorCompuestoCanal

            txtCanalCompuesto.Text = frmCanAna.proValorCompuestoCanal
        End If
    End Sub

    Private Sub cboModalidad_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboModalidad.SelectedIndexChanged
        'Guardamos el tipo de adquisición
        _enuTipoFuente = CType(CInt(cboModalidad.Text.Substring(1, 1)), frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico)

        Select Case _enuTipoFuente
            Case frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gAnalogico
                ' The other suffix is removed before this one is appended, so switching modes
                ' never stacks them. "... Dinámicos Digitales" becomes "... Dinámicos " and then
                ' "... Dinámicos Analógicos".
                Me.Text = Me.Text.Replace("Digitales", "")
                Me.Text = Me.Text & "Analógicos"
                fraCanal.Text = "Canales A/D"
                ' Analog traces use compound channels edited as text. Digital traces pick a single
                ' channel from cboCanal.
                _blnCanalesCompuestosTrazos = True
                txtAmplitudMaxima.Visible = True
                lblAmplitudMaxima.Visible = True
                txtAmplitudMinima.Visible = True
                lblAmplitudMinima.Visible = True

            Case frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico.gDigital
                Me.Text = Me.Text.Replace("Analógicos", "")
                Me.Text = Me.Text & "Digitales"
                fraCanal.Text = "Canales I/O"
                _blnCanalesCompuestosTrazos = False
                txtAmplitudMaxima.Visible = False
                lblAmplitudMaxima.Visible = False
                txtAmplitudMinima.Visible = False
                lblAmplitudMinima.Visible = False
        End Select

        'Abilitamos o desabilitamos los diferentes controles
        If _blnCanalesCompuestosTrazos Then
            cboCanal.Visible = False

            txtCanalCompuesto.Visible = True
            cmdCambioCanalCompuesto.Visible = True

        Else
            cboCanal.Visible = True

            txtCanalCompuesto.Visible = False
            cmdCambioCanalCompuesto.Visible = False

            'Borramos los datos introducidos
            cboCanal.Items.Clear()
            Dim intContador As Integer
            ' Lists 16 digital lines per active signal. With 2 active signals the channels run
            ' from 0 to 31.
            For intContador = 0 To (_clsAdquisicion.proSenalesAnalogicasActivasNumero * 16) - 1
                cboCanal.Items.Add(intContador.ToString)
            Next

        End If

        'Iniciamos las variables con los valores por defecto
        For intGrafico As Integer = 0 To ((CONST_GRAFICOS_MAXIMOS - 1))
            For intTrazo As Integer = 0 To ((_clsAdquisicion.proSenalesAnalogicasActivasNumero) - 1)
                If _blnCanalesCompuestosTrazos Then
                    _strConfiguracionCanales(intGrafico, intTrazo) = "CA" & intTrazo.ToString
                Else
                    _strConfiguracionCanales(intGrafico, intTrazo) = intTrazo.ToString
                End If

            Next
        Next

    End Sub

    Public ReadOnly Property proFicheroDatos() As String
        Get
            proFicheroDatos = _strFicheroDatos
        End Get
    End Property

    Public ReadOnly Property proTipoGraficoDinamico() As frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico
        Get
            ' Parsed from the combo's current text in the same way as the mode handler.
            proTipoGraficoDinamico = CType(CInt(cboModalidad.Text.Substring(1, 1)), frmHijoAdquisicionGraficos.enuTipoAdquisicionGrafico)
        End Get
    End Property

    ''' <summary>
    ''' Default indexed property over the channel table. An index at or past the limits returns ""
    ''' on reading and is ignored on writing.
    ''' </summary>
    Default Public Property proValorCanalCompuesto(ByVal intGrafico As Integer, ByVal intTrazo As Integer) As String
        Get
            If intGrafico < CONST_GRAFICOS_MAXIMOS And intTrazo < _clsAdquisicion.proSenalesAnalogicasActivasNumero Then
                proValorCanalCompuesto = _strConfiguracionCanales(intGrafico, intTrazo)
            Else
                proValorCanalCompuesto = ""
            End If
        End Get
        Set(ByVal strNuevoValor As String)
            If intGrafico < CONST_GRAFICOS_MAXIMOS And intTrazo < _clsAdquisicion.proSenalesAnalogicasActivasNumero Then
                _strConfiguracionCanales(intGrafico, intTrazo) = strNuevoValor
            End If
        End Set
    End Property


    ''' <summary>
    ''' Returns the largest trace count among the page's charts, or Integer.MinValue when the page
    ''' has no charts.
    ''' </summary>
    Public ReadOnly Property proNumeroMaximoTrazos() As Integer
        Get
            'Declaracuión de variables
            Dim intTrazosMaxi As Integer = Integer.MinValue
            Dim intContador As Integer
            For intContador = 0 To _clsPagina.proGraficosNumero - 1
                If intTrazosMaxi < _clsPagina.proGrafico(intContador).proTrazoNumero Then
                    intTrazosMaxi = _clsPagina.proGrafico(intContador).proTrazoNumero
                End If
            Next

            proNumeroMaximoTrazos = intTrazosMaxi
        End Get
    End Property
End Class
