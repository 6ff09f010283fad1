' Walks a recorded acquisition buffer made of two files: a configuration file read as INI
' sections, and a data file with the same name and a .DAT extension whose samples lie between a
' "[Datos]" line and a "[/Datos]" line as ';'-separated fields. The constructor checks the
' configuration file, loads its header into fields, opens one shared FileStream on the data file
' and, in instantaneous mode, moves to the first sample. Callers position with a seek function (by
' scale unit, by day, at the start or at a fixed record number), step with enuMuestraSiguiente,
' and split the stored line with subLeeDatoBuffer. All reading shares the stream position and a
' running average line size that sizes backward jumps, and most methods report failures by
' appending to the caller's clsError instead of throwing.
Partial Public Class clsRecorreBuffer


    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "clsRecBuf"

    ''' <summary>
    ''' Message prefixes; each Catch block puts one of these in front of the exception text so the
    ''' failing method can be identified in clsError.
    ''' </summary>
    Private Const CONST_ERR_1 As String = "clsRecBuf-Inicialización del recorrido"
    Private Const CONST_ERR_2 As String = "clsRecBuf-Acceso al método: strFechaGrabaccion"
    Private Const CONST_ERR_3 As String = "clsRecBuf-Acceso al método: sngTrasladoEscalaMilisegundos"
    Private Const CONST_ERR_4 As String = "clsRecBuf-Acceso al método: subLeeDatoBuffer"
    Private Const CONST_ERR_5 As String = "clsRecBuf-Acceso al método: subFijaMuestraInicial"
    Private Const CONST_ERR_6 As String = "clsRecBuf-Acceso al método: enuMuestraSiguiente"
    Private Const CONST_ERR_7 As String = "clsRecBuf-Acceso al método: subLibera"
    Private Const CONST_ERR_8 As String = "clsRecBuf-Acceso al método: subLeeParametrosBuffer"

    ''' <summary>
    ''' Starting value, in bytes, for the running average line length, so the first backward seek
    ''' has a size before any data line has been measured.
    ''' </summary>
    Private Const CONST_TAMANO_MEDIO_LINEA_MUESTRAS As Integer = 150

    ''' <summary>
    ''' Fixed-record layout: each record carries 200 data characters inside a stride of 200 + 2 + 1
    ''' = 203 bytes after a 9-byte header, so record 3 starts at 9 + 3 * 203 = 618.
    ''' </summary>
    Private Const CONST_FIJO_TAMANO_REGISTRO As Integer = 200
    Private Const CONST_FIJO_TAMANO_CABECERA_DATOS As Integer = 9

    ''' <summary>
    ''' gNada means a sample line is now in _strUltimaLineaFicheroLeida; gFinBuffer means the end
    ''' marker, a blank line or end of file was reached instead.
    ''' </summary>
    Public Enum enuEstadoLectura
        gNada = 0
        gFinBuffer = 1
        ' Otras grafías de los programas
        Parada = gFinBuffer
        EstadoLecturaFin = gFinBuffer
    End Enum

    Private _strFicheroConfiguracion As String
    Private _strFicheroDatos As String
    Private _clsImagenes As V15_LibClasesVB.clsImagenes

    ''' <summary>
    ''' The single stream over the data file; every read, seek and write moves the same position,
    ''' and subFijoEscribeRegistro replaces it with a read-write stream.
    ''' </summary>
    Private _fsFicheroLectura As IO.FileStream
    ''' <summary>
    ''' Last line read by any method; the first subLeeDatoBuffer overload and
    ''' proUltimaLineaFicheroLeida work on it.
    ''' </summary>
    Private _strUltimaLineaFicheroLeida As String
    ''' <summary>
    ''' Time of the current sample in buffer scale units, set by enuInstFijaMuestraInicial when it
    ''' lands on a sample.
    ''' </summary>
    Private _sngUnidadEscalaActual As Single
    ''' <summary>
    ''' Target of the last successful enuInstFijaMuestraInicial call; it is compared with the next
    ''' target before the backward jump is computed.
    ''' </summary>
    Private _sngUnidadInicialAnterior As Single

    ''' <summary>
    ''' Bytes consumed by the last line, carriage return and the byte after it included.
    ''' </summary>
    Private _lngTamanoUltimaMuestra As Long
    ''' <summary>
    ''' Running average of line length in bytes; each counted line moves it halfway towards its own
    ''' size.
    ''' </summary>
    Private _lngTamanoMedioMuestra As Long = CONST_TAMANO_MEDIO_LINEA_MUESTRAS


    Private _strValores() As String
    ''' <summary>
    ''' Day of the sample found by enuDemaFijaMuestraInicial, with the time of day removed.
    ''' </summary>
    Private _dtmDemaFechaEscalaActual As Date
    Private _dtmDemaFechaPimerDato As Date
    ''' <summary>
    ''' First data day; enuDemaFijaMuestraInicial rewinds to the start of the data when asked for
    ''' exactly this day.
    ''' </summary>
    Private _dtmDemaDiaPimerDato As Date
    Private _dtmDemaFechaInicialAnterior As Date

    ''' <summary>
    ''' Header values read by subLeeParametrosBuffer; they fix how lines are split and how times are
    ''' scaled.
    ''' </summary>
    Private _enuModo As clsAdquisicion.enuModo
    Private _strBufferFechaInicioGrabacion As String
    Private _dtmBufferFechaInicioGrabacion As Date
    Private _strBufferFechaFinGrabacion As String
    Private _dtmBufferFechaFinGrabacion As Date
    Private _enuBufferEscalaTemporal As V15_LibClasesVB.enuEscalaTemporal
    Private _strBufferEscalaTexto As String
    Private _intBufferEscalaNumeroMuestras As Integer
    Private _intNumeroEntradasAnalogicas As Integer
    Private _intNumeroEntradasDigitales As Integer
    Private _strComentarios As String

    ''' <summary>
    ''' The configuration file is tested and corrected before anything is read from it; if clsError
    ''' then holds errors the constructor returns with no data stream, so later stream methods only
    ''' record errors.
    ''' </summary>
    Public Sub New(strFicheroConfiguracionBuffer As String, ByRef clsError As V15_LibClasesVB.clsError, ByRef clsImagenes As V15_LibClasesVB.clsImagenes)
        _clsImagenes = clsImagenes

        ' Correction runs only when the integrity test returns True and no error has been recorded
        ' yet.
        With New clsHerramientasFicheroDatos(strFicheroConfiguracionBuffer, "", _clsImagenes)
            If .blnIntegridadTest(clsError) Then
                If Not clsError.proHayErrores Then
                    .subIntegridadCorreccion(clsError)
                End If
            End If
        End With
        If clsError.proHayErrores Then Return

        _strFicheroConfiguracion = strFicheroConfiguracionBuffer
        ' Only the extension of the file name is changed; folder names are left as they are.
        _strFicheroDatos = IO.Path.ChangeExtension(_strFicheroConfiguracion, ".DAT")
        ' subLeeParametrosBuffer records its own failures without throwing, so the stream is still
        ' opened after a partly failed header read; open failures land here with the configuration
        ' file name.
        Try
            subLeeParametrosBuffer(clsError)
            ' FileShare.Read lets other processes read the data file while it is open here but not
            ' write to it.
            _fsFicheroLectura = New IO.FileStream(_strFicheroDatos, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            ' Only instantaneous mode is positioned here; in demand mode the caller must call a
            ' positioning function before reading samples.
            If proModo = clsAdquisicion.enuModo.gInstantaneo Then
                _sngUnidadEscalaActual = 0
                enuInstFijaMuestraInicial(_sngUnidadEscalaActual, clsError)
            End If

        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_1 & " " & ex.Message & " Fichero:" & _strFicheroConfiguracion)
        End Try
    End Sub
    ''' <summary>
    ''' Leaves every field at its default and opens no stream, so only members that touch neither
    ''' the stream nor the header, such as the fixed-record text helpers or
    ''' strEscribeDatoBufferCadena, can be used.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Lee la siguiente línea del fichero de datos (hasta el retorno de carro) y actualiza el tamaño medio de las muestras
    ''' </summary>
    ''' <param name="clsError">Salida del error</param>
    ''' <param name="blnComputaMedia">Indica si la línea leída se tiene en cuenta para el tamaño medio de muestra</param>
    ''' <returns>Línea leída</returns>
    Private Function strLineaFicheroBuffer(ByRef clsError As V15_LibClasesVB.clsError, Optional blnComputaMedia As Boolean = True) As String
        ' Reads byte by byte up to a carriage return (13) and then consumes one more byte without
        ' checking it, expecting the line feed; each byte becomes one character through Chr. At
        ' end of file the line ends with what was gathered, so a read at the end returns "".
        Dim intBytes As Integer
        Dim intByte As Integer
        Dim strLinea As String = ""

        ' Reset first so a failed read leaves a size of 0 instead of the previous line's size.
        _lngTamanoUltimaMuestra = 0
        Try
            strLinea = ""
            Do
                intByte = _fsFicheroLectura.ReadByte()
                If intByte = -1 Then Exit Do
                intBytes += 1
                ' The carriage return is counted in intBytes but not added to the text; the byte
                ' after it is not counted here.
                If intByte = 13 Then
                    intByte = _fsFicheroLectura.ReadByte()
                    Exit Do
                End If
                strLinea = strLinea & Chr(intByte)
            Loop

            ' Seek loops pass False so the partial lines read just after a jump don't skew the
            ' average. Example: average 150 and a 7-byte line give (150 + 7) / 2 = 78.5, stored in
            ' a Long as 78; a read at end of file counts 0 bytes and halves the average.
            If blnComputaMedia Then
                _lngTamanoMedioMuestra = _lngTamanoMedioMuestra + intBytes
                _lngTamanoMedioMuestra = _lngTamanoMedioMuestra / 2
            End If

            ' The + 1 adds the byte read after the carriage return; for "12;3.5" ended by CR and
            ' LF, intBytes is 7 and the size is 8, so Position minus this size is the start of
            ' that line.
            _lngTamanoUltimaMuestra = intBytes + 1

        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
        End Try

        Return strLinea
    End Function

    ''' <summary>
    ''' Devuelve la fecha de grabación correspondiente al propio buffer
    ''' </summary>
    ''' <param name="clsError"></param>
    ''' <returns>
    ''' Cadena dd/MM/yyyy HH:mm:ss->dd/MM/yyyy HH:mm:ss
    ''' </returns>
    Public Function strFechaGrabaccion(ByRef clsError As V15_LibClasesVB.clsError) As String
        ' Reads the header text by fixed positions (year 0-3, month 5-6, day 8-9, hour 11-12,
        ' minute 14-15, second 17-18) and skips the separator characters between them; text that
        ' is too short throws, and the part already built is returned.
        Dim strFecha As String = ""

        Try
            strFecha = _strBufferFechaInicioGrabacion.Substring(8, 2)
            strFecha = strFecha & "/" & _strBufferFechaInicioGrabacion.Substring(5, 2)
            strFecha = strFecha & "/" & _strBufferFechaInicioGrabacion.Substring(0, 4)
            strFecha = strFecha & " "
            strFecha = strFecha & _strBufferFechaInicioGrabacion.Substring(11, 2)
            strFecha = strFecha & ":" & _strBufferFechaInicioGrabacion.Substring(14, 2)
            strFecha = strFecha & ":" & _strBufferFechaInicioGrabacion.Substring(17, 2)
            strFecha = strFecha & "->"

            strFecha = strFecha & _strBufferFechaFinGrabacion.Substring(8, 2)
            strFecha = strFecha & "/" & _strBufferFechaFinGrabacion.Substring(5, 2)
            strFecha = strFecha & "/" & _strBufferFechaFinGrabacion.Substring(0, 4)
            strFecha = strFecha & " "
            strFecha = strFecha & _strBufferFechaFinGrabacion.Substring(11, 2)
            strFecha = strFecha & ":" & _strBufferFechaFinGrabacion.Substring(14, 2)
            strFecha = strFecha & ":" & _strBufferFechaFinGrabacion.Substring(17, 2)

        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_2 & " " & ex.Message)
        End Try

        Return strFecha

    End Function

    ''' <summary>
    ''' Función que devuelve el factor de multiplicación (milisegundos) del tiempo leído en la escala temporal del buffer
    ''' Ejemplo. Si la escala es minutos y leemos que ha pasado 60 unidades (60 minutos) desde el inicio, la función devulve
    ''' los milisegundos que hay en una hora (3,6*10^6)
    ''' </summary>
    ''' <param name="clsError">Salida del error</param>
    ''' <returns>Factor de multiplicación (milisegundos) de la escala temporal</returns>
    Public Function sngTrasladoEscalaMilisegundos(ByRef clsError As V15_LibClasesVB.clsError) As Single

        ' gUnidades and any value outside the four cases leave the result at 0; callers divide
        ' times by this factor.
        Dim sngResultado As Single
        Try
            Select Case _enuBufferEscalaTemporal
                Case V15_LibClasesVB.enuEscalaTemporal.gSegundos
                    sngResultado = 1000

                Case V15_LibClasesVB.enuEscalaTemporal.gMinutos
                    sngResultado = 60000

                Case V15_LibClasesVB.enuEscalaTemporal.gHoras
                    sngResultado = 3600000

                Case V15_LibClasesVB.enuEscalaTemporal.gDias
                    sngResultado = 86400000

            End Select
        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_2 & " " & ex.Message)
        End Try

        Return sngResultado

    End Function

    ''' <summary>
    ''' Hace avanzar una posición en el fichero de datos y devuelve los valores correpondientes a dicha línea en una estructura "udtDatoBuffer"
    ''' </summary>
    ''' <param name="clsError">Salida del error</param>
    ''' <param name="udtDatoBuffer">Salida de valores en la estructura</param>
    Public Sub subLeeDatoBuffer(ByRef clsError As V15_LibClasesVB.clsError, ByRef udtDatoBuffer As clsAdquisicion.udtDatoBuffer)

        ' Precondition: _strUltimaLineaFicheroLeida holds a data line, as left by
        ' enuMuestraSiguiente returning gNada or by a positioning function.
        Dim intContador As Integer
        Try
            _strValores = _strUltimaLineaFicheroLeida.Split(";")

            ' Field 0 is converted implicitly: to a Date in demand mode, otherwise to an integer
            ' time that the seek functions divide by sngTrasladoEscalaMilisegundos, that is,
            ' milliseconds.
            If _enuModo = clsAdquisicion.enuModo.gDemanda Then
                udtDatoBuffer.dtmFecha = _strValores(0)
            Else
                udtDatoBuffer.intTiempo = _strValores(0)
            End If

            ' Do...Loop While runs its body at least once, so the count check keeps zero channels
            ' from reading field 1; the caller must have sized the arrays, since an index past
            ' their end is caught and leaves the remaining values unchanged.
            If _intNumeroEntradasAnalogicas > 0 Then
                intContador = 0
                Do
                    ' CDbl parses with the current culture, so the decimal separator in the file
                    ' must match it.
                    udtDatoBuffer.sngValores(intContador) = CDbl(_strValores(intContador + 1))
                    intContador += 1
                Loop While _intNumeroEntradasAnalogicas > intContador
            End If

            If _intNumeroEntradasDigitales > 0 Then
                intContador = 0
                Do
                    ' Digital fields follow all analog fields, hence the offset of the analog
                    ' count plus one for field 0.
                    udtDatoBuffer.shtValores(intContador) = CInt(_strValores(intContador + _intNumeroEntradasAnalogicas + 1))
                    intContador += 1
                Loop While _intNumeroEntradasDigitales > intContador
            End If

        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_4 & " " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Devuelve los valores correpondientes a una línea de datos en la variable struct udtDatoBuffer
    ''' </summary>
    ''' <param name="strLineaDatos">Cadena de entrada con la línea de datos</param>
    ''' <param name="clsError">Salida del error</param>
    ''' <param name="udtDatoBuffer">Salida de valores en la estructura</param>
    Public Sub subLeeDatoBuffer(strLineaDatos As String, ByRef clsError As V15_LibClasesVB.clsError, ByRef udtDatoBuffer As clsAdquisicion.udtDatoBuffer)

        Dim intContador As Integer
        Try
            ' Uses the header counts and mode but not the stream or the last line read; only
            ' _strValores is overwritten.
            _strValores = strLineaDatos.Split(";")

            If _enuModo = clsAdquisicion.enuModo.gDemanda Then
                udtDatoBuffer.dtmFecha = _strValores(0)
            Else
                udtDatoBuffer.intTiempo = _strValores(0)
            End If

            ' Same fields as the other overload: with 2 analog inputs, fields 1 to 2 are analog
            ' and digital starts at field 3. The arrays hold the channel counts.
            If _intNumeroEntradasAnalogicas > 0 Then
                intContador = 0
                Do
                    udtDatoBuffer.sngValores(intContador) = CDbl(_strValores(intContador + 1))
                    intContador += 1
                Loop While _intNumeroEntradasAnalogicas > intContador
            End If

            If _intNumeroEntradasDigitales > 0 Then
                intContador = 0
                Do
                    udtDatoBuffer.shtValores(intContador) = CInt(_strValores(intContador + _intNumeroEntradasAnalogicas + 1))
                    intContador += 1
                Loop While _intNumeroEntradasDigitales > intContador
            End If


        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_4 & " " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Devuelve los valores correpondientes a una línea de datos en la variable struct udtDatoBuffer
    ''' </summary>
    ''' <param name="clsError">Salida del error</param>
    ''' <param name="udtDatoBuffer">Salida de valores en la estructura</param>
    Public Function strEscribeDatoBufferCadena(ByRef clsError As V15_LibClasesVB.clsError, udtDatoBuffer As clsAdquisicion.udtDatoBuffer, Optional enuModo As clsAdquisicion.enuModo = clsAdquisicion.enuModo.gDemanda) As String

        ' Writes what subLeeDatoBuffer reads: field 0, then every element of both arrays, each
        ' followed by ';', so the text ends with ';' and splitting it gives one empty trailing
        ' field that the reader never indexes.
        Dim strCadena As String
        Dim intContador As Integer
        ' The mode comes from the parameter (demand by default), not from the header, and the date
        ' uses a fixed dd/MM/yyyy HH:mm:ss format while the values use the current culture.
        If enuModo = clsAdquisicion.enuModo.gDemanda Then
            strCadena = udtDatoBuffer.dtmFecha.ToString("dd/MM/yyyy HH:mm:ss") & ";"
        Else
            strCadena = udtDatoBuffer.intTiempo.ToString & ";"
        End If

        ' Loops over the full array lengths rather than the header channel counts; with no Try
        ' block, exceptions reach the caller.
        For intContador = 0 To udtDatoBuffer.sngValores.Length - 1
            strCadena = strCadena & udtDatoBuffer.sngValores(intContador).ToString & ";"
        Next

        For intContador = 0 To udtDatoBuffer.shtValores.Length - 1
            strCadena = strCadena & udtDatoBuffer.shtValores(intContador).ToString & ";"
        Next

        Return strCadena
    End Function


    ''' <summary>
    ''' Función que lee el buffer de alarma por el próximo dato registrado
    ''' </summary>
    ''' <param name="clsError">Salida de error</param>
    ''' <returns>EnuEstadoLectura</returns>
    Public Function enuMuestraSiguiente(ByRef clsError As V15_LibClasesVB.clsError) As enuEstadoLectura
        ' Steps one line and keeps it for subLeeDatoBuffer; the line also updates the average
        ' size.
        Try

            _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)

            ' Trimmed and upper-cased, so "[/Datos]" in any case or with spaces, a blank line, and
            ' the "" returned at end of file all end the reading.
            If _strUltimaLineaFicheroLeida.Trim.ToUpper = "[/DATOS]" _
            Or _strUltimaLineaFicheroLeida.Trim.ToUpper = "" Then
                Return enuEstadoLectura.gFinBuffer
            Else
                Return enuEstadoLectura.gNada
            End If

        Catch ex As Exception
            ' After an exception the function returns the default enum value, gNada.
            clsError.subAnadeMensaje(CONST_ERR_6 & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Libera los recursos utilizados por la clase
    ''' </summary>
    Public Sub subLibera()
        ' Errors on closing, including a stream that was never opened, are ignored, and the field
        ' keeps the closed stream.
        Try
            _fsFicheroLectura.Close()
        Catch ex As Exception

        End Try
    End Sub


#Region "Accesos instantaneo demanda"

    ''' <summary>
    '''Sitúa el fichero en la muestra que contiene la unidad de escala y devuelve en la cadena la información de la muestra
    ''' </summary>
    ''' <param name="sngUnidadEscalaInicial">Unidad en la escala temporal del buffer</param>
    ''' <param name="clsError">Salida de error</param>
    ''' <returns>EnuEstadoLectura</returns>
    Public Function enuInstFijaMuestraInicial(sngUnidadEscalaInicial As Single, ByRef clsError As V15_LibClasesVB.clsError) As enuEstadoLectura
        ' Time field 0 divided by the milliseconds per scale unit gives scale units. A target of 0
        ' rewinds to the header; otherwise the stream jumps backward from its current position
        ' until it lands before the target, then scans forward to the first sample at or after it.
        Dim sngTrasladorEscala As Single = sngTrasladoEscalaMilisegundos(clsError)
        Dim strTiempo As String
        Dim lngBytes As Long
        Dim strLineaIntervalo As String

        Try
            ' Rewinds and reads header lines until "[Datos]" so the forward scan below starts at
            ' the first sample.
            If sngUnidadEscalaInicial = 0 Then
                _fsFicheroLectura.Seek(0, IO.SeekOrigin.Begin)
                Do
                    _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)
                Loop While _strUltimaLineaFicheroLeida.Trim.ToUpper <> "[DATOS]"

            Else


                If _sngUnidadInicialAnterior <= sngUnidadEscalaInicial Then
                    ' Jump about 90% of one scale's worth of samples backwards: average 78 bytes
                    ' and 60 samples per scale give -78 * (60 * 0.9) = -78 * 54 = -4212 bytes.
                    lngBytes = -1 * _lngTamanoMedioMuestra * (_intBufferEscalaNumeroMuestras * 0.9)
                Else
                    lngBytes = -1 * _lngTamanoMedioMuestra * (_intBufferEscalaNumeroMuestras * 0.9)
                End If

                ' When the jump would not cover one average line (for example 1 sample per scale
                ' gives 0.9 of a line), a jump of ten lines plus margin is used instead: average
                ' 78 gives -10 * 88 = -880.
                If _lngTamanoMedioMuestra >= -1 * lngBytes Then
                    lngBytes = -10 * (_lngTamanoMedioMuestra + 10)
                End If

                Do
                    ' Si hay que retroceder mas del principio, se deja al principio y se sale del bucle
                    If _fsFicheroLectura.Position + lngBytes < 0 Then
                        _fsFicheroLectura.Seek(0, IO.SeekOrigin.Begin)

                        Do
                            _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)
                        Loop While _strUltimaLineaFicheroLeida.Trim.ToUpper <> "[DATOS]"

                        Exit Do
                    End If

                    _fsFicheroLectura.Seek(lngBytes, IO.SeekOrigin.Current)

                    ' After a jump the stream is usually in the middle of a line, so the first
                    ' read is discarded and the second, complete line gives the time to compare.
                    strLineaIntervalo = strLineaFicheroBuffer(clsError, False)
                    strLineaIntervalo = strLineaFicheroBuffer(clsError, False)

                    strTiempo = strLineaIntervalo.Substring(0, strLineaIntervalo.IndexOf(";"))

                    ' Stops once the target is later than this line's time, so the forward scan
                    ' starts before the target; otherwise it jumps back again from the position
                    ' after the two lines.
                    If sngUnidadEscalaInicial > CInt(strTiempo) / sngTrasladorEscala Then Exit Do
                Loop
            End If

            ' Acceso a la muestra
            Do
                ' Forward scan: the first line whose time in scale units is at least the target
                ' becomes the current sample and its unit is kept.
                _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)

                If _strUltimaLineaFicheroLeida.Trim.ToUpper = "[/DATOS]" Then Return enuEstadoLectura.gFinBuffer
                strTiempo = _strUltimaLineaFicheroLeida.Substring(0, _strUltimaLineaFicheroLeida.IndexOf(";"))
                If sngUnidadEscalaInicial <= CInt(strTiempo) / sngTrasladorEscala Then
                    _sngUnidadEscalaActual = CInt(strTiempo) / sngTrasladorEscala
                    Exit Do
                End If
            Loop

            ' Stored only when a sample was found; a gFinBuffer return leaves the previous target.
            _sngUnidadInicialAnterior = sngUnidadEscalaInicial

            Return enuEstadoLectura.gNada


        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_5 & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    '''Situa el fichero al comienzo del ichero
    ''' </summary>
    ''' <param name="clsError">Salida de error</param>
    ''' <returns>EnuEstadoLectura</returns>
    Public Function enuDemaFijaIniciofichero(ByRef clsError As V15_LibClasesVB.clsError) As enuEstadoLectura
        Try

            ' The header lines read while skipping to "[Datos]" count towards the average line
            ' size like any other line.
            _fsFicheroLectura.Seek(0, IO.SeekOrigin.Begin)
            Do
                _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)
            Loop While _strUltimaLineaFicheroLeida.Trim.ToUpper <> "[DATOS]"

            ' Leaves "[Datos]" as the last line read, so the callers' enuMuestraSiguiente reads the
            ' first data line. The function returns gNada in every case.


        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_5 & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    '''Sitúa el fichero en la muestra que contiene la fecha de entrada y devuelve en la variable estática la información de la muestra
    ''' </summary>
    ''' <param name="dtmFechaInicial">Fecha en la escala temporal del buffer</param>
    ''' <param name="clsError">Salida de error</param>
    ''' <returns>EnuEstadoLectura</returns>
    Public Function enuDemaFijaMuestraInicial(dtmFechaInicial As Date, ByRef clsError As V15_LibClasesVB.clsError) As enuEstadoLectura
        ' Works like enuInstFijaMuestraInicial but compares calendar days: field 0 is converted to
        ' a Date with the current culture and its time of day is dropped before comparing.
        Dim strTiempo As String
        Dim lngBytes As Long
        Dim strLineaIntervalo As String
        Dim dtmFechaComparar As Date

        Try

            ' Only the exact first data day rewinds; this value is set only when the header was
            ' read in demand mode.
            If dtmFechaInicial = _dtmDemaDiaPimerDato Then
                _fsFicheroLectura.Seek(0, IO.SeekOrigin.Begin)
                Do
                    _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)
                Loop While _strUltimaLineaFicheroLeida.Trim.ToUpper <> "[DATOS]"

            Else

                If _dtmDemaFechaInicialAnterior <= dtmFechaInicial Then
                    lngBytes = -1 * _lngTamanoMedioMuestra * (_intBufferEscalaNumeroMuestras * 0.9)
                Else
                    lngBytes = -1 * _lngTamanoMedioMuestra * (_intBufferEscalaNumeroMuestras * 0.9)
                End If

                If _lngTamanoMedioMuestra >= -1 * lngBytes Then
                    lngBytes = -10 * (_lngTamanoMedioMuestra + 10)
                End If

                Do
                    ' Si hay que retroceder mas del principio, se deja al principio y se sale del bucle
                    If _fsFicheroLectura.Position + lngBytes < 0 Then
                        _fsFicheroLectura.Seek(0, IO.SeekOrigin.Begin)

                        Do
                            _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)
                        Loop While _strUltimaLineaFicheroLeida.Trim.ToUpper <> "[DATOS]"

                        Exit Do
                    End If

                    _fsFicheroLectura.Seek(lngBytes, IO.SeekOrigin.Current)

                    strLineaIntervalo = strLineaFicheroBuffer(clsError, False)
                    strLineaIntervalo = strLineaFicheroBuffer(clsError, False)

                    strTiempo = strLineaIntervalo.Substring(0, strLineaIntervalo.IndexOf(";"))

                    dtmFechaComparar = strTiempo
                    ' Dropping the time means a target with a time of day is later than midnight
                    ' of its own day, so the scan lands on the next day's first sample.
                    dtmFechaComparar = New Date(dtmFechaComparar.Year, dtmFechaComparar.Month, dtmFechaComparar.Day)

                    ' Exits once the line belongs to a day before the target, so the forward scan
                    ' starts before the target day.
                    If dtmFechaInicial > dtmFechaComparar Then Exit Do
                Loop
            End If

            ' Acceso a la muestra
            Do
                _strUltimaLineaFicheroLeida = strLineaFicheroBuffer(clsError)

                If _strUltimaLineaFicheroLeida.Trim.ToUpper = "[/DATOS]" Then Return enuEstadoLectura.gFinBuffer
                strTiempo = _strUltimaLineaFicheroLeida.Substring(0, _strUltimaLineaFicheroLeida.IndexOf(";"))

                dtmFechaComparar = strTiempo
                dtmFechaComparar = New Date(dtmFechaComparar.Year, dtmFechaComparar.Month, dtmFechaComparar.Day)

                ' Keeps the day (not the full time) of the first sample on or after the target
                ' day.
                If dtmFechaInicial <= dtmFechaComparar Then
                    _dtmDemaFechaEscalaActual = dtmFechaComparar
                    Exit Do
                End If
            Loop

            _dtmDemaFechaInicialAnterior = dtmFechaInicial

            Return enuEstadoLectura.gNada


        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_5 & " " & ex.Message)
        End Try
    End Function

#End Region

    Public Function strFijoLineaRelleno() As String

        ' Builds 202 '0' characters (0 To 201), two more than a record, so any shorter line can be
        ' padded to exactly 200.
        Dim contador As Integer
        Dim strRelleno As String = ""

        For contador = 0 To CONST_FIJO_TAMANO_REGISTRO + 1
            strRelleno = strRelleno & "0"
        Next

        Return strRelleno

    End Function

    Public Function strFijoCompletaLineaRegistro(strLineaSinRellenar As String, strLineaRelleno As String) As String

        Dim strLineaCompleta As String
        ' Pads with the filler and cuts to 200 characters, then adds ';': "5;1.2" becomes "5;1.2"
        ' plus 195 zeros plus ";", 201 characters; longer lines are truncated, and if line plus
        ' filler is under 200 characters Substring throws to the caller.
        strLineaCompleta = (strLineaSinRellenar & strLineaRelleno).Substring(0, CONST_FIJO_TAMANO_REGISTRO) & ";"

        Return strLineaCompleta
    End Function

    ''' <summary>
    ''' Overwrites fixed record lngNumeroRegistro in place and leaves the stream positioned at the
    ''' next record; there is no Try block, so I/O exceptions reach the caller.
    ''' </summary>
    Public Sub subFijoEscribeRegistro(ByRef clsError As V15_LibClasesVB.clsError, lngNumeroRegistro As Long, strLineaGrabacion As String)
        Dim contador As Integer
        Dim strAAnadir As String

        ' Cierra el fichero que estuviera abierto en lectura
        _fsFicheroLectura.Close()
        ' Abre el fichero en modo de lectura y escritura
        _fsFicheroLectura = New IO.FileStream(_strFicheroDatos, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.Read)

        ' Same 202-character zero filler as strFijoLineaRelleno, cut below to exactly 200
        ' characters with no ';' added.
        strAAnadir = ""
        For contador = 0 To CONST_FIJO_TAMANO_REGISTRO + 1
            strAAnadir = strAAnadir & "0"
        Next

        strAAnadir = (strLineaGrabacion & strAAnadir).Substring(0, CONST_FIJO_TAMANO_REGISTRO)

        ' Sitúa el puntero al inicio del registro para sobreescribirlo
        _fsFicheroLectura.Position = CONST_FIJO_TAMANO_CABECERA_DATOS + _
                                     lngNumeroRegistro * (CONST_FIJO_TAMANO_REGISTRO + 2 + 1)

        ' Copia los datos
        For contador = 0 To strAAnadir.Length - 1
            ' One byte per character from Asc; only the 200 data bytes are written, and the three
            ' remaining bytes of each 203-byte stride are left as they are.
            _fsFicheroLectura.WriteByte(Asc(strAAnadir.Substring(contador, 1)))
        Next

        ' Vuelve a abrir el fichero
        _fsFicheroLectura.Close()
        ' Closing flushes the written bytes before reading continues; the new stream stays
        ' read-write. Example: record 2 is written at 9 + 2 * 203 = 415 and the stream ends at
        ' 618.
        _fsFicheroLectura = New IO.FileStream(_strFicheroDatos, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.Read)

        ' Sitúa el puntero en el registro siguiente
        _fsFicheroLectura.Position = CONST_FIJO_TAMANO_CABECERA_DATOS + _
                                    (lngNumeroRegistro + 1) * (CONST_FIJO_TAMANO_REGISTRO + 2 + 1)

        ' The padded text without ';' becomes the last line, as if the record had been read.
        _strUltimaLineaFicheroLeida = strAAnadir


    End Sub

    ''' <summary>
    ''' Moves to the start of a fixed record and reads it as the current line up to its carriage
    ''' return; a record beyond the end of file reads "" and returns gFinBuffer.
    ''' </summary>
    Public Function enuFijoFijaRegistro(ByRef clsError As V15_LibClasesVB.clsError, lngNumeroRegistro As Long) As enuEstadoLectura
        Dim enuEstado As enuEstadoLectura

        _fsFicheroLectura.Position = CONST_FIJO_TAMANO_CABECERA_DATOS + _
                                    lngNumeroRegistro * (CONST_FIJO_TAMANO_REGISTRO + 2 + 1)

        enuEstado = enuMuestraSiguiente(clsError)

        Return enuEstado
    End Function

#Region "Parámetros lectura buffer"

    ''' <summary>
    ''' Lee la cabecera del .BUF (secciones General y Datos Finales) y, en demanda, la fecha de la
    ''' primera línea de datos del .DAT
    ''' </summary>
    ''' <param name="clsError">Salida del error</param>
    Private Sub subLeeParametrosBuffer(ByRef clsError As V15_LibClasesVB.clsError)
        ' Each key is read separately; a value CInt cannot convert throws, the fields after it
        ' keep their defaults and the failure is reported with CONST_ERR_8 and the file name.
        Dim strLinea As String

        Try
            ' Mode and scale are stored as integers converted into the enums, so they must hold
            ' the enum values.
            _enuModo = CInt(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Modo", _strFicheroConfiguracion))
            _strBufferFechaInicioGrabacion = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Fecha", _strFicheroConfiguracion)
            _dtmBufferFechaInicioGrabacion = dtmFechaTextoBuffer(_strBufferFechaInicioGrabacion)
            _strBufferFechaFinGrabacion = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("Datos Finales", "Fin Grabación", _strFicheroConfiguracion)
            _dtmBufferFechaFinGrabacion = dtmFechaTextoBuffer(_strBufferFechaFinGrabacion)
            _enuBufferEscalaTemporal = CInt(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Escala", _strFicheroConfiguracion))
            Select Case _enuBufferEscalaTemporal
                Case V15_LibClasesVB.enuEscalaTemporal.gSegundos : _strBufferEscalaTexto = "Segundos"
                Case V15_LibClasesVB.enuEscalaTemporal.gMinutos : _strBufferEscalaTexto = "Minutos"
                Case V15_LibClasesVB.enuEscalaTemporal.gHoras : _strBufferEscalaTexto = "Horas"
                Case V15_LibClasesVB.enuEscalaTemporal.gDias : _strBufferEscalaTexto = "Días"
                ' gUnidades gets a text here, but sngTrasladoEscalaMilisegundos has no factor for
                ' it and returns 0.
                Case V15_LibClasesVB.enuEscalaTemporal.gUnidades : _strBufferEscalaTexto = "Unidades"
            End Select
            _intBufferEscalaNumeroMuestras = CInt(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Número Muestras Escala", _strFicheroConfiguracion))
            _intNumeroEntradasAnalogicas = CInt(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Número Entradas Analógicas", _strFicheroConfiguracion))
            _intNumeroEntradasDigitales = CInt(V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Número Entradas Digitales", _strFicheroConfiguracion))
            _strComentarios = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Comentario", _strFicheroConfiguracion)

            If _enuModo = clsAdquisicion.enuModo.gDemanda Then
                ' Primera línea tras [Datos]; su campo 0 es la fecha de la primera muestra
                Using srDatos As New IO.StreamReader(New IO.FileStream(_strFicheroDatos, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
                    Do
                        strLinea = srDatos.ReadLine()
                    Loop Until strLinea Is Nothing OrElse strLinea.Trim.ToUpper = "[DATOS]"
                    strLinea = srDatos.ReadLine()
                End Using
                ' Text before the first ';' is converted to a Date with the current culture; its
                ' Date part is the day enuDemaFijaMuestraInicial compares against.
                _dtmDemaFechaPimerDato = strLinea.Substring(0, strLinea.IndexOf(";"))
                _dtmDemaDiaPimerDato = _dtmDemaFechaPimerDato.Date
            End If

        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_8 & " " & ex.Message & " Fichero:" & _strFicheroConfiguracion)
        End Try
    End Sub

    ''' <summary>
    ''' Fecha de un texto yyyy_MM_dd_HH_mm_ss de la cabecera
    ''' </summary>
    Private Function dtmFechaTextoBuffer(ByVal strFecha As String) As Date
        ' Reads fixed positions of the header text: 0-3 year, 5-6 month, 8-9 day, 11-12 hour,
        ' 14-15 minute, 17-18 second; out-of-range values make the Date constructor throw.
        Return New Date(CInt(strFecha.Substring(0, 4)), CInt(strFecha.Substring(5, 2)), CInt(strFecha.Substring(8, 2)), _
                        CInt(strFecha.Substring(11, 2)), CInt(strFecha.Substring(14, 2)), CInt(strFecha.Substring(17, 2)))
    End Function


    Public ReadOnly Property proFicheroConfiguracion As String
        Get
            Return _strFicheroConfiguracion
        End Get
    End Property

    Public ReadOnly Property proFicheroDatos As String
        Get
            Return _strFicheroDatos
        End Get
    End Property

    Public ReadOnly Property proUltimaLineaFicheroLeida As String
        Get
            Return _strUltimaLineaFicheroLeida
        End Get
    End Property

    ''' <summary>
    ''' The Single unit is converted implicitly to text with the current culture.
    ''' </summary>
    Public ReadOnly Property proUnidadEscalaActual As String
        Get
            Return _sngUnidadEscalaActual
        End Get
    End Property


    Public ReadOnly Property proModo As clsAdquisicion.enuModo
        Get
            Return _enuModo
        End Get
    End Property

    ''' <summary>
    ''' Any mode other than the two listed gives "".
    ''' </summary>
    Public ReadOnly Property proModoTexto As String
        Get
            Dim strModo As String = ""
            Select Case _enuModo
                Case clsAdquisicion.enuModo.gDemanda
                    strModo = "Demanda"
                Case clsAdquisicion.enuModo.gInstantaneo
                    strModo = "Instantáneo"
            End Select

            Return strModo
        End Get
    End Property


    Public ReadOnly Property proFechaInicioGrabacion As String
        Get
            Return _strBufferFechaInicioGrabacion
        End Get
    End Property

    Public ReadOnly Property proFechaInicioGrabaciondtm As Date
        Get
            Return _dtmBufferFechaInicioGrabacion
        End Get
    End Property

    Public ReadOnly Property proFechaFinGrabacion As String
        Get
            Return _strBufferFechaFinGrabacion
        End Get
    End Property

    Public ReadOnly Property proFechaFinGrabaciondtm As Date
        Get
            Return _dtmBufferFechaFinGrabacion
        End Get
    End Property

    Public ReadOnly Property proEscalaTemporal As V15_LibClasesVB.enuEscalaTemporal
        Get
            Return _enuBufferEscalaTemporal
        End Get
    End Property


    Public ReadOnly Property proEscalaTemporalTexto As String
        Get
            Return _strBufferEscalaTexto
        End Get
    End Property

    Public ReadOnly Property proNumeroMuestras As Integer
        Get
            Return _intBufferEscalaNumeroMuestras
        End Get
    End Property

    Public ReadOnly Property proNumeroEntradasAnalogicas As Integer
        Get
            Return _intNumeroEntradasAnalogicas
        End Get
    End Property

    Public ReadOnly Property proNumeroEntradasDigitales As Integer
        Get
            Return _intNumeroEntradasDigitales
        End Get
    End Property

    Public ReadOnly Property proComentario As String
        Get
            Return _strComentarios
        End Get
    End Property

    Public ReadOnly Property proDemaFechaPrimerDato As Date
        Get
            Return _dtmDemaFechaPimerDato
        End Get
    End Property

    Public ReadOnly Property proDemaDiaPrimerDato As Date
        Get
            Return _dtmDemaDiaPimerDato
        End Get
    End Property

    ''' <summary>
    ''' Reading and setting this moves the shared stream directly; subtracting
    ''' proBytesUltimoRegistro from it returns to the start of a line ended by a carriage return and
    ''' one more byte.
    ''' </summary>
    Public Property proPosicionFichero As Long
        Get
            Return _fsFicheroLectura.Position
        End Get
        Set(value As Long)
            _fsFicheroLectura.Position = value
        End Set
    End Property

    Public ReadOnly Property proBytesUltimoRegistro As Long
        Get
            Return _lngTamanoUltimaMuestra
        End Get

    End Property
#End Region

End Class
