Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

' clsDispositivoUSBDRV a través de 006 (clsDispositivoUSBDRVManejo) y la placa USB simulada
' (libmpusbapi.so junto a la prueba: un dispositivo vid_04d8&pid_000c)
<Collection("Dispositivos")>
Public Class DispositivoUSBTests

    <Fact>
    Public Sub RAMLibre_EscritaYLeida_DevuelveLosBytes()
        Dim clsError As New clsError
        Dim clsPlaca As New clsDispositivoUSBDRV(DispositivoSerieTests.clsAdquisicionPrueba())

        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gEscribeRAMLibre
        clsPlaca.proEmisionNumeroDatos = 16
        For k As Integer = 0 To 15
            clsPlaca.proEmisionDatos(k) = CByte((k * 37 + 5) And &HFF)
        Next
        clsPlaca.subEjecutaComando(clsError)
        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre
        clsPlaca.proEmisionNumeroDatos = 0
        clsPlaca.subEjecutaComando(clsError)

        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(32, clsPlaca.proRecepcionNumeroDatos)
        For k As Integer = 0 To 15
            Assert.Equal((k * 37 + 5) And &HFF, clsPlaca.proRecepcionDatos(2 * k) * 16 + clsPlaca.proRecepcionDatos(2 * k + 1))
        Next
    End Sub

    <Fact>
    Public Sub Medida_MuestraInstantaneaConLosValoresDeLaPlaca()
        Dim clsError As New clsError
        Dim clsPlaca As New clsDispositivoUSBDRV(DispositivoSerieTests.clsAdquisicionPrueba())
        Dim udtMuestras As New List(Of clsAdquisicion.udtDatoBuffer)
        AddHandler clsPlaca.evtInstProximoDato, Sub(s As Object, e As EventArgs, clsErrorMuestra As clsError, udtBuffer As clsAdquisicion.udtDatoBuffer)
                                                    Assert.False(clsErrorMuestra.proHayErrores, clsErrorMuestra.proTextoMensajes)
                                                    udtMuestras.Add(udtBuffer)
                                                End Sub

        ' Canales 2 a 5, como los pide la ventana de test
        clsPlaca.subInstAdd(clsError)
        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gMedida
        clsPlaca.proEmisionNumeroDatos = 3
        clsPlaca.proEmisionDatos(0) = 0
        clsPlaca.proEmisionDatos(1) = 2
        clsPlaca.proEmisionDatos(2) = 4
        clsPlaca.proInstMuestrasMaximas = 100
        clsPlaca.subInstInicia(clsError)
        DispositivoSerieTests.subEspera(Function() udtMuestras.Count >= 2, 10000)
        clsPlaca.subInstPara(clsError)

        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(clsDispositivoUSBDRV.enuComandos.gMedida, clsPlaca.proRecepcionComando)
        Assert.Equal(8, clsPlaca.proRecepcionNumeroDatos)
        ' La placa simulada da 2,5 + 2 sen(t + canal) V: tres canales seguidos de una misma muestra
        ' cumplen (v1 - 2,5) + (v3 - 2,5) = 2 cos(1) (v2 - 2,5)
        Dim sngV() As Single = udtMuestras(1).sngValores.Take(4).Select(Function(v) v - 2.5F).ToArray()
        For k As Integer = 1 To 2
            Assert.InRange(sngV(k - 1) + sngV(k + 1) - 2 * Math.Cos(1) * sngV(k), -0.02, 0.02)
        Next
    End Sub

    ' Otro VID/PID: el controlador no cuenta ningún dispositivo y la orden no se envía
    <Fact>
    Public Sub DispositivoNoConectado_EstadoApagado()
        Dim clsError As New clsError
        Dim clsPlaca As New clsDispositivoUSBDRV(DispositivoSerieTests.clsAdquisicionPrueba())

        clsPlaca.proMatchPID = "0001"
        clsPlaca.proEmisionComando = clsDispositivoUSBDRV.enuComandos.gLeeRAMLibre
        clsPlaca.subEjecutaComando(clsError)

        Assert.True(clsError.proHayErrores)
        Assert.Equal(clsDispositivo.enuRecepcionEstados.gDispositivoApagado, clsPlaca.proRecepcionEstado)
    End Sub
End Class
