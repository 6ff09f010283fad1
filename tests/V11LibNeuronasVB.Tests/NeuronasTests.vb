Imports V11_LibNeuronasVB
Imports V15_LibClasesVB

' Pruebas de los controles de 001 unidos como los une la página de simulación (frmHijoNeuronaPagina, 002)
Public Class NeuronasTests

    ' Los controles de la página: cinco generadores, cuatro sinapsis, el registro y el axón
    Private Class clsPagina
        Public frm As New Form
        Public G(5) As cntGenerador
        Public PESP1, PISP1, PESP2, PISP2 As cntSinapsis
        Public Registro As cntRegistro
        Public Axon As cntAxon
        Public dblTiempo As Double

        Public Sub New()
            Dim strIconos As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Iconos")
            For i As Integer = 1 To 5
                G(i) = New cntGenerador
                frm.Controls.Add(G(i))
                G(i).subReiniciaControl(strIconos)
                G(i).proNumeroGenerador = i
            Next
            PESP1 = fntSinapsis(1, cntSinapsis.enuSinapsisTipos.PEPS, strIconos)
            PISP1 = fntSinapsis(2, cntSinapsis.enuSinapsisTipos.PIPS, strIconos)
            PESP2 = fntSinapsis(3, cntSinapsis.enuSinapsisTipos.PEPS, strIconos)
            PISP2 = fntSinapsis(4, cntSinapsis.enuSinapsisTipos.PIPS, strIconos)
            Registro = New cntRegistro : frm.Controls.Add(Registro) : Registro.subReiniciaControl(strIconos)
            Axon = New cntAxon : frm.Controls.Add(Axon) : Axon.subReiniciaControl(strIconos)
            G(5).proPulsosNumeroSegundo = 100
            frm.Show()
        End Sub

        Private Function fntSinapsis(intNumero As Integer, enuTipo As cntSinapsis.enuSinapsisTipos, strIconos As String) As cntSinapsis
            Dim cnt As New cntSinapsis
            frm.Controls.Add(cnt)
            cnt.proTipo = enuTipo
            cnt.subReiniciaControl(strIconos)
            cnt.proNumeroSinapsis = intNumero
            Return cnt
        End Function

        ' Inicio desde gPara; sólo quedan activos los generadores indicados
        Public Sub subInicia(ParamArray intActivos() As Integer)
            dblTiempo = 0
            For i As Integer = 1 To 5 : G(i).subIniciaSimulacion() : Next
            For Each cnt In {PESP1, PESP2, PISP1, PISP2} : cnt.subIniciaSimulacion() : Next
            Registro.subIniciaSimulacion()
            Axon.subIniciaSimulacion()
            For i As Integer = 1 To 5 : G(i).proPulsosInhibeSalida = Array.IndexOf(intActivos, i) < 0 : Next
        End Sub

        ' Un tick del temporizador de la página, en su orden
        Public Sub subTick()
            For i As Integer = 1 To 5 : G(i).subProximoDato(dblTiempo) : Next
            PESP1.subProximoDato(dblTiempo, G(1).proSalidaValor)
            PISP1.subProximoDato(dblTiempo, G(2).proSalidaValor)
            PESP2.subProximoDato(dblTiempo, G(3).proSalidaValor)
            PISP2.subProximoDato(dblTiempo, G(4).proSalidaValor)
            Dim dblVm As Double = PESP1.proSalidaValorRespectoCero + PISP1.proSalidaValorRespectoCero + PESP2.proSalidaValorRespectoCero + PISP2.proSalidaValorRespectoCero + PESP1.proValorCero
            Registro.subProximoDato(dblTiempo, dblVm)
            Axon.subProximoDato(dblTiempo, dblVm, G(5).proSalidaValor)
            dblTiempo += 0.0001!
        End Sub
    End Class

    ' Tiempos (s) de los flancos de subida de una salida durante n ticks
    Private Shared Function fntFlancos(p As clsPagina, intTicks As Integer, fntSalida As Func(Of Double)) As List(Of Double)
        Dim lst As New List(Of Double)
        Dim dblAnterior As Double = 0
        For i As Integer = 1 To intTicks
            Dim dblT As Double = p.dblTiempo
            p.subTick()
            Dim dblSalida As Double = fntSalida()
            If dblSalida = 1 And dblAnterior = 0 Then lst.Add(dblT)
            dblAnterior = dblSalida
        Next
        Return lst
    End Function

    <Fact>
    Public Sub Generador_PulsosEnRafagasEInhibicion()
        Dim p As New clsPagina
        p.subInicia(1)
        Dim intAltas As Integer
        Dim lst = fntFlancos(p, 1000, Function()
                                          If p.G(1).proSalidaValor = 1 Then intAltas += 1
                                          Return p.G(1).proSalidaValor
                                      End Function)
        ' 500 pulsos/s en ráfagas de 20 ms activas y 30 ms paradas: 10 pulsos en 0-20 ms y 10 en 50-70 ms
        Assert.Equal(10, lst.FindAll(Function(t) t < 0.02).Count)
        Assert.Equal(0, lst.FindAll(Function(t) t >= 0.02 And t < 0.05).Count)
        Assert.Equal(10, lst.FindAll(Function(t) t >= 0.05 And t < 0.0705).Count)
        Assert.Equal(0, lst.FindAll(Function(t) t >= 0.0705).Count)
        ' Cada pulso dura 0,8 ms (7 u 8 muestras de 0,1 ms) y empiezan cada 2 ms dentro de la ráfaga
        Assert.InRange(intAltas, 7 * 20, 8 * 20)
        Assert.InRange(lst(1) - lst(0), 0.0019, 0.0021)
        ' Sin ráfagas los pulsos siguen cada 2 ms; la casilla "I" inhibe la salida
        p.G(1).proPulsosTiempoRafagasActivas = False
        Assert.Equal(25, fntFlancos(p, 500, Function() p.G(1).proSalidaValor).Count)
        p.G(1).proPulsosInhibeSalida = True
        Assert.Empty(fntFlancos(p, 500, Function() p.G(1).proSalidaValor))
    End Sub

    <Fact>
    Public Sub Sinapsis_CargaYDescargaSegunLaFrecuencia()
        Dim p As New clsPagina
        p.G(1).proPulsosTiempoRafagasActivas = False
        p.G(2).proPulsosTiempoRafagasActivas = False
        p.subInicia(1, 2)
        ' Sin fijar el eje X, el inicio lo deja en 0..75 como lo dibuja el reinicio
        Assert.Equal({75.0F, 75.0F, 75.0F}, {p.G(1).proEjeXUnidadFinal, p.PESP1.proEjeXUnidadFinal, p.Registro.proEjeXUnidadFinal})
        ' La carga empieza en el segundo flanco de bajada: V = -80 + A(1 - e^(-(t - t0)·600)), A = f/600·20
        Dim lstBajadas As New List(Of Double)
        Dim dblAnterior, dblT As Double
        Do While lstBajadas.Count < 2
            dblT = p.dblTiempo
            p.subTick()
            If p.G(1).proSalidaValor = 0 And dblAnterior = 1 Then lstBajadas.Add(dblT)
            dblAnterior = p.G(1).proSalidaValor
        Loop
        Dim dblA As Double = 500 / 600 * 20
        For i As Integer = 1 To 10 : p.subTick() : Next
        Dim dblEsperado As Double = -80 + dblA * (1 - Math.Exp(-(p.dblTiempo - 0.0001 - lstBajadas(1)) * 600))
        Assert.InRange(p.PESP1.proSalidaValor, dblEsperado - 0.2, dblEsperado + 0.2)
        For i As Integer = 1 To 250 : p.subTick() : Next
        Assert.InRange(p.PESP1.proSalidaValorRespectoCero, dblA - 0.05, dblA + 0.05)
        ' La inhibitoria es el reflejo de la excitatoria respecto de -80
        Assert.Equal(-p.PESP1.proSalidaValorRespectoCero, p.PISP1.proSalidaValorRespectoCero, 3)
        ' Tras el silencio descarga: V + 80 cae como e^(-t·300)
        p.G(1).proPulsosInhibeSalida = True
        p.G(2).proPulsosInhibeSalida = True
        For i As Integer = 1 To 50 : p.subTick() : Next
        Dim dblV1 As Double = p.PESP1.proSalidaValorRespectoCero
        For i As Integer = 1 To 50 : p.subTick() : Next
        Assert.Equal(Math.Exp(-0.005 * 300), p.PESP1.proSalidaValorRespectoCero / dblV1, 2)
        Assert.Equal(-p.PESP1.proSalidaValorRespectoCero, p.PISP1.proSalidaValorRespectoCero, 3)
    End Sub

    <Fact>
    Public Sub Axon_DisparaSobreElUmbralSalvoInhibido()
        Dim p As New clsPagina
        p.G(1).proPulsosTiempoRafagasActivas = False
        p.subInicia(1)
        For i As Integer = 1 To 300 : p.subTick() : Next
        ' Con Vm ≈ -63,3 mV sobre el umbral (-74 mV) dispara a f = 600·(Vm + 80)/20
        Dim dblVm As Double = p.Registro.proSalidaValor
        Dim dblPeriodo As Double = 20 / (600 * (dblVm + 80))
        Dim lst = fntFlancos(p, 500, Function() p.Axon.proSalidaValor)
        Assert.InRange((lst(lst.Count - 1) - lst(0)) / (lst.Count - 1), dblPeriodo, dblPeriodo + 0.00025)
        ' G5 activo: mientras su salida está alta el axón no dispara
        p.G(5).proPulsosInhibeSalida = False
        Dim intInhibidas, intDisparos As Integer
        For i As Integer = 1 To 500
            p.subTick()
            If p.G(5).proSalidaValor = 1 Then intInhibidas += 1 : Assert.Equal(0.0, p.Axon.proSalidaValor)
            If p.Axon.proSalidaValor = 1 Then intDisparos += 1
        Next
        Assert.True(intInhibidas > 0 And intDisparos > 0)
        ' Bajo el umbral no dispara
        p.G(5).proPulsosInhibeSalida = True
        p.Axon.proGeneralUmbralEntrada = dblVm + 3
        Assert.Empty(fntFlancos(p, 300, Function() p.Axon.proSalidaValor))
    End Sub

    ' Abre el diálogo de propiedades y lo acepta, tras editarlo, desde un temporizador del bucle modal
    Private Shared Sub subAceptaDialogo(subAbre As Action, subEdita As Action(Of Form))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms
                                     If frm.AcceptButton IsNot Nothing And frm.Visible Then
                                         tmr.Stop()
                                         subEdita(frm)
                                         CType(frm.AcceptButton, Button).PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        subAbre()
        tmr.Dispose()
    End Sub

    <Fact>
    Public Sub Propiedades_AceptarMarcaElCambioEnLaPagina()
        Dim p As New clsPagina
        Dim lstCambios As New List(Of String)
        AddHandler p.G(3).evtCambio, Sub(o, n, a) lstCambios.Add(o & "." & n & "." & a)
        AddHandler p.PISP1.evtCambio, Sub(o, n, a) lstCambios.Add(o & "." & n & "." & a)
        AddHandler p.Registro.evtCambio, Sub(o, n, a) lstCambios.Add(o & "." & n & "." & a)
        AddHandler p.Axon.evtCambio, Sub(o, n, a) lstCambios.Add(o & "." & n & "." & a)
        subAceptaDialogo(AddressOf p.G(3).subPropiedades, Sub(f) CType(f, frmGeneradorPropiedades).proPulsosNumeroSegundo = 250)
        subAceptaDialogo(AddressOf p.PISP1.subPropiedades, Sub(f) CType(f, frmSinapsisPropiedades).proConstanteMembranaBajada = 200)
        subAceptaDialogo(AddressOf p.Registro.subPropiedades, Sub(f) CType(f, frmRegistroPropiedades).proEjeXUnidadFinal = 90)
        subAceptaDialogo(AddressOf p.Axon.subPropiedades, Sub(f) CType(f, frmAxonPropiedades).proGeneralUmbralEntrada = -72)
        ' Objeto (generador 0, sinapsis 3, registro 2, axón 1), número y acción gPropiedades (1)
        Assert.Equal({"0.3.1", "3.2.1", "2.1.1", "1.1.1"}, lstCambios.ToArray())
        Assert.Equal(250, p.G(3).proPulsosNumeroSegundo)
        Assert.Equal(200.0, p.PISP1.proConstanteMembranaBajada)
        Assert.Equal(90.0F, p.Registro.proEjeXUnidadFinal)
        Assert.Equal(-72.0, p.Axon.proGeneralUmbralEntrada)
        ' Un umbral borrado vuelve al de defecto
        subAceptaDialogo(AddressOf p.Axon.subPropiedades, Sub(f) f.Controls.Find("txtUmbralEntrada", True)(0).Text = "")
        Assert.Equal(-74.0, p.Axon.proGeneralUmbralEntrada)
    End Sub

End Class
