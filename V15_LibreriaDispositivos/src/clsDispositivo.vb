Imports System.IO
''' <summary>
''' Clase base abstracta de la que se derivan los diferentes tipos
''' de dispositivos que se van a utilizar en la libreria de control de dispositivos
''' </summary>
Public MustInherit Class clsDispositivo
#Region "Enumerados"
    ''' <summary>
    ''' Tipos de dispositivos de la aplicación
    ''' </summary>
    Enum enuTipo
        ''' <summary>
        ''' Dispositivos conectados con el puerto serie de la UCE
        ''' </summary>
        gSerie = 0
        ''' <summary>
        ''' Dispositivos conectados con el puerto PUSB
        ''' </summary>
        gUSBDRV = 1
        ''' <summary>
        ''' Dispositivos virtuales que usan ficheros de grabaciones
        ''' para simular las respuestas a las distintas sentencias de control
        ''' enviadas por la Aplicación
        ''' </summary>
        gGrabacion = 2
    End Enum
    ''' <summary>
    ''' Estado de la recepción del dispositivo
    ''' </summary>
    Enum enuRecepcionEstados
        ''' <summary>
        ''' Ultimo paquete recibido válido
        ''' </summary>
        gCorrecto = 0
        ''' <summary>
        ''' Error en el chequeo de CRC recepción
        ''' </summary>
        gErrorCRC = 2
        ''' <summary>
        ''' Error en la cabecera
        ''' </summary>
        gCabeceraErronea = 3
        ''' <summary>
        ''' Se desecha cualquier procesamiento del paquete porque el
        ''' dispositivo está apagado
        ''' </summary>
        gDispositivoApagado = 4
        ''' <summary>
        ''' No se asigna valor controlado alguno
        ''' </summary>
        gErrorNoDefinido = 5
        ''' <summary>
        ''' No hay estado de recepción porque
        ''' estemos a la espera de la respuesta
        ''' Desde el envio del paquete.
        ''' </summary>
        gEsperandoRespuesta = 6
    End Enum
    ''' <summary>
    ''' Numero de muestras por unidad de tiempo
    ''' </summary>
    Enum enuMuestrasUnidad
        ''' <summary>
        ''' Members are ordinals, not sample counts: g100 is 5, while its count is 100.
        ''' proInstMuestrasMaximas translates between the two, and the header stores the count, not
        ''' the ordinal.
        ''' </summary>
        g1 = 0
        g5 = 1
        g10 = 2
        g25 = 3
        g50 = 4
        g100 = 5
        g200 = 6
        g500 = 7
        g1000 = 8
        g1500 = 9
        g2000 = 10
    End Enum
    ''' <summary>
    ''' Modos de instantaneos de que dispone el dispositivo
    ''' </summary>
    Enum enuModo
        ''' <summary>
        ''' Registros a la velocidad indicada por su número de muestas
        ''' por unidad de tiempo, que se pregunta mediante instantaneos, normalizado
        ''' a la escala temporal.
        ''' </summary>
        gNormal = 0
        ''' <summary>
        ''' Registros a gran velocidad de tiempo
        ''' </summary>
        gAltaVelocidad = 1
    End Enum
    ''' <summary>
    ''' Propiedades y permisos para las propiedades
    ''' de la aplicación específica 
    ''' </summary>
    Enum enuPropiedadesPermisos
        gSinLimitacion = 0
        gGenerales = 1
        gInstantaneo = 2
        gDemanda = 3
    End Enum
#End Region
#Region "Constantes"
    ''' <summary>
    ''' Shared by every device that writes to the same log directory.
    ''' </summary>
    Const CONST_LOG_ARCHIVO As String = "clsDispositivos.txt"
#End Region
#Region "Objetos"
    Private _clsAdquisicion As clsAdquisicion
#End Region
#Region "Variables"
    ''' <summary>
    ''' Número de reserva
    ''' </summary>
    Private _intNumeroReserva As Integer
    ''' <summary>
    ''' Set only through proOcupado. Reserving or releasing never changes it.
    ''' </summary>
    Private _blnOcupado As Boolean = False
    Private _enuRecepcionEstado As enuRecepcionEstados
    Private _enuTipo As enuTipo
    ''' <summary>
    ''' Printed as an integer in every log line.
    ''' </summary>
    Private _shtId As Int16

    Private _enuNivelLog As V15_LibClasesVB.enuNivelLog

    ''' <summary>
    ''' Modo de funcionamiento de la adquisición:
    ''' | | Modo | Definición |
    ''' |:-:|:---|:-----------|
    ''' 1 | gNormal | El puerto serie es manejado por el timer de muestreo
    ''' 2 | gAltaVelocidad | El dispositivo será el maestro del puerto |
    ''' serie.
    ''' </summary>
    ''' <remarks>
    ''' Por razones de economía de programación, y para evitar la instalación de drivers de fabricantes, existen dispositivos
    ''' que van a tratar de conseguir el ritmo de muestreo por diferentes medios:
    ''' </remarks>
    Private _enuInstModo As enuModo
    ''' <summary>
    ''' Último dato recibido en esta unidad
    ''' </summary>
    Private _udtInstDatoBuffer As clsAdquisicion.udtDatoBuffer
    ''' <summary>
    ''' Número de muestras por unidad de tiempo que se desea adquirir
    ''' </summary>
    Private _enuInstMuestrasMaximas As enuMuestrasUnidad
    ''' <summary>
    ''' Escala temporal para los valores de muestras por unidad de tiempo
    ''' </summary>
    Private _enuInstEscalaTemporal As V15_LibClasesVB.enuEscalaTemporal
    ''' <summary>
    ''' Milisegundo inicial a partir del cual se toman las muestras
    ''' </summary>
    Private _intInstMiliSegundoInicial As Integer
#End Region
#Region "Objetos instancia"

    ''' <summary>
    ''' Timer de control de la velocidad en modo instantaneo de Alta Velocidad
    ''' </summary>
    Friend WithEvents _clsInstTimerMuestraAltaVelocidad As System.Windows.Forms.Timer

    ''' <summary>
    ''' Timer de control de la velocidad de muestreo
    ''' </summary>
    Friend WithEvents _clsInstTimerMuestra As clsDispositivoTimer
    ''' <summary>
    ''' Timer de control de las unidades de tiempo para
    ''' los dispositivos que utilizan canales de muestreo de baja velocidad
    ''' </summary>
    Friend WithEvents _clsInstTimerUnidadTiempo As clsDispositivoTimer

#End Region
#Region "Grabaciones"
    ''' <summary>
    ''' Determina si la grabación debe finalizar en Modo_Normal,
    ''' 
    ''' - Se pondrá la variable a true cuando reconoce que está en modo gGrabacion
    ''' - Se pondrá a false cuando no está en modo gGrabacion, o finaliza el fichero de grabación por que el tiempo haya
    ''' alcanzado los valores máximos.
    ''' </summary>
    Private _blnInstGrabacionModoNormalFinalizaFichero As Boolean
    ''' <summary>
    ''' Dispositivo en grabación
    ''' </summary>
    Private _blnInstGrabacionActiva As Boolean
    ''' <summary>
    ''' Fichero de grabación
    ''' </summary>
    Private _strInstGrabacionFichero As String
    ''' <summary>
    ''' Número de fichero de trabajo
    ''' </summary>
    Private _intInstGrabacionFicheroNumero As Integer

#End Region
#Region "Programación de eventos"
    ''' <summary>
    ''' Demarcación de evento: Lo utilizaremos para comunicarnos
    ''' con objetos derivados de una clase base.
    ''' </summary>
    Private _strDemaEventos As String

#End Region
#Region "Interfaces"
    Public MustOverride Sub subLeeConfiguracionDispositivo(ByVal strFichero As String, ByVal clsError As V15_LibClasesVB.clsError)
    Public MustOverride Sub subEscribeConfiguracionDispositivo(ByVal intNumeroFichero As Integer, ByVal clsError As V15_LibClasesVB.clsError)
    Public MustOverride Sub subPropiedades(ByVal enuPermisos As enuPropiedadesPermisos)
    Public MustOverride Sub subDispositivoTest(ByRef clsError As V15_LibClasesVB.clsError, ByRef frmFomulario As System.Windows.Forms.IWin32Window)
    Public MustOverride Sub subIniciaProtocolo()
#End Region
#Region "Instantáneos"
    ''' <summary>
    ''' Inicia la recogida de datos de la serial
    ''' </summary>
    Public MustOverride Sub subInstInicia(ByRef clsError As V15_LibClasesVB.clsError)
    ''' <summary>
    ''' Para la recogida de datos de la serial, pasa el
    ''' estado a NoPregunta.
    ''' [Estudio]
    ''' </summary>
    Public MustOverride Sub subInstPara(ByRef clsError As V15_LibClasesVB.clsError)
    ''' <summary>
    ''' Descripción del dispositivo en formato texto
    ''' </summary>
    Public MustOverride ReadOnly Property proTexto() As String
#End Region


#Region "Dispositivos"
    ''' <summary>
    ''' Asocia la clase dispositivo base a la
    ''' gestora de dispositivos
    ''' </summary>
    Public Sub New(ByVal enuTipo As enuTipo, ByRef clsAdquision As clsAdquisicion)

        ' Must be assigned before the buffer is sized below, which reads the active signal counts
        ' from it. A Nothing acquisition object fails here.
        _clsAdquisicion = clsAdquision
        _enuTipo = enuTipo
        _enuNivelLog = V15_LibClasesVB.enuNivelLog.gAlto
        proInstModo = enuModo.gNormal
        ' The buffer is sized to the signal counts as they stand at construction time.
        _udtInstDatoBuffer.subReserva(_clsAdquisicion.proSenalesAnalogicasActivasNumero, _clsAdquisicion.proSenalesDigitalesActivasNumero)

        _clsInstTimerMuestra = New clsDispositivoTimer()
        _clsInstTimerMuestra.proRetardo = 1

        _clsInstTimerUnidadTiempo = New clsDispositivoTimer()
        _clsInstTimerUnidadTiempo.proRetardo = 1
        ' Only the unit-time timer is switched to MULTIPLE. The sample timer keeps its default
        ' mode.
        _clsInstTimerUnidadTiempo.Mode = V15_LibClasesC.enuTimerModo.MULTIPLE

        _clsInstTimerMuestraAltaVelocidad = New System.Windows.Forms.Timer()
        ' A Windows Forms timer needs a positive interval and ticks on the UI message loop, so 1
        ' ms is a request, not a guaranteed rate. It stays stopped until something enables it.
        _clsInstTimerMuestraAltaVelocidad.Interval = 1
        _clsInstTimerMuestraAltaVelocidad.Enabled = False

        _blnInstGrabacionActiva = False

    End Sub
    ''' <summary>
    ''' Devuelve las descripciones del estado de recepción
    ''' del último paquete recibido
    ''' </summary>
    ''' <returns>cadena con la descripción</returns>
    Public Function strRecepcionEstadoUltimoPaquete() As String
        Dim strDescripcion As String = ""
        ' Value 1 has no member. Any value without a case returns an empty string.
        Select Case _enuRecepcionEstado
            Case enuRecepcionEstados.gCabeceraErronea : strDescripcion = "Cabecera Errónea"
            Case enuRecepcionEstados.gCorrecto : strDescripcion = "Paquete Correcto"
            Case enuRecepcionEstados.gDispositivoApagado : strDescripcion = "Dispositivo Apagado"
            Case enuRecepcionEstados.gErrorCRC : strDescripcion = "Error CRC"
            Case enuRecepcionEstados.gErrorNoDefinido : strDescripcion = "Error no definido"
            Case enuRecepcionEstados.gEsperandoRespuesta : strDescripcion = "Esperando Respuesta"
        End Select
        Return (strDescripcion)
    End Function
#End Region
#Region "Reservas de Dispositivos"

    ''' <summary>
    ''' Realiza una reserva del dispositivo numérica, que
    ''' debe ser utilizada al realizar un Liberar
    ''' </summary>
    ''' <returns>Número de reserva</returns>
    Public Function intReservaDispositivo() As Integer
        Dim intNumero As Integer
        ' Zero means unreserved. A call while already reserved returns 0 and keeps the existing
        ' number, so callers must treat 0 as "not obtained".
        If _intNumeroReserva = 0 Then
            ' Rnd(1) gives the next value in [0, 1), and the Double-to-Integer assignment rounds
            ' it, giving a number from 0 to 40000. For example, a draw of 0.5 gives 20000.
            intNumero = 40000 * Rnd(1)
            _intNumeroReserva = intNumero
            Return (intNumero)
        Else
            Return (0)
        End If

    End Function
    ''' <summary>
    ''' Libera un dispositivo reservado, si está ocupado
    ''' no lo liberará, con lo cual se produce un error y
    ''' hay que realizar una acción de cerrado.
    ''' </summary>
    Public Sub subLiberaDispositivo(ByRef clsError As V15_LibClasesVB.clsError, _
                                    ByVal intReserva As Integer)

        ' The caller must pass the number it got from intReservaDispositivo. A mismatch only adds
        ' a message and never throws. This does not touch proOcupado.
        If _intNumeroReserva = intReserva Then
            _intNumeroReserva = 0
        Else
            clsError.subAnadeMensaje("No se ha podido liberar el dispositivo")
        End If

    End Sub

#End Region
#Region "Control de velocidad del puerto serie"
    ''' <summary>
    ''' Devuelve el retardo en milisegundos para la precisión
    ''' de tiempo
    ''' Se calcula en función del número de muestras por escala temporal que se 
    ''' detona en cada segundo como minimo
    ''' </summary>
    Public Function intInstRetardoMuestra() As Integer
        Dim dblPeriodoMuestra As Double
        Dim intRetardo As Integer
        ' Selects on the sample count returned by proInstMuestrasMaximas (1 to 2000), not on the
        ' enum ordinal. Period = 1 / count, e.g. 200 gives 0.005.
        Select Case Me.proInstMuestrasMaximas

            Case 1 : dblPeriodoMuestra = 1
            Case 5 : dblPeriodoMuestra = 0.2
            Case 10 : dblPeriodoMuestra = 0.1

            Case 50 : dblPeriodoMuestra = 0.02
            Case 100 : dblPeriodoMuestra = 0.01
            Case 200 : dblPeriodoMuestra = 0.005
            Case 500 : dblPeriodoMuestra = 0.002
            Case 1000 : dblPeriodoMuestra = 0.001
            Case 1500 : dblPeriodoMuestra = 0.0006666666666666666

            Case 2000 : dblPeriodoMuestra = 0.0005

        End Select

        Select Case Me.proInstEscalaTemporal

            ' Delay = scale length in ms times the period. 50 per second gives 20 ms, 50 per
            ' minute gives 1200 ms, and 1 per day gives 86,400,000 ms.
            Case V15_LibClasesVB.enuEscalaTemporal.gSegundos, V15_LibClasesVB.enuEscalaTemporal.gUnidades : intRetardo = 1000 * dblPeriodoMuestra   ' escala de muestras: muestras por segundo
            Case V15_LibClasesVB.enuEscalaTemporal.gMinutos : intRetardo = 60 * 1000 * dblPeriodoMuestra
            Case V15_LibClasesVB.enuEscalaTemporal.gHoras : intRetardo = 60 * 60 * 1000 * dblPeriodoMuestra
            Case V15_LibClasesVB.enuEscalaTemporal.gDias : intRetardo = 60 * 60 * 24 * 1000 * dblPeriodoMuestra


        End Select

        Return (intRetardo)
    End Function
#End Region
#Region "Control unidades de muestreo"
    ''' <summary>
    ''' Presenta el retardo para el timer de la escala temporal
    ''' en milisegundos.
    ''' </summary>
    Public Function intInstRetardoEscala() As Integer
        ' One unit of the scale in milliseconds. A day is 86,400,000, which is below
        ' Integer.MaxValue (2,147,483,647).
        Select Case Me.proInstEscalaTemporal
            Case V15_LibClasesVB.enuEscalaTemporal.gSegundos, V15_LibClasesVB.enuEscalaTemporal.gUnidades : Return (1000)   ' la unidad de la escala de muestras es el segundo
            Case V15_LibClasesVB.enuEscalaTemporal.gMinutos : Return (60 * 1000)
            Case V15_LibClasesVB.enuEscalaTemporal.gHoras : Return (60 * 60 * 1000)
            Case V15_LibClasesVB.enuEscalaTemporal.gDias : Return (60 * 60 * 24 * 1000)

        End Select
    End Function
#End Region
#Region "Control de la grabación"

    ''' <summary>
    ''' Accede a:
    ''' - Número de muestras
    ''' - Tipo de ficheros de grabación
    ''' - Tipo de buffer de grabación
    ''' </summary>
    ''' <param name="udtInstDatoBuffer">Dato recuperado que se va enviar para su grabación</param>
    Public Sub subInstGrabacionDato(ByRef udtInstDatoBuffer As clsAdquisicion.udtDatoBuffer)
        Dim intIndice As Integer
        Dim strLinea As String

        ' In instantaneous mode each row starts with the integer elapsed time. Otherwise it starts
        ' with a wall-clock stamp.
        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gInstantaneo Then
            strLinea = udtInstDatoBuffer.intTiempo.ToString & ";"
        Else
            ' In a .NET custom format, "/" and ":" become the current culture's date and time
            ' separators.
            strLinea = udtInstDatoBuffer.dtmFecha.ToString("dd/MM/yyyy HH:mm:ss") & ";"
        End If

        ' Values are formatted with the current culture, so the decimal separator may be a comma,
        ' and ";" keeps fields apart. For example, time 120, analog 1.5 and 2, and digital 1 give
        ' "120;1.5;2;1;" with a trailing ";".
        For intIndice = 0 To udtInstDatoBuffer.sngValores.Length - 1
            strLinea = strLinea & udtInstDatoBuffer.sngValores(intIndice).ToString & ";"
        Next

        For intIndice = 0 To udtInstDatoBuffer.shtValores.Length - 1
            strLinea = strLinea & udtInstDatoBuffer.shtValores(intIndice).ToString & ";"
        Next

        ' The file number must already refer to an open recording file, or PrintLine throws. The
        ' String property is converted back to an Integer here.
        PrintLine(CInt(Me.proInstGrabacionFicheroNumero), strLinea)

    End Sub
#End Region
#Region "Control de Logs"

    ''' <summary>
    ''' Recibe una línea y la almacena en el archivo de log del dispositivo
    ''' </summary>
    Protected Sub subLogEntradaLinea(ByVal strLineaDatos As String)
        Dim intNumeroFichero As Integer
        Dim strLinea As String

        ' Line format: "dd/MM/yyyy HH:mm:ss <proTexto> <proId>-><data>". Every device writes to
        ' the same file name, so proTexto and proId are what tell the lines apart.
        strLinea = Now.ToString("dd/MM/yyyy HH:mm:ss") & " " & Me.proTexto & " " & CStr(CInt(Me.proId)) & "->" & strLineaDatos
        ' Creates the log directory on first use, so a missing directory is not an error.
        If Not IO.Directory.Exists(Me._clsAdquisicion.proDirectorioLog) Then
            Directory.CreateDirectory(Me._clsAdquisicion.proDirectorioLog)
        End If
        ' The log file is opened, appended to and closed on every call, so no handle is held
        ' between lines. LockReadWrite makes a concurrent open fail while the line is written.
        ' Exceptions are not caught here.
        intNumeroFichero = FreeFile()

        ' Open output file.
        FileOpen(intNumeroFichero, Me._clsAdquisicion.proDirectorioLog & "\" & CONST_LOG_ARCHIVO, OpenMode.Append, OpenAccess.Write, OpenShare.LockReadWrite)
        PrintLine(intNumeroFichero, strLinea)
        FileClose(intNumeroFichero)
    End Sub

    ''' <summary>
    ''' Inicializa la grabación de la adquisición
    ''' </summary>
    Protected Sub subInstGrabacionFicheroConfiguracionInicia(ByRef clsError As V15_LibClasesVB.clsError)
        Dim intNumeroFichero As Integer

        Try

            ' Vamos a grabar si el dispositivo se va a utilizar para
            ' adquisición
            '
            ' |Grabar|Fichero|Todas las medidas
            ' |No Grabar| |Ninguna medida
            '
            If proInstGrabacionActiva = True Then

                ' Se inicia y se graba la cabecera de configuración
                ' de la grabación
                intNumeroFichero = FreeFile()

                ' Open output file.
                FileOpen(intNumeroFichero, proInstGrabacionFichero, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                ' The Output open truncates any existing file, so the header is always the file's
                ' first content.
                PrintLine(intNumeroFichero, "[General]")
                ' CStr on an enum writes its numeric value, so renumbering enuModo or the scale
                ' enum changes how existing recordings read.
                PrintLine(intNumeroFichero, "Modo=" & CStr(_clsAdquisicion.proModo))
                PrintLine(intNumeroFichero, "Versión Buffer=Motor Buffer 1.0")
                ' Takes the 19 characters after the last backslash, so the file name must start
                ' with at least 19 characters. A shorter name makes Substring throw, and the Catch
                ' below reports it through clsError. The footer's stamp yyyy_MM_dd_HH_mm_ss is
                ' also 19 characters.
                PrintLine(intNumeroFichero, "Fecha=" & proInstGrabacionFichero.Substring(proInstGrabacionFichero.LastIndexOf("\") + 1, 19))
                PrintLine(intNumeroFichero, "Escala=" & CStr(proInstEscalaTemporal))
                ' Writes the sample count, e.g. 100, not the enum ordinal.
                PrintLine(intNumeroFichero, "Número Muestras Escala=" & CStr(CInt(proInstMuestrasMaximas)))


                ' The counts are read from the acquisition object now. Each data row holds one
                ' field per buffer element.
                PrintLine(intNumeroFichero, "Número Entradas Analógicas=" & _clsAdquisicion.proSenalesAnalogicasActivasNumero.ToString)
                PrintLine(intNumeroFichero, "Número Entradas Digitales=" & _clsAdquisicion.proSenalesDigitalesActivasNumero.ToString)

                ' The blank line separates the header section from the data rows.
                PrintLine(intNumeroFichero, "")

                FileClose(intNumeroFichero)

                Me._clsInstTimerMuestra.proBufferGrabacionFicheroAbierto = False

            End If

            ' El estado de finalización de la grabación, debe
            ' quedar con el valor de No Finalización, porque
            ' al arrancar la recepción tiene que estar abierta
            ' y el buffer del timer a false, para que se abra el
            ' fichero
            Me.proInstGrabacionModoNormalFinalizaFichero = False

        Catch ex As Exception

            ' Failures are collected in clsError and never propagate to the caller.
            If intNumeroFichero <> 0 Then
                FileClose(intNumeroFichero)
            End If
            clsError.subAnadeMensaje(ex)

        End Try


    End Sub

    ''' <summary>
    ''' Inicializa la grabación de la adquisición, como tal
    ''' la configuración no está finalizada, hasta que se
    ''' finalice la grabación, por eso el fichero se considera
    ''' un falso fichero
    ''' </summary>
    Protected Sub subInstGrabacionFicheroConfiguracionFinaliza(ByRef clsError As V15_LibClasesVB.clsError)
        Dim intNumeroFichero As Integer

        Try
            ' Se inicia y se graba un buffer final con fecha y hora del
            ' final de la grabación, que no se completará
            If Me.proInstGrabacionActiva = True Then

                intNumeroFichero = FreeFile()

                ' Open output file.
                FileOpen(intNumeroFichero, Me.proInstGrabacionFichero, OpenMode.Append, OpenAccess.Write)
                ' Append places the footer after the data rows already written.
                PrintLine(intNumeroFichero, "[Datos Finales]")
                ' Fixed-width parts ("0000" and "00") keep the stamp at exactly 19 characters.
                PrintLine(intNumeroFichero, "Fin Grabación=" & Date.Now.Date.Year.ToString("0000") & "_" & Date.Now.Date.Month.ToString("00") & "_" & Date.Now.Date.Day.ToString("00") & "_" & Date.Now.Hour.ToString("00") & "_" & Date.Now.Minute.ToString("00") & "_" & Date.Now.Second.ToString("00"))
                FileClose(intNumeroFichero)

            End If

        Catch ex As Exception

            clsError.subAnadeMensaje(ex)

        End Try
    End Sub

#End Region
#Region "Propiedades"
    ''' <summary>
    ''' Clase de adquisición asociada al dispositivo
    ''' </summary>
    Public ReadOnly Property proAdquisicion() As clsAdquisicion
        Get
            Return _clsAdquisicion
        End Get
    End Property
    ''' <summary>
    ''' Tipo de dispositivo
    ''' </summary>
    Public ReadOnly Property proTipo() As clsDispositivo.enuTipo
        Get
            Return _enuTipo
        End Get
    End Property
    ''' <summary>
    ''' Número de serie del dispositivo
    ''' </summary>
    Public Property proId() As Int16
        Get
            Return _shtId
        End Get
        Set(ByVal value As Int16)
            _shtId = value
        End Set
    End Property
    ''' <summary>
    ''' Indica si el dispositivo está ocupado por otro proceso
    ''' </summary>
    Public Property proOcupado() As Boolean
        Get
            Return _blnOcupado
        End Get
        Set(ByVal value As Boolean)
            _blnOcupado = value
        End Set
    End Property
    ''' <summary>
    ''' Indica el estado de recepción del dispositivo
    ''' </summary>
    Public Property proRecepcionEstado() As enuRecepcionEstados
        Get
            Return _enuRecepcionEstado
        End Get
        Set(ByVal value As enuRecepcionEstados)
            _enuRecepcionEstado = value
        End Set
    End Property
    ''' <summary>
    ''' Indica el estado de recepción del último paquete recibido
    ''' del dispositivo
    ''' </summary>
    Public Property proRecepcionEstadoUltimoPaquete() As enuRecepcionEstados
        Get
            ' This is an alias of proRecepcionEstado, so both read and write the same field.
            Return proRecepcionEstado
        End Get
        Set(ByVal value As enuRecepcionEstados)
            proRecepcionEstado = value
        End Set
    End Property
    ''' <summary>
    ''' Último dato recibido en esta unidad
    ''' </summary>
    Public Property proDatoBuffer() As clsAdquisicion.udtDatoBuffer
        Get
            Return (_udtInstDatoBuffer)
        End Get
        Set(ByVal value As clsAdquisicion.udtDatoBuffer)
            _udtInstDatoBuffer = value
        End Set
    End Property
    ''' <summary>
    ''' Tiempo del último dato
    ''' </summary>
    Public Property proDatoBufferTiempo() As Integer
        Get
            Return (_udtInstDatoBuffer.intTiempo)
        End Get
        Set(ByVal value As Integer)
            _udtInstDatoBuffer.intTiempo = value
        End Set
    End Property
    ''' <summary>
    ''' Instante de tiempo del último dato
    ''' </summary>
    Public Property proDatoBufferTiempodtm() As Date
        Get
            Return (_udtInstDatoBuffer.dtmFecha)
        End Get
        Set(ByVal value As Date)
            _udtInstDatoBuffer.dtmFecha = value
        End Set
    End Property
    ''' <summary>
    ''' Número de muestras por unidad de tiempo
    ''' </summary>
    Public Property proInstMuestrasMaximas() As Int16
        Get
            Select Case _enuInstMuestrasMaximas

                Case enuMuestrasUnidad.g1 : Return (1)
                Case enuMuestrasUnidad.g5 : Return (5)
                Case enuMuestrasUnidad.g10 : Return (10)
                Case enuMuestrasUnidad.g50 : Return (50)
                Case enuMuestrasUnidad.g100 : Return (100)
                Case enuMuestrasUnidad.g200 : Return (200)
                Case enuMuestrasUnidad.g500 : Return (500)
                Case enuMuestrasUnidad.g1000 : Return (1000)
                Case enuMuestrasUnidad.g1500 : Return (1500)
                Case enuMuestrasUnidad.g2000 : Return (2000)

            End Select
        End Get
        Set(ByVal value As Int16)
            ' A count with no matching case leaves the stored setting unchanged.
            Select Case value

                Case 1 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g1
                Case 5 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g5
                Case 10 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g10
                Case 50 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g50
                Case 100 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g100
                Case 200 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g200
                Case 500 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g500
                Case 1000 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g1000
                Case 1500 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g1500
                Case 2000 : _enuInstMuestrasMaximas = enuMuestrasUnidad.g2000
            End Select

        End Set
    End Property
    ''' <summary>
    ''' Devuelve el texto de la propiedad de muestras asociada
    ''' al dispositivo
    ''' </summary>
    Public ReadOnly Property proInstMuestrasMaximasTexto() As String
        Get
            Select Case _enuInstMuestrasMaximas

                Case enuMuestrasUnidad.g1 : Return ("1")
                Case enuMuestrasUnidad.g5 : Return ("5")
                Case enuMuestrasUnidad.g10 : Return ("10")

                Case enuMuestrasUnidad.g50 : Return ("50")
                Case enuMuestrasUnidad.g100 : Return ("100")
                Case enuMuestrasUnidad.g200 : Return ("200")
                Case enuMuestrasUnidad.g500 : Return ("500")
                Case enuMuestrasUnidad.g1000 : Return ("1000")
                Case enuMuestrasUnidad.g1500 : Return ("1500")
                Case enuMuestrasUnidad.g2000 : Return ("2000")

            End Select
            ' Returns an empty string when the stored value has no matching case.
            Return ("")
        End Get

    End Property
    ''' <summary>
    ''' Escala temporal de las muestras
    ''' </summary>
    Public Property proInstEscalaTemporal() As V15_LibClasesVB.enuEscalaTemporal
        Get
            Return _enuInstEscalaTemporal
        End Get
        Set(ByVal value As V15_LibClasesVB.enuEscalaTemporal)
            _enuInstEscalaTemporal = value
        End Set
    End Property
    ''' <summary>
    ''' Devuelve la cadena asociada a la unidad temporal
    ''' </summary>
    Public ReadOnly Property proInstEscalaTemporalTexto() As String
        Get
            Select Case _enuInstEscalaTemporal

                Case V15_LibClasesVB.enuEscalaTemporal.gDias : Return ("Días")
                Case V15_LibClasesVB.enuEscalaTemporal.gHoras : Return ("Horas")
                Case V15_LibClasesVB.enuEscalaTemporal.gMinutos : Return ("Minutos")
                Case V15_LibClasesVB.enuEscalaTemporal.gSegundos : Return ("Segundos")
                Case V15_LibClasesVB.enuEscalaTemporal.gUnidades : Return ("Unidades")

            End Select
            Return ("")
        End Get
    End Property

    ''' <summary>
    ''' Modo de funcionamiento del dispositivo
    ''' </summary>
    Public Property proInstModo() As enuModo
        Get
            Return _enuInstModo
        End Get
        Set(ByVal value As enuModo)
            _enuInstModo = value
        End Set
    End Property
    ''' <summary>
    ''' Milisegundo inicial a partir del cual el timer
    ''' manda las señales de muestro
    ''' </summary>
    Public Property proInstMiliSegundoInicial() As Integer
        Get
            Return _intInstMiliSegundoInicial
        End Get
        Set(ByVal value As Integer)
            _intInstMiliSegundoInicial = value
        End Set
    End Property
    ''' <summary>
    ''' Número de fichero de salida para grabación
    ''' </summary>
    Public Property proInstGrabacionFicheroNumero() As String
        Get
            ' Backed by an Integer. Setting a non-numeric string throws InvalidCastException.
            Return (_intInstGrabacionFicheroNumero)
        End Get
        Set(ByVal value As String)
            _intInstGrabacionFicheroNumero = value
        End Set
    End Property
    ''' <summary>
    ''' Fichero utilizado para la grabación
    ''' </summary>
    Public Property proInstGrabacionFichero() As String
        Get
            Return _strInstGrabacionFichero
        End Get
        Set(ByVal value As String)
            _strInstGrabacionFichero = value
        End Set
    End Property
    ''' <summary>
    ''' Estado de grabación del dispositivo
    ''' </summary>
    Public Property proInstGrabacionActiva() As Boolean
        Get
            Return _blnInstGrabacionActiva
        End Get
        Set(ByVal value As Boolean)
            _blnInstGrabacionActiva = value
        End Set
    End Property
    ''' <summary>
    ''' Determina si la grabación debe finalizar en Modo_Normal,
    ''' 
    ''' * Se pondrá la variable a true cuando reconoce que está en modo gGrabacion
    ''' * Se pondrá a false cuando no está en modo gGrabacion, o finaliza el fichero de grabación por que el tiempo haya
    ''' alcanzado los valores máximos.
    ''' </summary>
    Public Property proInstGrabacionModoNormalFinalizaFichero() As Boolean
        Get
            Return _blnInstGrabacionModoNormalFinalizaFichero
        End Get
        Set(ByVal value As Boolean)
            _blnInstGrabacionModoNormalFinalizaFichero = value
        End Set
    End Property
    ''' <summary>
    ''' Texto que describe la demarcación de evento
    ''' Lo utilizaremos para comunicarnos
    ''' con objetos derivados de una clase base.
    ''' </summary>
    Public Property proDemaEventos() As String
        Get
            Return _strDemaEventos
        End Get
        Set(ByVal value As String)
            _strDemaEventos = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as gSinFiltro, set in the constructor.
    ''' </summary>
    Public Property proNivelLog() As V15_LibClasesVB.enuNivelLog
        Get
            Return _enuNivelLog
        End Get
        Set(ByVal Value As V15_LibClasesVB.enuNivelLog)
            _enuNivelLog = Value
        End Set
    End Property
#End Region

End Class
