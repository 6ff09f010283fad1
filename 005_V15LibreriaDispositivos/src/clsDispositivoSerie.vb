Imports System.IO.Ports
Imports V15_LibClasesVB.modModuloGeneral

''' <summary>
''' Dispositivo de adquisición conectado a un puerto serie (COM1 a COM4).
''' </summary>
''' <remarks>
''' Protocolo: cada orden es una trama de petición a la que la placa contesta con una trama de
''' respuesta con el mismo formato y el mismo comando:
'''
''' | byte | contenido |
''' |:-:|:---|
''' | 0 | cabecera &amp;HAA |
''' | 1 | comando (enuComandos) |
''' | 2 | número de datos n (0 a 255) |
''' | 3 .. n+2 | datos |
''' | n+3 | CRC-8 (polinomio &amp;H07, valor inicial 0) de los bytes 1 a n+2 |
'''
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
    Inherits clsDispositivo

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
    Friend Const CONST_TRAMA_CABECERA As Byte = &HAA
    Private Const CONST_TIEMPO_ESPERA As Integer = 1000         ' ms de espera de la respuesta
    Private Const CONST_VELOCIDAD As Integer = 9600
    Private Const CONST_ENTRADAS_DIGITALES As Integer = 8       ' Bits del puerto de entradas
    Private Const CONST_SECCION As String = "Dispositivo Serie"
#End Region
#Region "Variables"
    Private _intPuerto As Integer = 1
    Private _enuHardware As enuHardware = enuHardware.ArduinoUnoADC10
    Private _blnInstEntradasAD As Boolean = True
    Private _blnInstEntradasIO As Boolean = False
    Private _shtInstCanalBase As Int16 = 0
    Private _shtInstNumeroCanales As Int16
    Private _enuEmisionComando As enuComandos
    Private _intEmisionNumeroDatos As Integer
    Private _btyEmisionDatos(254) As Byte
    Private _enuRecepcionComando As enuComandos
    Private _intRecepcionNumeroDatos As Integer
    Private _btyRecepcionDatos(254) As Byte
    Private _clsPuerto As SerialPort
    Private _blnInstActivo As Boolean = False
#End Region
#Region "Eventos"
    Public Event evtInstProximoDato(ByVal sender As Object, ByVal e As EventArgs, ByVal clsError As V15_LibClasesVB.clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
    Public Event evtInstUnidadTiempo(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Dispositivo"
    Public Sub New(ByRef clsAdquisicion As clsAdquisicion)
        MyBase.New(enuTipo.gSerie, clsAdquisicion)
        proInstEscalaTemporal = V15_LibClasesVB.enuEscalaTemporal.gSegundos
        proInstMuestrasMaximas = 10
        proInstNumeroCanales = proAdquisicion.proSenalesAnalogicasActivasNumero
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
            .proInstMuestrasMaximas = proInstMuestrasMaximas
            .proInstEntradasAD = proInstEntradasAD
            .proInstEntradasIO = proInstEntradasIO
            .proInstCanalBase = proInstCanalBase
            .proInstNumeroCanales = proInstNumeroCanales
            .proDemaEventos = proDemaEventos
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                proPuerto = .proPuerto
                proHardware = .proHardware
                proInstEscalaTemporal = .proInstEscalaTemporal
                proInstMuestrasMaximas = .proInstMuestrasMaximas
                proInstEntradasAD = .proInstEntradasAD
                proInstEntradasIO = .proInstEntradasIO
                proInstCanalBase = .proInstCanalBase
                proInstNumeroCanales = .proInstNumeroCanales
                proDemaEventos = .proDemaEventos
            End If
        End With
    End Sub

    Public Overrides Sub subDispositivoTest(ByRef clsError As V15_LibClasesVB.clsError, ByRef frmFomulario As System.Windows.Forms.IWin32Window)
        Dim frmTest As New frmDispositivoSerieTest(Me, clsError)
        frmTest.ShowDialog(frmFomulario)
    End Sub
#End Region

#Region "Configuración"
    Public Overrides Sub subLeeConfiguracionDispositivo(ByVal strFichero As String, ByVal clsError As V15_LibClasesVB.clsError)
        Try
            If strLeeClave("Puerto", strFichero) <> "" Then proPuerto = CInt(strLeeClave("Puerto", strFichero))
            If strLeeClave("Hardware", strFichero) <> "" Then proHardware = CInt(strLeeClave("Hardware", strFichero))
            If strLeeClave("Escala Temporal", strFichero) <> "" Then proInstEscalaTemporal = CInt(strLeeClave("Escala Temporal", strFichero))
            If strLeeClave("Muestras", strFichero) <> "" Then proInstMuestrasMaximas = CShort(strLeeClave("Muestras", strFichero))
            If strLeeClave("Entradas AD", strFichero) <> "" Then proInstEntradasAD = CBool(strLeeClave("Entradas AD", strFichero))
            If strLeeClave("Entradas IO", strFichero) <> "" Then proInstEntradasIO = CBool(strLeeClave("Entradas IO", strFichero))
            If strLeeClave("Canal Base", strFichero) <> "" Then proInstCanalBase = CShort(strLeeClave("Canal Base", strFichero))
            If strLeeClave("Número Canales", strFichero) <> "" Then proInstNumeroCanales = CShort(strLeeClave("Número Canales", strFichero))
            If strLeeClave("Eventos", strFichero) <> "" Then proDemaEventos = strLeeClave("Eventos", strFichero)
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub

    Private Function strLeeClave(ByVal strClave As String, ByVal strFichero As String) As String
        Return fntLeeParametroFicheroINI(CONST_SECCION, strClave, strFichero)
    End Function

    Public Overrides Sub subEscribeConfiguracionDispositivo(ByVal intNumeroFichero As Integer, ByVal clsError As V15_LibClasesVB.clsError)
        Try
            PrintLine(intNumeroFichero, "[" & CONST_SECCION & "]")
            PrintLine(intNumeroFichero, "Puerto=" & proPuerto)
            PrintLine(intNumeroFichero, "Hardware=" & CInt(proHardware))
            PrintLine(intNumeroFichero, "Escala Temporal=" & CInt(proInstEscalaTemporal))
            PrintLine(intNumeroFichero, "Muestras=" & proInstMuestrasMaximas)
            PrintLine(intNumeroFichero, "Entradas AD=" & proInstEntradasAD)
            PrintLine(intNumeroFichero, "Entradas IO=" & proInstEntradasIO)
            PrintLine(intNumeroFichero, "Canal Base=" & proInstCanalBase)
            PrintLine(intNumeroFichero, "Número Canales=" & proInstNumeroCanales)
            PrintLine(intNumeroFichero, "Eventos=" & proDemaEventos)
            PrintLine(intNumeroFichero, "")
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
#End Region

#Region "Protocolo"
    ''' <summary>
    ''' Envía la trama de petición de proEmisionComando con sus datos, espera la respuesta y deja
    ''' su contenido en proRecepcion*. Un estado de recepción no correcto se añade a clsError.
    ''' </summary>
    Public Sub subEjecutaComando(ByRef clsError As V15_LibClasesVB.clsError)
        Dim btyTrama() As Byte

        proOcupado = True
        proRecepcionEstado = enuRecepcionEstados.gEsperandoRespuesta
        Try
            If IsNothing(_clsPuerto) Then subIniciaProtocolo()
            _clsPuerto.DiscardInBuffer()
            btyTrama = btyTramaCrea(_enuEmisionComando, _intEmisionNumeroDatos, _btyEmisionDatos)
            _clsPuerto.Write(btyTrama, 0, btyTrama.Length)

            ' Cabecera, comando y número de datos; después los datos y el CRC
            btyTrama = btyPuertoLee(3)
            If btyTrama(0) <> CONST_TRAMA_CABECERA Then
                proRecepcionEstado = enuRecepcionEstados.gCabeceraErronea
            Else
                ReDim Preserve btyTrama(btyTrama(2) + 3)
                Array.Copy(btyPuertoLee(btyTrama(2) + 1), 0, btyTrama, 3, btyTrama(2) + 1)
                proRecepcionEstado = enuTramaLee(btyTrama, _enuEmisionComando, _intRecepcionNumeroDatos, _btyRecepcionDatos)
                If proRecepcionEstado = enuRecepcionEstados.gCorrecto Then _enuRecepcionComando = _enuEmisionComando
            End If
        Catch ex As TimeoutException
            proRecepcionEstado = enuRecepcionEstados.gDispositivoApagado
        Catch ex As Exception
            proRecepcionEstado = enuRecepcionEstados.gErrorNoDefinido
            clsError.subAnadeMensaje(ex)
        Finally
            proOcupado = False
        End Try
        If proRecepcionEstado <> enuRecepcionEstados.gCorrecto Then
            clsError.subAnadeMensaje(proTexto & " comando " & CInt(_enuEmisionComando) & ": " & strRecepcionEstadoUltimoPaquete())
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

    ''' <summary>
    ''' Trama de petición: cabecera, comando, número de datos, datos y CRC
    ''' </summary>
    Friend Shared Function btyTramaCrea(ByVal btyComando As Byte, ByVal intNumeroDatos As Integer, ByVal btyDatos() As Byte) As Byte()
        Dim btyTrama(intNumeroDatos + 3) As Byte

        btyTrama(0) = CONST_TRAMA_CABECERA
        btyTrama(1) = btyComando
        btyTrama(2) = CByte(intNumeroDatos)
        Array.Copy(btyDatos, 0, btyTrama, 3, intNumeroDatos)
        btyTrama(intNumeroDatos + 3) = btyTramaCRC(btyTrama, intNumeroDatos + 3)
        Return btyTrama
    End Function

    ''' <summary>
    ''' CRC-8 (polinomio &amp;H07, valor inicial 0) de los bytes 1 a intLargo - 1 de la trama
    ''' </summary>
    Friend Shared Function btyTramaCRC(ByVal btyTrama() As Byte, ByVal intLargo As Integer) As Byte
        Dim intCRC As Integer = 0

        For intIndice As Integer = 1 To intLargo - 1
            intCRC = intCRC Xor btyTrama(intIndice)
            For intBit As Integer = 1 To 8
                If (intCRC And &H80) <> 0 Then intCRC = ((intCRC << 1) Xor &H7) And &HFF Else intCRC = (intCRC << 1) And &HFF
            Next
        Next
        Return CByte(intCRC)
    End Function

    ''' <summary>
    ''' Comprueba una trama de respuesta (cabecera, comando pedido, largo y CRC) y copia sus datos
    ''' </summary>
    Friend Shared Function enuTramaLee(ByVal btyTrama() As Byte, ByVal btyComando As Byte, ByRef intNumeroDatos As Integer, ByVal btyDatos() As Byte) As enuRecepcionEstados
        If btyTrama(0) <> CONST_TRAMA_CABECERA Or btyTrama(1) <> btyComando Or btyTrama(2) + 4 > btyTrama.Length Then
            Return enuRecepcionEstados.gCabeceraErronea
        End If
        If btyTramaCRC(btyTrama, btyTrama(2) + 3) <> btyTrama(btyTrama(2) + 3) Then Return enuRecepcionEstados.gErrorCRC
        intNumeroDatos = btyTrama(2)
        Array.Copy(btyTrama, 3, btyDatos, 0, intNumeroDatos)
        Return enuRecepcionEstados.gCorrecto
    End Function

    ''' <summary>
    ''' Coloca un texto en los datos de emisión desde intPosicion, con intLargo caracteres
    ''' (se rellena con espacios o se corta)
    ''' </summary>
    Friend Sub subEmisionTexto(ByVal intPosicion As Integer, ByVal strTexto As String, ByVal intLargo As Integer)
        strTexto = (strTexto & Space(intLargo)).Substring(0, intLargo)
        For intIndice As Integer = 0 To intLargo - 1
            _btyEmisionDatos(intPosicion + intIndice) = CByte(AscW(strTexto.Chars(intIndice)) And &HFF)
        Next
    End Sub
#End Region

#Region "Instantáneos"
    ''' <summary>
    ''' Arranca el muestreo: en cada tick del timer de muestras se ejecuta proEmisionComando y se
    ''' lanza evtInstProximoDato; evtInstUnidadTiempo marca cada unidad de la escala temporal.
    ''' </summary>
    Public Overrides Sub subInstInicia(ByRef clsError As V15_LibClasesVB.clsError)
        Try
            subInstGrabacionFicheroConfiguracionInicia(clsError)
            _blnInstActivo = True
            subInstTimerMuestraArranca()
            If intInstRetardoEscala() > 0 Then
                _clsInstTimerUnidadTiempo.proRetardo = intInstRetardoEscala()
                _clsInstTimerUnidadTiempo.Start()
            End If
            subLogEntradaLinea("Inicia instantáneo, comando " & CInt(_enuEmisionComando))
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Para el muestreo y cierra la grabación (datos y fin en la cabecera); sin muestreo activo no hace nada.
    ''' </summary>
    Public Overrides Sub subInstPara(ByRef clsError As V15_LibClasesVB.clsError)
        Try
            If Not _blnInstActivo Then Exit Sub
            _blnInstActivo = False
            _clsInstTimerMuestra.Stop()
            _clsInstTimerMuestraAltaVelocidad.Enabled = False
            _clsInstTimerUnidadTiempo.Stop()
            If _clsInstTimerMuestra.proBufferGrabacionFicheroAbierto Then
                PrintLine(CInt(proInstGrabacionFicheroNumero), "[/Datos]")
                FileClose(CInt(proInstGrabacionFicheroNumero))
                _clsInstTimerMuestra.proBufferGrabacionFicheroAbierto = False
            End If
            subInstGrabacionFicheroConfiguracionFinaliza(clsError)
            subLogEntradaLinea("Para instantáneo")
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Modo normal: timer de muestras con el retardo de la escala; alta velocidad: timer de 1 ms
    ''' </summary>
    Private Sub subInstTimerMuestraArranca()
        If proInstModo = enuModo.gAltaVelocidad Then
            _clsInstTimerMuestraAltaVelocidad.Enabled = True
        Else
            _clsInstTimerMuestra.proRetardo = intInstRetardoMuestra()
            _clsInstTimerMuestra.Start()
        End If
    End Sub

    ''' <summary>
    ''' Una muestra por tick; el timer se para mientras dura el intercambio con la placa.
    ''' </summary>
    Private Sub subInstTimerMuestra_Tick() Handles _clsInstTimerMuestra.Tick, _clsInstTimerMuestraAltaVelocidad.Tick
        Dim clsError As New V15_LibClasesVB.clsError
        Dim udtDato As New clsAdquisicion.udtDatoBuffer
        Dim intValores As Integer
        Dim sngMaximo As Single

        _clsInstTimerMuestra.Stop()
        _clsInstTimerMuestraAltaVelocidad.Enabled = False
        If Not _blnInstActivo Then Exit Sub
        Try
            subEjecutaComando(clsError)
            If Not clsError.proHayErrores Then intValores = _intRecepcionNumeroDatos \ 2
            If _enuRecepcionComando = enuComandos.gDigEntradasLeePuerto Then
                ' La ventana de test pinta un trazo por bit de entrada en sngValores
                udtDato.subReserva(Math.Max(proAdquisicion.proSenalesAnalogicasActivasNumero, CONST_ENTRADAS_DIGITALES), proAdquisicion.proSenalesDigitalesActivasNumero)
                If intValores > 0 Then udtDato.shtValores(0) = _btyRecepcionDatos(0) * 16 + _btyRecepcionDatos(1)
            Else
                udtDato.subReserva(Math.Max(proAdquisicion.proSenalesAnalogicasActivasNumero, intValores), proAdquisicion.proSenalesDigitalesActivasNumero)
                If proHardware = enuHardware.gBasico Then sngMaximo = 4095 Else sngMaximo = 1023
                For intIndice As Integer = 0 To intValores - 1
                    udtDato.sngValores(intIndice) = (_btyRecepcionDatos(2 * intIndice) * 16 + _btyRecepcionDatos(2 * intIndice + 1)) / sngMaximo * 5
                Next
            End If
            udtDato.intTiempo = timeGetTime() - proInstMiliSegundoInicial
            udtDato.dtmFecha = Now
            proDatoBuffer = udtDato

            If proInstGrabacionActiva And Not clsError.proHayErrores Then
                ' Primera muestra: se abre el fichero de datos de la grabación
                If Not _clsInstTimerMuestra.proBufferGrabacionFicheroAbierto Then
                    proInstGrabacionFicheroNumero = FreeFile()
                    FileOpen(CInt(proInstGrabacionFicheroNumero), proInstGrabacionFichero.Replace(".BUF", ".DAT"), OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                    PrintLine(CInt(proInstGrabacionFicheroNumero), "[Datos]")
                    _clsInstTimerMuestra.proBufferGrabacionFicheroAbierto = True
                End If
                subInstGrabacionDato(udtDato)
            End If
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try

        RaiseEvent evtInstProximoDato(Me, EventArgs.Empty, clsError, udtDato)
        If _blnInstActivo Then subInstTimerMuestraArranca()
    End Sub

    Private Sub subInstTimerUnidadTiempo_Tick() Handles _clsInstTimerUnidadTiempo.Tick
        RaiseEvent evtInstUnidadTiempo(Me, EventArgs.Empty)
    End Sub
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
    Public Property proInstEntradasAD() As Boolean
        Get
            Return _blnInstEntradasAD
        End Get
        Set(ByVal value As Boolean)
            _blnInstEntradasAD = value
        End Set
    End Property
    Public Property proInstEntradasIO() As Boolean
        Get
            Return _blnInstEntradasIO
        End Get
        Set(ByVal value As Boolean)
            _blnInstEntradasIO = value
        End Set
    End Property
    Public Property proInstCanalBase() As Int16
        Get
            Return _shtInstCanalBase
        End Get
        Set(ByVal value As Int16)
            _shtInstCanalBase = value
        End Set
    End Property
    Public Property proInstNumeroCanales() As Int16
        Get
            Return _shtInstNumeroCanales
        End Get
        Set(ByVal value As Int16)
            _shtInstNumeroCanales = value
        End Set
    End Property
    Public Property proEmisionComando() As enuComandos
        Get
            Return _enuEmisionComando
        End Get
        Set(ByVal value As enuComandos)
            _enuEmisionComando = value
        End Set
    End Property
    Public Property proEmisionNumeroDatos() As Integer
        Get
            Return _intEmisionNumeroDatos
        End Get
        Set(ByVal value As Integer)
            _intEmisionNumeroDatos = value
        End Set
    End Property
    Public Property proEmisionDatos(ByVal intIndice As Integer) As Byte
        Get
            Return _btyEmisionDatos(intIndice)
        End Get
        Set(ByVal value As Byte)
            _btyEmisionDatos(intIndice) = value
        End Set
    End Property
    Public ReadOnly Property proRecepcionComando() As enuComandos
        Get
            Return _enuRecepcionComando
        End Get
    End Property
    Public ReadOnly Property proRecepcionNumeroDatos() As Integer
        Get
            Return _intRecepcionNumeroDatos
        End Get
    End Property
    Public ReadOnly Property proRecepcionDatos(ByVal intIndice As Integer) As Byte
        Get
            Return _btyRecepcionDatos(intIndice)
        End Get
    End Property
#End Region

End Class
