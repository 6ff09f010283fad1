Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

' clsDispositivoUSBDRV a través de 006 (clsDispositivoUSBDRVManejo) y la placa USB simulada
' (libmpusbapi.so junto a la prueba: un dispositivo vid_04d8&pid_000c)
<Collection("Dispositivos")>
Public Class DispositivoUSBTests

    <Fact>
    Public Sub RAMLibre_EscritaYLeida_DevuelveLosBytes()
        ' A fresh error collector and a board built on the shared test acquisition from
        ' DispositivoSerieTests; the write and the read below report into the same collector, so
        ' one check at the end covers both commands.
        Dim clsError As New clsError
        Dim clsPlaca As New clsDispositivoUSBDRV(DispositivoSerieTests.clsAdquisicionPrueba())

        ' Sixteen data bytes go out with the free-RAM write command, and proEmisionNumeroDatos
        ' tells the board how many of the emission bytes to use.
        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gEscribeRAMLibre
        clsPlaca.proEmisionNumeroDatos = 16
        For k As Integer = 0 To 15
            ' The pattern gives a different byte for each position, wrapped to one byte: k = 1
            ' gives 42, and k = 7 gives 264 And 255 = 8.
            clsPlaca.proEmisionDatos(k) = CByte((k * 37 + 5) And &HFF)
        Next
        clsPlaca.subEjecutaComando(clsError)
        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre
        ' The read command sends no data, so the count is set back to zero; otherwise the sixteen
        ' bytes from the write would still be counted.
        clsPlaca.proEmisionNumeroDatos = 0
        clsPlaca.subEjecutaComando(clsError)

        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        ' The reply holds two bytes for each byte written: 16 written give 32 read back.
        Assert.Equal(32, clsPlaca.proRecepcionNumeroDatos)
        For k As Integer = 0 To 15
            ' Each byte comes back as a high half then a low half, each below 16. For k = 1, 42
            ' returns as 2 and 10, and 2 * 16 + 10 = 42.
            Assert.Equal((k * 37 + 5) And &HFF, clsPlaca.proRecepcionDatos(2 * k) * 16 + clsPlaca.proRecepcionDatos(2 * k + 1))
        Next
    End Sub

    <Fact>
    Public Sub Medida_MuestraInstantaneaConLosValoresDeLaPlaca()
        Dim clsError As New clsError
        Dim clsPlaca As New clsDispositivoUSBDRV(DispositivoSerieTests.clsAdquisicionPrueba())
        Dim udtMuestras As New List(Of clsAdquisicion.udtDatoBuffer)
        ' The handler checks each sample's own error object and keeps the buffer, so the test can
        ' read the values after the capture stops.
        AddHandler clsPlaca.evtInstProximoDato, Sub(s As Object, e As EventArgs, clsErrorMuestra As clsError, udtBuffer As clsAdquisicion.udtDatoBuffer)
                                                    Assert.False(clsErrorMuestra.proHayErrores, clsErrorMuestra.proTextoMensajes)
                                                    udtMuestras.Add(udtBuffer)
                                                End Sub

        ' Canales 2 a 5, como los pide la ventana de test
        clsPlaca.subInstAdd(clsError)
        ' gMedida with three emission bytes is the command the capture repeats; the reply checks
        ' below expect that command back with 8 data bytes.
        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gMedida
        clsPlaca.proEmisionNumeroDatos = 3
        clsPlaca.proEmisionDatos(0) = 0
        clsPlaca.proEmisionDatos(1) = 2
        clsPlaca.proEmisionDatos(2) = 4
        clsPlaca.proInstMuestrasMaximas = 100
        ' Starts the capture, lets subEspera poll until two samples have arrived (10000 is the
        ' limit passed to it), and then stops the capture.
        clsPlaca.subInstInicia(clsError)
        DispositivoSerieTests.subEspera(Function() udtMuestras.Count >= 2, 10000)
        clsPlaca.subInstPara(clsError)

        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(clsDispositivoUSBDRV.enuComandos.gMedida, clsPlaca.proRecepcionComando)
        Assert.Equal(8, clsPlaca.proRecepcionNumeroDatos)
        ' La placa simulada da 2,5 + 2 sen(t + canal) V: tres canales seguidos de una misma muestra
        ' cumplen (v1 - 2,5) + (v3 - 2,5) = 2 cos(1) (v2 - 2,5)
        Dim sngV() As Single = udtMuestras(1).sngValores.Take(4).Select(Function(v) v - 2.5F).ToArray()
        ' k = 1 checks values 0, 1, 2 and k = 2 checks values 1, 2, 3 of the second sample. From
        ' sin(a - 1) + sin(a + 1) = 2 cos(1) sin(a), the middle value is weighted by about 1.0806,
        ' and the sum must stay within 0.02 of zero.
        For k As Integer = 1 To 2
            Assert.InRange(sngV(k - 1) + sngV(k + 1) - 2 * Math.Cos(1) * sngV(k), -0.02, 0.02)
        Next
    End Sub

    ' En la ventana de test, diez canales: el gráfico no admite tantos trazos; el error vuelve y la placa no
    ' se arranca. Luego una medida (minutos, canal base 3, 3 canales, 10 M): al cerrarla el dispositivo
    ' tiene los valores instantáneos y la grabación de antes de abrirla
    <Fact>
    Public Sub VentanaTest_TrazosRechazadosNoArrancan_AlCerrarDispositivoConSusValores()
        ' A new folder is used for all four paths of the acquisition, so this test never reads
        ' files left by another one.
        Dim strCarpeta As String = DispositivoSerieTests.strCarpetaNueva()
        Dim clsPlaca As New clsDispositivoUSBDRV(New clsAdquisicion(strCarpeta, strCarpeta, strCarpeta, strCarpeta, 6, 6, enuNivelLog.gNinguno, New clsError, HerramientasTests.clsImagenesPrueba()))
        ' These instantaneous settings are in place before the window opens, and the last
        ' assertion expects them back after it closes.
        clsPlaca.proInstMuestrasMaximas = 5
        clsPlaca.proInstCanalBase = 2
        clsPlaca.proInstNumeroCanales = 4
        clsPlaca.proInstGrabacionActiva = True
        ' The window is shown so that its controls exist and can be found by name below.
        Dim frmTest As New frmDispositivoUSBDRVTest(clsPlaca, New clsError)
        frmTest.Show()
        Dim intMuestras As Integer = 0
        ' Counts every sample the board sends; it must still be zero after the rejected start.
        AddHandler clsPlaca.evtInstProximoDato, Sub(s As Object, e As EventArgs, clsErrorMuestra As clsError, udtBuffer As clsAdquisicion.udtDatoBuffer) intMuestras += 1
        ' The window's own controls are reached through CObj, so subIdFija is called late-bound
        ' without naming their type.
        CObj(frmTest.Controls.Find("cntComando", True)(0)).subIdFija(CShort(clsDispositivoUSBDRV.enuComandos.gMedida))
        CObj(frmTest.Controls.Find("cntNumeroCanales", True)(0)).subIdFija(10)
        ' clsEjecuta calls the window's private start procedure with a new error collector and
        ' hands that collector back.
        Dim clsError As clsError = HerramientasTests.clsEjecuta(frmTest, "subEjecucionInicia")
        ' A predicate that is always False turns subEspera into a plain 300 pause, which leaves
        ' time for any sample to arrive.
        DispositivoSerieTests.subEspera(Function() False, 300)
        Assert.Contains("último trazo", clsError.proTextoMensajes)
        Assert.Equal(0, intMuestras)

        ' The second run uses values the chart accepts: base channel 3, three channels, 10 samples
        ' and a minutes scale.
        CObj(frmTest.Controls.Find("cntCanalBase", True)(0)).subIdFija(3)
        CObj(frmTest.Controls.Find("cntNumeroCanales", True)(0)).subIdFija(3)
        CObj(frmTest.Controls.Find("cntMuestras", True)(0)).subIdFija(10)
        CObj(frmTest.Controls.Find("cntEscalaTemporal", True)(0)).subIdFija(enuEscalaTemporal.gMinutos)

        clsError = HerramientasTests.clsEjecuta(frmTest, "subEjecucionInicia")
        ' Starting copies the window's sample count to the board, so the board holds 10 while the
        ' window is open.
        Assert.Equal(10, clsPlaca.proInstMuestrasMaximas)
        DispositivoSerieTests.subEspera(Function() False, 300)
        ' The stop procedure adds its errors to the collector returned by the second start.
        HerramientasTests.subEjecuta(frmTest, "subEjecucionPara", clsError)
        frmTest.Close()

        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        ' These are compared as Object arrays, so the Short literals must match the types of the
        ' properties. Seconds are expected even though the window chose minutes, because closing
        ' puts back what the board had before.
        Assert.Equal(New Object() {enuEscalaTemporal.gSegundos, 5S, 2S, 4S, True}, New Object() {clsPlaca.proInstEscalaTemporal, clsPlaca.proInstMuestrasMaximas, clsPlaca.proInstCanalBase, clsPlaca.proInstNumeroCanales, clsPlaca.proInstGrabacionActiva})
    End Sub

    ' Otro VID/PID: el controlador no cuenta ningún dispositivo y la orden no se envía
    <Fact>
    Public Sub DispositivoNoConectado_EstadoApagado()
        Dim clsError As New clsError
        Dim clsPlaca As New clsDispositivoUSBDRV(DispositivoSerieTests.clsAdquisicionPrueba())

        ' A PID that no connected device has means that no device matches, so the command cannot
        ' reach a board.
        clsPlaca.proMatchPID = "0001"
        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre
        clsPlaca.subEjecutaComando(clsError)

        Assert.True(clsError.proHayErrores)
        ' The failure is reported in two ways, as an error in the collector and as the off state
        ' of the reception.
        Assert.Equal(clsDispositivo.enuRecepcionEstados.gDispositivoApagado, clsPlaca.proRecepcionEstado)
    End Sub
End Class
