Imports System.IO.Ports
Imports V15_LibClasesVB.modModuloGeneral

''' <summary>
''' Dispositivo de adquisición conectado a un puerto serie (COM1 a COM4).
''' </summary>
''' <remarks>
''' Protocolo: cada orden es una trama de petición (ver clsDispositivoPlaca) a la que la placa
''' contesta con una trama de respuesta con el mismo formato y el mismo comando.
''' En la respuesta cada valor va partido en dos bytes, valor = alto * 16 + bajo (0F 0F => 0FF).
''' Datos de cada comando (petición => respuesta):
''' - gNada: nada => nada
''' - gADLeePuertoCanal: canal base, número de canales N => N valores del A/D
''' - gDigEntradasLeePuerto: nada => 1 valor, el byte de entradas
''' - gDigSalidasEscribePuerto: byte de salidas => nada
''' - gBufferLeeByte: nada => 16 valores, los bytes del buffer
''' - gBufferEscribeByte: 16 bytes => nada
''' - gLCDEscribeTexto: tipo y tiempo de la línea 1, tipo y tiempo de la línea 2, 40 + 40 caracteres => nada
''' - AdquisicionInstantaneaConfigura: canal base, N, periódico (0/1), ritmo => N valores del A/D
''' - proxy_CONTADORES_LEE_VALOR: nada => los 6 contadores
''' - proxy_LEE_REGISTRO_DATOS_ADC: nada => los 6 registros del A/D
''' Sin respuesta en CONST_TIEMPO_ESPERA ms el dispositivo se da por apagado.
''' </remarks>
Public Class clsDispositivoSerie
    Inherits clsDispositivoPlaca

#Region "Enumerados"
    ''' <summary>
    ''' Modelo de placa. Los nombres de la Hamster apuntan a los dos modelos que ofrecen las
    ''' ventanas de propiedades y de test: la placa completa (Arduino Uno, A/D de 10 bits) y la
    ''' básica (Raspberry Pi con ADS1015, A/D de 12 bits).
    ''' </summary>
    Enum enuHardware
        gCompleto = 0
        gBasico = 1
        ArduinoUnoADC10 = gCompleto
        RaspberryPiADCS1015 = gBasico
    End Enum
    ''' <summary>
    ''' Comandos de la placa (byte 1 de la trama)
    ''' </summary>
    Enum enuComandos
        gNada = 0
        gADLeePuertoCanal = 1
        gDigEntradasLeePuerto = 2
        gDigSalidasEscribePuerto = 3
        gBufferLeeByte = 4
        gBufferEscribeByte = 5
        gLCDEscribeTexto = 6
        AdquisicionInstantaneaConfigura = 7
        proxy_CONTADORES_LEE_VALOR = 8
        proxy_LEE_REGISTRO_DATOS_ADC = 9
    End Enum
#End Region
#Region "Constantes"
    Private Const CONST_TIEMPO_ESPERA As Integer = 1000         ' ms de espera de la respuesta
    Private Const CONST_VELOCIDAD As Integer = 9600
    Private Const CONST_SECCION As String = "Dispositivo Serie"
#End Region
#Region "Variables"
    Private _intPuerto As Integer = 1
    Private _enuHardware As enuHardware = enuHardware.ArduinoUnoADC10
    Private _clsPuerto As SerialPort
#End Region

#Region "Dispositivo"
    Public Sub New(ByRef clsAdquisicion As clsAdquisicion)
        MyBase.New(enuTipo.gSerie, clsAdquisicion, CONST_SECCION)
        proDemaEventos = strDemaEventosDefecto()
    End Sub

    Public Overrides ReadOnly Property proTexto() As String
        Get
            Return "Serie COM" & _intPuerto
        End Get
    End Property

    ''' <summary>
    ''' Eventos de demanda sin configuración: cada minuto lee los contadores y las señales, los
    ''' visualiza y los graba (operación, lectura 0 = contadores / 1 = señales).
    ''' </summary>
    Private Function strDemaEventosDefecto() As String
        Dim strNombres() As String = {"Lee Contadores", "Lee Señales", "Visualiza Contadores", "Visualiza Señales", "Graba"}
        Dim btyOperaciones() As Byte = {clsAdquisicion.enuTipo.gAdquiere, clsAdquisicion.enuTipo.gAdquiere, clsAdquisicion.enuTipo.gVisualiza, clsAdquisicion.enuTipo.gVisualiza, clsAdquisicion.enuTipo.gGraba}
        Dim btyLecturas() As Byte = {0, 1, 0, 1, 0}
        Dim udtEvento As clsAdquisicion.udtEventoDemanda
        Dim strEventos As String = ""

        For shtEvento As Int16 = 0 To strNombres.Length - 1
            udtEvento = New clsAdquisicion.udtEventoDemanda
            udtEvento.subReserva(shtEvento, 18)
            udtEvento.strNombre = strNombres(shtEvento)
            udtEvento.shtPeriodo = 60
            udtEvento.blnActivo = True
            udtEvento.btyDatosComando(0) = btyOperaciones(shtEvento)
            udtEvento.btyDatosComando(1) = btyLecturas(shtEvento)
            If shtEvento > 0 Then strEventos &= "~"
            strEventos &= udtEvento.strPasaEventoTexto()
        Next
        Return strEventos
    End Function

    ''' <summary>
    ''' Abre el puerto serie del dispositivo
    ''' </summary>
    Public Overrides Sub subIniciaProtocolo()
        subPuertoCierra()
        _clsPuerto = New SerialPort("COM" & _intPuerto, CONST_VELOCIDAD, Parity.None, 8, StopBits.One)
        _clsPuerto.ReadTimeout = CONST_TIEMPO_ESPERA
        _clsPuerto.WriteTimeout = CONST_TIEMPO_ESPERA
        Try
            _clsPuerto.Open()
        Catch
            _clsPuerto = Nothing
            Throw
        End Try
    End Sub

    Private Sub subPuertoCierra()
        If Not IsNothing(_clsPuerto) Then _clsPuerto.Close()
        _clsPuerto = Nothing
    End Sub

    Public Overrides Sub subPropiedades(ByVal enuPermisos As enuPropiedadesPermisos)
        Dim frmPropiedades As New frmDispositivoSeriePropiedades(proAdquisicion)

        With frmPropiedades
            .proPuerto = proPuerto
            .proHardware = proHardware
            .cntEscalaTemporal.subIdFija(proInstEscalaTemporal)
            If blnPropiedadesMuestra(frmPropiedades) Then
                If .cntEscalaTemporal.strIdSelecionado() <> "" Then proInstEscalaTemporal = .proInstEscalaTemporal   ' una escala que la ventana no lista (la de muestras) se conserva
                proPuerto = .proPuerto
                proHardware = .proHardware
            End If
        End With
    End Sub

    Public Overrides Sub subDispositivoTest(ByRef clsError As V15_LibClasesVB.clsError, ByRef frmFomulario As System.Windows.Forms.IWin32Window)
        Dim frmTest As New frmDispositivoSerieTest(Me, clsError)
        frmTest.ShowDialog(frmFomulario)
        frmTest.Dispose()
    End Sub
#End Region

#Region "Configuración"
    Protected Overrides Sub subLeeConfiguracionPlaca(ByVal strFichero As String)
        If strLeeClave("Puerto", strFichero) <> "" Then proPuerto = CInt(strLeeClave("Puerto", strFichero))
        If strLeeClave("Hardware", strFichero) <> "" Then proHardware = CInt(strLeeClave("Hardware", strFichero))
    End Sub

    Protected Overrides Sub subEscribeConfiguracionPlaca(ByVal intNumeroFichero As Integer)
        PrintLine(intNumeroFichero, "Puerto=" & proPuerto)
        PrintLine(intNumeroFichero, "Hardware=" & CInt(proHardware))
    End Sub
#End Region

#Region "Protocolo"
    ''' <summary>
    ''' Envía la trama de petición de proEmisionComando con sus datos y espera la respuesta
    ''' (TimeoutException sin ella)
    ''' </summary>
    Protected Overrides Sub subEjecutaComandoTransporte(ByRef clsError As V15_LibClasesVB.clsError)
        Dim btyTrama() As Byte

        If IsNothing(_clsPuerto) Then subIniciaProtocolo()
        _clsPuerto.DiscardInBuffer()
        btyTrama = btyTramaCrea(_intEmisionComando, _intEmisionNumeroDatos, _btyEmisionDatos)
        _clsPuerto.Write(btyTrama, 0, btyTrama.Length)

        ' Cabecera, comando y número de datos; después los datos y el CRC
        btyTrama = btyPuertoLee(3)
        If btyTrama(0) <> CONST_TRAMA_CABECERA Then
            proRecepcionEstado = enuRecepcionEstados.gCabeceraErronea
        Else
            ReDim Preserve btyTrama(btyTrama(2) + 3)
            Array.Copy(btyPuertoLee(btyTrama(2) + 1), 0, btyTrama, 3, btyTrama(2) + 1)
            proRecepcionEstado = enuTramaLee(btyTrama, _intEmisionComando, _intRecepcionNumeroDatos, _btyRecepcionDatos)
            If proRecepcionEstado = enuRecepcionEstados.gCorrecto Then _intRecepcionComando = _intEmisionComando
        End If
    End Sub

    ''' <summary>
    ''' Lee del puerto exactamente intNumero bytes; sin datos en CONST_TIEMPO_ESPERA lanza TimeoutException.
    ''' </summary>
    Private Function btyPuertoLee(ByVal intNumero As Integer) As Byte()
        Dim btyDatos(intNumero - 1) As Byte
        Dim intLeidos As Integer = 0

        Do While intLeidos < intNumero
            intLeidos += _clsPuerto.Read(btyDatos, intLeidos, intNumero - intLeidos)
        Loop
        Return btyDatos
    End Function
#End Region

#Region "Instantáneos"
    Protected Overrides Function blnRecepcionEntradasDigitales() As Boolean
        Return _intRecepcionComando = enuComandos.gDigEntradasLeePuerto
    End Function

    ''' <summary>
    ''' A/D de 12 bits en la placa básica, de 10 bits en la completa
    ''' </summary>
    Protected Overrides Function sngInstVoltios(ByVal intValor As Integer) As Single
        Dim sngMaximo As Single

        If proHardware = enuHardware.gBasico Then sngMaximo = 4095 Else sngMaximo = 1023
        Return intValor / sngMaximo * 5
    End Function
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Número de puerto: 1 a 4 para COM1 a COM4. Al cambiarlo se cierra el puerto abierto.
    ''' </summary>
    Public Property proPuerto() As Integer
        Get
            Return _intPuerto
        End Get
        Set(ByVal value As Integer)
            If value <> _intPuerto Then subPuertoCierra()
            _intPuerto = value
        End Set
    End Property
    Public Property proHardware() As enuHardware
        Get
            Return _enuHardware
        End Get
        Set(ByVal value As enuHardware)
            _enuHardware = value
        End Set
    End Property
    Public Property proEmisionComando() As enuComandos
        Get
            Return _intEmisionComando
        End Get
        Set(ByVal value As enuComandos)
            _intEmisionComando = value
        End Set
    End Property
    Public ReadOnly Property proRecepcionComando() As enuComandos
        Get
            Return _intRecepcionComando
        End Get
    End Property
#End Region

End Class
