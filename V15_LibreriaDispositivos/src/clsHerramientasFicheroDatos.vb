' Locates a recording's data files from a directory and a file name, checks whether the descriptor
' file already holds its closing "[Datos Finales]" section, and can rebuild that section from the
' last line of the matching .DAT file. The check and the repair both read through the shared
' _fsFicheroLectura stream. Each opens that stream itself, reads it with the byte-by-byte line
' reader and then closes it. The other public methods open modal analysis, compaction and Access
' forms and pass this instance, so those forms reach the same paths and image collection. Each
' launcher stops before showing its form if the form's constructor put errors into clsError.
Option Strict On
Option Explicit On 
Public Class clsHerramientasFicheroDatos

#Region "Constantes del componente"
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
#End Region

#Region "Control de Errores"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHerFicDat"

    ''' <summary>
    ''' Prefix "frmHerFicDat-" built from the descriptor and visible to derived classes for
    ''' composing error codes.
    ''' </summary>
    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-"
#End Region

#Region "Atributos"
    Private _strDirectorioDatos As String
    Private _strDirectorioPlantillas As String
    Private _strFichero As String
    Private _clsImagenes As V15_LibClasesVB.clsImagenes
    ''' <summary>
    ''' Read stream shared by the private line reader and the two integrity methods. Each of those
    ''' methods opens it and closes it, so strLineaFicheroBuffer may only be called while one of
    ''' them holds it open.
    ''' </summary>
    Private _fsFicheroLectura As System.IO.FileStream
#End Region

#Region "Constructor"
    Public Sub New(ByVal strDirectorioDatos As String, _
                   ByVal strFichero As String, _
                   ByVal strDirectorioPlantillas As String, _
                   ByRef clsImagenes As V15_LibClasesVB.clsImagenes)
        MyBase.New()
        _strDirectorioDatos = strDirectorioDatos
        _strFichero = strFichero
        _clsImagenes = clsImagenes
        _strDirectorioPlantillas = strDirectorioPlantillas
    End Sub

    ''' <summary>
    ''' Splits a full path at its last backslash: for D\E\F.BUF the directory becomes D\E and the
    ''' file becomes F.BUF. A path with no backslash makes LastIndexOf return -1, and Substring(0,
    ''' -1) then throws, so the path must contain at least one backslash.
    ''' </summary>
    Public Sub New(ByVal strFicheroCompleto As String, _
                   ByVal strDirectorioPlantillas As String, _
               ByRef clsImagenes As V15_LibClasesVB.clsImagenes)
        MyBase.New()
        proDirectorioDatos = strFicheroCompleto.Substring(0, strFicheroCompleto.LastIndexOf("\"))
        proFichero = strFicheroCompleto.Substring(strFicheroCompleto.LastIndexOf("\") + 1)
        _clsImagenes = clsImagenes
        _strDirectorioPlantillas = strDirectorioPlantillas
    End Sub
#End Region

#Region "Propiedades de los atributos"
    Public Property proDirectorioDatos() As String
        Get
            proDirectorioDatos = _strDirectorioDatos
        End Get
        Set(ByVal Value As String)
            _strDirectorioDatos = Value
        End Set
    End Property

    Public ReadOnly Property proDirectorioPlantillas() As String
        Get
            proDirectorioPlantillas = _strDirectorioPlantillas
        End Get
    End Property

    Public ReadOnly Property proImagenes() As V15_LibClasesVB.clsImagenes
        Get
            proImagenes = _clsImagenes
        End Get
    End Property

    Public Property proFichero() As String
        Get
            proFichero = _strFichero
        End Get
        Set(ByVal Value As String)
            _strFichero = Value
        End Set
    End Property
#End Region

#Region "Métodos privados"
    ''' <summary>
    ''' Reads one line from _fsFicheroLectura byte by byte, mapping each byte through Chr. It stops
    ''' at a carriage return after consuming one more byte, which drops the line feed of CR LF
    ''' endings. End of file is detected through the exception: ReadByte returns -1, Chr(-1) throws,
    ''' and the handler sets blnFinDatos instead of logging. The text read so far is returned in
    ''' every case.
    ''' </summary>
    Private Function strLineaFicheroBuffer(ByRef clsError As V15_LibClasesVB.clsError, _
                                           ByRef blnFinDatos As Boolean) As String
        Dim intCaracter As Integer
        Dim intCaracterAnterior As Integer
        Dim strAuxiliar As String

        strAuxiliar = ""

        Try
            blnFinDatos = False
            strAuxiliar = ""

            Do
                intCaracter = _fsFicheroLectura.ReadByte
                intCaracterAnterior = intCaracterAnterior + 1

                If intCaracter = 13 Then
                    intCaracter = _fsFicheroLectura.ReadByte
                    Exit Do
                Else
                    strAuxiliar = strAuxiliar & Chr(intCaracter)
                End If

            Loop

        Catch ex As System.Exception
            ' Only a real read failure is logged; a -1 byte is the normal end of data, not an
            ' error.
            If Not intCaracter = -1 Then
                clsError.subAnadeMensaje(ex)
            End If

            If intCaracter = -1 Then
                blnFinDatos = True
            End If
        End Try

        strLineaFicheroBuffer = strAuxiliar
    End Function
#End Region

#Region "Métodos públicos"
    ''' <summary>
    ''' Scans the descriptor file line by line. It returns False as soon as a line equals "[Datos
    ''' Finales]" ignoring case, and True when end of file is reached without one, meaning
    ''' subIntegridadCorreccion still has to write the closing section.
    ''' </summary>
    Public Function blnIntegridadTest(ByRef clsError As V15_LibClasesVB.clsError) As Boolean
        Dim strLineaFichero As String
        Dim blnFinDatos As Boolean
        Dim blnIntegridad As Boolean

        blnIntegridad = True
        _fsFicheroLectura = New System.IO.FileStream(_strDirectorioDatos & "\" & _strFichero, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)

        Do
            strLineaFichero = strLineaFicheroBuffer(clsError, blnFinDatos)

            If strLineaFichero.ToUpper = "[Datos Finales]".ToUpper Then
                blnIntegridad = False
                Exit Do
            ElseIf blnFinDatos = True Then
                Exit Do
            End If

        Loop

        _fsFicheroLectura.Close()

        blnIntegridadTest = blnIntegridad
    End Function

    ''' <summary>
    ''' Rebuilds the closing data of an interrupted recording. It reads the start date and mode from
    ''' the [General] section of the descriptor, finds the last line of the .DAT file and derives
    ''' the end time from it. It then appends a "[Datos Finales]" section to the descriptor and a
    ''' "[/Datos]" marker to the .DAT file. After it succeeds, blnIntegridadTest on the same
    ''' descriptor returns False.
    ''' </summary>
    Public Sub subIntegridadCorreccion(ByRef clsError As V15_LibClasesVB.clsError)
        Dim strFicheroDatosINI As String
        Dim strFicheroDatosDAT As String
        Dim blnFinDatos As Boolean
        Dim strFechaTexto As String
        Dim dtmFechaInicial As Date
        Dim dtmFechaFinal As Date
        Dim enuModo As clsAdquisicion.enuModo
        Dim intFichero As Integer
        Dim strFicheroDatosDAT_STR As String
        Dim strUltimaLinea As String

        strFicheroDatosINI = _strDirectorioDatos & "\" & _strFichero
        ' The data file shares the descriptor's name with .BUF replaced by .DAT. Replace is
        ' case-sensitive, so a name without an upper-case ".BUF" leaves both paths equal.
        strFicheroDatosDAT = _strDirectorioDatos & "\" & _strFichero.Replace(".BUF", ".DAT")
        strFicheroDatosDAT_STR = ""
        strUltimaLinea = ""

        Try
            strFechaTexto = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Fecha", strFicheroDatosINI)

            If strFechaTexto = "" Then
                Call clsError.subAnadeMensaje("La fecha no es válida en el fichero de datos: " & strFicheroDatosINI)
                Exit Sub
            End If

            ' Fecha is read by fixed positions: year at 0-3, month 5-6, day 8-9, hour 11-12,
            ' minute 14-15, second 17-18. Any one-character separators work, but shorter text
            ' makes Substring throw into the catch.
            dtmFechaInicial = New Date(CInt(strFechaTexto.Substring(0, 4)), CInt(strFechaTexto.Substring(5, 2)), CInt(strFechaTexto.Substring(8, 2)), CInt(strFechaTexto.Substring(11, 2)), CInt(strFechaTexto.Substring(14, 2)), CInt(strFechaTexto.Substring(17, 2)))

            strFechaTexto = V15_LibClasesVB.modModuloGeneral.fntLeeParametroFicheroINI("General", "Modo", strFicheroDatosINI)

            If strFechaTexto = "" Then
                Call clsError.subAnadeMensaje("La fecha no es válida en el fichero de datos: " & strFicheroDatosINI)
                Exit Sub
            End If

            ' Modo must be integer text; CInt throws on anything else and the catch reports it.
            enuModo = CType(CInt(strFechaTexto), clsAdquisicion.enuModo)

            _fsFicheroLectura = New System.IO.FileStream(strFicheroDatosDAT, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)

            ' Only the last 1000 bytes are scanned, since only the final line is needed. The first
            ' line read after the jump may be cut short, but any later line replaces it.
            If _fsFicheroLectura.Length > 1000 Then
                _fsFicheroLectura.Position = _fsFicheroLectura.Length - 1000
            End If

            Do
                strFicheroDatosDAT_STR = strLineaFicheroBuffer(clsError, blnFinDatos)

                ' At end of file the partial text is kept only when it is non-empty, so a trailing
                ' line break does not blank out the last real line.
                If blnFinDatos = True Then
                    If strFicheroDatosDAT_STR <> "" Then
                        strUltimaLinea = strFicheroDatosDAT_STR
                    End If

                    Exit Do
                Else
                    strUltimaLinea = strFicheroDatosDAT_STR
                End If

            Loop

            If enuModo = clsAdquisicion.enuModo.gInstantaneo Then
                ' In instantaneous mode the first field of the last line is a count of
                ' milliseconds from the start. For example, 125400 becomes CInt(125400 / 1000) =
                ' 125 seconds added to the start date.
                dtmFechaFinal = DateAdd(DateInterval.Second, CInt(CInt(strUltimaLinea.Substring(0, strUltimaLinea.IndexOf(";"))) / 1000), dtmFechaInicial)
            Else
                ' In any other mode the line starts with an absolute timestamp read by position:
                ' day 0-1, month 3-4, year 6-9, hour 11-12, minute 14-15, second 17-18.
                dtmFechaFinal = New Date(CInt(strUltimaLinea.Substring(6, 4)), CInt(strUltimaLinea.Substring(3, 2)), CInt(strUltimaLinea.Substring(0, 2)), CInt(strUltimaLinea.Substring(11, 2)), CInt(strUltimaLinea.Substring(14, 2)), CInt(strUltimaLinea.Substring(17, 2)))
            End If

            ' The read stream was opened with FileShare.Read, so it has to be closed before the
            ' .DAT file is reopened for appending.
            _fsFicheroLectura.Close()

            intFichero = FreeFile()
            FileOpen(intFichero, strFicheroDatosINI, OpenMode.Append)
            PrintLine(intFichero, "")
            PrintLine(intFichero, "[Datos Finales]")
            ' The end time is written as zero-padded year_month_day_hour_minute_second fields.
            PrintLine(intFichero, "Fin Grabación=" & dtmFechaFinal.Year.ToString("0000") & "_" & dtmFechaFinal.Month.ToString("00") & "_" & dtmFechaFinal.Day.ToString("00") & "_" & dtmFechaFinal.Hour.ToString("00") & "_" & dtmFechaFinal.Minute.ToString("00") & "_" & dtmFechaFinal.Second.ToString("00"))
            FileClose(intFichero)

            intFichero = FreeFile()
            FileOpen(intFichero, strFicheroDatosDAT, OpenMode.Append)
            PrintLine(intFichero, "[/Datos]")
            FileClose(intFichero)

        Catch ex As System.Exception
            ' Closes the read stream if the failure came after it was opened, so the file is not
            ' left locked.
            If Not _fsFicheroLectura Is Nothing Then
                _fsFicheroLectura.Close()
            End If
            clsError.subAnadeMensaje(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the search-and-modification form in sequence-check mode, modal to the given owner, and
    ''' hands it this instance for the file paths. Errors recorded while building the form end the
    ''' method before the dialog appears.
    ''' </summary>
    Public Sub subComprobacionSecuencial(ByRef clsError As V15_LibClasesVB.clsError, _
                                         ByVal frmFormularioPropietario As System.Windows.Forms.Form)
        Dim fomHerramientasAnalisisDatosSecuencia As New frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion( _
                                                                         clsError, _
                                                                         Me, _
                                                                          frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gComprobarSecuencia)

        If clsError.proHayErrores = True Then
            Exit Sub
        End If

        Try
            fomHerramientasAnalisisDatosSecuencia.ShowDialog(frmFormularioPropietario)
            fomHerramientasAnalisisDatosSecuencia.Close()

        Catch ex As System.Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as subComprobacionSecuencial, with the form opened in data-search mode.
    ''' </summary>
    Public Sub subModificacionDatos(ByRef clsError As V15_LibClasesVB.clsError, _
                                    ByVal frmFormularioPropietario As System.Windows.Forms.Form)
        Dim fomHerramientasAnalisisDatosSecuencia As New frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion( _
                                                                         clsError, _
                                                                         Me, _
                                                                         frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion.enuOperaciones.gBusquedaDatos)

        If clsError.proHayErrores = True Then
            Exit Sub
        End If

        Try
            fomHerramientasAnalisisDatosSecuencia.ShowDialog(frmFormularioPropietario)
            fomHerramientasAnalisisDatosSecuencia.Close()

        Catch ex As System.Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the compaction form with this instance and again skips the dialog if building it
    ''' recorded errors.
    ''' </summary>
    Public Sub subCompactacionDatos(ByRef clsError As V15_LibClasesVB.clsError, _
                                     ByVal frmFormularioPropietario As System.Windows.Forms.Form)
        Dim fomHerramientasAnalisisDatosCompactacion As New frmHerramientasAnalisisDatosCompactarDatos(clsError, Me)

        If clsError.proHayErrores = True Then
            Exit Sub
        End If

        Try
            fomHerramientasAnalisisDatosCompactacion.ShowDialog(frmFormularioPropietario)
            fomHerramientasAnalisisDatosCompactacion.Close()

        Catch ex As System.Exception
            clsError.subAnadeMensaje(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Also passes the image collection to the Access form. Unlike the other launchers, it does not
    ''' catch a failure during ShowDialog, so the exception reaches the caller.
    ''' </summary>
    Public Sub subAccess(ByRef clsError As V15_LibClasesVB.clsError, _
                         ByVal frmFormularioPropietario As System.Windows.Forms.Form)
        Dim fomHerramientasAccess As New frmHerramientasAccess(clsError, Me, _clsImagenes)

        If clsError.proHayErrores = True Then
            Exit Sub
        Else
            fomHerramientasAccess.ShowDialog(frmFormularioPropietario)
            fomHerramientasAccess.Close()
        End If
    End Sub

#End Region

End Class
