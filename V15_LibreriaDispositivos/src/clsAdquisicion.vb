Imports System.IO
''' <summary>
''' Gestora de la adquisición: guarda la lista de dispositivos y el dispositivo actual, el modo
''' (instantáneo o demanda), el estado de la ejecución, las licencias de dispositivos y modos, los
''' directorios de trabajo y la configuración, que se guarda en su propio fichero INI del
''' directorio de datos seguido de la sección de cada dispositivo.
''' </summary>
Public Class clsAdquisicion
#Region "Enumerados"
    ''' <summary>
    ''' Modo de adquisición. Se escribe como número en la cabecera de las grabaciones (Modo=).
    ''' </summary>
    Public Enum enuModo
        ''' <summary>
        ''' These numbers are what subGuardaConfiguracion writes with CInt and what
        ''' subLeeConfiguracion casts back, so changing a value makes stored files select a
        ''' different mode.
        ''' </summary>
        gInstantaneo = 0
        gDemanda = 1
        ' Otras grafías de los programas
        enuInstantaneo = gInstantaneo
        Instantaneo = gInstantaneo
        gMuestreoDisco = gInstantaneo
        gAdquisicionDatosTarjetas = gInstantaneo
        enuDemanda = gDemanda
        Demanda = gDemanda
    End Enum
    ''' <summary>
    ''' Estado de la ejecución: parada, adquiriendo (sin grabar) y grabando.
    ''' </summary>
    Public Enum enuEstado
        ''' <summary>
        ''' gParada is 0, the default of _enuEstado and _enuAutoInicioEstado, and the value an unset
        ''' enuEstado variable holds.
        ''' </summary>
        gParada = 0
        gAdquiriendo = 1
        gGrabando = 2
        ' Otras grafías de los programas. La ventana hija de 002 habilita sus menús de archivo
        ' en gMuestreoActivo, como la principal en la parada.
        gInicial = gParada
        Parada = gParada
        enuPara_Adquisicion = gParada
        Operativo = gParada
        FinTarea = gParada
        gFinalizada = gParada
        gParaError = gParada
        gMuestreoActivo = gParada
        enuInicia_Adquisicion = gAdquiriendo
        Espera = gAdquiriendo
        gInicializada = gAdquiriendo
        gStandBy = gAdquiriendo
        enuGraba_Adquisicion = gGrabando
        Retardo = gGrabando
        gIniciada = gGrabando
        gDemandaPreparada = gGrabando
    End Enum
    ''' <summary>
    ''' Operación de un evento de demanda, guardada en btyDatosComando(0)
    ''' </summary>
    Public Enum enuTipo
        ''' <summary>
        ''' Stored as a single byte in btyDatosComando(0), so values must stay within 0 to 255.
        ''' </summary>
        gAdquiere = 0
        gVisualiza = 1
        gGraba = 2
    End Enum
#End Region
#Region "Estructuras"
    ''' <summary>
    ''' Una muestra: tiempo en ms (instantáneo) o fecha (demanda), valores analógicos y digitales
    ''' </summary>
    Public Structure udtDatoBuffer
        ''' <summary>
        ''' Being a structure, assigning it copies the array references and not the arrays, so two
        ''' copies share and see each other's sample values.
        ''' </summary>
        Dim intTiempo As Integer
        Dim dtmFecha As Date
        Dim sngValores() As Single
        Dim shtValores() As Short
        ''' <summary>
        ''' Dimensiona los valores al número exacto de entradas, que es lo que escriben las
        ''' grabaciones y lee clsRecorreBuffer
        ''' </summary>
        Public Sub subReserva(ByVal intEntradasAnalogicas As Integer, ByVal intEntradasDigitales As Integer)
            ' ReDim x(n - 1) gives exactly n elements; an input count of 0 gives an empty array
            ' rather than Nothing. For 3 analog and 0 digital inputs, sngValores holds indices 0
            ' to 2 and shtValores is empty.
            ReDim sngValores(intEntradasAnalogicas - 1)
            ReDim shtValores(intEntradasDigitales - 1)
        End Sub
        ''' <summary>
        ''' Erase leaves both arrays as Nothing, so reading their Length throws until subReserva
        ''' runs again.
        ''' </summary>
        Public Sub subLibera()
            Erase sngValores
            Erase shtValores
        End Sub
    End Structure
    ''' <summary>
    ''' Evento programado del modo demanda. En texto (proDemaEventos, unidos por "~") un evento es
    ''' "id;nombre;periodo;activo(0|1);datos en hexadecimal separados por :",
    ''' p.e. "00;INICIO;001;1;01:2D:00".
    ''' </summary>
    Public Structure udtEventoDemanda
        Dim shtID As Int16
        Dim strNombre As String
        ''' <summary>
        ''' Segundos entre disparos
        ''' </summary>
        Dim shtPeriodo As Int16
        Dim blnActivo As Boolean
        ''' <summary>
        ''' (0) operación enuTipo, (1) comando o selector de lectura, (2..) datos del comando
        ''' </summary>
        Dim btyDatosComando() As Byte
        Dim dtmFechaUltimo As Date
        Dim dtmFechaSiguiente As Date

        ''' <summary>
        ''' Sets only the ID, name and data size; shtPeriodo, blnActivo and both dates keep whatever
        ''' the structure already held. With intNumeroDatos 1 the data has just the operation byte.
        ''' </summary>
        Public Sub subReserva(ByVal shtIdEvento As Int16, ByVal intNumeroDatos As Integer)
            shtID = shtIdEvento
            strNombre = ""
            ReDim btyDatosComando(intNumeroDatos - 1)
        End Sub
        ''' <summary>
        ''' Carga el evento desde su texto; un texto vacío deja el evento reservado
        ''' </summary>
        Public Sub subCargaEvento(ByVal strEvento As String)
            Dim strCampos() As String
            Dim strDatos() As String
            Dim intIndice As Integer

            ' An empty text leaves every field as it was, including the ID and data array set by
            ' subReserva.
            If strEvento = "" Then Exit Sub
            ' Needs at least five fields; fewer throws IndexOutOfRangeException. A ";" inside the
            ' name would shift every later field, since fields are found only by splitting.
            strCampos = strEvento.Split(";"c)
            shtID = CShort(strCampos(0))
            strNombre = strCampos(1)
            shtPeriodo = CShort(strCampos(2))
            ' Only the exact text "1" activates the event; any other value leaves it inactive.
            blnActivo = (strCampos(3) = "1")
            ' The data array is resized to the number of pieces. An empty data field splits into
            ' one empty piece, which fails to convert and throws.
            strDatos = strCampos(4).Split(":"c)
            ReDim btyDatosComando(strDatos.Length - 1)
            For intIndice = 0 To strDatos.Length - 1
                ' Each piece is read as base 16, so a piece above FF or with non-hex characters
                ' throws.
                btyDatosComando(intIndice) = Convert.ToByte(strDatos(intIndice), 16)
            Next
        End Sub
        ''' <summary>
        ''' Produces the same layout subCargaEvento reads, so the two round-trip. An event with ID
        ''' 0, name "Visualiza", period 1, active and one data byte of value 1 gives
        ''' "00;Visualiza;001;1;01".
        ''' </summary>
        Public Function strPasaEventoTexto() As String
            Dim strDatos As String = ""
            Dim intIndice As Integer

            ' btyDatosComando must have been sized by subReserva or subCargaEvento; if it is
            ' Nothing, reading Length throws.
            For intIndice = 0 To btyDatosComando.Length - 1
                If intIndice > 0 Then strDatos &= ":"
                strDatos &= btyDatosComando(intIndice).ToString("X2")
            Next
            ' The ID is padded to two digits and the period to three; larger numbers just print
            ' more digits and still parse back.
            Return shtID.ToString("00") & ";" & strNombre & ";" & shtPeriodo.ToString("000") & ";" & _
                   IIf(blnActivo, "1", "0") & ";" & strDatos
        End Function
    End Structure
#End Region
#Region "Constantes"
    ''' <summary>
    ''' Log file name, created inside the log directory by subLogEntradaLinea.
    ''' </summary>
    Private Const CONST_LOG_ARCHIVO As String = "clsAdquisicion.txt"
    ''' <summary>
    ''' Lives in the data directory and holds this class's section followed by one section per
    ''' device.
    ''' </summary>
    Private Const CONST_CONFIGURACION_ARCHIVO As String = "clsAdquisicion.ini"
    Private Const CONST_CONFIGURACION_SECCION As String = "Adquisicion"
#End Region
#Region "Variables"
    ''' <summary>
    ''' The data directory is not created by the constructor, so saving the configuration fails if
    ''' it does not exist.
    ''' </summary>
    Private _strDirectorioDatos As String
    Private _strDirectorioGrabaciones As String
    Private _strDirectorioLog As String
    Private _strDirectorioPlantillas As String
    Private _intSenalesAnalogicas As Integer
    Private _intSenalesDigitales As Integer
    ''' <summary>
    ''' gNinguno turns off all logging in subLogEntradaLinea.
    ''' </summary>
    Private _enuNivelLog As V15_LibClasesVB.enuNivelLog
    Private _clsImagenes As V15_LibClasesVB.clsImagenes

    ''' <summary>
    ''' A device's proId equals its position in this list, because subDispositivoAnade assigns the
    ''' count before adding and nothing here removes entries.
    ''' </summary>
    Private _lstDispositivos As New List(Of clsDispositivo)
    Private _clsDispositivoActual As clsDispositivo

    ''' <summary>
    ''' These defaults stay in force when subLeeConfiguracion finds no file or no value for a key.
    ''' </summary>
    Private _enuModo As enuModo = enuModo.gInstantaneo
    Private _enuEstado As enuEstado = enuEstado.gParada
    Private _blnAutoInicio As Boolean
    Private _enuAutoInicioEstado As enuEstado = enuEstado.gParada

    ''' <summary>
    ''' Nothing in this class consults these flags; they are only stored and handed out through
    ''' their properties.
    ''' </summary>
    Private _blnLicActivoDispositivoSerie As Boolean
    Private _blnLicActivoDispositivoUSBDRV As Boolean
    Private _blnLicActivoDispositivoGrabacion As Boolean
    Private _blnLicActivoModoDemanda As Boolean
    Private _blnLicActivoModoInstantaneo As Boolean
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Crea los directorios de grabaciones y log si no existen
    ''' </summary>
    Public Sub New(ByVal strDirectorioDatos As String, _
                   ByVal strDirectorioGrabaciones As String, _
                   ByVal strDirectorioLog As String, _
                   ByVal strDirectorioPlantillas As String, _
                   ByVal intSenalesAnalogicas As Integer, _
                   ByVal intSenalesDigitales As Integer, _
                   ByVal enuNivelLog As V15_LibClasesVB.enuNivelLog, _
                   ByRef clsError As V15_LibClasesVB.clsError, _
                   ByRef clsImagenes As V15_LibClasesVB.clsImagenes)
        ' All arguments are stored before the directory step, so the object is usable even when
        ' creating a directory fails and the error goes to clsError.
        _strDirectorioDatos = strDirectorioDatos
        _strDirectorioGrabaciones = strDirectorioGrabaciones
        _strDirectorioLog = strDirectorioLog
        _strDirectorioPlantillas = strDirectorioPlantillas
        _intSenalesAnalogicas = intSenalesAnalogicas
        _intSenalesDigitales = intSenalesDigitales
        _enuNivelLog = enuNivelLog
        _clsImagenes = clsImagenes
        Try
            ' Directory.CreateDirectory also creates any missing parent folders.
            If Not Directory.Exists(_strDirectorioGrabaciones) Then Directory.CreateDirectory(_strDirectorioGrabaciones)
            If Not Directory.Exists(_strDirectorioLog) Then Directory.CreateDirectory(_strDirectorioLog)
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
#End Region

#Region "Dispositivos"
    ''' <summary>
    ''' Añade un dispositivo con el siguiente Id; el primero pasa a ser el actual
    ''' </summary>
    Public Sub subDispositivoAnade(ByRef clsError As V15_LibClasesVB.clsError, ByVal clsDispositivo As clsDispositivo)
        ' With an empty list the first device gets Id 0, the next 1, and so on in order of adding;
        ' these Ids are what the "Dispositivo=" key stores.
        Try
            clsDispositivo.proId = CShort(_lstDispositivos.Count)
            _lstDispositivos.Add(clsDispositivo)
            ' Only the first device added becomes current; later ones change it only through the
            ' setters or the stored Id.
            If _clsDispositivoActual Is Nothing Then _clsDispositivoActual = clsDispositivo
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
    ''' <summary>
    ''' If no device of the requested type was added, the current device stays unchanged.
    ''' </summary>
    Public Sub subDispositivoActualFijaSerie()
        subDispositivoActualFijaTipo(clsDispositivo.enuTipo.gSerie)
    End Sub
    Public Sub subDispositivoActualFijaUSBDRV()
        subDispositivoActualFijaTipo(clsDispositivo.enuTipo.gUSBDRV)
    End Sub
    Public Sub subDispositivoActualFijaGrabacion()
        subDispositivoActualFijaTipo(clsDispositivo.enuTipo.gGrabacion)
    End Sub
    Private Sub subDispositivoActualFijaTipo(ByVal enuTipo As clsDispositivo.enuTipo)
        Dim clsDispositivo As clsDispositivo = fclsDispositivoTipo(enuTipo)
        If clsDispositivo IsNot Nothing Then _clsDispositivoActual = clsDispositivo
    End Sub
    ''' <summary>
    ''' Returns the first device of the type in adding order, or Nothing; a second device of the
    ''' same type is never found here.
    ''' </summary>
    Private Function fclsDispositivoTipo(ByVal enuTipo As clsDispositivo.enuTipo) As clsDispositivo
        For Each clsDispositivo As clsDispositivo In _lstDispositivos
            If clsDispositivo.proTipo = enuTipo Then Return clsDispositivo
        Next
        Return Nothing
    End Function
#End Region

#Region "Configuración"
    ''' <summary>
    ''' Lee la configuración propia y la de cada dispositivo; sin fichero quedan los valores
    ''' por defecto
    ''' </summary>
    Public Sub subLeeConfiguracion(ByRef clsError As V15_LibClasesVB.clsError)
        ' Read order matters: devices must be added with subDispositivoAnade before this call, or
        ' the stored Id and the device sections find nothing to apply to.
        Dim strFichero As String = _strDirectorioDatos & "\" & CONST_CONFIGURACION_ARCHIVO
        Dim strValor As String

        Try
            ' Without the file the devices do not read their sections either, so they also keep
            ' their defaults.
            If Not File.Exists(strFichero) Then Exit Sub
            strValor = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(CONST_CONFIGURACION_SECCION, "Modo", strFichero)
            ' An empty result keeps the current value. A non-numeric value makes CInt throw, and
            ' the catch then skips all later keys and every device section.
            If strValor <> "" Then _enuModo = CInt(strValor)
            strValor = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(CONST_CONFIGURACION_SECCION, "AutoInicio", strFichero)
            ' Only "1" enables auto start; a missing key or any other value disables it.
            _blnAutoInicio = (strValor = "1")
            strValor = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(CONST_CONFIGURACION_SECCION, "AutoInicioEstado", strFichero)
            If strValor <> "" Then _enuAutoInicioEstado = CInt(strValor)
            strValor = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI(CONST_CONFIGURACION_SECCION, "Dispositivo", strFichero)
            ' An Id that matches no added device leaves the current device as it was.
            If strValor <> "" Then proDispositivoActualFijaId = CShort(strValor)

            ' Every device reads the same file, each from its own section.
            For Each clsDispositivo As clsDispositivo In _lstDispositivos
                clsDispositivo.subLeeConfiguracionDispositivo(strFichero, clsError)
            Next
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Guarda la configuración propia y la de cada dispositivo; los errores van al log
    ''' </summary>
    Public Sub subGuardaConfiguracion()
        ' A local error object is used because there is no caller to return errors to; any errors
        ' end up as a line in the log.
        Dim clsError As New V15_LibClasesVB.clsError
        Dim intNumeroFichero As Integer

        Try
            ' OpenMode.Output replaces the whole file, so every section must be written on each
            ' save.
            intNumeroFichero = FreeFile()
            FileOpen(intNumeroFichero, _strDirectorioDatos & "\" & CONST_CONFIGURACION_ARCHIVO, OpenMode.Output)
            PrintLine(intNumeroFichero, "[" & CONST_CONFIGURACION_SECCION & "]")
            PrintLine(intNumeroFichero, "Modo=" & CInt(_enuModo).ToString)
            PrintLine(intNumeroFichero, "AutoInicio=" & IIf(_blnAutoInicio, "1", "0"))
            PrintLine(intNumeroFichero, "AutoInicioEstado=" & CInt(_enuAutoInicioEstado).ToString)
            ' When no device exists the key is omitted, and on reading the empty value keeps the
            ' current device.
            If _clsDispositivoActual IsNot Nothing Then PrintLine(intNumeroFichero, "Dispositivo=" & _clsDispositivoActual.proId.ToString)
            ' The blank line separates this section from the device sections that follow.
            PrintLine(intNumeroFichero, "")
            For Each clsDispositivo As clsDispositivo In _lstDispositivos
                clsDispositivo.subEscribeConfiguracionDispositivo(intNumeroFichero, clsError)
            Next
            FileClose(intNumeroFichero)
        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try
        If clsError.proHayErrores Then subLogEntradaLinea("Guarda configuración: " & clsError.proTextoMensajes)
    End Sub
#End Region

#Region "Grabaciones"
    ''' <summary>
    ''' Ventana de grabaciones; la grabación aceptada pasa al dispositivo de grabación
    ''' </summary>
    Public Sub subGrabaciones(ByRef clsError As V15_LibClasesVB.clsError)
        Dim frmGrabaciones As frmRecorreBufferGrabaciones

        ' Errors from building the window stop the method before the dialog is shown.
        frmGrabaciones = New frmRecorreBufferGrabaciones(frmRecorreBufferGrabaciones.enuTipoVentana.gSeleccion, _strDirectorioGrabaciones, clsError, _clsImagenes)
        If clsError.proHayErrores Then Exit Sub
        ' Only an OK with a non-empty file name changes anything; Cancel leaves the current
        ' recording.
        If frmGrabaciones.ShowDialog() = DialogResult.OK AndAlso frmGrabaciones.proNombreFichero <> "" Then
            If proDispositivoGrabacion IsNot Nothing Then
                ' The path is the chosen folder, a backslash, the name and the .BUF extension;
                ' with no recording device added, the choice is discarded.
                proDispositivoGrabacion.proFicheroDatos = frmGrabaciones.proUbicacion & "\" & frmGrabaciones.proNombreFichero & ".BUF"
            End If
        End If
        frmGrabaciones.Dispose()
    End Sub
#End Region

#Region "Control de Logs"
    ''' <summary>
    ''' Añade una línea fechada al log de la adquisición; nunca lanza excepciones
    ''' </summary>
    Public Sub subLogEntradaLinea(ByVal strLineaDatos As String)
        Dim intNumeroFichero As Integer

        ' Returns before touching the disk, so with logging off the log directory is never
        ' checked.
        If _enuNivelLog = V15_LibClasesVB.enuNivelLog.gNinguno Then Exit Sub
        Try
            ' Recreates the log directory in case it was removed after the constructor ran.
            If Not Directory.Exists(_strDirectorioLog) Then Directory.CreateDirectory(_strDirectorioLog)
            intNumeroFichero = FreeFile()
            ' LockReadWrite keeps other openers out while the line is written.
            FileOpen(intNumeroFichero, _strDirectorioLog & "\" & CONST_LOG_ARCHIVO, OpenMode.Append, OpenAccess.Write, OpenShare.LockReadWrite)
            ' The timestamp is day/month/year with a 24-hour time, then a space and the text.
            PrintLine(intNumeroFichero, Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & strLineaDatos)
            FileClose(intNumeroFichero)
        Catch ex As Exception
            ' El log no interrumpe la adquisición
        End Try
    End Sub
#End Region

#Region "Propiedades"
    Public Property proModo() As enuModo
        Get
            Return _enuModo
        End Get
        Set(ByVal value As enuModo)
            _enuModo = value
        End Set
    End Property
    Public ReadOnly Property proModoTexto() As String
        Get
            ' Any value other than gDemanda, including an unlisted number read from a file,
            ' reports "Instantáneo".
            If _enuModo = enuModo.gDemanda Then Return "Demanda" Else Return "Instantáneo"
        End Get
    End Property
    ''' <summary>
    ''' The setter accepts any value; no transition between states is checked here.
    ''' </summary>
    Public Property proEstado() As enuEstado
        Get
            Return _enuEstado
        End Get
        Set(ByVal value As enuEstado)
            _enuEstado = value
        End Set
    End Property
    Public ReadOnly Property proAutoInicio() As Boolean
        Get
            Return _blnAutoInicio
        End Get
    End Property
    Public ReadOnly Property proAutoInicioEstado() As enuEstado
        Get
            Return _enuAutoInicioEstado
        End Get
    End Property

    Public ReadOnly Property proDispositivoActual() As clsDispositivo
        Get
            Return _clsDispositivoActual
        End Get
    End Property
    ''' <summary>
    ''' Checks every device; an Id with no match keeps the current device.
    ''' </summary>
    Public WriteOnly Property proDispositivoActualFijaId() As Int16
        Set(ByVal value As Int16)
            For Each clsDispositivo As clsDispositivo In _lstDispositivos
                If clsDispositivo.proId = value Then _clsDispositivoActual = clsDispositivo
            Next
        End Set
    End Property
    Public ReadOnly Property proDispositivoActualTexto() As String
        Get
            ' Returns an empty string rather than failing when no device has been added.
            If _clsDispositivoActual Is Nothing Then Return ""
            Return _clsDispositivoActual.proTexto
        End Get
    End Property
    Public ReadOnly Property proDispositivoSerie() As clsDispositivoSerie
        Get
            ' The search returns the base type, which is narrowed here; if no serial device exists
            ' the result is Nothing.
            Return fclsDispositivoTipo(clsDispositivo.enuTipo.gSerie)
        End Get
    End Property
    Public ReadOnly Property proDispositivoUSBDRV() As clsDispositivoUSBDRV
        Get
            Return fclsDispositivoTipo(clsDispositivo.enuTipo.gUSBDRV)
        End Get
    End Property
    Public ReadOnly Property proDispositivoGrabacion() As clsDispositivoGrabacion
        Get
            Return fclsDispositivoTipo(clsDispositivo.enuTipo.gGrabacion)
        End Get
    End Property

    Public Property proLicActivoDispositivoSerie() As Boolean
        Get
            Return _blnLicActivoDispositivoSerie
        End Get
        Set(ByVal value As Boolean)
            _blnLicActivoDispositivoSerie = value
        End Set
    End Property
    Public Property proLicActivoDispositivoUSBDRV() As Boolean
        Get
            Return _blnLicActivoDispositivoUSBDRV
        End Get
        Set(ByVal value As Boolean)
            _blnLicActivoDispositivoUSBDRV = value
        End Set
    End Property
    Public Property proLicActivoDispositivoGrabacion() As Boolean
        Get
            Return _blnLicActivoDispositivoGrabacion
        End Get
        Set(ByVal value As Boolean)
            _blnLicActivoDispositivoGrabacion = value
        End Set
    End Property
    Public Property proLicActivoModoDemanda() As Boolean
        Get
            Return _blnLicActivoModoDemanda
        End Get
        Set(ByVal value As Boolean)
            _blnLicActivoModoDemanda = value
        End Set
    End Property
    Public Property proLicActivoModoInstantaneo() As Boolean
        Get
            Return _blnLicActivoModoInstantaneo
        End Get
        Set(ByVal value As Boolean)
            _blnLicActivoModoInstantaneo = value
        End Set
    End Property

    Public ReadOnly Property proSenalesAnalogicasActivasNumero() As Integer
        Get
            Return _intSenalesAnalogicas
        End Get
    End Property
    Public ReadOnly Property proSenalesDigitalesActivasNumero() As Integer
        Get
            Return _intSenalesDigitales
        End Get
    End Property

    ''' <summary>
    ''' Escala temporal del dispositivo actual
    ''' </summary>
    Public ReadOnly Property proEscalaTemporalTextoActual() As String
        Get
            ' Requires a current device; with none added this throws NullReferenceException, as do
            ' the two properties below.
            Return _clsDispositivoActual.proInstEscalaTemporalTexto
        End Get
    End Property
    Public ReadOnly Property proEscalaTemporalAcronimoActual() As String
        Get
            ' Maps the current device's scale to a one-letter unit.
            Select Case _clsDispositivoActual.proInstEscalaTemporal
                Case V15_LibClasesVB.enuEscalaTemporal.gSegundos : Return "s"
                Case V15_LibClasesVB.enuEscalaTemporal.gMinutos : Return "m"
                Case V15_LibClasesVB.enuEscalaTemporal.gHoras : Return "h"
                Case V15_LibClasesVB.enuEscalaTemporal.gDias : Return "d"
            End Select
            ' Any scale not listed above gives "u".
            Return "u"
        End Get
    End Property
    ''' <summary>
    ''' Milisegundos de una unidad de la escala del dispositivo actual
    ''' </summary>
    Public ReadOnly Property proEscalaTemporalRetardoActual() As Integer
        Get
            Return _clsDispositivoActual.intInstRetardoEscala
        End Get
    End Property

    Public ReadOnly Property proImagenes() As V15_LibClasesVB.clsImagenes
        Get
            Return _clsImagenes
        End Get
    End Property
    Public ReadOnly Property proDirectorioLog() As String
        Get
            Return _strDirectorioLog
        End Get
    End Property
    ''' <summary>
    ''' Friend, so only code in this library reads the recordings directory this way.
    ''' </summary>
    Friend ReadOnly Property proDirectorioGrabaciones() As String
        Get
            Return _strDirectorioGrabaciones
        End Get
    End Property
    ''' <summary>
    ''' Write-only; the new level applies from the next call to subLogEntradaLinea.
    ''' </summary>
    Public WriteOnly Property proNivelLog() As V15_LibClasesVB.enuNivelLog
        Set(ByVal value As V15_LibClasesVB.enuNivelLog)
            _enuNivelLog = value
        End Set
    End Property
#End Region

End Class
