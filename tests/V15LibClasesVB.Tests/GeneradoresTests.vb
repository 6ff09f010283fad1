Imports System.Linq
Imports V15_LibClasesVB

' Valores de los tres generadores de funciones a lo largo de sus periodos
Public Class GeneradoresTests

    Private Shared Function clsImagenes() As clsImagenes
        ' Icons come from the Iconos folder beside the test binaries, and each generator gets this
        ' image set along with its own error object.
        Return New clsImagenes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Iconos"), New clsError)
    End Function

    ''' <summary>
    ''' Each row holds a time and its expected value. Times go to sngProximoDato in row order and
    ''' are compared to three decimal places, so a table may move backwards in time.
    ''' </summary>
    Private Shared Sub subValores(clsGenerador As clsGeneradorFunciones, sngEsperados As Single(,))
        For intFila As Integer = 0 To sngEsperados.GetUpperBound(0)
            Assert.Equal(sngEsperados(intFila, 1), clsGenerador.sngProximoDato(sngEsperados(intFila, 0)), 3)
        Next
    End Sub

    ''' <summary>
    ''' The expected values show the shape: 0 before t0, A0 up to t1, a ramp to A1 at t2, A1 up to
    ''' t3, a ramp down to t4, then A0. For example, t = 7 is halfway up, 1 + (5 − 1)·0.5 = 3, and t
    ''' = 31 wraps to 11, giving 5.
    ''' </summary>
    <Fact>
    Public Sub Lineal_TrapecioYPeriodo()
        ' Por defecto: t0..t4 = 1, 5, 9, 13, 17; A0 = 1; A1 = 5; periodo 20
        subValores(New clsGeneradorFuncionesLineal(New clsError, clsImagenes()),
                   {{0.5, 0}, {3, 1}, {7, 3}, {11, 5}, {15, 3}, {18, 1}, {27, 3}, {31, 5}})
    End Sub

    ''' <summary>
    ''' Between t1 and t2 the value is A0 plus the circle height. At t = 4.5 the offset from the
    ''' centre is 1.5, giving 5 + √(9 − 2.25). At t = 16 the time wraps to 6, the top, 5 + 3.
    ''' </summary>
    <Fact>
    Public Sub Radial_Semicirculo()
        ' Por defecto: t0 = 1, t1 = 3, t2 = 9, A0 = 5, periodo 10: radio 3 centrado en t = 6
        subValores(New clsGeneradorFuncionesRadial(New clsError, clsImagenes()),
                   {{0.5, 0}, {2, 5}, {4.5, 5 + Math.Sqrt(9 - 2.25)}, {6, 8}, {9.5, 5}, {16, 8}})
    End Sub

    <Fact>
    Public Sub Senoidal_SemisenoInvertidoEnPeriodosAlternos()
        Dim clsError As New clsError
        Dim strFichero As String = IO.Path.GetTempFileName()
        Dim clsGenerador As New clsGeneradorFuncionesSenoidal(clsError, clsImagenes())

        ' Semiseno de 200 mHz (medio periodo 2,5 s) desde t1 = 3, periodo 7, alternando
        IO.File.WriteAllText(strFichero, "[Senoidal]" & vbCrLf & "t0=1" & vbCrLf & "t1=3" & vbCrLf & "Frecuencia=200" & vbCrLf &
                             "A0=5" & vbCrLf & "A1=5" & vbCrLf & "Periodo Activo=-1" & vbCrLf & "Periodo Valor=7" & vbCrLf &
                             "Invertido=0" & vbCrLf & "Invertido Alternancia=-1" & vbCrLf)
        ' The INI values replace the generator's defaults, and the file can go once it has been
        ' read.
        clsGenerador.subConfiguracionLee(clsError, strFichero, "Senoidal")
        IO.File.Delete(strFichero)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)

        clsGenerador.subIniciaGenerador()
        ' t = 3.625 is 0.625 s into the 2.5 s half sine, a phase of π/4. The second period (11.25)
        ' is inverted, giving 5 − 5 = 0, and the third (18.25) is upright at 10. t = 280002 wraps
        ' to 2, which lies between t0 and t1.
        subValores(clsGenerador, {{0.5, 0}, {2, 5}, {3.625, 5 + 5 * Math.Sin(Math.PI / 4)}, {4.25, 10}, {6, 5},
                                  {11.25, 0}, {18.25, 10}, {7, 0}, {280002, 5}})
    End Sub

    <Fact>
    Public Sub Lineal_DialogoDevuelveLosValoresAlAceptar()
        Dim clsGenerador As New clsGeneradorFuncionesLineal(New clsError, clsImagenes())
        ' The timer polls for the properties form because subPropiedades shows it modally, so the
        ' Tick runs inside the dialog's message loop.
        Dim tmrDialogo As New Timer With {.Interval = 50}
        Dim blnVista As Boolean

        ' Con el diálogo abierto: nuevo trapecio 0-2-4-6-8, A0 = 2, A1 = 10, sin periodo, y Aceptar
        AddHandler tmrDialogo.Tick, Sub()
                                        Dim frmLineal = Application.OpenForms.OfType(Of frmGeneradorFuncionesLinealPropiedades).FirstOrDefault
                                        If frmLineal Is Nothing Then Exit Sub
                                        ' Stopping the timer first makes the handler act on the
                                        ' dialog only once.
                                        tmrDialogo.Stop()
                                        frmLineal.prot4 = 8 : frmLineal.prot3 = 6 : frmLineal.prot2 = 4 : frmLineal.prot1 = 2 : frmLineal.prot0 = 0
                                        frmLineal.proA0 = 2 : frmLineal.proA1 = 10 : frmLineal.proCiclicoActivo = False
                                        blnVista = CType(frmLineal.Controls("pbFuncionGrafico"), PictureBox).Image IsNot Nothing
                                        ' Clicking Aceptar closes the dialog, so subPropiedades
                                        ' returns with the new trapezoid applied.
                                        CType(frmLineal.Controls("bAceptar"), Button).PerformClick()
                                    End Sub
        tmrDialogo.Start()
        clsGenerador.subPropiedades(New clsError)

        Assert.True(blnVista)
        ' t = 30 is past t4 with the period off, so it stays at A0 = 2 instead of wrapping.
        subValores(clsGenerador, {{1, 2}, {3, 6}, {5, 10}, {7, 6}, {30, 2}})
    End Sub

End Class
