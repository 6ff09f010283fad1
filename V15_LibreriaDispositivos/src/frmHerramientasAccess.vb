' Converts a recording between a buffer recording (a header file ending in .BUF and a data file
' ending in .DAT in the data directory) and an Access .mdb database opened through ADODB and the
' Jet OLE DB provider. The user first picks a source: cmdFicheroDatos picks a recording and cmdBD
' picks a database. Either pick stores the directory and file name in the shared
' _clsHerramientasFicheroDatos, fills the text boxes and enables cmdEjecutar. cmdEjecutar then
' runs subGrabacionAccess or subAccessGrabacion, depending on the selected tab. Changing tab
' disables cmdEjecutar again, so a source must be picked after every tab change. Both directions
' rely on the same table naming (recording name plus _DAT or _BUF) and the same column names.
Imports ADODB
Imports System.IO
Imports V15_LibClasesVB

Public Class frmHerramientasAccess
    Inherits System.Windows.Forms.Form

    'Versión componente
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"


    'Para depuración
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHerAcc"
    ''' <summary>
    ''' Caption passed to frmError when a conversion started from cmdEjecutar reports errors.
    ''' </summary>
    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error de conversión"
    ''' <summary>
    ''' Caption passed to frmError when cmdBD fails to open the chosen database or read its
    ''' GRABACIONES table.
    ''' </summary>
    Protected Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al abrir la BD"

    ' Extensión del nombre del fichero temporal
    Private Const CONST_EXTENSION_FICHERO_TEMPORAL As String = "_TMP_ACC"

    ' Plantilla de Base de datos de contención de las grabaciones
    Private Const CONST_BD_PLANTILLA As String = "ContenedorGrabacionesBuffer.mdb"
    ''' <summary>
    ''' Appended to the destination database name and also stripped from the chosen file name in
    ''' cmdBD_Click.
    ''' </summary>
    Private Const CONST_BD_EXTENSION As String = ".mdb"


    ''' <summary>
    ''' Shared with the caller; holds the data and template directories and the current .BUF file
    ''' name, which the pickers overwrite and both conversions read.
    ''' </summary>
    Private _clsHerramientasFicheroDatos As clsHerramientasFicheroDatos
    ''' <summary>
    ''' Opened by each conversion and by cmdBD_Click, then closed again before they return.
    ''' </summary>
    Private _cnxConexion As ADODB.Connection
    Private _clsRecordset As Recordset
    ''' <summary>
    ''' Set only by subGrabacionAccess; it reads the recording header and then walks its samples in
    ''' order.
    ''' </summary>
    Private _clsRecorreBuffer As clsRecorreBuffer
    ''' <summary>
    ''' Supplies the tab icons and is passed on to the recording reader and the picker dialog.
    ''' </summary>
    Private _clsImagenes As V15_LibClasesVB.clsImagenes

    'Constructor del componente (sustituye al New del formulario).
    Public Sub New(ByRef clsError As V15_LibClasesVB.clsError, ByVal clsHerramientasFicheroDatos As clsHerramientasFicheroDatos, ByRef clsImagenes As V15_LibClasesVB.clsImagenes)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'En el caso de tener que pasar algún parámetro al formulario desde fuera del
        'ensamblado, puede hacerse despúes de la llamada a InitializeComponent
        'o dentro de la subrutina pricipal de inicialización,
        subInvocacionDespuesConstructor(clsError, clsHerramientasFicheroDatos, clsImagenes)

    End Sub

    ''' <summary>
    ''' Stores the helpers and gives each tab its icon; cmdEjecutar starts disabled so that nothing
    ''' runs until a source has been picked.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As V15_LibClasesVB.clsError, ByVal clsHerramientasFicheroDatos As clsHerramientasFicheroDatos, ByRef clsImagenes As V15_LibClasesVB.clsImagenes)

        _clsHerramientasFicheroDatos = clsHerramientasFicheroDatos
        _clsImagenes = clsImagenes

        ' Imagenes
        Me.tabControl.ImageList = clsImagenes.proListaImagenes16
        Me.tabGrabacionAccess.ImageIndex = CInt(clsImagenes.enuIconos16.gDispGrabacion)
        Me.tabAccessGrabacion.ImageIndex = CInt(clsImagenes.enuIconos16.gAccess)

        Me.cmdEjecutar.Enabled = False

    End Sub

    ''' <summary>
    ''' Recording to Access: copies the template database, creates a _DAT table sized to the
    ''' recording's channels, inserts one row per sample and, only when no error was recorded, adds
    ''' the _BUF header table and a GRABACIONES row.
    ''' </summary>
    Private Sub subGrabacionAccess(ByRef clsError As V15_LibClasesVB.clsError)

        Dim numeroLineasFichero As Long
        Dim linea As String
        Dim uDatoBuffer As New clsAdquisicion.udtDatoBuffer
        Dim iuMensaje As V15_LibClasesVB.frmMensaje
        Dim lngIndice As Integer
        Dim lngContador As Long
        Dim intFichero As Integer

        ' txtOrigenGrabacion is filled only by cmdFicheroDatos_Click, so an empty box means no
        ' recording was picked.
        If txtOrigenGrabacion.Text = "" Then
            clsError.subAnadeMensaje("Debe seleccionar una grabación")
            Exit Sub
        End If

        ' Controls stay locked while the loop runs because Application.DoEvents lets the form
        ' process clicks during the conversion.
        pgbActividad.Visible = True
        lblActividad.Visible = True
        lblActividad.Text = ""
        Me.txtDestinoDB.Enabled = False
        Me.cmdEjecutar.Enabled = False
        Me.cmdFicheroDatos.Enabled = False
        Me.tabControl.Enabled = False

        Try

            pgbActividad.Value = 0

            intFichero = FreeFile()

            ' Contamos el número de líneas del fichero
            FileOpen(intFichero, _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtOrigenGrabacion.Text & ".DAT", OpenMode.Input)

            ' This first pass only counts lines, so the progress bar's maximum can be set before
            ' any sample is written; every line of the .DAT file is counted.
            While Not EOF(intFichero)

                ' Leemos una línea del fichero
                linea = LineInput(intFichero)
                Application.DoEvents()

                ' Tenemos una línea más
                numeroLineasFichero = numeroLineasFichero + 1

            End While

            FileClose(intFichero)

            ' Pasamos los datos al progreso
            pgbActividad.Maximum = CInt(numeroLineasFichero)
            pgbActividad.Minimum = 0

            ' Cargamos los datos de la cabecera del fichero de datos, el nombre de los canales, ...
            _clsRecorreBuffer = New clsRecorreBuffer(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero, clsError, _clsImagenes)

            ' Dimensionamos el buffer de datos
            uDatoBuffer.subReserva(_clsRecorreBuffer.proNumeroEntradasAnalogicas, _clsRecorreBuffer.proNumeroEntradasDigitales)

            ' Verificamos si existe la Base de Datos Access
            If File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtDestinoDB.Text & CONST_BD_EXTENSION) Then
                ' An existing database with the destination name is deleted, so each run starts
                ' from a fresh copy of the template.
                File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtDestinoDB.Text & CONST_BD_EXTENSION)
            End If

            ' Copiamos la BD de Access de contención
            File.Copy(_clsHerramientasFicheroDatos.proDirectorioPlantillas & "\" & CONST_BD_PLANTILLA, _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtDestinoDB.Text & CONST_BD_EXTENSION)
            ' Resets attributes such as read-only that the copy may carry over from the template,
            ' so Jet can write to the file.
            File.SetAttributes(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtDestinoDB.Text & CONST_BD_EXTENSION, FileAttributes.Normal)

            ' Creamos la tabla que almacenara los datos de cabecera
            linea = "CREATE TABLE " & _clsRecorreBuffer.proFechaInicioGrabacion & ".DAT".Replace(".", "_") & " ("
            linea = linea & " REGISTRO integer "

            ' Demand mode stores a timestamp per sample; every other mode stores an integer
            ' millisecond time.
            If _clsRecorreBuffer.proModo = clsAdquisicion.enuModo.gDemanda Then
                linea = linea & ",FECHA date "
            Else
                linea = linea & ",MILISEGUNDO integer "
            End If

            ' Canales analógicos
            For lngIndice = 0 To _clsRecorreBuffer.proNumeroEntradasAnalogicas - 1
                linea = linea & ",CANALAD" & lngIndice.ToString("00") & " float  "
            Next

            ' Canales digitales
            For lngIndice = 0 To _clsRecorreBuffer.proNumeroEntradasDigitales - 1
                linea = linea & ",ENTRADASI" & lngIndice.ToString("00") & " integer  "
            Next

            linea = linea & ")"

            ' Conectamos con la BD Access
            _cnxConexion = New ADODB.Connection
            _cnxConexion.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtDestinoDB.Text & ".mdb;Persist Security Info=False")
            ' A timeout of 900 seconds covers long statements on large tables.
            _cnxConexion.CommandTimeout = 900

            ' Creamos la tabla
            _cnxConexion.Execute(linea)

            ' Instantaneous mode is positioned on sample 0. Other modes move to the start of the
            ' file and then advance once, so the first read gets a sample.
            If _clsRecorreBuffer.proModo = clsAdquisicion.enuModo.gInstantaneo Then
                _clsRecorreBuffer.enuInstFijaMuestraInicial(0, clsError)
            Else
                _clsRecorreBuffer.enuDemaFijaIniciofichero(clsError)
                _clsRecorreBuffer.enuMuestraSiguiente(clsError)
            End If

            ' lngContador becomes the REGISTRO value, starting at 0. subAccessGrabacion later
            ' orders by this column to restore the sample order.
            lngContador = 0
            Do

                ' Leemos el elemento del buffer
                _clsRecorreBuffer.subLeeDatoBuffer(clsError, uDatoBuffer)

                ' Insertamos los datos de cabecera
                linea = "INSERT INTO " & _clsRecorreBuffer.proFechaInicioGrabacion & ".DAT".Replace(".", "_") & " VALUES ( "
                ' Each INSERT lists its values in the column order created above: register, time,
                ' then the analog and then the digital channels.
                linea = linea & lngContador.ToString()

                If _clsRecorreBuffer.proModo = clsAdquisicion.enuModo.gInstantaneo Then
                    linea = linea & "," & uDatoBuffer.intTiempo
                Else
                    ' The demand-mode timestamp is written as a quoted day/month/year literal.
                    linea = linea & ",'" & uDatoBuffer.dtmFecha.ToString("dd/MM/yyyy HH:mm:ss") & "'"
                End If

                ' Canales analógicos
                For lngIndice = 0 To _clsRecorreBuffer.proNumeroEntradasAnalogicas - 1
                    ' Any comma in the number is turned into a period, so a culture that writes
                    ' decimal commas still produces a valid SQL number, for example 3,5 becomes
                    ' 3.5.
                    linea = linea & ", " & uDatoBuffer.sngValores(lngIndice).ToString().Replace(",", ".")
                Next

                ' Canales digitales
                For lngIndice = 0 To _clsRecorreBuffer.proNumeroEntradasDigitales - 1
                    linea = linea & ", " & uDatoBuffer.shtValores(lngIndice).ToString()
                Next

                linea = linea & ")"
                _cnxConexion.Execute(linea)

                ' Salir si se detecta algún error
                If clsError.proHayErrores Then
                    Exit Do
                End If

                ' Otra muestra de progreso
                pgbActividad.PerformStep()

                ' Visualizamos el progreso en tanto por ciento
                lblActividad.Text = ((pgbActividad.Value / pgbActividad.Maximum) * 100).ToString("0") & "%"

                Application.DoEvents()

                ' Estado de final de bucle
                If _clsRecorreBuffer.enuMuestraSiguiente(clsError) = clsRecorreBuffer.enuEstadoLectura.gFinBuffer Then
                    Exit Do
                End If

                lngContador = lngContador + 1

            Loop

            pgbActividad.Visible = False
            lblActividad.Visible = False

            ' The header table and the GRABACIONES entry are written only on success, and they are
            ' what subAccessGrabacion and cmdBD_Click read back.
            If Not clsError.proHayErrores Then

                iuMensaje = New frmMensaje("Atención", "Proceso finalizado con éxito", frmMensaje.enuTiposMensajes.gAceptar)
                iuMensaje.ShowDialog(Me)

                ' Creamos el fichero de cabeceras si no termina el proceso con error
                linea = "CREATE TABLE " & _clsRecorreBuffer.proFechaInicioGrabacion & ".BUF".Replace(".", "_") & " ("
                linea = linea & "Modo integer, "
                linea = linea & "[Versión Buffer] varchar(30), "
                linea = linea & "Fecha date, "
                linea = linea & "Escala integer, "
                linea = linea & "[Número Muestras Escala] integer, "
                linea = linea & "[Número Entradas Analógicas] integer, "
                linea = linea & "[Número Entradas Digitales] integer, "
                linea = linea & "[Fin Grabación] date" & ") "
                _cnxConexion.Execute(linea)

                ' Insertamos los datos de cabecera
                linea = "INSERT INTO " & _clsRecorreBuffer.proFechaInicioGrabacion & ".BUF".Replace(".", "_") & " VALUES ("
                ' Values follow the CREATE order above; the version is written as a fixed text and
                ' the dates use the same day/month/year format as the samples.
                linea = linea & CInt(_clsRecorreBuffer.proModo).ToString() & ","
                linea = linea & "'Motor Buffer 1.0',"
                linea = linea & "'" & _clsRecorreBuffer.proFechaInicioGrabaciondtm.ToString("dd/MM/yyyy HH:mm:ss") & "',"
                linea = linea & CInt(_clsRecorreBuffer.proEscalaTemporal).ToString() & ","
                linea = linea & _clsRecorreBuffer.proNumeroMuestras.ToString() & ","
                linea = linea & _clsRecorreBuffer.proNumeroEntradasAnalogicas.ToString() & ","
                linea = linea & _clsRecorreBuffer.proNumeroEntradasDigitales.ToString() & ","
                linea = linea & "'" & _clsRecorreBuffer.proFechaFinGrabaciondtm.ToString("dd/MM/yyyy HH:mm:ss") & "')"
                _cnxConexion.Execute(linea)

                ' Introducimos el valor de la grabación
                linea = "INSERT INTO GRABACIONES VALUES ('" & _clsRecorreBuffer.proFechaInicioGrabacion.Replace("'", "''") & "')"
                _cnxConexion.Execute(linea)


            End If

        Catch Exc As Exception

            ' Hides the progress controls on any exception; the exception is recorded in clsError,
            ' and cmdEjecutar_Click shows it.
            pgbActividad.Visible = False
            lblActividad.Visible = False

            clsError.subAnadeMensaje(Exc)

        End Try

        ' Runs after both success and failure, so the form is always unlocked again.
        Me.txtDestinoDB.Enabled = True
        Me.cmdEjecutar.Enabled = True
        Me.cmdFicheroDatos.Enabled = True
        Me.tabControl.Enabled = True

        ' The connection may be Nothing, or still closed if it failed to open, so it is closed
        ' only when it is open.
        If Not IsNothing(_cnxConexion) AndAlso _cnxConexion.State <> ADODB.ObjectStateEnum.adStateClosed Then _cnxConexion.Close()
        If Not IsNothing(_clsRecorreBuffer) Then _clsRecorreBuffer.subLibera()
        uDatoBuffer.subLibera()

    End Sub

    ''' <summary>
    ''' Access to recording: reads the recording name from GRABACIONES, the header from its _BUF
    ''' table and the samples from its _DAT table, then writes a new .DAT data file and a .BUF
    ''' header file named after txtDestinoGrabacion.
    ''' </summary>
    Private Sub subAccessGrabacion(ByRef clsError As V15_LibClasesVB.clsError)

        Dim clsRecordset As New ADODB.Recordset

        Dim intIndice As Integer
        Dim intFichero As Integer
        Dim modoEntrada As clsAdquisicion.enuModo
        Dim _strVersionBuffer As String = ""
        Dim fechaE As Date
        Dim fechaS As Date
        Dim escala As V15_LibClasesVB.enuEscalaTemporal
        Dim numeroMuestrasEscalaEntrada As Integer
        Dim numeroEntradasAnalogicas As Integer
        Dim numeroEntradasDigitales As Integer
        Dim uDatoBuffer As New clsAdquisicion.udtDatoBuffer
        Dim clsRecorreBuffer As New clsRecorreBuffer
        Dim strGrabacion As String

        ' txtOrigenBD is filled only after the cmdBD dialog is confirmed.
        If txtOrigenBD.Text = "" Then
            clsError.subAnadeMensaje("Debe seleccionar una base de datos")
            Exit Sub
        End If

        pgbActividad.Visible = True
        lblActividad.Visible = True
        lblActividad.Text = ""
        cmdEjecutar.Enabled = False
        txtOrigenBD.Enabled = False
        txtDestinoGrabacion.Enabled = False
        tabControl.Enabled = False

        Try

            'Especificamos el destino del buffer
            _clsHerramientasFicheroDatos.proFichero = txtDestinoGrabacion.Text & ".BUF"


            _cnxConexion = New ADODB.Connection
            _cnxConexion.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtOrigenBD.Text & ".mdb;Persist Security Info=False")
            _cnxConexion.CommandTimeout = 900

            clsRecordset.Open("SELECT * FROM GRABACIONES", _cnxConexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' The stored recording name is the table prefix; the text box keeps the chosen output
            ' name, so a second run writes there again.
            strGrabacion = clsRecordset.Fields(0).Value
            clsRecordset.Close()

            ' Contamos el número de ciclos
            pgbActividad.Value = 0
            ' The row count of the data table becomes the progress maximum, so the bar fills once
            ' per row read.
            clsRecordset.Open("SELECT count(*) FROM " & strGrabacion & ".DAT".Replace(".", "_"), _cnxConexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            ' Pasamos los datos al progreso
            pgbActividad.Maximum = CInt(clsRecordset.Fields(0).Value)
            pgbActividad.Minimum = 0
            clsRecordset.Close()

            ' Abrimos la tabla buffer
            clsRecordset.Open("SELECT * FROM " & strGrabacion & ".BUF".Replace(".", "_"), _cnxConexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Header columns are read by the same names subGrabacionAccess created; the channel
            ' counts size the buffer and drive the column loops below.
            modoEntrada = clsRecordset.Fields("Modo").Value
            _strVersionBuffer = clsRecordset.Fields("Versión Buffer").Value
            fechaE = clsRecordset.Fields("Fecha").Value
            escala = clsRecordset.Fields("Escala").Value
            numeroMuestrasEscalaEntrada = clsRecordset.Fields("Número Muestras Escala").Value
            numeroEntradasAnalogicas = clsRecordset.Fields("Número Entradas Analógicas").Value
            numeroEntradasDigitales = clsRecordset.Fields("Número Entradas Digitales").Value
            fechaS = clsRecordset.Fields("Fin Grabación").Value
            clsRecordset.Close()

            ' Dimensionamos el buffer de datos
            uDatoBuffer.subReserva(numeroEntradasAnalogicas, numeroEntradasDigitales)

            ' Abrimos el fichero de datos
            intFichero = FreeFile()
            ' The output data file starts with a [Datos] line and ends with a [/Datos] line, and
            ' each sample is written as one line in between.
            FileOpen(intFichero, _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"), OpenMode.Output)
            PrintLine(intFichero, "[Datos]")

            ' Abrimos la tabla de datos
            clsRecordset.Open("SELECT * FROM " & strGrabacion & ".DAT".Replace(".", "_") & " ORDER BY REGISTRO", _cnxConexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            ' EOF is tested only after MoveNext, so the body runs once before any test; the data
            ' table needs at least one row.
            Do

                ' Datos de la cabecera
                If modoEntrada = clsAdquisicion.enuModo.gDemanda Then
                    uDatoBuffer.dtmFecha = clsRecordset.Fields("FECHA").Value
                Else
                    uDatoBuffer.intTiempo = clsRecordset.Fields("MILISEGUNDO").Value
                End If

                ' Canales analógicos
                For intIndice = 0 To numeroEntradasAnalogicas - 1
                    uDatoBuffer.sngValores(intIndice) = clsRecordset.Fields("CANALAD" & intIndice.ToString("00")).Value
                Next

                ' Canales digitales
                For intIndice = 0 To numeroEntradasDigitales - 1
                    uDatoBuffer.shtValores(intIndice) = clsRecordset.Fields("ENTRADASI" & intIndice.ToString("00")).Value
                Next

                ' Escribimos el ciclo en fichero
                PrintLine(intFichero, clsRecorreBuffer.strEscribeDatoBufferCadena(clsError, uDatoBuffer, modoEntrada))

                clsRecordset.MoveNext()

                ' Otra muestra de progreso
                pgbActividad.PerformStep()

                ' Visualizamos el progreso en tanto por ciento
                lblActividad.Text = ((pgbActividad.Value / pgbActividad.Maximum) * 100).ToString("0") & "%"

                Application.DoEvents()

            Loop Until clsRecordset.EOF

            PrintLine(intFichero, "[/Datos]")
            FileClose(intFichero)

            ' Abrimos el fichero de cabecera
            intFichero = FreeFile()
            ' The header file is written after the data, in key=value lines under [General] and
            ' [Datos Finales]. Dates are written as year_month_day_hour_minute_second with
            ' zero-padded parts.
            FileOpen(intFichero, _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero, OpenMode.Output)
            PrintLine(intFichero, "[General]")
            PrintLine(intFichero, "Modo=" & CInt(modoEntrada).ToString())
            PrintLine(intFichero, "Versión Buffer=" & _strVersionBuffer)
            PrintLine(intFichero, "Fecha=" & fechaE.Year.ToString("0000") & "_" & fechaE.Month.ToString("00") & "_" & fechaE.Day.ToString("00") & "_" & fechaE.Hour.ToString("00") & "_" & fechaE.Minute.ToString("00") & "_" & fechaE.Second.ToString("00"))
            PrintLine(intFichero, "Escala=" & CInt(escala).ToString())
            PrintLine(intFichero, "Número Muestras Escala=" & numeroMuestrasEscalaEntrada.ToString())
            PrintLine(intFichero, "Número Entradas Analógicas=" & numeroEntradasAnalogicas.ToString())
            PrintLine(intFichero, "Número Entradas Digitales=" & numeroEntradasDigitales.ToString())
            PrintLine(intFichero, "")
            PrintLine(intFichero, "[Datos Finales]")
            PrintLine(intFichero, "Fin Grabación=" & fechaS.Year.ToString("0000") & "_" & fechaS.Month.ToString("00") & "_" & fechaS.Day.ToString("00") & "_" & fechaS.Hour.ToString("00") & "_" & fechaS.Minute.ToString("00") & "_" & fechaS.Second.ToString("00"))
            FileClose(intFichero)

            clsRecordset.Close()
            _cnxConexion.Close()

            uDatoBuffer.subLibera()

            ' If any error was recorded, both output files are deleted, so a partial recording is
            ' not left behind.
            If clsError.proHayErrores Then

                ' Eliminamos los ficheros Buffer y DAT puesto que no ha terminado con éxito
                If File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero) Then
                    File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero)
                End If

                If File.Exists(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT")) Then
                    File.Delete(_clsHerramientasFicheroDatos.proDirectorioDatos & "\" & _clsHerramientasFicheroDatos.proFichero.Replace(".BUF", ".DAT"))
                End If

            Else

                pgbActividad.Visible = False
                lblActividad.Visible = False
                Dim iuMensaje As New frmMensaje("Atención", "Proceso finalizado con éxito", frmMensaje.enuTiposMensajes.gAceptar)
                iuMensaje.ShowDialog(Me)

            End If

        Catch Exc As Exception

            clsError.subAnadeMensaje(Exc)

        End Try

        ' Unlocks the form whether the conversion succeeded or threw.
        pgbActividad.Visible = False
        lblActividad.Visible = False
        cmdEjecutar.Enabled = True
        txtOrigenBD.Enabled = True
        txtDestinoGrabacion.Enabled = True
        tabControl.Enabled = True
        If clsRecordset.State <> ADODB.ObjectStateEnum.adStateClosed Then clsRecordset.Close()
        If Not IsNothing(_clsRecorreBuffer) Then _clsRecorreBuffer.subLibera()
        uDatoBuffer.subLibera()

    End Sub

    ''' <summary>
    ''' Each tab needs its own source, so a tab change forces a new pick before cmdEjecutar can run.
    ''' </summary>
    Private Sub tabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControl.SelectedIndexChanged

        cmdEjecutar.Enabled = False

    End Sub

    ''' <summary>
    ''' Picks a recording. On OK with a non-empty title, it points the shared helper at the chosen
    ''' directory and .BUF file and proposes a database name, for example REC1 gives REC1_TMP_ACC.
    ''' Otherwise it clears the fields and disables cmdEjecutar.
    ''' </summary>
    Private Sub cmdFicheroDatos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFicheroDatos.Click

        Dim iClsError As New V15_LibClasesVB.clsError


        Dim frmRecorreBuffer As New frmRecorreBufferGrabaciones(frmRecorreBufferGrabaciones.enuTipoVentana.gSeleccion, _clsHerramientasFicheroDatos.proDirectorioDatos, iClsError, _clsImagenes)

        If frmRecorreBuffer.ShowDialog() = DialogResult.OK And frmRecorreBuffer.proTitulo <> "" Then

            _clsHerramientasFicheroDatos.proDirectorioDatos = frmRecorreBuffer.proUbicacion
            _clsHerramientasFicheroDatos.proFichero = frmRecorreBuffer.proNombreFichero & ".BUF"

            txtOrigenGrabacion.Text = frmRecorreBuffer.proNombreFichero
            txtDestinoDB.Text = frmRecorreBuffer.proNombreFichero & CONST_EXTENSION_FICHERO_TEMPORAL
            Me.cmdEjecutar.Enabled = True

        Else

            txtOrigenGrabacion.Text = ""
            txtDestinoDB.Text = ""
            Me.cmdEjecutar.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Picks a database, derives its directory and base name, and proposes the output recording
    ''' name from the first field of GRABACIONES plus _TMP_ACC.
    ''' </summary>
    Private Sub cmdBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBD.Click

        Dim dgFichero As New OpenFileDialog
        Dim clsRecordset As New Recordset
        Dim clsError As New V15_LibClasesVB.clsError

        With dgFichero
            .Title = "Abre BD"
            .Filter = "Archivo BD (*.mdb)|*.mdb"
            .InitialDirectory = _clsHerramientasFicheroDatos.proDirectorioDatos
        End With

        If dgFichero.ShowDialog() = DialogResult.OK Then

            dgFichero.FileName = dgFichero.FileName.Replace("/", "\") 'Mono da "/" (o mezcla "\" y "/"): se separan con "\" como en el resto
            ' Splits at the last backslash, for example C:\datos\x.mdb gives the directory
            ' C:\datos and then the name x.
            _clsHerramientasFicheroDatos.proDirectorioDatos = dgFichero.FileName.Substring(0, dgFichero.FileName.LastIndexOf("\"))

            Me.txtOrigenBD.Text = dgFichero.FileName.Substring(dgFichero.FileName.LastIndexOf("\") + 1).Replace(CONST_BD_EXTENSION, "")

            Try

                _cnxConexion = New ADODB.Connection
                _cnxConexion.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _clsHerramientasFicheroDatos.proDirectorioDatos & "\" & Me.txtOrigenBD.Text & ".mdb;Persist Security Info=False")
                _cnxConexion.CommandTimeout = 900

                clsRecordset.Open("SELECT * FROM GRABACIONES", _cnxConexion, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' The proposed output name is the stored recording name plus the temporary suffix.
                txtDestinoGrabacion.Text = clsRecordset.Fields(0).Value & CONST_EXTENSION_FICHERO_TEMPORAL

            Catch Exc As Exception

                clsError.subAnadeMensaje(Exc)

            End Try

            ' Runs even when the try block failed, in which case txtDestinoGrabacion keeps its
            ' previous text.
            _clsHerramientasFicheroDatos.proFichero = txtDestinoGrabacion.Text & ".BUF"
            If clsRecordset.State <> ADODB.ObjectStateEnum.adStateClosed Then clsRecordset.Close()
            ' The connection is only a check that the database can be opened; subAccessGrabacion
            ' opens its own connection.
            If _cnxConexion.State <> ADODB.ObjectStateEnum.adStateClosed Then _cnxConexion.Close()
            Me.cmdEjecutar.Enabled = True

        Else

            ' Cancelling clears the shared directory and file name as well as the text boxes.
            _clsHerramientasFicheroDatos.proDirectorioDatos = ""
            _clsHerramientasFicheroDatos.proFichero = ""

            txtOrigenBD.Text = ""
            txtDestinoGrabacion.Text = ""
            Me.cmdEjecutar.Enabled = False

        End If

        If clsError.proHayErrores Then
            Dim iuError As New V15_LibClasesVB.frmError
            iuError.enuMuestraError(CONST_ERR_2, clsError)
        End If

        dgFichero.Dispose()

    End Sub

    ''' <summary>
    ''' Tab index 0 runs recording to Access and index 1 runs Access to recording; errors from
    ''' either are shown afterwards in one frmError.
    ''' </summary>
    Private Sub cmdEjecutar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEjecutar.Click

        Dim clsError As New V15_LibClasesVB.clsError

        Select Case tabControl.SelectedIndex

            Case 0  ' Grabacion->Access

                subGrabacionAccess(clsError)

            Case 1  ' Access->Grabación

                subAccessGrabacion(clsError)

        End Select

        If clsError.proHayErrores Then
            Dim iuError As New V15_LibClasesVB.frmError
            iuError.enuMuestraError(CONST_ERR_1, clsError)
        End If

    End Sub


End Class
