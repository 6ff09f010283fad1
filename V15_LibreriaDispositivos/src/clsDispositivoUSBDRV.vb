Imports V15_LibClasesVB.modModuloGeneral

''' <summary>
''' Dispositivo de adquisición USB con el controlador de Microchip (mpusbapi), manejado por
''' V15_LibreriaDispositivosC.clsDispositivoUSBDRVManejo.
''' </summary>
''' <remarks>
''' Cada orden se escribe en un paquete de CONST_USB_PAQUETE bytes que lleva la trama de petición
''' de clsDispositivoPlaca rellenada con ceros; la placa contesta con un
''' paquete del mismo largo que lleva la trama de respuesta. Datos de cada comando (petición => respuesta):
''' - gMedida: reservado, canal base, número de canales N => N valores del A/D
''' - gEntradaDigital: nada => 1 valor, el byte de entradas
''' - gSalidaDigital: byte de salidas => nada
''' - gLeeRAMLibre: nada => 16 valores, los bytes de la RAM
''' - gEscribeRAMLibre: 16 bytes => nada
''' - gLCDEscribeTexto: luz de fondo (0/1), 4 líneas de 20 caracteres => nada
''' - gLCDEscribeMensajes: tipo y tiempo de la línea 1, tipo y tiempo de la línea 2, 40 + 40 caracteres => nada
''' - AdquisicionInstantaneaConfigura: periódico (0/1), ritmo, canal base, N => N valores del A/D
''' </remarks>
Public Class clsDispositivoUSBDRV
    Inherits clsDispositivoPlaca

#Region "Enumerados"
    Enum enuHardware
        gCompleto = 0
        gBasico = 1
        gBasicoCanales = 2
    End Enum
    ''' <summary>
    ''' Comandos de la placa; los que comparte con la placa serie llevan su mismo número
    ''' </summary>
    Enum enuComandos
        gMedida = 1
        gEntradaDigital = 2
        gSalidaDigital = 3
        gLeeRAMLibre = 4
        gEscribeRAMLibre = 5
        gLCDEscribeTexto = 6
        AdquisicionInstantaneaConfigura = 7
        gLCDEscribeMensajes = 10
    End Enum
#End Region
#Region "Constantes"
    Private Const CONST_USB_PAQUETE As Integer = 128            ' Largo de cada paquete
    Private Const CONST_USB_ENDPOINT As String = "\MCHP_EP1"
    Private Const CONST_TIEMPO_ESPERA As Integer = 1000         ' ms de espera de la respuesta
    Private Const CONST_MANEJADOR_CERRADO As Integer = -1       ' INVALID_HANDLE_VALUE
    Private Const CONST_SECCION As String = "Dispositivo USBDRV"
    Private ReadOnly _intDatosComando() As Integer = {0, 3, 0, 1, 0, 16, 81, 4, 0, 0, 84}   ' Datos de petición de cada comando (índice = comando)
#End Region
#Region "Variables"
    Private _strMatchVID As String = "04D8"
    Private _strMatchPID As String = "000C"
    Private _intInstancia As Integer = 0
    Private _enuHardware As enuHardware = enuHardware.gBasico
    Private _clsManejo As New V15_LibreriaDispositivosC.clsDispositivoUSBDRVManejo
    Private _intManejadorEscritura As Integer = CONST_MANEJADOR_CERRADO
    Private _intManejadorLectura As Integer = CONST_MANEJADOR_CERRADO
#End Region

#Region "Dispositivo"
    Public Sub New(ByRef clsAdquisicion As clsAdquisicion)
        MyBase.New(enuTipo.gUSBDRV, clsAdquisicion, CONST_SECCION)
        proDemaEventos = strDemaEventosDefecto()
    End Sub

    Public Overrides ReadOnly Property proTexto() As String
        Get
            Return "USBDRV"
        End Get
    End Property

    ''' <summary>
    ''' Eventos de demanda sin configuración: una medida de los canales activos cada 10 segundos y
    ''' su grabación, parada (operación, comando, canal base, número de canales).
    ''' </summary>
    Private Function strDemaEventosDefecto() As String
        Dim udtMedida As New clsAdquisicion.udtEventoDemanda
        Dim udtGraba As New clsAdquisicion.udtEventoDemanda

        udtMedida.subReserva(0, 18)
        udtMedida.strNombre = "Medida"
        udtMedida.shtPeriodo = 10
        udtMedida.blnActivo = True
        udtMedida.btyDatosComando(0) = clsAdquisicion.enuTipo.gAdquiere
        udtMedida.btyDatosComando(1) = enuComandos.gMedida
        udtMedida.btyDatosComando(2) = 0
        udtMedida.btyDatosComando(3) = CByte(proAdquisicion.proSenalesAnalogicasActivasNumero)
        udtGraba.subReserva(1, 18)
        udtGraba.strNombre = "Graba"
        udtGraba.shtPeriodo = 10
        udtGraba.blnActivo = False
        udtGraba.btyDatosComando(0) = clsAdquisicion.enuTipo.gGraba
        Return udtMedida.strPasaEventoTexto() & "~" & udtGraba.strPasaEventoTexto()
    End Function

    ''' <summary>
    ''' Abre el enlace USB con el dispositivo
    ''' </summary>
    Public Overrides Sub subIniciaProtocolo()
        Dim clsError As New V15_LibClasesVB.clsError
        subInstAdd(clsError)
        If clsError.proHayErrores Then Throw New Exception(clsError.proTextoMensajes)
    End Sub

    ''' <summary>
    ''' Abre las tuberías de escritura y lectura del dispositivo VID/PID/instancia
    ''' </summary>
    Public Sub subInstAdd(ByRef clsError As V15_LibClasesVB.clsError)
        Dim strVIDPID As String = "vid_" & _strMatchVID.ToLower & "&pid_" & _strMatchPID.ToLower

        Try
            subInstCierra()
            If _clsManejo.MPUSBGetDeviceCount(strVIDPID) <= _intInstancia Then
                clsError.subAnadeMensaje(proTexto & ": no está conectado el dispositivo " & strVIDPID & " instancia " & _intInstancia)
                Exit Sub
            End If
            _intManejadorEscritura = _clsManejo.MPUSBOpen(_intInstancia, strVIDPID, CONST_USB_ENDPOINT, 0, 0)
            _intManejadorLectura = _clsManejo.MPUSBOpen(_intInstancia, strVIDPID, CONST_USB_ENDPOINT, 1, 0)
            If _intManejadorEscritura = CONST_MANEJADOR_CERRADO Or _intManejadorLectura = CONST_MANEJADOR_CERRADO Then
                subInstCierra()
                clsError.subAnadeMensaje(proTexto & ": no se puede abrir el dispositivo " & strVIDPID)
            End If
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub

    Private Sub subInstCierra()
        If _intManejadorEscritura <> CONST_MANEJADOR_CERRADO Then _clsManejo.MPUSBClose(_intManejadorEscritura)
        If _intManejadorLectura <> CONST_MANEJADOR_CERRADO Then _clsManejo.MPUSBClose(_intManejadorLectura)
        _intManejadorEscritura = CONST_MANEJADOR_CERRADO
        _intManejadorLectura = CONST_MANEJADOR_CERRADO
    End Sub

    ''' <summary>
    ''' Elige otro dispositivo USB (VID, PID, instancia y hardware); el enlace se abre de nuevo en
    ''' la siguiente orden.
    ''' </summary>
    Public Sub subCambiaDispositivo()
        Dim frmCambia As New frmDispositivoUSBDRVCambiaDispositivo

        frmCambia.proMatchVID = _strMatchVID
        frmCambia.proMatchPID = _strMatchPID
        frmCambia.proInstancia = _intInstancia
        frmCambia.proHardware = _enuHardware
        If frmCambia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            subInstCierra()
            proMatchVID = frmCambia.proMatchVID
            proMatchPID = frmCambia.proMatchPID
            proInstancia = frmCambia.proInstancia
            proHardware = frmCambia.proHardware
        End If
    End Sub

    Public Overrides Sub subPropiedades(ByVal enuPermisos As enuPropiedadesPermisos)
        Dim frmPropiedades As New frmDispositivoUSBDRVPropiedades(proAdquisicion)

        With frmPropiedades
            .proMatchVID = proMatchVID
            .proMatchPID = proMatchPID
            .proInstancia = proInstancia
            .proHardware = proHardware
            .proPropiedadesPermisos = enuPermisos
            .cntEscalaTemporal.subIdFija(proInstEscalaTemporal)
            If blnPropiedadesMuestra(frmPropiedades) Then
                If .cntEscalaTemporal.strIdSelecionado() <> "" Then proInstEscalaTemporal = .proInstEscalaTemporal   ' una escala que la ventana no lista (la de muestras) se conserva
                If .proMatchVID <> proMatchVID Or .proMatchPID <> proMatchPID Or .proInstancia <> proInstancia Then subInstCierra()
                proMatchVID = .proMatchVID
                proMatchPID = .proMatchPID
                proInstancia = .proInstancia
                proHardware = .proHardware
            End If
        End With
    End Sub

    Public Overrides Sub subDispositivoTest(ByRef clsError As V15_LibClasesVB.clsError, ByRef frmFomulario As System.Windows.Forms.IWin32Window)
        Dim frmTest As New frmDispositivoUSBDRVTest(Me, clsError)
        frmTest.ShowDialog(frmFomulario)
        frmTest.Dispose()
    End Sub
#End Region

#Region "Configuración"
    Protected Overrides Sub subLeeConfiguracionPlaca(ByVal strFichero As String)
        If strLeeClave("VID", strFichero) <> "" Then proMatchVID = strLeeClave("VID", strFichero)
        If strLeeClave("PID", strFichero) <> "" Then proMatchPID = strLeeClave("PID", strFichero)
        If strLeeClave("Instancia", strFichero) <> "" Then proInstancia = CInt(strLeeClave("Instancia", strFichero))
        If strLeeClave("Hardware", strFichero) <> "" Then proHardware = CInt(strLeeClave("Hardware", strFichero))
    End Sub

    Protected Overrides Sub subEscribeConfiguracionPlaca(ByVal intNumeroFichero As Integer)
        PrintLine(intNumeroFichero, "VID=" & proMatchVID)
        PrintLine(intNumeroFichero, "PID=" & proMatchPID)
        PrintLine(intNumeroFichero, "Instancia=" & proInstancia)
        PrintLine(intNumeroFichero, "Hardware=" & CInt(proHardware))
    End Sub
#End Region

#Region "Protocolo"
    ''' <summary>
    ''' Escribe el paquete de petición de proEmisionComando con los datos que pide el comando y lee
    ''' el paquete de respuesta
    ''' </summary>
    Protected Overrides Sub subEjecutaComandoTransporte(ByRef clsError As V15_LibClasesVB.clsError)
        Dim btyTrama() As Byte
        Dim btyPaquete(CONST_USB_PAQUETE - 1) As Byte

        If _intManejadorEscritura = CONST_MANEJADOR_CERRADO Then subInstAdd(clsError)
        If _intManejadorEscritura <> CONST_MANEJADOR_CERRADO Then
            btyTrama = btyTramaCrea(_intEmisionComando, _intDatosComando(_intEmisionComando), _btyEmisionDatos)
            btyTrama.CopyTo(btyPaquete, 0)
            If _clsManejo.MPUSBWrite(_intManejadorEscritura, btyPaquete, CONST_USB_PAQUETE, CONST_TIEMPO_ESPERA) <> 1 OrElse _
               _clsManejo.MPUSBRead(_intManejadorLectura, btyPaquete, CONST_USB_PAQUETE, CONST_TIEMPO_ESPERA) <> 1 Then
                proRecepcionEstado = enuRecepcionEstados.gDispositivoApagado
            Else
                proRecepcionEstado = enuTramaLee(btyPaquete, _intEmisionComando, _intRecepcionNumeroDatos, _btyRecepcionDatos)
                If proRecepcionEstado = enuRecepcionEstados.gCorrecto Then _intRecepcionComando = _intEmisionComando
            End If
        Else
            proRecepcionEstado = enuRecepcionEstados.gDispositivoApagado
        End If
    End Sub
#End Region

#Region "Instantáneos"
    Protected Overrides Function blnRecepcionEntradasDigitales() As Boolean
        Return _intRecepcionComando = enuComandos.gEntradaDigital
    End Function

    ''' <summary>
    ''' A/D de 10 bits
    ''' </summary>
    Protected Overrides Function sngInstVoltios(ByVal intValor As Integer) As Single
        Return intValor / 1023 * 5
    End Function
#End Region

#Region "Propiedades"
    ''' <summary>
    ''' VID del dispositivo, 4 dígitos hexadecimales
    ''' </summary>
    Public Property proMatchVID() As String
        Get
            Return _strMatchVID
        End Get
        Set(ByVal value As String)
            _strMatchVID = value
        End Set
    End Property
    ''' <summary>
    ''' PID del dispositivo, 4 dígitos hexadecimales
    ''' </summary>
    Public Property proMatchPID() As String
        Get
            Return _strMatchPID
        End Get
        Set(ByVal value As String)
            _strMatchPID = value
        End Set
    End Property
    ''' <summary>
    ''' Instancia entre los dispositivos con el mismo VID/PID
    ''' </summary>
    Public Property proInstancia() As Integer
        Get
            Return _intInstancia
        End Get
        Set(ByVal value As Integer)
            _intInstancia = value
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
    ''' <summary>
    ''' Texto del hardware como lo muestran las ventanas: "[0] Completo", "[1] Básico"...
    ''' </summary>
    Public ReadOnly Property proHardwareTexto() As String
        Get
            Select Case _enuHardware
                Case enuHardware.gCompleto : Return "[0] Completo"
                Case enuHardware.gBasico : Return "[1] Básico"
                Case enuHardware.gBasicoCanales : Return "[2] Básico Canales"
            End Select
            Return ""
        End Get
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
