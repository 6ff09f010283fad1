Imports System.Drawing
Imports System.Reflection
Imports V15_LibClasesVB

' Pruebas del motor de gráficos de 004 (clsGrafico, clsGraficoEje, clsGraficoTrazo, páginas)
Public Class GraficoTests

    ''' <summary>
    ''' Builds a chart on a new 600×400 form and returns that form through frmContenedor so the
    ''' caller can reach its panel and dispose it. The image set gets its own clsError, so a missing
    ''' icon folder cannot trip the check below.
    ''' </summary>
    Private Shared Function grfNuevo(enuTipo As clsGrafico.enuTipo, ByRef frmContenedor As Form) As clsGrafico
        Dim clsError As New clsError
        frmContenedor = New Form With {.ClientSize = New Size(600, 400)}
        Dim grf As New clsGrafico(clsError, New clsImagenes("sin-iconos", New clsError), frmContenedor, enuTipo, 0, 0, 1, 1, True)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Return grf
    End Function

    ' Invoca un manejador de ratón privado del gráfico, como lo haría su evento
    Private Shared Sub subRaton(grf As clsGrafico, strManejador As String, btnBoton As MouseButtons, intX As Integer, intY As Integer)
        ' Finds the handler by name through reflection and passes the chart itself as the sender.
        ' If a handler is renamed, GetMethod returns Nothing and the call throws.
        GetType(clsGrafico).GetMethod("_imgSuperficieGrafico_" & strManejador, BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(grf, New Object() {grf, New MouseEventArgs(btnBoton, 1, intX, intY, 0)})
    End Sub

    <Fact>
    Public Sub Pintado_TrazoDinamicoYEstaticoEnOtroSoporte()
        Dim frm As Form = Nothing
        Dim grf = grfNuevo(clsGrafico.enuTipo.gDinamico, frm)
        Dim clsError As New clsError
        Dim sngX, sngY, sngBarra As Single

        ' Filled size-9 squares leave a margin around each point, so a pixel rounded with CInt
        ' still lands inside the marker.
        grf.subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gCuadradoRelleno, Color.Red, False, 9)
        grf.subTrazoAnade(clsError, Color.Blue, clsGraficoTrazo.enuTipo.gCuadradoRelleno, Color.Blue, False, 9)
        ' The axes are painted before any value, an order every test in this class follows.
        grf.subPintaActualiza(clsError)
        ' Trace 0 goes through the dynamic path and trace 1 through the static one, and both must
        ' appear in the copy drawn on the bitmap.
        grf.subTrazoPintaValorDinamico(clsError, 0, 1.0F, 2.0F)
        grf.subTrazoPintaValorEstatico(clsError, 1, 3.5F, 4.0F)

        ' The first control on the form is the chart's surface, and its size sets the bitmap size.
        Dim pnl = frm.Controls(0)
        Using bmp As New Bitmap(pnl.Width, pnl.Height), gr = Graphics.FromImage(bmp)
            grf.subPintaOtroSoporte(clsError, gr, 0, 0, pnl.Width, pnl.Height)
            ' subTrazoValorPixel maps a trace value to pixel coordinates, and the bitmap pixel
            ' there must carry that trace's colour.
            grf.subTrazoValorPixel(clsError, 0, 1.0F, 2.0F, sngX, sngY, sngBarra)
            Assert.Equal(Color.Red.ToArgb, bmp.GetPixel(CInt(sngX), CInt(sngY)).ToArgb)
            grf.subTrazoValorPixel(clsError, 1, 3.5F, 4.0F, sngX, sngY, sngBarra)
            Assert.Equal(Color.Blue.ToArgb, bmp.GetPixel(CInt(sngX), CInt(sngY)).ToArgb)
        End Using
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub Cursor_PixelValorPixelEnEjeNumericoYDeFecha()
        Dim frm As Form = Nothing
        Dim grf = grfNuevo(clsGrafico.enuTipo.gEstatico, frm)
        Dim clsError As New clsError
        Dim sngX, sngY, sngPixelX, sngPixelY, sngBarra As Single
        Dim intX, intY As Integer
        Dim dtmX As Date

        grf.subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gLinea, Color.Red)
        grf.proCursorActivo = True
        grf.subPintaActualiza(clsError)
        grf.subTrazoValorPixel(clsError, 0, 2.0F, 3.0F, sngPixelX, sngPixelY, sngBarra)
        ' Moving 7 px right and 5 px up from the value (2, 3) puts the cursor where there is no
        ' sample.
        intX = CInt(sngPixelX) + 7
        intY = CInt(sngPixelY) - 5

        ' Eje numérico
        subRaton(grf, "MouseMove", MouseButtons.None, intX, intY)
        ' Converting the cursor value back to pixels must land within 0.05 px of the mouse
        ' position, a round trip through both conversions.
        grf.subCursorValor(clsError, sngX, sngY)
        grf.subTrazoValorPixel(clsError, 0, sngX, sngY, sngPixelX, sngPixelY, sngBarra)
        Assert.InRange(sngPixelX, intX - 0.05F, intX + 0.05F)
        Assert.InRange(sngPixelY, intY - 0.05F, intY + 0.05F)

        ' Eje X de fechas: cinco días desde el 1 de marzo
        grf.proEjeEscalaTipo(clsGrafico.enuGrupoEjes.gEjesX, 0) = clsGraficoEje.enuEscalaTipo.gFechaLarga
        grf.proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesX, 0) = New Date(2024, 3, 1)
        grf.subPintaActualiza(clsError)
        subRaton(grf, "MouseMove", MouseButtons.None, intX, intY)
        grf.subCursorValor(clsError, dtmX, sngY)
        Assert.InRange(dtmX, New Date(2024, 3, 2), New Date(2024, 3, 4))
        ' The Date overload must map that date back to the same X pixel.
        grf.subTrazoValorPixel(clsError, 0, dtmX, sngY, sngPixelX, sngPixelY, sngBarra)
        Assert.InRange(sngPixelX, intX - 0.05F, intX + 0.05F)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub Zoom_UnNivelAplicadoYDeshecho()
        Dim frm As Form = Nothing
        Dim grf = grfNuevo(clsGrafico.enuTipo.gEstatico, frm)
        Dim clsError As New clsError
        Dim sngX1, sngY1, sngX2, sngY2, sngBarra As Single

        grf.subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gLinea, Color.Red)
        grf.proZoomActivo = True
        grf.subPintaActualiza(clsError)
        grf.subTrazoValorPixel(clsError, 0, 1.0F, 4.0F, sngX1, sngY1, sngBarra)
        ' (1, 4) and (3, 2) become the top-left and bottom-right corners of the dragged frame,
        ' because Y grows upward on screen.
        grf.subTrazoValorPixel(clsError, 0, 3.0F, 2.0F, sngX2, sngY2, sngBarra)

        ' Marco arrastrado de (1, 4) a (3, 2): los ejes pasan a 1..3 y 2..4
        subRaton(grf, "MouseDown", MouseButtons.Left, CInt(sngX1), CInt(sngY1))
        ' A left drag from top-left to bottom-right applies one zoom level. The 0.05-unit
        ' tolerance absorbs the rounding of the corner pixels.
        subRaton(grf, "MouseUp", MouseButtons.Left, CInt(sngX2), CInt(sngY2))
        Assert.InRange(grf.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX, 0), 0.95F, 1.05F)
        Assert.InRange(grf.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX, 0), 2.95F, 3.05F)
        Assert.InRange(grf.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0), 1.95F, 2.05F)
        Assert.InRange(grf.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0), 3.95F, 4.05F)

        ' El botón derecho deshace el nivel
        subRaton(grf, "MouseDown", MouseButtons.Right, CInt(sngX1), CInt(sngY1))
        ' Both default axes run from 0 to 5, so undoing the zoom restores exactly these values.
        Assert.Equal(0.0F, grf.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesX, 0))
        Assert.Equal(5.0F, grf.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX, 0))
        Assert.Equal(0.0F, grf.proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0))
        Assert.Equal(5.0F, grf.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesY, 0))

        ' Un arrastre hacia arriba y a la izquierda se descarta y el marco deja de seguir al ratón
        subRaton(grf, "MouseDown", MouseButtons.Left, CInt(sngX2), CInt(sngY2))
        ' Releasing above and to the left of the press point leaves the axes unchanged.
        subRaton(grf, "MouseUp", MouseButtons.Left, CInt(sngX1), CInt(sngY1))
        subRaton(grf, "MouseMove", MouseButtons.None, CInt(sngX2) + 20, CInt(sngY2) + 20)
        ' Reads the private marquee path by reflection. Zero points means the frame was cleared
        ' and the later mouse move did not draw it again. If the field is renamed, GetField
        ' returns Nothing.
        Assert.Equal(0, CType(GetType(clsGrafico).GetField("_gpZoomMarco", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grf), Drawing2D.GraphicsPath).PointCount)
        Assert.Equal(5.0F, grf.proEjeUnidadesUnidadFinal(clsGrafico.enuGrupoEjes.gEjesX, 0))
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DoublePlot_CadaDiaEnSuFilaYEnLaMitadDerechaDeLaAnterior()
        Dim frm As Form = Nothing
        Dim grf = grfNuevo(clsGrafico.enuTipo.gDoublePlotEstatico, frm)
        Dim clsError As New clsError
        Dim intIzquierda, intDerecha, intYIzquierda, intYDerecha As Integer

        grf.proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Date(2024, 3, 1)
        grf.subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gCuadradoRelleno, Color.Red, False, 7)
        grf.subPintaActualiza(clsError)
        ' Un valor el segundo día a las 12:00
        grf.subTrazoPintaValorEstatico(clsError, 0, New Date(2024, 3, 2, 12, 0, 0), 0.5F)
        ' The bitmap has the form's client size, so the copy is drawn at the same scale as on
        ' screen.
        Using bmp As New Bitmap(600, 400), gr = Graphics.FromImage(bmp)
            grf.subPintaOtroSoporte(clsError, gr, 0, 0, 600, 400)
            ' Scans every pixel for the trace colour and splits hits at x = 330. Because x is the
            ' outer loop, each Y variable keeps the lowest hit in the right-most column of its
            ' copy.
            For intX = 0 To 599
                For intY = 0 To 399
                    If bmp.GetPixel(intX, intY).ToArgb = Color.Red.ToArgb Then
                        If intX < 330 Then
                            intIzquierda += 1 : intYIzquierda = intY
                        Else
                            intDerecha += 1 : intYDerecha = intY
                        End If
                    End If
                Next
            Next
        End Using
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        ' A 7-pixel marker covers 49 pixels, so 30 to 100 accepts about one marker per side but
        ' not two.
        Assert.InRange(intIzquierda, 30, 100)
        Assert.InRange(intDerecha, 30, 100)
        ' La copia de la derecha va en la fila del día anterior, una fila más abajo
        Assert.True(intYDerecha > intYIzquierda + 30)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub Pagina_GuardadaYLeidaDevuelveValoresYTitulos()
        Dim clsError As New clsError
        Dim frm As New Form With {.ClientSize = New Size(600, 400)}
        ' A GUID-named folder keeps each run's saved files apart.
        Dim strCarpeta = IO.Path.Combine(IO.Path.GetTempPath(), "GraficoTests_" & Guid.NewGuid().ToString("N"))
        Dim sngX, sngY As Single

        ' Página con un gráfico estático y un trazo de tres muestras
        Dim pag As New clsGraficoPagina(clsError, New clsImagenes("sin-iconos", New clsError), "Prueba", strCarpeta, frm, clsGraficoPagina.enuDistribucionGraficos.gManual)
        ' pag(0) is the page's first chart, and pag(0)(0) is the default member holding trace 0's
        ' name, which must survive the file.
        pag.subGraficoAnade(clsError, clsGrafico.enuTipo.gEstatico, 0, 0, 1, 1)
        pag(0).subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gLinea, Color.Red)
        pag(0)(0) = "Señal 1"
        pag(0).proTitulo = "Gráfico de prueba"
        pag.subPintadoActualiza(clsError)
        pag(0).subTrazoPintaValorEstatico(clsError, 0, 0.5F, 1.25F)
        pag(0).subTrazoPintaValorEstatico(clsError, 0, 2.0F, 3.5F)
        pag(0).subTrazoPintaValorEstatico(clsError, 0, 4.5F, 0.75F)
        ' The file is named after the page title, Prueba.pagina in strCarpeta, which is the path
        ' the second page reads.
        pag.subGuarda(clsError)

        ' Otra página con un gráfico lee el fichero: el trazo se vuelve a crear
        Dim pag2 As New clsGraficoPagina(clsError, New clsImagenes("sin-iconos", New clsError), "Otra", strCarpeta, frm, clsGraficoPagina.enuDistribucionGraficos.gManual)
        ' The reading page already holds one chart. Reading with -1 must bring in the file's page
        ' title, chart title, trace, trace name and samples.
        pag2.subGraficoAnade(clsError, clsGrafico.enuTipo.gEstatico, 0, 0, 1, 1)
        pag2.subLee(clsError, strCarpeta & "\Prueba.pagina", -1)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal("Prueba", pag2.proTitulo)
        Assert.Equal("Gráfico de prueba", pag2(0).proTitulo)
        ' Trace and sample counts are Short, hence the 1S and 3S literals.
        Assert.Equal(1S, pag2(0).proTrazoNumero)
        Assert.Equal("Señal 1", pag2(0)(0))
        Assert.Equal(3S, pag2(0).proTrazoMuestras(0))
        ' Index 1 is the second sample, which must come back as the exact Single pair that was
        ' stored.
        pag2(0).subTrazoLeeMuestra(clsError, 0, 1, sngX, sngY)
        Assert.Equal(2.0F, sngX)
        Assert.Equal(3.5F, sngY)
        pag2(0).subTrazoLeeMuestra(clsError, 0, 2, sngX, sngY)
        Assert.Equal(4.5F, sngX)
        Assert.Equal(0.75F, sngY)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub Grupo_LeidoDeOtroConMasPaginasConservaLasSuyas()
        Dim clsError As New clsError
        Dim frm As New Form With {.ClientSize = New Size(600, 400)}
        Dim strCarpeta = IO.Path.Combine(IO.Path.GetTempPath(), "GraficoTests_" & Guid.NewGuid().ToString("N"))
        Dim clsImagenes As New clsImagenes("sin-iconos", New clsError)

        ' Un grupo de una página lee el fichero de otro de dos
        Dim grp As New clsGraficoPaginaGrupo(clsError, clsImagenes, "Dos", strCarpeta)
        ' Two pages saved under the group name Dos produce Dos.grupo in the folder.
        grp.subPaginaAnade(clsError, frm, clsGraficoPagina.enuDistribucionGraficos.gManual)
        grp.subPaginaAnade(clsError, frm, clsGraficoPagina.enuDistribucionGraficos.gManual)
        grp.subGuarda(clsError)
        Dim grp2 As New clsGraficoPaginaGrupo(clsError, clsImagenes, "Una", strCarpeta)
        grp2.subPaginaAnade(clsError, frm, clsGraficoPagina.enuDistribucionGraficos.gManual)
        ' grp2 reads a file describing two pages but keeps its own single page, and repainting
        ' afterwards must report no error.
        grp2.subLee(clsError, strCarpeta & "\Dos.grupo")
        grp2.subPintadoActualiza(clsError)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(1S, grp2.proPaginasNumero)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub Actograma_GuardadoYLeidoConMuestras()
        Dim clsError As New clsError
        Dim frm As New Form With {.ClientSize = New Size(600, 400)}
        Dim strCarpeta = IO.Path.Combine(IO.Path.GetTempPath(), "GraficoTests_" & Guid.NewGuid().ToString("N"))
        Dim dtmX As Date, sngY As Single

        ' Actograma estático con dos muestras: tras pintar, los dos ejes son de fecha
        Dim pag As New clsGraficoPagina(clsError, New clsImagenes("sin-iconos", New clsError), "Acto", strCarpeta, frm, clsGraficoPagina.enuDistribucionGraficos.gManual)
        pag.subGraficoAnade(clsError, clsGrafico.enuTipo.gActogramaEstatico, 0, 0, 1, 1)
        ' The Y start date is set before the trace and the paint, and the two samples fall on the
        ' first and second day from it.
        pag(0).proEjeUnidadesUnidadInicialFecha(clsGrafico.enuGrupoEjes.gEjesY, 0) = New Date(2024, 3, 1)
        pag(0).subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gBarra, Color.Red)
        pag.subPintadoActualiza(clsError)
        pag(0).subTrazoPintaValorEstatico(clsError, 0, New Date(2024, 3, 1, 6, 0, 0), 0.25F)
        pag(0).subTrazoPintaValorEstatico(clsError, 0, New Date(2024, 3, 2, 12, 0, 0), 0.5F)
        pag.subGuarda(clsError)

        Dim pag2 As New clsGraficoPagina(clsError, New clsImagenes("sin-iconos", New clsError), "Otra", strCarpeta, frm, clsGraficoPagina.enuDistribucionGraficos.gManual)
        ' The reader starts with a plain static chart, and reading must bring back the samples as
        ' dates, exact to the second.
        pag2.subGraficoAnade(clsError, clsGrafico.enuTipo.gEstatico, 0, 0, 1, 1)
        pag2.subLee(clsError, strCarpeta & "\Acto.pagina", -1)
        Assert.False(clsError.proHayErrores, clsError.proTextoMensajes)
        Assert.Equal(2S, pag2(0).proTrazoMuestras(0))
        pag2(0).subTrazoLeeMuestra(clsError, 0, 1, dtmX, sngY)
        Assert.Equal(New Date(2024, 3, 2, 12, 0, 0), dtmX)
        Assert.Equal(0.5F, sngY)
        frm.Dispose()
    End Sub

End Class
