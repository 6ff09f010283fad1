''' <summary>
''' Shows one axon as a Windows Forms control. Each call to subProximoDato turns an input value into
''' a train of fixed-width pulses and plots the result on the first graph of CntGrafico1. Inputs at
''' or above the threshold, with a zero inhibitor, set the pulse rate through
''' dblGeneralValorEntradaFrecuencia and dblDistanciaEntrePulsos, and the pulse timing fields carry
''' state from one sample to the next. The constructor configures the graph once through
''' subReiniciaControl, and subIniciaSimulacion clears the buffer and the pulse state before a run.
''' Settings reach the graph through properties, which both the properties dialog and the INI-style
''' save and load methods use, and evtCambio reports mode and property changes to the host.
''' </summary>
Public Class cntAxon
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised with CONST_TIPO_OBJETO, the axon number and an action code: 0 (gModo) after a
    ''' minimized-mode change, or gPropiedades after the properties dialog is accepted.
    ''' </summary>
    Public Event evtCambio(ByVal shtTipoObjeto As Short, ByVal intNumero As Integer, ByVal shtTipoAccion As Short)

#Region "Variables Miembro"
    ''' <summary>
    ''' Minimum width and height in pixels that OnResize enforces while the control is not
    ''' minimized.
    ''' </summary>
    Private Const CONST_FORMATO_LARGO_MINIMO As Single = 172
    Private Const CONST_FORMATO_MINIMO As Single = 152
    Private Const CONST_FORMATO_GROSOR_TRAZO As Single = 1
    Private Const CONST_FORMATO_EJEX_UNIDADES As Single = 5

    Private Const CONST_DEPURACION_DISENO As Single = 1

    Private Const CONST_GENERADOR_PASO_MUESTRAS_SG As Single = 0.0001

    Private Const CONST_TENSION_VALOR_INICIAL_ESCALA As Single = -140
    Private Const CONST_TIEMPO_PULSOS_ALTO_BAJO_PATRON As Single = 0
    Private Const CONST_TIEMPO_PULSOS_ALTO_ALTO_PATRON As Single = 1
    ''' <summary>
    ''' Default pulse width, in the same time unit as the sample times passed to subProximoDato;
    ''' subReiniciaControl loads it into _dblPulsosAnchoEnSg.
    ''' </summary>
    Public Const CONST_TIEMPO_PULSOS_ANCHO_SG_PATRON As Single = 0.0008

    Private Const CONST_UMBRAL_ENTRADA_DEFECTO As Single = -74
    ''' <summary>
    ''' Value 1 matches enuTipoObjeto.gAxon and is sent as the first argument of evtCambio.
    ''' </summary>
    Private Const CONST_TIPO_OBJETO As Short = 1
    Public Enum enuTipoAccion As Integer
        gModo = 0
        gPropiedades = 1
    End Enum

    Public Enum enuTipoObjeto As Integer
        gGenerador = 0
        gAxon = 1
        gRegistro = 2
        gSinapsis = 3
    End Enum

    ''' <summary>
    ''' True while only the gMarco01 frame is shown; the two sizes below keep the full size to
    ''' restore when leaving that mode.
    ''' </summary>
    Private _blnModoIconoMinimizado As Boolean
    Private _intWidthMaximizado As Integer
    Private _intHeightMaximizado As Integer
    Private _intNumeroAxon As Integer
    Private _blnPropiedadesActivas As Boolean
    ''' <summary>
    ''' Copies of the x-axis range of the graph, kept so subIniciaSimulacion and the dialog can
    ''' restore and show it.
    ''' </summary>
    Private _sngUnidadInicial As Single
    Private _sngUnidadFinal As Single
    ''' <summary>
    ''' Guards subReiniciaControl so the graph setup runs once per instance; the first call sets it
    ''' to False and nothing sets it back.
    ''' </summary>
    Private _blnReinicia As Boolean = True
    Private _dblSalidaValor As Double
    Private _dblUmbralEntrada As Double

    'pulsos
    Private _dblPulsosAnchoEnSg As Double
    ''' <summary>
    ''' Pulse state for subProximoDato: while the end flag is True a new pulse may be scheduled, and
    ''' the start flag turns True once a sample falls inside the current pulse.
    ''' </summary>
    Private _blnPulsosTiempoInicioPulsoActual As Boolean
    Private _blnPulsosTiempoFinPulsoActual As Boolean
    ''' <summary>
    ''' Absolute start and end times of the scheduled pulse, compared with strict inequalities
    ''' against each sample time.
    ''' </summary>
    Private _dblPulsosTiempoInicioPulso As Double
    Private _dblPulsosTiempoFinPulso As Double

    Private _dblPulsosDistanciaEntrePulsosActual As Double

    ''' <summary>
    ''' Output levels written to _dblSalidaValor inside and outside a pulse; they are 1 and 0 after
    ''' a reset.
    ''' </summary>
    Private _dblPulsosLargoAltoEnUnidades As Double
    Private _dblPulsosLargoBajoEnUnidades As Double

#End Region

    Public Sub New()
        MyBase.New()

        'llamada necesaria por el Diseñador de Windows Forms.
        Me.InitializeComponent()
        subInvocaDesdeConstructor()
    End Sub

#Region "Métodos Privados"
    Private Sub subInvocaDesdeConstructor()

        'Se invoca desde el constructor para que de tiempo a ser mostrado
        _intNumeroAxon = 1
        ' The axon number is set before the graph setup so the title becomes "Axón 1".
        subReiniciaControl(System.IO.Directory.GetCurrentDirectory & "\Iconos")
    End Sub
    ''' <summary>
    ''' Returns the gap from the end of one pulse to the start of the next: (1 - f·w)/f, which is
    ''' the period 1/f minus the pulse width w. With f = 100 and w = 0.0008 the gap is (1 -
    ''' 0.08)/100 = 0.0092, so a pulse starts every 0.01. With f = 0 the Double division gives
    ''' infinity, which subProximoDato checks before it schedules a pulse.
    ''' </summary>
    Private Function dblDistanciaEntrePulsos(ByVal dblFrecuencia As Double) As Double
        Dim dblDistancia As Double

        dblDistancia = 1 - (dblFrecuencia * proPulsosAnchoEnSg)
        dblDistanciaEntrePulsos = dblDistancia / dblFrecuencia
    End Function

    ''' <summary>
    ''' Switches between the small frame and the full graph. The full size comes from the values
    ''' saved by proModoIconoMinimizado, and the menu check mark follows the mode.
    ''' </summary>
    Private Sub subModoMinimizado()
        If _blnModoIconoMinimizado = True Then
            gMarco01.Visible = True
            CntGrafico1.Visible = False
            mnuVistaMinimizada.Checked = True
            gMarco01.Location = New Point(0, 0)
            Me.Height = gMarco01.Height
            Me.Width = gMarco01.Width
        Else
            gMarco01.Visible = False
            CntGrafico1.Location = New Point(0, 0)
            CntGrafico1.Visible = True
            mnuVistaMinimizada.Checked = False
            Me.Width = _intWidthMaximizado
            Me.Height = _intHeightMaximizado
        End If
    End Sub
#End Region

#Region "Métodos Públicos"
    Public Sub subReiniciaControl(ByVal strDirectorioArchivos As String)
        Dim clsError As New V15_LibClasesVB.clsError
        Dim clsgrafico1 As V15_LibClasesVB.clsGrafico

        ' Only the first call configures the graph; later calls return at once.
        If _blnReinicia = False Then
            Exit Sub
        End If

        _blnReinicia = False

        clsgrafico1 = CntGrafico1.proGrafico(0)

        ' Adds trace 0, the one that subProximoDato plots and that proColorTrazo and lblActividad
        ' read.
        clsgrafico1.subTrazoAnade(clsError, Color.Red, V15_LibClasesVB.clsGraficoTrazo.enuTipo.gLinea, _
                                Color.Brown, True, CInt(CONST_FORMATO_EJEX_UNIDADES), CONST_FORMATO_GROSOR_TRAZO, 1, True)

        clsgrafico1.proTituloColor = Color.Brown
        clsgrafico1.proTitulo = "Axón " & _intNumeroAxon.ToString
        clsgrafico1.proTituloTipoLetra = New Font("Tahoma", 10, FontStyle.Bold)

        ' The first index of these axis properties picks the x axis (0) or the y axis (1), as the
        ' titles and ranges below show.
        clsgrafico1.proEjeGridEntreUnidadesTipo(0, 0) = 0
        clsgrafico1.proEjeGridUnidadesTipo(0, 0) = 0
        clsgrafico1.proEjeGridEntreUnidadesTipo(1, 0) = 0
        clsgrafico1.proEjeGridUnidadesTipo(1, 0) = 0
        clsgrafico1.proEjeGridUnidadesVisible(0, 0) = True
        clsgrafico1.proEjeGridEntreUnidadesVisible(0, 0) = False

        clsgrafico1.proEjeGridUnidadesVisible(1, 0) = True
        clsgrafico1.proEjeGridEntreUnidadesVisible(1, 0) = False

        clsgrafico1.proEjeEscalaTipoLetra(0, 0) = New Font("Tahoma", CONST_FORMATO_GROSOR_TRAZO * 7)
        clsgrafico1.proEjeEscalaTipoLetra(1, 0) = New Font("Tahoma", CONST_FORMATO_GROSOR_TRAZO * 7)

        clsgrafico1.proEjeUnidadesNumeroDigitosPrecision(0, 0) = 0
        clsgrafico1.proEjeUnidadesNumeroDigitosPrecision(1, 0) = 0
        clsgrafico1.proEjeTituloTipoLetra(0, 0) = New Font("Tahoma", CONST_FORMATO_GROSOR_TRAZO * 7)
        clsgrafico1.proEjeTituloTipoLetra(1, 0) = New Font("Tahoma", CONST_FORMATO_GROSOR_TRAZO * 7)

        clsgrafico1.proEjeEscalaTipo(0, 0) = V15_LibClasesVB.clsGraficoEje.enuEscalaTipo.gUnidades
        clsgrafico1.proEjeTitulo(0, 0) = "msg"
        clsgrafico1.proEjeTitulo(1, 0) = "Pulso"

        clsgrafico1.proEjeGridUnidadesColor(0, 0) = Color.LightGray
        clsgrafico1.proEjeGridUnidadesColor(1, 0) = Color.LightGray

        clsgrafico1.proEjeUnidadesNumeroMarcasEntreUnidades(0, 0) = 2

        clsgrafico1.proEjeUnidadesNumero(0, 0) = CONST_FORMATO_EJEX_UNIDADES
        clsgrafico1.proEjeUnidadesNumero(1, 0) = 1

        clsgrafico1.proEjeUnidadesUnidadInicial(0, 0) = 0
        ' The x axis shows 0 to 75 plotted units (time × 1000 in subProximoDato); the range is
        ' mirrored in the fields so it can be restored.
        clsgrafico1.proEjeUnidadesUnidadFinal(0, 0) = 75
        _sngUnidadInicial = 0
        _sngUnidadFinal = 75

        ' A y range of 0 to 1 covers the default low and high pulse levels.
        clsgrafico1.proEjeUnidadesUnidadInicial(1, 0) = 0
        clsgrafico1.proEjeUnidadesUnidadFinal(1, 0) = 1

        clsgrafico1.proCursorActivo = False
        clsgrafico1.proBufferMuestrasUnidad = 500
        clsgrafico1.proMenuContextualActivo = False
        clsgrafico1.proDinamicoScrollTipo = V15_LibClasesVB.clsGrafico.enuScrollTipo.gContinuo

        clsgrafico1 = Nothing

        CntGrafico1.Refresh()

        gMarco01.ForeColor = CntGrafico1.proGrafico(0).proTituloColor

        ' Setting False calls subModoMinimizado, which applies the saved full size. On the first
        ' call nothing has been saved yet, so the control is set to 0 × 0 and OnResize raises it
        ' to the 172 × 152 minimum. The setter also raises evtCambio.
        proModoIconoMinimizado = False

        ' The fields are set directly because the property setters ignore zero.
        _dblPulsosLargoAltoEnUnidades = 1
        _dblPulsosLargoBajoEnUnidades = 0

        _dblPulsosAnchoEnSg = CONST_TIEMPO_PULSOS_ANCHO_SG_PATRON

        'Umbral defecto
        proGeneralUmbralEntrada = CONST_UMBRAL_ENTRADA_DEFECTO
        ' Both flags start True so the first sample above the threshold schedules a pulse.
        _blnPulsosTiempoInicioPulsoActual = True
        _blnPulsosTiempoFinPulsoActual = True

        clsError.subBorraMensajesError()
    End Sub
    Public Sub subIniciaSimulacion()

        Dim clsError As New V15_LibClasesVB.clsError
        'Vaciar el buffer, poner el grafico en posición inicial

        CntGrafico1.proGrafico(0).proBufferMuestrasUnidad = 1000

        ' The stored x range is restored before the buffer is cleared, so plotting starts from the
        ' configured window.
        CntGrafico1.proGrafico(0).proEjeUnidadesUnidadInicial(0, 0) = _sngUnidadInicial
        CntGrafico1.proGrafico(0).proEjeUnidadesUnidadFinal(0, 0) = _sngUnidadFinal

        CntGrafico1.proGrafico(0).subBufferInicializa(clsError)
        CntGrafico1.proGrafico(0).subPintaActualiza(clsError)
        CntGrafico1.Refresh()
        ' Output and flags are cleared so the first sample of the run can schedule a new pulse.
        _dblSalidaValor = 0

        _blnPulsosTiempoInicioPulsoActual = True
        _blnPulsosTiempoFinPulsoActual = True

    End Sub

    ''' <summary>
    ''' Processes one sample. dblTiempoValorActual is the sample time, dblValorEntrada is compared
    ''' with the threshold, and any non-zero dblValorEntradaInhibidor blocks pulses; the method sets
    ''' _dblSalidaValor, plots it and colors lblActividad.
    ''' </summary>
    Public Sub subProximoDato(ByVal dblTiempoValorActual As Double, ByVal dblValorEntrada As Double, ByVal dblValorEntradaInhibidor As Double)


        Static blnInicial As Boolean
        blnInicial = True

        Dim clsError As New V15_LibClasesVB.clsError

        If Me.DesignMode And blnInicial Then Exit Sub
        'Si es menor y no hay inhibición entonces saca un pulso
        'Obtener la frecuencia del valor de entrada
        _dblPulsosDistanciaEntrePulsosActual = dblDistanciaEntrePulsos(dblGeneralValorEntradaFrecuencia(dblValorEntrada))

        ' The gap is recomputed on every sample but used only when a pulse is scheduled, so a
        ' change in input frequency takes effect from the next pulse, not the one already waiting.
        If dblValorEntrada >= _dblUmbralEntrada And dblValorEntradaInhibidor = 0 Then
            ' A pulse is scheduled only after the previous one has ended and only when the gap is
            ' finite. Example: at t = 0, with gap 0.0092 and width 0.0008, the pulse is set to
            ' start at 0.0092 and end at 0.0100.
            If _blnPulsosTiempoFinPulsoActual = True And Not Double.IsInfinity(_dblPulsosDistanciaEntrePulsosActual) Then
                _dblPulsosTiempoInicioPulso = dblTiempoValorActual + _dblPulsosDistanciaEntrePulsosActual
                _dblPulsosTiempoFinPulso = dblTiempoValorActual + _dblPulsosDistanciaEntrePulsosActual + _dblPulsosAnchoEnSg
                _blnPulsosTiempoInicioPulsoActual = False
                _blnPulsosTiempoFinPulsoActual = False
            End If

            ' Samples exactly at the start or end time count as outside the pulse. While inside,
            ' the start flag records that the pulse has been emitted.
            If dblTiempoValorActual > _dblPulsosTiempoInicioPulso And dblTiempoValorActual < _dblPulsosTiempoFinPulso Then
                _dblSalidaValor = proPulsosLargoAltoEnUnidades
                _blnPulsosTiempoInicioPulsoActual = True
                _blnPulsosTiempoFinPulsoActual = False
            Else
                _dblSalidaValor = proPulsosLargoBajoEnUnidades
                ' Once the pulse has been emitted and the sample is past it, the end flag is
                ' released so the next call schedules the following pulse from that sample's time.
                ' Before the pulse starts, both flags stay False and the scheduled times are kept.
                If _blnPulsosTiempoInicioPulsoActual = True Then
                    _blnPulsosTiempoFinPulsoActual = True
                End If
            End If

        Else
            'No saca pulso, no saca valor alguno
            _blnPulsosTiempoFinPulsoActual = True
            ' When the input is below the threshold or inhibited, output stays low and the end
            ' flag is set. Any pending pulse is then dropped, and a fresh one is scheduled from
            ' the sample time at which input returns above the threshold.
            _dblSalidaValor = proPulsosLargoBajoEnUnidades
        End If
        ' Time is multiplied by 1000 for the x axis, to fit the 0–75 range set in
        ' subReiniciaControl.
        CntGrafico1.proGrafico(0).subTrazoPintaValorDinamico(clsError, 0, dblTiempoValorActual * 1000, _dblSalidaValor)

        ' The activity label takes the trace color only while the output equals the high level.
        If _dblSalidaValor = proPulsosLargoAltoEnUnidades Then
            lblActividad.BackColor = CntGrafico1.proGrafico(0).proTrazoColor(0)
        Else
            lblActividad.BackColor = Color.White
        End If

    End Sub
    Public Sub subActualiza()
        CntGrafico1.Refresh()
    End Sub

    ''' <summary>
    ''' Fills the dialog with the current values, copies them back only on OK, then raises evtCambio
    ''' with gPropiedades.
    ''' </summary>
    Public Sub subPropiedades()
        Dim frmAxonPropiedades As New frmAxonPropiedades
        With frmAxonPropiedades
            .proColorTrazo = proColorTrazo
            .proEjeXUnidadInicial = _sngUnidadInicial
            .proEjeXUnidadFinal = proEjeXUnidadFinal
            .proGeneralUmbralEntrada = proGeneralUmbralEntrada

            If frmAxonPropiedades.ShowDialog = Windows.Forms.DialogResult.OK Then
                proColorTrazo = .proColorTrazo
                proEjeXUnidadInicial = .proEjeXUnidadInicial
                proEjeXUnidadFinal = .proEjeXUnidadFinal
                proGeneralUmbralEntrada = .proGeneralUmbralEntrada
                RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroAxon, enuTipoAccion.gPropiedades)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Appends an INI-style section whose header pads the number to two digits (axon 3 gives "[Axón
    ''' 03]"), followed by key=value lines and a blank line. Because the file is opened for append,
    ''' saving twice to the same file writes the section twice.
    ''' </summary>
    Public Sub subGrabaDatosFichero(ByVal strFichero As String)

        Dim intNumFichero As Integer
        intNumFichero = FreeFile()
        FileOpen(intNumFichero, strFichero, OpenMode.Append, OpenAccess.Default, OpenShare.Default)

        PrintLine(intNumFichero, "[Axón " & proNumeroAxon.ToString("00") & "]")
        ' The color is saved as its ARGB integer and read back with Color.FromArgb.
        PrintLine(intNumFichero, "Color Trazo=" & proColorTrazo.ToArgb.ToString)
        PrintLine(intNumFichero, "EjeX Unidad Final=" & proEjeXUnidadFinal.ToString)
        PrintLine(intNumFichero, "EjeX Marcas=" & proEjeXMarcas.ToString)
        PrintLine(intNumFichero, "EjeX Unidad Inicial=" & proEjeXUnidadInicial.ToString)
        PrintLine(intNumFichero, "Umbral Entrada=" & proGeneralUmbralEntrada.ToString)
        ' CInt of a Boolean gives -1 for True and 0 for False; CBool in subLeeDatosFichero reads
        ' either one back.
        PrintLine(intNumFichero, "Modo Icono Minimizado=" & CInt(proModoIconoMinimizado).ToString)
        PrintLine(intNumFichero, "Pulsos Ancho En Sg=" & proPulsosAnchoEnSg.ToString)
        PrintLine(intNumFichero, "Pulsos Largo Alto En Unidades=" & proPulsosLargoAltoEnUnidades.ToString)
        PrintLine(intNumFichero, "Pulsos Largo Bajo En Unidades=" & proPulsosLargoBajoEnUnidades.ToString)

        PrintLine(intNumFichero, "Titulo Tipo Letra=" & strGeneralTipoLetraTexto(proTituloTipoLetra))
        PrintLine(intNumFichero, "Título=" & proTitulo)

        PrintLine(intNumFichero, "") 'separador entre objetos, leyenda

        FileClose(intNumFichero)
    End Sub


    ''' <summary>
    ''' Reads the keys written by subGrabaDatosFichero from this axon's section and assigns them
    ''' through the properties so the graph updates. Reading stops at the first value that fails to
    ''' convert: properties set before it keep their new values, the rest keep their old ones, and
    ''' the exception is added to clsError.
    ''' </summary>
    Public Sub subLeeDatosFichero(ByVal strFichero As String, ByVal clsError As V15_LibClasesVB.clsError)
        Dim strArchivoDatos As String = "Axón " & proNumeroAxon.ToString("00")
        Try

            proColorTrazo = Color.FromArgb(CInt(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Color Trazo", strFichero)))
            proEjeXUnidadFinal = CSng(CDbl(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "EjeX Unidad Final", strFichero)))
            proEjeXMarcas = CInt(CDbl(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "EjeX Marcas", strFichero)))
            proEjeXUnidadInicial = CSng(CDbl(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "EjeX Unidad Inicial", strFichero)))
            proGeneralUmbralEntrada = CDbl(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Umbral Entrada", strFichero))
            proModoIconoMinimizado = CBool(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Modo Icono Minimizado", strFichero))
            ' Through the pulse setters, a stored 0 is ignored and the current value stays.
            proPulsosAnchoEnSg = CDbl(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Pulsos Ancho En Sg", strFichero))
            proPulsosLargoAltoEnUnidades = CDbl(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Pulsos Largo Alto En Unidades", strFichero))
            proPulsosLargoBajoEnUnidades = CDbl(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Pulsos Largo Bajo En Unidades", strFichero))
            proTituloTipoLetra = fntGeneralTextoTipoLetra(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Titulo Tipo Letra", strFichero))
            proTitulo = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(strArchivoDatos, "Título", strFichero)
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' When minimized, the control is resized to the frame. Otherwise the size is held at the
    ''' minimum, the graph fills the control one pixel shorter, and the graph page is repainted if
    ''' there is one.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        MyBase.OnResize(e)

        If _blnModoIconoMinimizado = True Then
            subModoMinimizado()

        Else
            If Me.Height < CONST_FORMATO_MINIMO Then
                Me.Height = CONST_FORMATO_MINIMO
            End If

            If Me.Width < CONST_FORMATO_LARGO_MINIMO Then
                Me.Width = CONST_FORMATO_LARGO_MINIMO
            End If

            CntGrafico1.Width = (Me.Width)
            CntGrafico1.Height = Me.Height - 1

            If Not IsNothing(CntGrafico1.proGraficoPagina) Then
                With CntGrafico1.proGraficoPagina
                    .subPintadoActualiza(New V15_LibClasesVB.clsError)
                End With
            End If

        End If

        CntGrafico1.Refresh()
        Me.Invalidate()

    End Sub

#Region "Propiedades"

    ''' <summary>
    ''' Enables or disables the Propiedades menu item.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(True), System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Activa propiedades")> _
    Public Property proPropiedadesActivas() As Boolean
        Get
            Return _blnPropiedadesActivas
        End Get
        Set(ByVal value As Boolean)
            _blnPropiedadesActivas = value
            If value = False Then
                mnuPropiedades.Enabled = False
            Else
                mnuPropiedades.Enabled = True
                Me.Invalidate()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValueAttribute(1), System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Número de Axón")> _
    Public Property proNumeroAxon() As Integer
        Get
            Return _intNumeroAxon
        End Get
        Set(ByVal value As Integer)
            _intNumeroAxon = value
        End Set
    End Property

    ''' <summary>
    ''' The title is stored in the graph and copied to gMarco01 so the minimized view shows the same
    ''' text.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute("A"), System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Título del Axón")> _
    Public Property proTitulo() As String
        Get
            Return CntGrafico1.proGrafico(0).proTitulo
        End Get
        Set(ByVal value As String)
            CntGrafico1.proGrafico(0).proTitulo = value
            gMarco01.Text = value
            Me.Invalidate()
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Tipo letra del título Generador Sipnasis")> _
Public Property proTituloTipoLetra() As System.Drawing.Font
        Get
            Return CntGrafico1.proGrafico(0).proTituloTipoLetra
        End Get
        Set(ByVal Value As System.Drawing.Font)
            CntGrafico1.proGrafico(0).proTituloTipoLetra = Value
            Me.Invalidate()
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.DefaultValueAttribute("False"), System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Color Trazo")> _
    Public Property proColorTrazo() As System.Drawing.Color
        Get
            Return _CntGrafico1.proGrafico(0).proTrazoColor(0)
        End Get
        Set(ByVal value As System.Drawing.Color)
            CntGrafico1.proGrafico(0).proTrazoColor(0) = value
            Me.Invalidate()
            CntGrafico1.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' The x-range setters update both the stored field and graph axis 0, keeping them equal.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(CONST_FORMATO_EJEX_UNIDADES), System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Eje X: Unidad Inicial")> _
    Public Property proEjeXUnidadInicial() As Single
        Get
            Return _sngUnidadInicial
        End Get
        Set(ByVal Value As Single)
            _sngUnidadInicial = Value
            CntGrafico1.proGrafico(0).proEjeUnidadesUnidadInicial(0, 0) = Value
            Me.Invalidate()
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Eje X: Unidad Final")> _
    Public Property proEjeXUnidadFinal() As Single
        Get
            Return _sngUnidadFinal
        End Get
        Set(ByVal Value As Single)
            CntGrafico1.proGrafico(0).proEjeUnidadesUnidadFinal(0, 0) = Value
            _sngUnidadFinal = Value
            Me.Invalidate()
            CntGrafico1.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Number of marks between units on the x axis, read directly from the graph.
    ''' </summary>
    <System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Eje X: Marcas")> _
    Public Property proEjeXMarcas() As Integer
        Get
            Return CntGrafico1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(0, 0)
        End Get

        Set(ByVal value As Integer)
            CntGrafico1.proGrafico(0).proEjeUnidadesNumeroMarcasEntreUnidades(0, 0) = value
            Me.Invalidate()
            CntGrafico1.Refresh()
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Neuronas-Formato"), System.ComponentModel.Description("Indica si se visualiza minimizado"), System.ComponentModel.DefaultValueAttribute(False)> _
Public Property proModoIconoMinimizado() As Boolean
        Get
            Return _blnModoIconoMinimizado
        End Get
        Set(ByVal Value As Boolean)
            ' The size is saved only on the change from full to minimized, so setting True again
            ' does not replace the saved full size with the frame size.
            If Value = True And _blnModoIconoMinimizado = False Then
                _intWidthMaximizado = Me.Width
                _intHeightMaximizado = Me.Height

            End If
            _blnModoIconoMinimizado = Value
            subModoMinimizado()
            Me.Invalidate()
            CntGrafico1.Refresh()

            ' 0 is enuTipoAccion.gModo.
            RaiseEvent evtCambio(CONST_TIPO_OBJETO, _intNumeroAxon, 0)

        End Set
    End Property

    ''' <summary>
    ''' Last value set by subProximoDato (the high or low pulse level), or 0 after
    ''' subIniciaSimulacion.
    ''' </summary>
    <System.ComponentModel.CategoryAttribute("Neuronas-Actividad"), System.ComponentModel.Description("Valor de salida del registro (es igual a la entrada)"), System.ComponentModel.DefaultValueAttribute(0)> _
    Public ReadOnly Property proSalidaValor() As Double
        Get
            Return _dblSalidaValor
        End Get
    End Property

    <System.ComponentModel.CategoryAttribute("Neuronas-Pulsos"), System.ComponentModel.ToolboxItemAttribute(True), System.ComponentModel.Description("Ancho pulso Alto sg")> _
    Public Property proPulsosAnchoEnSg() As Double
        Get
            proPulsosAnchoEnSg = _dblPulsosAnchoEnSg
        End Get
        Set(ByVal Value As Double)
            ' Zero is ignored and the previous width is kept.
            If Value = 0 Then
                Exit Property
            End If
            _dblPulsosAnchoEnSg = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Neuronas-Pulsos"), System.ComponentModel.ToolboxItemAttribute(True), System.ComponentModel.Description("Largo Alto Unidades")> _
    Public Property proPulsosLargoAltoEnUnidades() As Double
        Get
            proPulsosLargoAltoEnUnidades = _dblPulsosLargoAltoEnUnidades
        End Get
        Set(ByVal Value As Double)
            ' Zero is ignored and the previous high level is kept.
            If Value = 0 Then
                Exit Property
            End If
            _dblPulsosLargoAltoEnUnidades = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Neuronas-Pulsos"), System.ComponentModel.ToolboxItemAttribute(True), System.ComponentModel.Description("Largo Bajo Unidades")> _
    Public Property proPulsosLargoBajoEnUnidades() As Double
        Get
            proPulsosLargoBajoEnUnidades = _dblPulsosLargoBajoEnUnidades
        End Get
        Set(ByVal Value As Double)
            ' Zero is ignored, so a low level of 0 can only come from subReiniciaControl.
            If Value = 0 Then
                Exit Property
            End If
            _dblPulsosLargoBajoEnUnidades = Value
        End Set
    End Property
    ''' <summary>
    ''' Threshold that subProximoDato compares with &gt;=; it is -74 after a reset.
    ''' </summary>
    <System.ComponentModel.CategoryAttribute("Neuronas-General"), System.ComponentModel.ToolboxItemAttribute(True), System.ComponentModel.Description("Largo Bajo Unidades")> _
    Public Property proGeneralUmbralEntrada() As Double
        Get
            proGeneralUmbralEntrada = _dblUmbralEntrada
        End Get
        Set(ByVal Value As Double)
            _dblUmbralEntrada = Value
        End Set
    End Property
#End Region

    Private Sub mnuVistaMinimizada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVistaMinimizada.Click
        ' The mode is toggled through the property so the full size is saved and evtCambio is
        ' raised.
        proModoIconoMinimizado = Not proModoIconoMinimizado
        mnuVistaMinimizada.Checked = proModoIconoMinimizado
    End Sub

    Private Sub mnuPropiedades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPropiedades.Click
        subPropiedades()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Using penTrazo As New Pen(Color.Red)
            e.Graphics.DrawLine(penTrazo, 0, 0, 100, 100)
        End Using
    End Sub
End Class
