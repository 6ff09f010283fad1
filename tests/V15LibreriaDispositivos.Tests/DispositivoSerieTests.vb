Imports System.IO
Imports System.Diagnostics
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

' Placa serie simulada (stubs/placaserie.sh) en COM9 de la carpeta de trabajo, durante las pruebas
' de la clase. Mono necesita LD_PRELOAD=stubs/bin/libptyioctl.so en el entorno de la prueba.
Public Class PlacaSerie
    Implements IDisposable

    ''' <summary>
    ''' 9 is both the port the simulated board is started on and the port number tests set on
    ''' clsDispositivoSerie.
    ''' </summary>
    Public Const CONST_PUERTO As Integer = 9
    ''' <summary>
    ''' Holds what the start script prints, used as the process id given to kill on dispose.
    ''' </summary>
    Private ReadOnly _strPid As String

    Public Sub New()
        ' Runs the script through bash with its quoted path, the current directory where the port
        ' appears, and the port number.
        _strPid = strEjecuta("bash", """" & Path.Combine(strRaiz(), "stubs", "placaserie.sh") & """ """ & Environment.CurrentDirectory & """ " & CONST_PUERTO)
    End Sub

    ' Carpeta del repositorio: la primera hacia arriba que contiene stubs/placaserie.sh
    Private Shared Function strRaiz() As String
        ' Walks up from the test binaries. If no ancestor holds the script, GetDirectoryName
        ' eventually gives Nothing and Path.Combine throws.
        Dim strCarpeta As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(strCarpeta, "stubs", "placaserie.sh"))
            strCarpeta = Path.GetDirectoryName(strCarpeta.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return strCarpeta
    End Function

    ''' <summary>
    ''' Runs a program without the shell and returns all of its standard output, trimmed.
    ''' </summary>
    Friend Shared Function strEjecuta(strPrograma As String, strArgumentos As String) As String
        Dim psi As New ProcessStartInfo(strPrograma, strArgumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using prc As Process = Process.Start(psi)
            ' Reading to the end before WaitForExit stops a child with large output from blocking
            ' on a full pipe. ReadToEnd returns only once the child closes its output.
            Dim strSalida As String = prc.StandardOutput.ReadToEnd().Trim()
            prc.WaitForExit()
            Return strSalida
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the simulated board when xUnit disposes the class fixture after the class's tests.
        strEjecuta("kill", _strPid)
    End Sub
End Class

' clsDispositivoSerie contra la placa simulada, como lo usa Hamster (007 frmPrincipal.7)
<Collection("Dispositivos")>
Public Class DispositivoSerieTests
    Implements IClassFixture(Of PlacaSerie)

    ' Carpeta nueva en la carpeta temporal
    Friend Shared Function strCarpetaNueva() As String
        ' Each caller gets an empty folder of its own under the temp path, so tests never share
        ' files.
        Dim strCarpeta As String = Path.Combine(Path.GetTempPath(), "Dispositivos_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strCarpeta)
        Return strCarpeta
    End Function

    Friend Shared Function clsAdquisicionPrueba() As clsAdquisicion
        Dim strCarpeta As String = strCarpetaNueva()
        ' All acquisition paths point into the new folder. Log level none and a fresh clsError
        ' keep the acquisition's own reports out of the tests' error objects.
        Return New clsAdquisicion(strCarpeta, strCarpeta & "\GrabacionesBuffer", strCarpeta & "\Log", strCarpeta, 6, 6, enuNivelLog.gNinguno, New clsError, Nothing)
    End Function

    Private Shared Function clsSerie(intPuerto As Integer) As clsDispositivoSerie
        ' Each board gets its own acquisition object and folder.
        Dim clsPlaca As New clsDispositivoSerie(clsAdquisicionPrueba())
        clsPlaca.proPuerto = intPuerto
        clsPlaca.proHardware = clsDispositivoSerie.enuHardware.ArduinoUnoADC10
        Return clsPlaca
    End Function

    Private Shared Sub subEjecuta(clsPlaca As clsDispositivoSerie, enuComando As clsDispositivoSerie.enuComandos, clsError As clsError)
        ' Sends the command with no data bytes. The tests read the reception properties right
        ' after subEjecutaComando, so it must return with the reply already handled.
        clsPlaca.proEmisionComando = enuComando
        clsPlaca.proEmisionNumeroDatos = 0
        clsPlaca.subEjecutaComando(clsError)
    End Sub

    <Fact>
    Public Sub Contadores_SeisContadores()
        Dim clsError As New clsError
        Dim clsPlaca As clsDispositivoSerie = clsSerie(PlacaSerie.CONST_PUERTO)

        subEjecuta(clsPlaca, clsDispositivoSerie.enuComandos.proxy_CONTADORES_LEE_VALOR, clsError)

        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(V15_LibreriaDispositivos.clsDispositivo.enuRecepcionEstados.gCorrecto, clsPlaca.proRecepcionEstado)
        Assert.Equal(clsDispositivoSerie.enuComandos.proxy_CONTADORES_LEE_VALOR, clsPlaca.proRecepcionComando)
        ' Twelve data bytes for six counters means two bytes per counter.
        Assert.Equal(12, clsPlaca.proRecepcionNumeroDatos)
        ' The board must no longer be busy once the exchange has finished.
        Assert.False(clsPlaca.proOcupado)
    End Sub

    ' Una respuesta con el CRC mal: el far end del puerto es un guion que lee la petición (4 bytes)
    ' y contesta AA 08 00 00 (el CRC correcto es A8)
    <Fact>
    Public Sub RespuestaConCRCErroneo_EstadoErrorCRC()
        Dim clsError As New clsError
        ' Port 8 keeps this test apart from the simulated board on port 9.
        Dim clsPlaca As clsDispositivoSerie = clsSerie(8)
        Dim strGuion As String = Path.Combine(strCarpetaNueva(), "respuesta.sh")
        ' The script discards the four request bytes, writes the fixed four-byte reply, then stays
        ' alive for 3 s so the port is still open while the reply is read.
        File.WriteAllText(strGuion, "head -c 4 >/dev/null; printf '\252\010\000\000'; sleep 3" & vbLf)
        ' Removes any link left from an earlier run so the wait below sees the new one.
        File.Delete("COM8")
        ' socat creates a raw pseudo-terminal without echo, links it as COM8 in the current folder
        ' and connects it to the script.
        Using prcSocat As Process = Process.Start("socat", "PTY,link=COM8,raw,echo=0 ""EXEC:sh " & strGuion & """")
            ' Waits up to 50 × 100 ms = 5 s for the link to appear.
            For intEspera As Integer = 1 To 50
                If File.Exists("COM8") Then Exit For
                Threading.Thread.Sleep(100)
            Next

            subEjecuta(clsPlaca, clsDispositivoSerie.enuComandos.proxy_CONTADORES_LEE_VALOR, clsError)

            Assert.Equal(V15_LibreriaDispositivos.clsDispositivo.enuRecepcionEstados.gErrorCRC, clsPlaca.proRecepcionEstado)
            ' The CRC mismatch is also reported through clsError, not only in the reception state.
            Assert.True(clsError.proHayErrores)
            ' Ends socat while the script is still sleeping, before Using disposes the process
            ' object.
            prcSocat.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub Instantaneo_MuestrasEnVoltiosHastaSubInstPara()
        Dim clsError As New clsError
        Dim clsPlaca As clsDispositivoSerie = clsSerie(PlacaSerie.CONST_PUERTO)
        Dim udtMuestras As New List(Of clsAdquisicion.udtDatoBuffer)
        Dim intUnidades As Integer = 0
        ' Each sample event carries its own error object, which is checked per sample, and the
        ' buffer entry is kept for the checks after stopping.
        AddHandler clsPlaca.evtInstProximoDato, Sub(s As Object, e As EventArgs, clsErrorMuestra As clsError, udtBuffer As clsAdquisicion.udtDatoBuffer)
                                                          Assert.False(clsErrorMuestra.proHayErrores, clsErrorMuestra.proTextoMensajes)
                                                          udtMuestras.Add(udtBuffer)
                                                      End Sub
        AddHandler clsPlaca.evtInstUnidadTiempo, Sub(s As Object, e As EventArgs) intUnidades += 1

        ' Canales 0 y 1, 50 muestras por segundo
        clsPlaca.proEmisionComando = clsDispositivoSerie.enuComandos.gADLeePuertoCanal
        clsPlaca.proEmisionNumeroDatos = 2
        clsPlaca.proEmisionDatos(0) = 0
        clsPlaca.proEmisionDatos(1) = 2
        clsPlaca.proInstEscalaTemporal = enuEscalaTemporal.gSegundos
        ' 50 samples per time unit, and the scale above makes the unit one second.
        clsPlaca.proInstMuestrasMaximas = 50
        ' The start millisecond comes from the library's own clock, taken just before starting.
        clsPlaca.proInstMiliSegundoInicial = modModuloGeneral.timeGetTime()
        clsPlaca.subInstInicia(clsError)
        ' Waits up to 10 s for at least five samples and one time-unit event.
        subEspera(Function() udtMuestras.Count >= 5 And intUnidades >= 1, 10000)
        clsPlaca.subInstPara(clsError)
        ' The count is taken right after stopping. Pumping messages for 300 ms more and comparing
        ' again shows no sample arrives after subInstPara.
        Dim intMuestras As Integer = udtMuestras.Count
        subEspera(Function() False, 300)

        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.True(intMuestras >= 5 And intUnidades >= 1)
        Assert.Equal(intMuestras, udtMuestras.Count)
        For intMuestra As Integer = 0 To intMuestras - 1
            ' Values are volts, so each channel must lie between 0 and 5, and sample times must
            ' never go backwards.
            Assert.InRange(udtMuestras(intMuestra).sngValores(0), 0.0F, 5.0F)
            Assert.InRange(udtMuestras(intMuestra).sngValores(1), 0.0F, 5.0F)
            If intMuestra > 0 Then Assert.True(udtMuestras(intMuestra).intTiempo >= udtMuestras(intMuestra - 1).intTiempo)
        Next
    End Sub

    ' Grabación en modo instantáneo (como 002): cabecera .BUF, datos .DAT y fin, leídos por clsRecorreBuffer
    <Fact>
    Public Sub InstantaneoGrabando_GrabacionLeidaPorRecorreBuffer()
        Dim clsError As New clsError
        Dim clsPlaca As clsDispositivoSerie = clsSerie(PlacaSerie.CONST_PUERTO)
        Dim strFichero As String = strCarpetaNueva() & "\2024_01_29_10_15_00_BufferMotor.BUF"
        Dim intMuestras As Integer = 0
        AddHandler clsPlaca.evtInstProximoDato, Sub(s As Object, e As EventArgs, clsErrorMuestra As clsError, udtBuffer As clsAdquisicion.udtDatoBuffer) intMuestras += 1

        clsPlaca.proEmisionComando = clsDispositivoSerie.enuComandos.proxy_LEE_REGISTRO_DATOS_ADC
        clsPlaca.proEmisionNumeroDatos = 0
        clsPlaca.proInstMuestrasMaximas = 50
        ' The recording file is set before recording is switched on, and both are set before
        ' subInstInicia.
        clsPlaca.proInstGrabacionFichero = strFichero
        clsPlaca.proInstGrabacionActiva = True
        clsPlaca.proInstMiliSegundoInicial = modModuloGeneral.timeGetTime()
        clsPlaca.subInstInicia(clsError)
        subEspera(Function() intMuestras >= 3, 10000)
        clsPlaca.subInstPara(clsError)

        Dim udtLeido As New clsAdquisicion.udtDatoBuffer
        ' Reserves room for 6 and 6 entries, matching the counts given to clsAdquisicionPrueba,
        ' before one record is read.
        udtLeido.subReserva(6, 6)
        ' Reading starts from the .BUF header. A 19-character end date shows that stopping wrote
        ' the end of the recording.
        Dim clsRecorre As New clsRecorreBuffer(strFichero, clsError, Nothing)
        clsRecorre.subLeeDatoBuffer(clsError, udtLeido)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(6, clsRecorre.proNumeroEntradasAnalogicas)
        Assert.Equal(19, clsRecorre.proFechaFinGrabacion.Length)
        ' Index 5 is the sixth analogue input, which must also be a voltage between 0 and 5.
        Assert.InRange(udtLeido.sngValores(5), 0.0F, 5.0F)
        clsRecorre.subLibera()
    End Sub

    ' Deja correr los timers (bucle de mensajes) hasta que se cumple la condición o pasa el tiempo
    Friend Shared Sub subEspera(fnCondicion As Func(Of Boolean), intMilisegundos As Integer)
        ' The deadline uses the wall clock. Or evaluates both sides, so the condition runs on
        ' every pass.
        Dim dtmFin As Date = Now.AddMilliseconds(intMilisegundos)
        Do Until fnCondicion() Or Now > dtmFin
            ' DoEvents lets the form timers that drive acquisition fire on this thread, and the
            ' short sleep keeps the loop from spinning.
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub
End Class
