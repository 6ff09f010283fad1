Imports V15_LibClasesVB.modModuloGeneral

''' <summary>
''' Parte común de las placas de adquisición que hablan con tramas (clsDispositivoSerie por el
''' puerto serie, clsDispositivoUSBDRV por paquetes USB): la trama y su CRC, los datos de emisión
''' y de recepción, el modo instantáneo y la configuración. Cada placa pone su transporte
''' (subEjecutaComando), sus comandos, su hardware y sus claves de configuración.
''' </summary>
''' <remarks>
''' Formato de la trama (petición y respuesta):
'''
''' | byte | contenido |
''' |:-:|:---|
''' | 0 | cabecera &amp;HAA |
''' | 1 | comando |
''' | 2 | número de datos n (0 a 255) |
''' | 3 .. n+2 | datos |
''' | n+3 | CRC-8 (polinomio &amp;H07, valor inicial 0) de los bytes 1 a n+2 |
''' </remarks>
Public MustInherit Class clsDispositivoPlaca
    Inherits clsDispositivo

#Region "Constantes"
    Friend Const CONST_TRAMA_CABECERA As Byte = &HAA
    Private Const CONST_ENTRADAS_DIGITALES As Integer = 8       ' Bits del puerto de entradas
#End Region
#Region "Variables"
    Private _blnInstEntradasAD As Boolean = True
    Private _blnInstEntradasIO As Boolean = False
    Private _shtInstCanalBase As Int16 = 0
    Private _shtInstNumeroCanales As Int16
    ''' <summary>
    ''' Comandos de emisión y de recepción; cada placa los da con su enuComandos
    ''' </summary>
    Protected _intEmisionComando As Integer
    Protected _intRecepcionComando As Integer
    Protected _intEmisionNumeroDatos As Integer
    Protected _btyEmisionDatos(254) As Byte
    Protected _intRecepcionNumeroDatos As Integer
    Protected _btyRecepcionDatos(254) As Byte
    Private _blnInstActivo As Boolean = False
    Private _strSeccion As String                               ' Sección del fichero de configuración
#End Region
#Region "Eventos"
    Public Event evtInstProximoDato(ByVal sender As Object, ByVal e As EventArgs, ByVal clsError As V15_LibClasesVB.clsError, ByVal udtBuffer As clsAdquisicion.udtDatoBuffer)
    Public Event evtInstUnidadTiempo(ByVal sender As Object, ByVal e As EventArgs)
#End Region
#Region "Interfaces"
    ''' <summary>
    ''' Envía proEmisionComando con sus datos por el transporte de la placa y deja la respuesta en
    ''' proRecepcion* y su estado en proRecepcionEstado (lo llama subEjecutaComando)
    ''' </summary>
    Protected MustOverride Sub subEjecutaComandoTransporte(ByRef clsError As V15_LibClasesVB.clsError)
    ''' <summary>
    ''' La última respuesta es la lectura del puerto de entradas digitales
    ''' </summary>
    Protected MustOverride Function blnRecepcionEntradasDigitales() As Boolean
    ''' <summary>
    ''' Valor del A/D de la placa en voltios
    ''' </summary>
    Protected MustOverride Function sngInstVoltios(ByVal intValor As Integer) As Single
    ''' <summary>
    ''' Claves propias de la placa en el fichero de configuración (antes de las comunes)
    ''' </summary>
    Protected MustOverride Sub subLeeConfiguracionPlaca(ByVal strFichero As String)
    Protected MustOverride Sub subEscribeConfiguracionPlaca(ByVal intNumeroFichero As Integer)
#End Region

#Region "Dispositivo"
    Protected Sub New(ByVal enuTipo As enuTipo, ByRef clsAdquisicion As clsAdquisicion, ByVal strSeccion As String)
        MyBase.New(enuTipo, clsAdquisicion)
        _strSeccion = strSeccion
        proInstEscalaTemporal = V15_LibClasesVB.enuEscalaTemporal.gSegundos
        proInstMuestrasMaximas = 10
        proInstNumeroCanales = proAdquisicion.proSenalesAnalogicasActivasNumero
    End Sub

    ''' <summary>
    ''' Muestra la ventana de propiedades de la placa (frmDispositivoSeriePropiedades o
    ''' frmDispositivoUSBDRVPropiedades) con los valores comunes y, con Aceptar, los recoge;
    ''' los propios de cada placa (y la escala, en un control Friend) los pasa y los recoge la placa.
    ''' </summary>
    Protected Function blnPropiedadesMuestra(ByVal frmPropiedades As Object) As Boolean
        With frmPropiedades
            .proInstMuestrasMaximas = proInstMuestrasMaximas
            .proInstEntradasAD = proInstEntradasAD
            .proInstEntradasIO = proInstEntradasIO
            .proInstCanalBase = proInstCanalBase
            .proInstNumeroCanales = proInstNumeroCanales
            .proDemaEventos = proDemaEventos
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Return False
            proInstMuestrasMaximas = .proInstMuestrasMaximas
            proInstEntradasAD = .proInstEntradasAD
            proInstEntradasIO = .proInstEntradasIO
            proInstCanalBase = .proInstCanalBase
            proInstNumeroCanales = .proInstNumeroCanales
            proDemaEventos = .proDemaEventos
        End With
        Return True
    End Function
#End Region

#Region "Configuración"
    Public Overrides Sub subLeeConfiguracionDispositivo(ByVal strFichero As String, ByVal clsError As V15_LibClasesVB.clsError)
        Try
            subLeeConfiguracionPlaca(strFichero)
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

    Protected Function strLeeClave(ByVal strClave As String, ByVal strFichero As String) As String
        Return fntLeeParametroFicheroINI(_strSeccion, strClave, strFichero)
    End Function

    Public Overrides Sub subEscribeConfiguracionDispositivo(ByVal intNumeroFichero As Integer, ByVal clsError As V15_LibClasesVB.clsError)
        Try
            PrintLine(intNumeroFichero, "[" & _strSeccion & "]")
            subEscribeConfiguracionPlaca(intNumeroFichero)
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
    ''' Ejecuta proEmisionComando por el transporte de la placa y deja su contenido en
    ''' proRecepcion*. Un estado de recepción no correcto se añade a clsError; sin respuesta en el
    ''' tiempo de espera el dispositivo se da por apagado.
    ''' </summary>
    Public Sub subEjecutaComando(ByRef clsError As V15_LibClasesVB.clsError)
        proOcupado = True
        proRecepcionEstado = enuRecepcionEstados.gEsperandoRespuesta
        Try
            subEjecutaComandoTransporte(clsError)
        Catch ex As TimeoutException
            proRecepcionEstado = enuRecepcionEstados.gDispositivoApagado
        Catch ex As Exception
            proRecepcionEstado = enuRecepcionEstados.gErrorNoDefinido
            clsError.subAnadeMensaje(ex)
        Finally
            proOcupado = False
        End Try
        If proRecepcionEstado <> enuRecepcionEstados.gCorrecto Then
            clsError.subAnadeMensaje(proTexto & " comando " & CInt(_intEmisionComando) & ": " & strRecepcionEstadoUltimoPaquete())
        End If
    End Sub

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

    Private _objTestAnteriores() As Object                      ' Valores instantáneos de antes de la ventana de test

    ''' <summary>
    ''' Orden de las ventanas de test: modo instantáneo con la escala, las muestras, el canal base y
    ''' el número de canales elegidos, sin grabación, y el comando sin datos (la ventana pone los suyos).
    ''' La primera vez guarda los valores del dispositivo, que subTestRestaura devuelve al cerrar la ventana.
    ''' </summary>
    Friend Sub subTestPrepara(ByVal intComando As Integer, ByVal strEscala As String, ByVal strMuestras As String, ByVal strCanalBase As String, ByVal strNumeroCanales As String)
        If IsNothing(_objTestAnteriores) Then _objTestAnteriores = New Object() {proInstEscalaTemporal, proInstMuestrasMaximas, proInstCanalBase, proInstNumeroCanales, proInstGrabacionActiva}
        proInstEscalaTemporal = CInt(strEscala)
        proInstMuestrasMaximas = CShort(strMuestras)
        proInstCanalBase = CShort(strCanalBase)
        proInstNumeroCanales = CShort(strNumeroCanales)
        proInstGrabacionActiva = False
        proInstMiliSegundoInicial = timeGetTime()
        _intEmisionComando = intComando
        _intEmisionNumeroDatos = 0
    End Sub

    ''' <summary>
    ''' Cierre de las ventanas de test: la escala, las muestras, el canal base, el número de canales y
    ''' la grabación vuelven a los de antes de la primera prueba (sin pruebas no hay nada que devolver)
    ''' </summary>
    Friend Sub subTestRestaura()
        If IsNothing(_objTestAnteriores) Then Exit Sub
        proInstEscalaTemporal = _objTestAnteriores(0)
        proInstMuestrasMaximas = _objTestAnteriores(1)
        proInstCanalBase = _objTestAnteriores(2)
        proInstNumeroCanales = _objTestAnteriores(3)
        proInstGrabacionActiva = _objTestAnteriores(4)
        _objTestAnteriores = Nothing
    End Sub

    ''' <summary>
    ''' Los 16 bytes (RAM o buffer) de las cajas de las ventanas de test, en hexadecimal, a los datos
    ''' de emisión; con blnRecepcion, de los datos de la respuesta (alto * 16 + bajo) a las cajas
    ''' </summary>
    Friend Sub subTestBytes(ByVal txtBytes() As Windows.Forms.TextBox, ByVal blnRecepcion As Boolean)
        If Not blnRecepcion Then _intEmisionNumeroDatos = 16
        For intByte As Integer = 0 To 15
            If blnRecepcion Then
                txtBytes(intByte).Text = Hex(_btyRecepcionDatos(2 * intByte) * 16 + _btyRecepcionDatos(2 * intByte + 1)).PadLeft(2, "0"c)
            Else
                _btyEmisionDatos(intByte) = CInt("&h" & txtBytes(intByte).Text)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Datos de emisión de los mensajes del LCD (84): tipo y tiempo de la línea 1, tipo y tiempo
    ''' de la línea 2, 40 + 40 caracteres
    ''' </summary>
    Friend Sub subEmisionMensajes(ByVal intTipo1 As Integer, ByVal intTiempo1 As Integer, ByVal intTipo2 As Integer, ByVal intTiempo2 As Integer, ByVal strLinea1 As String, ByVal strLinea2 As String)
        proEmisionNumeroDatos = 84
        proEmisionDatos(0) = intTipo1
        proEmisionDatos(1) = intTiempo1
        proEmisionDatos(2) = intTipo2
        proEmisionDatos(3) = intTiempo2
        subEmisionTexto(4, strLinea1, 40)
        subEmisionTexto(44, strLinea2, 40)
    End Sub
#End Region

#Region "Instantáneos"
    ''' <summary>
    ''' Arranca el muestreo: en cada tick del timer de muestras se ejecuta proEmisionComando y se
    ''' lanza evtInstProximoDato; evtInstUnidadTiempo marca cada unidad de la escala temporal.
    ''' En modo demanda la primera muestra se lee antes de volver.
    ''' </summary>
    Public Overrides Sub subInstInicia(ByRef clsError As V15_LibClasesVB.clsError)
        Try
            subInstGrabacionFicheroConfiguracionInicia(clsError)
            _blnInstActivo = True
            subInstTimerMuestraArranca()
            If proAdquisicion.proModo = clsAdquisicion.enuModo.gDemanda Then subInstTimerMuestra_Tick()   ' la lectura de demanda se hace ya
            If intInstRetardoEscala() > 0 Then
                _clsInstTimerUnidadTiempo.proRetardo = intInstRetardoEscala()
                _clsInstTimerUnidadTiempo.Start()
            End If
            subLogEntradaLinea("Inicia instantáneo, comando " & CInt(_intEmisionComando))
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
    ''' Una muestra por tick; el timer se para mientras dura el intercambio con la placa. Los
    ''' valores del A/D pasan a voltios con sngInstVoltios.
    ''' </summary>
    Private Sub subInstTimerMuestra_Tick() Handles _clsInstTimerMuestra.Tick, _clsInstTimerMuestraAltaVelocidad.Tick
        Dim clsError As New V15_LibClasesVB.clsError
        Dim udtDato As New clsAdquisicion.udtDatoBuffer
        Dim intValores As Integer

        _clsInstTimerMuestra.Stop()
        _clsInstTimerMuestraAltaVelocidad.Enabled = False
        If Not _blnInstActivo Then Exit Sub
        Try
            subEjecutaComando(clsError)
            If Not clsError.proHayErrores Then intValores = _intRecepcionNumeroDatos \ 2
            If blnRecepcionEntradasDigitales() Then
                ' La ventana de test pinta un trazo por bit de entrada en sngValores
                udtDato.subReserva(Math.Max(proAdquisicion.proSenalesAnalogicasActivasNumero, CONST_ENTRADAS_DIGITALES), proAdquisicion.proSenalesDigitalesActivasNumero)
                If intValores > 0 Then udtDato.shtValores(0) = _btyRecepcionDatos(0) * 16 + _btyRecepcionDatos(1)
            Else
                udtDato.subReserva(Math.Max(proAdquisicion.proSenalesAnalogicasActivasNumero, intValores), proAdquisicion.proSenalesDigitalesActivasNumero)
                For intIndice As Integer = 0 To intValores - 1
                    udtDato.sngValores(intIndice) = sngInstVoltios(_btyRecepcionDatos(2 * intIndice) * 16 + _btyRecepcionDatos(2 * intIndice + 1))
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
