Option Explicit On 
Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibDispositivosC.modModuloGeneral
Imports V15_LibClasesVB
Public Class frmDispositivoSerieTest

#Region "Constantes"
    ''' <summary>
    ''' Prefix for error messages raised by this form.
    ''' </summary>
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmDisSerTes"

    Private Const CONST_ERROR_1 As String = "frmDisSerTes-Error en los datos del test"
    Private Const CONST_ERROR_3 As String = "frmDisSerTes-Error al rellenar un dato del buffer"

    Private Const CONST_VALOR_0 As Integer = 0                  ' Valor constante
    Private Const CONST_VALOR_1 As Integer = 2                  ' Valor constante

#End Region

#Region "Declaraciones Constantes Exteriores"
#End Region

#Region "Declaraciones"

    ''' <summary>
    ''' The device comes from the caller. This form keeps that instance and neither creates nor
    ''' disposes it.
    ''' </summary>
    Private _clsDispositivoSerie As clsDispositivoSerie
    Private _clsGrafico As clsGrafico

    Private Enum enuTestEstado
        gIniciado
        gParado
    End Enum
    ''' <summary>
    ''' Set to gParado in the constructor. Close requests and the panel state depend on it.
    ''' </summary>
    Private _enuTestEstado As enuTestEstado

    '   Variables inicia para todos los comandos de test
    Private _shtNumeroTrazos As Short               ' Numero de trazos que se crean
    Private _enuTestTipoEscala As enuEscalaTemporal   ' Escala de tiempos de las muestras

    '   Variables usadas por el comando de salidas digitales
    Private _intSalidaDigital As Integer            ' Valores de salida en forma digital

    '   Variables usadas por el comando de entrada/salida digitales
    Private _intMuestrasUnidad As Integer           ' Control de las muestras por unidad de tiempo

    ' Declaraciones WIndows
    Private _shtComado As Integer                   ' Comando enviado a la tarjeta
    Private _blnActividad As Boolean = False
    Private _intTempEntrada As Integer              ' Valores de la entrada en forma temporal

#End Region

#Region "Metodos Friend"
    ''' <summary>
    ''' InitializeComponent must run first, because subInvocacionDespuesConstructor uses the
    ''' designer controls.
    ''' </summary>
    Public Sub New(ByRef clsDispositivoSerie As clsDispositivoSerie, ByVal clsError As clsError)

        ' Crea los iconos del formulario 
        InitializeComponent()

        ' Inicializa los componentes que se añaden
        subInvocacionDespuesConstructor(clsDispositivoSerie, clsError)
    End Sub
#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Order matters here. The combos are filled and given their defaults before the graph is
    ''' created, because subVisualizacionCreaGrafico reads the selected time scale. The device
    ''' events are attached last, after _clsGrafico exists.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsDispositivoSerie As clsDispositivoSerie, ByVal clsError As clsError)
        '
        ' Decripcion:
        '   Permite colocar codigo despues del contructor INITIALIZE   
        '
        ' Parametros:
        '   clsError        /R Mensajes de error
        '
        ' Observaciones:
        '   Debe invocarse desde el constructor en el lugar donde se desee que se ejecute el 
        '   codigo contenido en este procedimiento.
        '   Debe ser uno de los primeros para conseguir reflejar el formato del sistema
        '

        ' Crea el control de dispositivos
        _clsDispositivoSerie = clsDispositivoSerie

        ' Ajusta las barras de herramientas
        mnuArcSalir.Image = clsDispositivoSerie.proAdquisicion.proImagenes.proImgIcono16(clsImagenes.enuIconos16.gSalir)
        mnuTestInicia.Image = clsDispositivoSerie.proAdquisicion.proImagenes.proImgIcono16(clsImagenes.enuIconos16.gInica)
        mnuTestPara.Image = clsDispositivoSerie.proAdquisicion.proImagenes.proImgIcono16(clsImagenes.enuIconos16.gPara)

        ' The ImageList must be set before the ImageIndex values below refer into it. The same
        ' enuIconos16 values index both proImgIcono16 and this list.
        tsBarraHerramientas.ImageList = clsDispositivoSerie.proAdquisicion.proImagenes.proListaImagenes16
        tsbSalir.ImageIndex = clsImagenes.enuIconos16.gSalir
        tsbEjecucionInicia.ImageIndex = clsImagenes.enuIconos16.gInica
        tsbEjecucionPara.ImageIndex = clsImagenes.enuIconos16.gPara
        tsbVisualizaPropiedades.ImageIndex = clsImagenes.enuIconos16.gPropiedades

        ' Coloca el grafo y los controles en la posicion predeterminada.
        subAjustaValoresCombos(clsError)

        ' Ajusta los valores por defectos
        subAjustaValoresDefecto(clsError)

        ' Ajusta el grafico
        subVisualizacionCreaGrafico(clsError)

        ' Ajusta el estado inicial
        _enuTestEstado = enuTestEstado.gParado

        ' Ajusta los parametros acordes al estado
        subVisualizacionAjustaEstado(clsError)

        ' Ajusta las posiciones disponibles en la tarjeta
        subAjustaComandosDisponibles()

        ' Captura los eventos del buffer serie
        AddHandler _clsDispositivoSerie.evtInstProximoDato, AddressOf evtInstProximoDato
        AddHandler _clsDispositivoSerie.evtInstUnidadTiempo, AddressOf evtInstUnidadTemporal

    End Sub

    ''' <summary>
    ''' Close is only called when the test is stopped. Otherwise the request is dropped silently,
    ''' and the Closing handler would cancel it anyway.
    ''' </summary>
    Private Sub subSalir(ByRef clsError As clsError)
        '
        ' Decripcion:
        '   Salde de la aplicacion
        '
        ' Parametros:
        '   clsError        /R Mensajes de error
        '
        ' Observaciones:
        '   
        ' Ejemplos:
        '

        Try
            ' Comprueba si se puede cerrar la ventana
            If _enuTestEstado = enuTestEstado.gParado Then Close()
        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subSalir" & ex.Message)
        End Try
    End Sub

    Private Sub subAjustaValoresCombos(ByRef clsError As clsError)
        '
        ' Decripcion:
        '   Ajusta los valores constantes de los combos
        '
        ' Parametros:
        '   clsError    /R Mensaje de errores
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        Dim shtContador As Short
        ' Ajusta los datos del objecto dispositivo
        cntDispositivoSeriePuerto.subAddItem("01", "COM1")
        cntDispositivoSeriePuerto.subAddItem("02", "COM2")
        cntDispositivoSeriePuerto.subAddItem("03", "COM3")
        cntDispositivoSeriePuerto.subAddItem("04", "COM4")


        ' Ajusta los valores por defecto del objeto escala
        cntEscalaTemporal.subAddItem("00", "Segundos")
        cntEscalaTemporal.subAddItem("01", "Minutos ")
        cntEscalaTemporal.subAddItem("02", "Horas   ")
        cntEscalaTemporal.subAddItem("03", "Días    ")

        ' Ajusta los valores por defecto del objeto escala
        cntMuestras.subAddItem("00001", "1 M")
        cntMuestras.subAddItem("00005", "5 M")
        cntMuestras.subAddItem("00010", "10 M")
        cntMuestras.subAddItem("00050", "50 M")
        cntMuestras.subAddItem("00100", "100 M")
        cntMuestras.subAddItem("00200", "200 M")
        cntMuestras.subAddItem("00500", "500 M")
        cntMuestras.subAddItem("01000", "1000 M")

        '   Ajusta el combo del hardware
        cntDidpositivoHard.subAddItem("0", "Completo")
        cntDidpositivoHard.subAddItem("1", "Básico")

        '   Ajusta el combo del numero de canales
        For shtContador = 0 To 21
            cntEntAnaCanalBase.subAddItem(shtContador.ToString("00"), "Canal" & shtContador.ToString)
        Next

        For shtContador = 1 To 22
            cntNumeroCanalesAnalogicos.subAddItem(shtContador.ToString("00"), shtContador.ToString)
        Next

        ' Inserta los tipos de mensajes LCD
        cntTipoMensajeLinea1.subAddItem("0", "Fijo")
        cntTipoMensajeLinea1.subAddItem("1", "Móvil")
        cntTipoMensajeLinea2.subAddItem("0", "Fijo")
        cntTipoMensajeLinea2.subAddItem("1", "Móvil")

        ' Aqui se le asigna una cantidad por defecto
        txtTextoLinea1.Text = "Texto Estatico"
        txtTextoLinea2.Text = "Texto Dinamico"

        ' Adds 5 to 100 in steps of 5, twenty entries, as plain items without an id.
        For shtContador = 5 To 100 Step 5
            cntTiempoLinea1.Items.Add(shtContador.ToString)
            cntTiempoLinea2.Items.Add(shtContador.ToString)
        Next
    End Sub

    Private Sub subAjustaComandosDisponibles()
        '
        ' Decripcion:
        '   Permite ajustar los comandos disponibles darfos según la tarjeta/comando
        '
        ' Parametros:
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        ' Borra todos los elementos
        cntComando.Items.Clear()

        ' The basic model offers only A/D reading and the buffer. The complete model adds digital
        ' I/O and LCD text. The ids are the enuComandos values.
        Select Case _clsDispositivoSerie.proHardware
            Case clsDispositivoSerie.enuHardware.gBasico
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gNada, "Nada")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gADLeePuertoCanal, "Lectura A/D")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gBufferLeeByte, "Lee Buffer")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gBufferEscribeByte, "Escribe Buffer")

            Case clsDispositivoSerie.enuHardware.gCompleto
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gNada, "Nada")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gADLeePuertoCanal, "Lectura A/D")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gDigEntradasLeePuerto, "Lectura I/O")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gDigSalidasEscribePuerto, "Salidas Digitales")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gBufferLeeByte, "Lee Buffer")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gBufferEscribeByte, "Escribe Buffer")
                cntComando.subAddItem(clsDispositivoSerie.enuComandos.gLCDEscribeTexto, "Escribe Texto en el LCD")

        End Select

        ' Le asigna la posicion fija a leer en todos los trazos
        cntComando.subIdFija(0)

    End Sub

    ''' <summary>
    ''' Sets or clears one bit of _intSalidaDigital from a checkbox. 2 ^ shtCanal is a Double, hence
    ''' CLng before masking. Checking channel 3 when the value is 01 gives 09, and unchecking
    ''' touches only that bit. Callers pass channels 0 to 7.
    ''' </summary>
    Private Sub subAjustaBitSalidaDigital(ByVal chkSalidaCheck As CheckBox, ByVal shtCanal As Short)
        '
        ' Decripcion:
        '   Admite un bit y con los elementos pasados de forma externa, coloca el valor correspondiente
        '
        ' Parametros:
        '   chkSalidaCheck   /R Estado del checkbox
        '   shtCanal         /R Canal del puerto
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        If chkSalidaCheck.Checked Then
            ' Ajusta el bit
            _intSalidaDigital = CInt(_intSalidaDigital Or CLng(2 ^ shtCanal))
        Else
            ' Coloca el bit a cero
            _intSalidaDigital = CInt(_intSalidaDigital And Not CLng(2 ^ shtCanal))
        End If

    End Sub

    ''' <summary>
    ''' Called on every change of a buffer byte box. It only validates and upper-cases the text.
    ''' </summary>
    Private Sub subTestaDatoBuffer(ByVal txtValorBuffer As TextBox)
        '
        ' Decripcion:
        '   Comprueba el valor pasado en los campos de texto y lo prepara para el buffer
        '
        ' Parametros:
        '   txtValorBuffer  /R Campo de texto donde se almacena el valor pasado
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        Try
            Dim intValorByte As Integer
            ' The "&h" prefix makes CInt read the text as hex, so "1f" gives 31 and the box then
            ' shows "1F". Any text that parses passes, whatever its length. Empty or non-hex text
            ' throws, and the box is reset to "00".
            intValorByte = CInt("&h" & txtValorBuffer.Text)
            txtValorBuffer.Text = txtValorBuffer.Text.ToUpper
        Catch ex As Exception
            ' A failure shows the error form for the offending keystroke.
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERROR_3, ex)
            ' Rewriting Text raises TextChanged again. "00" parses, so the second pass stops
            ' there.
            txtValorBuffer.Text = "00"
        End Try
    End Sub

    ''' <summary>
    ''' The count sets how many traces the digital input test draws. It must match the slots filled
    ''' in evtInstProximoDato.
    ''' </summary>
    Private Function intNumeroEntradasDigitalesActivas() As Integer
        '
        ' Decripcion:
        '   Obtiene el numero de entradas digitales activas de forma que pueda pintarse
        '
        ' Parametros:
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        Dim intContador As Integer

        intContador = 0

        If chkEntDigCa0.Checked Then intContador = intContador + 1
        If chkEntDigCa1.Checked Then intContador = intContador + 1
        If chkEntDigCa2.Checked Then intContador = intContador + 1
        If chkEntDigCa3.Checked Then intContador = intContador + 1
        If chkEntDigCa4.Checked Then intContador = intContador + 1
        If chkEntDigCa5.Checked Then intContador = intContador + 1
        If chkEntDigCa6.Checked Then intContador = intContador + 1
        If chkEntDigCa7.Checked Then intContador = intContador + 1

        intNumeroEntradasDigitalesActivas = intContador
    End Function

#Region "Metodos de Visualizacion"

    ''' <summary>
    ''' The Y axis runs from 0 to 5 in 5 units, and the digital input levels are scaled to fit it.
    ''' The single green trace is removed when subVisualizacionCreaTrazos rebuilds the traces.
    ''' </summary>
    Private Sub subVisualizacionCreaGrafico(ByRef clsError As clsError)
        '
        ' Descripcion:
        '   Permite crear el control grafico y establecer sus valores por defecto
        '
        ' Parametros:
        '   clsError    /R Mensaje de error (null): Todo bien
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '

        ' Crea el grafico donde visualiza los datos
        _clsGrafico = New clsGrafico(clsError, _clsDispositivoSerie.proAdquisicion.proImagenes, pGrafico, clsGrafico.enuTipo.gDinamico, 0, 0, 1, 1, True)

        With _clsGrafico
            .proTitulo = " "
            .proTrazoGuardaValores = False
            .proMensajesErrores = False
            .proTituloColor = Color.White
            .proFondoColor = Color.Black
            .proDibujoLibreProfundidad = 2
            .proPintadoZonaTrazosMarco = True
            .proPintadoZonaTrazosMarcoColor = Color.White

            ' Ajusta el eje X
            .proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = CShort(cntEscalaTemporal.strIdSelecionado)
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesX, 0) = cntEscalaTemporal.proTextoItem
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX, 0) = 0
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.White
            .proEjeFondoColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.Black
            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.White
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.White
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = True
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesX, 0) = Color.White
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesX, 0) = False
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

            ' Ajusta el eje Y
            .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Voltaje"
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0.0
            .proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
            .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
            .proEjeUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeFondoColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.Black
            .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
            .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
            .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
            .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
            .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
            .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
            .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

            ' Crea un trazo por defecto
            .subTrazoAnade(clsError, clrNumeroColor(enuColores.gGREEN), clsGraficoTrazo.enuTipo.gLinea, clrNumeroColor(enuColores.gGREEN), True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)

            ' Pinta los grafos
            .subPintaActualiza(clsError)

        End With
    End Sub

    ''' <summary>
    ''' While started, the whole property panel is hidden and exit and start are disabled, so
    ''' settings cannot change mid-run. On stop, the panel visibility follows the toolbar toggle.
    ''' </summary>
    Private Sub subVisualizacionAjustaEstado(ByRef clsError As clsError)
        '
        ' Decripcion:
        '   Permite ajustar los objetos visuales
        '
        ' Parametros:
        '   clsError    /R Mensaje de error (null): Todo bien
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        Select Case _enuTestEstado
            Case enuTestEstado.gIniciado

                ' Deshabita los controles
                pPropiedades.Visible = False
                mnuArcSalir.Enabled = False
                mnuTestInicia.Enabled = False
                mnuTestPara.Enabled = True
                tsbSalir.Enabled = False
                tsbEjecucionInicia.Enabled = False
                tsbEjecucionPara.Enabled = True
                tsbVisualizaPropiedades.Enabled = False

            Case enuTestEstado.gParado

                ' Habilità todos los objetos
                pPropiedades.Visible = tsbVisualizaPropiedades.Checked
                mnuArcSalir.Enabled = True
                mnuTestInicia.Enabled = True
                mnuTestPara.Enabled = False
                tsbSalir.Enabled = True
                tsbEjecucionInicia.Enabled = True
                tsbEjecucionPara.Enabled = False
                tsbVisualizaPropiedades.Enabled = True
        End Select

        ' Ajusta los parametros visuales acordes al estado actual
        subVisualizacionAjustaParametrosEjecucion()

    End Sub

    ''' <summary>
    ''' Enables only the group box that the selected command uses. An empty selection exits before
    ''' CInt, which would throw on an empty string.
    ''' </summary>
    Private Sub subVisualizacionAjustaParametrosEjecucion()
        '
        ' Decripcion:
        '   Permite ajustar los paramentros acordes con la ejecucion
        '
        ' Parametros:
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        Dim blnPosicionAJustar As Boolean = False

        ' Si no ha cargado los datos entonces sale
        If cntComando.strIdSelecionado = "" Then Exit Sub

        ' The ids are enuComandos values stored by subAjustaComandosDisponibles, so CInt maps them
        ' back. A command with no case leaves the boxes as they were.
        Select Case CInt(cntComando.strIdSelecionado)

            Case clsDispositivoSerie.enuComandos.gNada
                gbEntradasDigitales.Enabled = False
                gbSalidasDigitales.Enabled = False
                gbEntradasAnalogicas.Enabled = False
                gbBytesSueltos.Enabled = False
                gbLCDMensajes.Enabled = False

            Case clsDispositivoSerie.enuComandos.gDigEntradasLeePuerto ' Lectura digital
                gbEntradasDigitales.Enabled = True
                gbSalidasDigitales.Enabled = False
                gbEntradasAnalogicas.Enabled = False
                gbBytesSueltos.Enabled = False
                gbLCDMensajes.Enabled = False

            Case clsDispositivoSerie.enuComandos.gDigSalidasEscribePuerto  ' Salida de datos
                gbEntradasDigitales.Enabled = False
                gbSalidasDigitales.Enabled = True
                gbEntradasAnalogicas.Enabled = False
                gbBytesSueltos.Enabled = False
                gbLCDMensajes.Enabled = False

            Case clsDispositivoSerie.enuComandos.gADLeePuertoCanal ' lectura analógica
                gbEntradasDigitales.Enabled = False
                gbSalidasDigitales.Enabled = False
                gbEntradasAnalogicas.Enabled = True
                gbBytesSueltos.Enabled = False
                gbLCDMensajes.Enabled = False

            Case clsDispositivoSerie.enuComandos.gBufferLeeByte ' lee el buffer
                gbEntradasDigitales.Enabled = False
                gbSalidasDigitales.Enabled = False
                gbEntradasAnalogicas.Enabled = False
                gbBytesSueltos.Enabled = True
                gbLCDMensajes.Enabled = False

            Case clsDispositivoSerie.enuComandos.gBufferEscribeByte ' escribe en el buffer
                gbEntradasDigitales.Enabled = False
                gbSalidasDigitales.Enabled = False
                gbEntradasAnalogicas.Enabled = False
                gbBytesSueltos.Enabled = True
                gbLCDMensajes.Enabled = False

            Case clsDispositivoSerie.enuComandos.gLCDEscribeTexto ' escribe datos en el LCD
                gbEntradasDigitales.Enabled = False
                gbSalidasDigitales.Enabled = False
                gbEntradasAnalogicas.Enabled = False
                gbBytesSueltos.Enabled = False
                gbLCDMensajes.Enabled = True

        End Select

    End Sub
    ''' <summary>
    ''' pGrafico_Resize calls this with no check of its own, so the Nothing test covers resizes that
    ''' happen before the graph is created in the constructor.
    ''' </summary>
    Private Sub subVisualizacionActualiza(ByRef clsError As clsError)
        '
        ' Descripcion:
        '   Permite actualizar la vizualizacion del grafo
        '
        ' Parametros:
        '   clsError    /R Mensaje de error (null): Todo bien
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '

        ' Comprueba si no se han creado los controles
        If IsNothing(_clsGrafico) Then Exit Sub

        ' Actualiza los controles
        _clsGrafico.subPintaActualiza(clsError)

    End Sub

    ''' <summary>
    ''' Traces are rebuilt from scratch each time, and their colours follow the trace index through
    ''' clrNumeroColor.
    ''' </summary>
    Private Sub subVisualizacionCreaTrazos(ByRef clsError As clsError)
        '
        ' Decripcion:
        '   Crea los trazos basandose en los parametros ajustados y el Comando
        '
        ' Parametros:
        '   clsError    /R Mensaje de error (null): Todo bien
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '

        Dim shtIndice As Integer

        ' Ajusta el numero de trazos
        Select Case _shtComado
            ' Only the A/D and digital input commands set the trace count. Any other command keeps
            ' the count from the previous run. With no digital input checked the count is 0 and no
            ' trace is added.
            Case clsDispositivoSerie.enuComandos.gADLeePuertoCanal
                ' The id is the zero-padded count from subAjustaValoresCombos, so "03" gives 3
                ' traces.
                _shtNumeroTrazos = CShort(cntNumeroCanalesAnalogicos.strIdSelecionado)
            Case clsDispositivoSerie.enuComandos.gDigEntradasLeePuerto
                ' Ajusta la entrada digital visualizando solo los datos generados
                _shtNumeroTrazos = CShort(intNumeroEntradasDigitalesActivas())
        End Select


        ' Actualiza los controles
        With _clsGrafico

            ' Borra todos los trazos
            Call clsError.subBorraMensajesError()
            ' The only exit from this loop is an error from subTrazoBorra, so it deletes traces
            ' until none is left to delete. Clearing messages first keeps an earlier error from
            ' ending it after one pass.
            Do
                .subTrazoBorra(clsError)
            Loop Until clsError.proHayErrores
            ' Clears the error that ended the loop so that it does not reach the caller as a
            ' failure.
            Call clsError.subBorraMensajesError()


            ' Indica el numero de Trazos existentes
            For shtIndice = CONST_VALOR_0 To _shtNumeroTrazos - 1

                ' Crea los trazos
                .subTrazoAnade(clsError, clrNumeroColor(shtIndice), clsGraficoTrazo.enuTipo.gLinea, clrNumeroColor(shtIndice), True, 5, 2, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
            Next

            '   Ajusta el buffer
            .proBufferMuestrasUnidad = CShort(cntMuestras.strIdSelecionado)
            ' La escala se supone que vamos a reflejar cinco minutos
            .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX) = 0
            ' Inicializa el buffer
            .subBufferInicializa(clsError)
            ' Pinta los grafos
            .subPintaActualiza(clsError)

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Valores de los combos al abrir la ventana: el puerto y el hardware del dispositivo,
    ''' segundos, 10 muestras, canal base 0, un canal y mensajes fijos.
    ''' </summary>
    Private Sub subAjustaValoresDefecto(ByRef clsError As clsError)
        cntDispositivoSeriePuerto.subIdFija(_clsDispositivoSerie.proPuerto)
        cntDidpositivoHard.subIdFija(_clsDispositivoSerie.proHardware)
        cntEscalaTemporal.subIdFija(enuEscalaTemporal.gSegundos)
        cntMuestras.subIdFija(10)
        cntEntAnaCanalBase.subIdFija(0)
        cntNumeroCanalesAnalogicos.subIdFija(1)
        cntTipoMensajeLinea1.subIdFija(0)
        cntTipoMensajeLinea2.subIdFija(0)
        cntTiempoLinea1.SelectedIndex = 0
        cntTiempoLinea2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Ejecuta el comando elegido. La lectura A/D y la de entradas digitales arrancan el modo
    ''' instantáneo, que pinta cada muestra hasta subEjecucionPara; el resto de comandos se envían
    ''' una vez (la lectura del buffer rellena sus 16 bytes).
    ''' </summary>
    Private Sub subEjecucionInicia(ByRef clsError As clsError)
        Dim txtBytes() As TextBox = {txtByte0, txtByte1, txtByte2, txtByte3, txtByte4, txtByte5, txtByte6, txtByte7, _
                                     txtByte8, txtByte9, txtByte10, txtByte11, txtByte12, txtByte13, txtByte14, txtByte15}
        Try
            _shtComado = CInt(cntComando.strIdSelecionado)
            subVisualizacionCreaTrazos(clsError)
            If clsError.proHayErrores Then Exit Sub

            With _clsDispositivoSerie
                .proPuerto = CInt(cntDispositivoSeriePuerto.strIdSelecionado)
                .subTestPrepara(_shtComado, cntEscalaTemporal.strIdSelecionado, cntMuestras.strIdSelecionado, cntEntAnaCanalBase.strIdSelecionado, cntNumeroCanalesAnalogicos.strIdSelecionado)
                Select Case _shtComado
                    Case clsDispositivoSerie.enuComandos.gADLeePuertoCanal
                        .proEmisionNumeroDatos = 2
                        .proEmisionDatos(0) = .proInstCanalBase
                        .proEmisionDatos(1) = .proInstNumeroCanales
                    Case clsDispositivoSerie.enuComandos.gDigSalidasEscribePuerto
                        .proEmisionNumeroDatos = 1
                        .proEmisionDatos(0) = _intSalidaDigital
                    Case clsDispositivoSerie.enuComandos.gBufferEscribeByte
                        .subTestBytes(txtBytes, False)
                    Case clsDispositivoSerie.enuComandos.gLCDEscribeTexto
                        .subEmisionMensajes(CInt(cntTipoMensajeLinea1.strIdSelecionado), CInt(cntTiempoLinea1.proTextoItem), _
                                            CInt(cntTipoMensajeLinea2.strIdSelecionado), CInt(cntTiempoLinea2.proTextoItem), txtTextoLinea1.Text, txtTextoLinea2.Text)
                End Select

                Select Case _shtComado
                    Case clsDispositivoSerie.enuComandos.gADLeePuertoCanal, clsDispositivoSerie.enuComandos.gDigEntradasLeePuerto
                        .subInstInicia(clsError)
                        If Not clsError.proHayErrores Then _enuTestEstado = enuTestEstado.gIniciado
                    Case clsDispositivoSerie.enuComandos.gNada
                    Case Else
                        .subEjecutaComando(clsError)
                        If _shtComado = clsDispositivoSerie.enuComandos.gBufferLeeByte And Not clsError.proHayErrores Then .subTestBytes(txtBytes, True)
                End Select
            End With

            subVisualizacionAjustaEstado(clsError)
        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERROR_1 & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The state becomes gParado whatever subInstPara reports in clsError, so the form can be
    ''' closed after a failed stop.
    ''' </summary>
    Private Sub subEjecucionPara(ByRef clsError As clsError)
        '
        ' Descripcion:
        '   Permite parar la entrada/salida realizada
        '
        ' Parametros:
        '   clsError    /R Mensaje de error (null): Todo bien
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        _clsDispositivoSerie.subInstPara(clsError)

        'Ajusta el estado como parado
        _enuTestEstado = enuTestEstado.gParado

        ' Ajusta los comandos en el estado
        subVisualizacionAjustaEstado(clsError)

        ' Ajusta el comando en el estado
        subVisualizacionAjustaParametrosEjecucion()

    End Sub

    Private Sub evtInstProximoDato(ByVal sender As Object, ByVal e As EventArgs, ByVal clsError As clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
        '
        ' Decripcion:
        '   Pinta el valor en el grafico
        '
        ' Parametros:
        '   eventSender /R los datos pasados
        '   clsError    /R Error al pintar el cuadrado.
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        ' Variables de test
        Dim shtDato As Short
        Dim sngSaltoEntrada As Double

        ' When clsError already holds errors nothing is drawn, but the sample is still counted for
        ' the status bar.
        If Not clsError.proHayErrores Then

            ' Comprueba el comando remoto
            Select Case _clsDispositivoSerie.proRecepcionComando
                ' Trace i is drawn from sngValores(i). The X position is intTiempo divided with
                ' "/", a floating division, so positions between whole units are kept.
                Case clsDispositivoSerie.enuComandos.gADLeePuertoCanal

                    ' Cambia el valor del buffer
                    For shtDato = 0 To _shtNumeroTrazos - 1
                        _clsGrafico.subTrazoPintaValorDinamico(clsError, shtDato, udtBuffer.intTiempo / _clsDispositivoSerie.intInstRetardoEscala, udtBuffer.sngValores(shtDato))
                    Next

                ' Each of the eight input bits of shtValores(0) is drawn in its own band.
                ' Math.Round(5 / 8, 1) scales 0.625 to 6.25, which rounds to 6, so the band width
                ' is 0.6 and all eight bands fit the 0 to 5 Y axis.
                Case clsDispositivoSerie.enuComandos.gDigEntradasLeePuerto
                    ' Deduce los dos primeros datos
                    ' Deduce el primer dato
                    sngSaltoEntrada = Math.Round(5 / 8, 1)


                    ' shtDato is the next free slot. Only checked channels take a slot, packed
                    ' from 0 in channel order, so with channels 1 and 4 checked, slot 0 holds
                    ' channel 1 and slot 1 holds channel 4. This matches _shtNumeroTrazos from
                    ' intNumeroEntradasDigitalesActivas, and the checkboxes are hidden while the
                    ' test runs.
                    shtDato = 0
                    If chkEntDigCa0.Checked Then
                        ' Channel k is drawn at 0.6 * k when its bit is clear and at 0.6 * k + 0.5
                        ' when it is set. For example, channel 3 gives 1.8 or 2.3 and channel 7
                        ' gives 4.2 or 4.7. The 0.1 gap keeps a high level below the next
                        ' channel's low level.
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 0 + (sngSaltoEntrada - 0.1) * (udtBuffer.shtValores(0) And 1))
                        shtDato += CShort(1)
                    End If
                    If chkEntDigCa1.Checked Then
                        ' Masking and then dividing by the bit weight turns the bit into 0 or 1.
                        ' The "/" operator yields a Double, so the product stays fractional until
                        ' CSng.
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 1 + (sngSaltoEntrada - 0.1) * ((udtBuffer.shtValores(0) And 2) / 2))
                        shtDato += CShort(1)
                    End If
                    If chkEntDigCa2.Checked Then
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 2 + (sngSaltoEntrada - 0.1) * ((udtBuffer.shtValores(0) And 4) / 4))
                        shtDato += CShort(1)
                    End If
                    If chkEntDigCa3.Checked Then
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 3 + (sngSaltoEntrada - 0.1) * ((udtBuffer.shtValores(0) And 8) / 8))
                        shtDato += CShort(1)
                    End If
                    If chkEntDigCa4.Checked Then
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 4 + (sngSaltoEntrada - 0.1) * ((udtBuffer.shtValores(0) And 16) / 16))
                        shtDato += CShort(1)
                    End If
                    If chkEntDigCa5.Checked Then
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 5 + (sngSaltoEntrada - 0.1) * ((udtBuffer.shtValores(0) And 32) / 32))
                        shtDato += CShort(1)
                    End If
                    If chkEntDigCa6.Checked Then
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 6 + (sngSaltoEntrada - 0.1) * ((udtBuffer.shtValores(0) And 64) / 64))
                        shtDato += CShort(1)
                    End If
                    If chkEntDigCa7.Checked Then
                        udtBuffer.sngValores(shtDato) = CSng(sngSaltoEntrada * 7 + (sngSaltoEntrada - 0.1) * ((udtBuffer.shtValores(0) And 128) / 128))
                        shtDato += CShort(1)
                    End If
                    ' Pasa los datos al buffer
                    For shtDato = 0 To _shtNumeroTrazos - 1
                        _clsGrafico.subTrazoPintaValorDinamico(clsError, shtDato, udtBuffer.intTiempo / _clsDispositivoSerie.intInstRetardoEscala, udtBuffer.sngValores(shtDato))
                    Next


            End Select
        End If

        ' Lleva el control de las muestras por segundo
        _intMuestrasUnidad += 1

        ' Para que se visualice la unidad de tiempo
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Shows the samples counted since the previous time-unit event, then restarts the count.
    ''' evtInstProximoDato adds one per sample.
    ''' </summary>
    Private Sub evtInstUnidadTemporal(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        '
        ' Decripcion:
        '   visualiza en la barra de estado el numero de muestras creado en la unidad de tiempo
        '
        ' Parametros:
        '   eventSender /R los datos pasados
        '   clsError    /R Error al pintar el cuadrado.
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        ' Visualiza la barra de estado
        tsslMuestrasEscala.Text = _intMuestrasUnidad.ToString
        ' Resetea la muestra por unidad de tiempo
        _intMuestrasUnidad = 0

        ' Para que se visualice la unidad de tiempo
        Application.DoEvents()
    End Sub
#End Region

#Region "Metodos Eventos Formulario Control"
#End Region

#Region "Eventos Control Test"

    ''' <summary>
    ''' Covers every way of closing, including the window's close box. While the test runs, the
    ''' close is cancelled.
    ''' </summary>
    Private Sub frmDispositivoSerieTest_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Preguntar si se desea cerrar elk formularior
        If _enuTestEstado = enuTestEstado.gIniciado Then
            ' Para que no se cierre el formulario
            e.Cancel = True
        Else
            ' Permite el cierre del formulario
            e.Cancel = False
            _clsDispositivoSerie.subTestRestaura()
        End If

    End Sub

    ''' <summary>
    ''' Releases the handlers attached to the caller-owned device when the form is destroyed.
    ''' </summary>
    Private Sub frmDispositivoSerieTest_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If IsNothing(_clsDispositivoSerie) Then Exit Sub
        RemoveHandler _clsDispositivoSerie.evtInstProximoDato, AddressOf evtInstProximoDato
        RemoveHandler _clsDispositivoSerie.evtInstUnidadTiempo, AddressOf evtInstUnidadTemporal
    End Sub

    ''' <summary>
    ''' Centres the panel in pGrafico using the form's outer Width. With Width 760 and the panel 611
    ''' wide, (760 - 611) / 2 = 74.5, which CInt rounds to the even 74.
    ''' </summary>
    ' Mono escala el formulario (AutoScale) al cargarlo, tras el Resize, y desplaza el panel ya centrado: se centra otra vez en Load
    Private Sub frmDispositivoSerieTest_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.Load
        ' Coloca el panel de propiedades en su sitio
        pPropiedades.Location = New System.Drawing.Point(CInt((Me.Width - pPropiedades.Width) / 2), 0)
    End Sub
    ''' <summary>
    ''' The ids "0" and "1" are converted straight to enuHardware, so they must equal its numeric
    ''' values. The command list is then rebuilt for the chosen model.
    ''' </summary>
    Private Sub cntDidpositivoHard_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntDidpositivoHard.SelectedIndexChanged
        ' Ajusta los comandos en el 
        _clsDispositivoSerie.proHardware = CType(cntDidpositivoHard.strIdSelecionado, clsDispositivoSerie.enuHardware)
        subAjustaComandosDisponibles()

    End Sub

    Private Sub pGrafico_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pGrafico.Resize
        '
        'Descripcion:
        '   Evento Resize del control grafico
        '
        'Parametros:
        '
        ' Observaciones:
        '
        'Ejemplos:
        '
        Dim clsError As New clsError
        '   rutina invocada por el objeto clsFormularioInformacion
        '       Permite actualizar los datos del formulario
        subVisualizacionActualiza(clsError)
        ' Actualiza el contenido del grafo
        If clsError.proHayErrores Then
            Dim frmError As New frmError
            frmError.enuMuestraError("frmDisSerTes pGrafico_Resize", clsError)
        End If
    End Sub

#End Region

#Region "Eventos Menu y Barra de Herramientas"

    Private Sub tsBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked

        '
        ' Descripcion:
        '   Captura las llamadas a la barra de herramientas y las dirige a cada uno de las 
        '   ordenes generadas
        '
        '
        Dim Clic As Integer
        Dim Error1 As clsError
        Dim Error3 As frmError

        ' Determina el boton
        Clic = tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
        Error1 = New clsError
        ' Crea los iconos del formulario 
        Select Case Clic
            ' The cases are positions in tsBarraHerramientas.Items with the separators included (1
            ' and 4). Reordering or adding items changes which case runs.
            Case 0 ' Salir
                Call subSalir(Error1)
            Case 2 ' inicia
                Call subEjecucionInicia(Error1)
            Case 3 ' para
                Call subEjecucionPara(Error1)
            Case 5 ' visuaiza propiedades 
                ' CheckOnClick is not set, so the check state is flipped here by hand.
                ' subVisualizacionAjustaEstado reads it back to restore the panel after a stop.
                tsbVisualizaPropiedades.Checked = Not tsbVisualizaPropiedades.Checked
                pPropiedades.Visible = tsbVisualizaPropiedades.Checked
        End Select

        If Error1.proHayErrores Then
            Error3 = New frmError
            Error3.enuMuestraError("frmDisSerTes tsBarraHerramientas_ItemClicked", Error1)
        End If

    End Sub
#End Region

#Region "Eventos Controles Usuarios"

    Private Sub cntOperaciones_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntComando.SelectedIndexChanged
        '
        ' Descripcion:
        '   Permite el cambio en el combo de operaciones
        '
        ' Parametros:
        '   clsError    /R Mensaje de error (null): Todo bien
        '
        ' Observaciones:
        '
        ' Ejemplos:
        '
        ' Ajusta los parametros acordes con la tarea
        subVisualizacionAjustaParametrosEjecucion()
    End Sub

#End Region

#Region "Eventos Controles Entrada/Salida"

    ''' <summary>
    ''' Each checkbox maps to a fixed bit: channel n sets or clears bit n.
    ''' </summary>
    Private Sub chkSalDigCa0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa0.CheckedChanged
        ' Ajusta el bit del canal 0
        subAjustaBitSalidaDigital(chkSalDigCa0, 0)
    End Sub

    Private Sub chkSalDigCa1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa1.CheckedChanged
        ' Ajusta el bit del canal 1
        subAjustaBitSalidaDigital(chkSalDigCa1, 1)
    End Sub

    Private Sub chkSalDigCa2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa2.CheckedChanged
        ' Ajusta el bit del canal 2
        subAjustaBitSalidaDigital(chkSalDigCa2, 2)
    End Sub

    Private Sub chkSalDigCa3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa3.CheckedChanged
        ' Ajusta el bit del canal 3
        subAjustaBitSalidaDigital(chkSalDigCa3, 3)
    End Sub

    Private Sub chkSalDigCa4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa4.CheckedChanged
        ' Ajusta el bit del canal 4
        subAjustaBitSalidaDigital(chkSalDigCa4, 4)
    End Sub

    Private Sub chkSalDigCa5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa5.CheckedChanged
        ' Ajusta el bit del canal 5
        subAjustaBitSalidaDigital(chkSalDigCa5, 5)
    End Sub

    Private Sub chkSalDigCa6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa6.CheckedChanged
        ' Ajusta el bit del canal 6
        subAjustaBitSalidaDigital(chkSalDigCa6, 6)
    End Sub

    Private Sub chkSalDigCa7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalDigCa7.CheckedChanged
        ' Ajusta el bit del canal 7
        subAjustaBitSalidaDigital(chkSalDigCa7, 7)
    End Sub
#End Region

#Region "Eventos Controles Buffer"

    Private Sub txtByte0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte0.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte0)
    End Sub

    Private Sub txtByte1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte1.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte1)
    End Sub

    Private Sub txtByte2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte2.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte2)
    End Sub

    Private Sub txtByte3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte3.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte3)
    End Sub

    Private Sub txtByte4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte4.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte4)
    End Sub

    Private Sub txtByte5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte5.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte5)
    End Sub

    Private Sub txtByte6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte6.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte6)
    End Sub

    Private Sub txtByte7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte7.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte7)
    End Sub

    Private Sub txtByte8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte8.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte8)
    End Sub

    Private Sub txtByte9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte9.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte9)
    End Sub

    Private Sub txtByte10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte10.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte10)
    End Sub

    Private Sub txtByte11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte11.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte11)
    End Sub

    Private Sub txtByte12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte12.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte12)
    End Sub

    Private Sub txtByte13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte13.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte13)
    End Sub

    Private Sub txtByte14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte14.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte14)
    End Sub

    Private Sub txtByte15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtByte15.TextChanged
        ' testa el contenido del buffer
        subTestaDatoBuffer(txtByte15)
    End Sub

#End Region

#Region "Eventos Menu"

    Private Sub mnuArcSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArcSalir.Click

        Dim clsError As New clsError

        subSalir(clsError)

        If clsError.proHayErrores Then
            Dim clsFormularioError As New frmError
            clsFormularioError.enuMuestraError("frmDisSerTes mnuArcSalir_Click", clsError)
        End If
    End Sub

    Private Sub mnuTestInicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestInicia.Click

        Dim clsError As New clsError

        subEjecucionInicia(clsError)

        If clsError.proHayErrores Then
            Dim clsFormularioError As New frmError
            clsFormularioError.enuMuestraError("frmDisSerTes mnuArcSalir_Click", clsError)
        End If
    End Sub

    Private Sub mnuTestPara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTestPara.Click
        Dim clsError As New clsError

        subEjecucionPara(clsError)

        If clsError.proHayErrores Then
            Dim clsFormularioError As New frmError
            clsFormularioError.enuMuestraError("frmDisSerTes mnuArcSalir_Click", clsError)
        End If
    End Sub

    Private Sub mnuAyuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAyuAcercaDe.Click
        Dim Cadena_1 As New System.IO.StringWriter

        Cadena_1.WriteLine("")
        Cadena_1.WriteLine("Test Protocolo: {0}", "Protocolo Serie V1.5")
        Cadena_1.WriteLine("")
        Cadena_1.WriteLine("Autores: Pedro Alonso Ruiz y Carlos Vega Soto © 2008")
        Cadena_1.WriteLine("")

        MsgBox(Cadena_1.ToString, MsgBoxStyle.Information, "Acerca de...")
    End Sub
#End Region
End Class
