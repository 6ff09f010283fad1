Imports V15_LibClasesC

' Temporizador de V15_LibClasesC: un Tick en modo simple, repetidos en modo repetición, en el hilo de la interfaz
Public Class TimerTests

    ' Cuenta los Ticks durante intMilisegundos atendiendo el bucle de mensajes
    Private Shared Function intTicks(enuModo As enuTimerModo, intMilisegundos As Integer) As Integer
        Dim intCuenta As Integer
        Dim intHilo As Integer = Threading.Thread.CurrentThread.ManagedThreadId
        Dim clsTimer As New clsTimer(New ComponentModel.Container)
        AddHandler clsTimer.Tick, Sub(s, e)
                                      Assert.Equal(intHilo, Threading.Thread.CurrentThread.ManagedThreadId)
                                      intCuenta += 1
                                  End Sub
        clsTimer.Mode = enuModo
        clsTimer.proRetardo = 20
        clsTimer.Start()
        Dim swReloj = Diagnostics.Stopwatch.StartNew
        Do While swReloj.ElapsedMilliseconds < intMilisegundos
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        clsTimer.Stop()
        Application.DoEvents()
        Return intCuenta
    End Function

    <Fact>
    Public Sub Timer_SimpleUnTickRepeticionVarios()
        Assert.Equal(1, intTicks(enuTimerModo.gSimple, 300))
        Assert.True(intTicks(enuTimerModo.MULTIPLE, 300) >= 3)
    End Sub

End Class
