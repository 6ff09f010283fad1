Partial Public Class clsGraficoTrazo

    '-----------------------------------------------------------------
    ' COMENTARIOS DE LA CLASE
    '-----------------------------------------------------------------
    ' Descripcion:  creación del trazo y pintado de cada valor: paso del
    '               valor a píxeles por los ejes y dibujo del punto,
    '               línea, bloque, triángulo, estrella o barra del tipo.
    ' Dependencias: clsGraficoEje.blnValorValorPixel
    '-----------------------------------------------------------------

    ''' <summary>
    ''' Crea el trazo para un gráfico del tipo dado sobre sus ejes X e Y. Los ejes y el tipo se
    ''' fijan antes que el buffer, que se dimensiona con ellos; los colores antes que los grosores.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError, ByVal enuGraficoTipo As clsGrafico.enuTipo, ByVal clsEjeX As clsGraficoEje, ByVal clsEjeY As clsGraficoEje)
        Try
            _enuGraficoTipo = enuGraficoTipo
            _clsEjeX = clsEjeX
            _clsEjeY = clsEjeY

            _strTitulo = CONST_TITULO_TRAZO
            _blnVisible = True
            _blnGuardamosValores = True
            _enuTipo = enuTipo.gLinea

            _shtGrosor = 1
            proColor = Color.Black
            _shtBloqueGrosor = 1
            proBloqueColor = Color.Black
            _shtBloqueTamano = 5

            _intBufferDimamicoRapidoTotalMuestras = CONST_BUFFER_NUMERO_MUESTRAS_DEFECTO
            _shtBufferMuestrasUnidad = CONST_BUFFER_NUMERO_MUESTRAS_DEFECTO
            subBufferInicializa(clsError)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra New:" & ex.Message)
        End Try
    End Sub

#Region "Pintado de un valor"

    Private Sub subPintadoPintaValorEstaticoInterno(ByRef clsError As clsError, ByRef gGraphics As Graphics, sngCoordenadaX As Single, sngCoordenadaY As Single, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        subPintadoPintaValorPixeles(clsError, gGraphics, sngCoordenadaX, Nothing, sngCoordenadaY, Nothing, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
    End Sub

    Private Sub subPintadoPintaValorEstaticoInterno(ByRef clsError As clsError, ByRef gGraphics As Graphics, dtmCoordenadaX As Date, sngCoordenadaY As Single, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        ' En actogramas y double plot el eje Y (gVerticalActograma) necesita la fecha de X para
        ' situar la fila del día; en los demás ejes numéricos la fecha no se usa.
        subPintadoPintaValorPixeles(clsError, gGraphics, 0, dtmCoordenadaX, sngCoordenadaY, dtmCoordenadaX, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
    End Sub

    Private Sub subPintadoPintaValorEstaticoInterno(ByRef clsError As clsError, ByRef gGraphics As Graphics, sngCoordenadaX As Single, dtmCoordenadaY As Date, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        subPintadoPintaValorPixeles(clsError, gGraphics, sngCoordenadaX, Nothing, 0, dtmCoordenadaY, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
    End Sub

    Private Sub subPintadoPintaValorEstaticoInterno(ByRef clsError As clsError, ByRef gGraphics As Graphics, dtmCoordenadaX As Date, dtmCoordenadaY As Date, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        subPintadoPintaValorPixeles(clsError, gGraphics, 0, dtmCoordenadaX, 0, dtmCoordenadaY, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
    End Sub

    ''' <summary>
    ''' Pasa el valor a píxeles por los ejes del trazo y lo pinta. Un valor fuera de los ejes no se
    ''' pinta y corta la línea entre puntos. En actogramas y double plot un día nuevo empieza fila, y
    ''' en double plot cada valor se repite en la mitad derecha de la fila del día anterior.
    ''' </summary>
    Private Sub subPintadoPintaValorPixeles(ByRef clsError As clsError, ByRef gGraphics As Graphics, sngValorX As Single, dtmValorX As Date, sngValorY As Single, dtmValorY As Date, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        Dim blnActogramaDoublePlot As Boolean
        Dim blnDoublePlot As Boolean
        Dim sngPixelX As Single
        Dim sngPixelY As Single
        Dim sngBarraLargo As Single

        Try
            blnDoublePlot = (_enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico)
            blnActogramaDoublePlot = blnDoublePlot Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico

            ' Cambio de día en actograma o double plot: la fila nueva no se une con la anterior
            If blnActogramaDoublePlot Then
                If Not _blnPintadoActogramaDoublePlotPrimerUnidad Or dtmValorX.Date <> _dtmPintadoActogramaDoublePlotUnidadActual Then
                    _blnPintadoActogramaDoublePlotPrimerUnidad = True
                    _dtmPintadoActogramaDoublePlotUnidadActual = dtmValorX.Date
                    subPintadoPuntoAnteriorBorra(blnTraza)
                End If
            End If

            If Not _clsEjeX.blnValorValorPixel(clsError, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, sngPixelX, sngValorX, dtmValorX) _
               Or Not _clsEjeY.blnValorValorPixel(clsError, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, sngPixelY, sngValorY, dtmValorY, _sngPintadoTrazoBarraLarga) Then
                subPintadoPuntoAnteriorBorra(blnTraza)
                Exit Sub
            End If
            _pfPunto = New PointF(sngPixelX, sngPixelY)

            subPintadoPintaPuntoInterno(clsError, gGraphics, _pfPunto.X, _pfPunto.Y, blnTraza, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, False, _sngPintadoTrazoBarraLarga, False)

            ' Copia del double plot: el mismo valor en la mitad derecha de la fila del día anterior
            If blnDoublePlot Then
                If _clsEjeY.blnValorValorPixel(clsError, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, sngPixelY, sngValorY, DateAdd(DateInterval.Day, -1, dtmValorY), sngBarraLargo) Then
                    subPintadoPintaPuntoInterno(clsError, gGraphics, _pfPunto.X, sngPixelY, blnTraza, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, False, sngBarraLargo, True)
                End If
            End If
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoPintaValorEstaticoInterno:" & ex.Message)
        End Try
    End Sub

    ' Olvida el punto anterior para que el próximo no se una con una línea
    Private Sub subPintadoPuntoAnteriorBorra(blnTraza As Boolean)
        If blnTraza Then
            _pfPintadoPuntoAnterior = New PointF
            _pfPintadoPuntoAnteriorDoublePlot = New PointF
        Else
            _pfPintadoPuntoAnteriorTest = New PointF
        End If
    End Sub

    ''' <summary>
    ''' Pinta la figura del tipo del trazo en un píxel: directamente en gGraphics y, con blnTraza,
    ''' también en los trazados que repinta subPintadoTrazasRepinta. Con blnMuestra (la leyenda) se
    ''' pinta sólo una muestra: la figura, o un tramo de línea de 2·sngBarraLargo sin unir con nada.
    ''' blnDoublePlot pinta la copia de la mitad derecha (X desplazada medio largo de la zona).
    ''' sngBarraLargo es la altura de las barras, desde el píxel hacia abajo.
    ''' </summary>
    Public Sub subPintadoPintaPuntoInterno(ByRef clsError As clsError, ByRef gGraphics As Graphics, sngPixelX As Single, sngPixelY As Single, blnTraza As Boolean, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnMuestra As Boolean, sngBarraLargo As Single, blnDoublePlot As Boolean)
        Dim gpLinea As New Drawing2D.GraphicsPath
        Dim gpBloque As New Drawing2D.GraphicsPath
        Dim pfAnterior As PointF
        Dim sngMedio As Single = _shtBloqueTamano / 2.0F
        Dim sngX0 As Single
        Dim pfEstrella(9) As PointF
        Dim shtI As Short

        Try
            If blnDoublePlot Then sngPixelX += sngPintadoZonaTrazosLargo / 2.0F

            ' Punto anterior según dónde se pinta
            If blnMuestra Then
                pfAnterior = New PointF
            ElseIf blnDoublePlot Then
                pfAnterior = _pfPintadoPuntoAnteriorDoublePlot
            ElseIf blnTraza Then
                pfAnterior = _pfPintadoPuntoAnterior
            Else
                pfAnterior = _pfPintadoPuntoAnteriorTest
            End If

            ' Línea entre puntos (siempre en el tipo línea)
            If _enuTipo = enuTipo.gLinea Or _blnLineaEntrePuntos Then
                If blnMuestra Then
                    gpLinea.AddLine(sngPixelX - sngBarraLargo, sngPixelY, sngPixelX + sngBarraLargo, sngPixelY)
                ElseIf Not pfAnterior.IsEmpty Then
                    gpLinea.AddLine(pfAnterior.X, pfAnterior.Y, sngPixelX, sngPixelY)
                End If
            End If

            ' Figura del tipo
            Select Case _enuTipo
                Case enuTipo.gPuntos
                    gpLinea.AddRectangle(New RectangleF(sngPixelX, sngPixelY, 1, 1))
                Case enuTipo.gCuadradoVacio, enuTipo.gCuadradoRelleno
                    gpBloque.AddRectangle(New RectangleF(sngPixelX - sngMedio, sngPixelY - sngMedio, _shtBloqueTamano, _shtBloqueTamano))
                Case enuTipo.gTrianguloVacio, enuTipo.gTrianguloRelleno
                    gpBloque.AddPolygon(New PointF() {New PointF(sngPixelX, sngPixelY - sngMedio), New PointF(sngPixelX + sngMedio, sngPixelY + sngMedio), New PointF(sngPixelX - sngMedio, sngPixelY + sngMedio)})
                Case enuTipo.gEstrellaVacio, enuTipo.gEstrellaRelleno
                    ' Estrella de cinco puntas: vértices exteriores de radio medio tamaño e
                    ' interiores de radio mitad
                    For shtI = 0 To 9
                        pfEstrella(shtI) = New PointF(sngPixelX + CSng(Math.Sin(shtI * Math.PI / 5)) * sngMedio / If(shtI Mod 2 = 0, 1, 2), _
                                                      sngPixelY - CSng(Math.Cos(shtI * Math.PI / 5)) * sngMedio / If(shtI Mod 2 = 0, 1, 2))
                    Next
                    gpBloque.AddPolygon(pfEstrella)
                Case enuTipo.gBarra
                    gpBloque.AddRectangle(New RectangleF(sngPixelX - sngMedio, sngPixelY, _shtBloqueTamano, sngBarraLargo))
                Case enuTipo.gBarraEntreUnidades
                    ' La barra ocupa desde el punto anterior hasta éste
                    sngX0 = If(pfAnterior.IsEmpty Or pfAnterior.X >= sngPixelX, sngPixelX - _shtBloqueTamano, pfAnterior.X)
                    gpBloque.AddRectangle(New RectangleF(sngX0, sngPixelY, sngPixelX - sngX0, sngBarraLargo))
            End Select

            ' Pintado directo
            ' (libgdiplus falla con trazados vacíos, así que sólo se usan los que tienen puntos)
            If Not IsNothing(gGraphics) Then
                If gpBloque.PointCount > 0 Then
                    If blnRelleno() Then
                        gGraphics.FillPath(New SolidBrush(_pBloqueColor.Color), gpBloque)
                    Else
                        gGraphics.DrawPath(_pBloqueColor, gpBloque)
                    End If
                End If
                If gpLinea.PointCount > 0 Then gGraphics.DrawPath(_pColor, gpLinea)
            End If

            ' Almacén para el repintado y punto anterior
            If blnMuestra Then Exit Sub
            If blnTraza Then
                If blnDoublePlot Then
                    If IsNothing(_gpPintadoTrazaDoublePlotTrazo) Then _gpPintadoTrazaDoublePlotTrazo = New Drawing2D.GraphicsPath
                    If IsNothing(_gpPintadoTrazaDoublePlotBloques) Then _gpPintadoTrazaDoublePlotBloques = New Drawing2D.GraphicsPath
                    If gpLinea.PointCount > 0 Then _gpPintadoTrazaDoublePlotTrazo.AddPath(gpLinea, False)
                    If gpBloque.PointCount > 0 Then _gpPintadoTrazaDoublePlotBloques.AddPath(gpBloque, False)
                Else
                    If IsNothing(_gpPintadoTrazaTrazo) Then _gpPintadoTrazaTrazo = New Drawing2D.GraphicsPath
                    If IsNothing(_gpPintadoTrazaBloques) Then _gpPintadoTrazaBloques = New Drawing2D.GraphicsPath
                    If gpLinea.PointCount > 0 Then _gpPintadoTrazaTrazo.AddPath(gpLinea, False)
                    If gpBloque.PointCount > 0 Then _gpPintadoTrazaBloques.AddPath(gpBloque, False)
                End If
            End If

            If blnDoublePlot Then
                _pfPintadoPuntoAnteriorDoublePlot = New PointF(sngPixelX, sngPixelY)
            ElseIf blnTraza Then
                _pfPintadoPuntoAnterior = New PointF(sngPixelX, sngPixelY)
            Else
                _pfPintadoPuntoAnteriorTest = New PointF(sngPixelX, sngPixelY)
            End If
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoPintaPuntoInterno:" & ex.Message)
        End Try
    End Sub

    ' Los tipos rellenos se pintan con FillPath, como en subPintadoTrazasRepinta
    Private Function blnRelleno() As Boolean
        Return _enuTipo = enuTipo.gCuadradoRelleno Or _enuTipo = enuTipo.gEstrellaRelleno Or _enuTipo = enuTipo.gTrianguloRelleno Or _enuTipo = enuTipo.gBarraEntreUnidades
    End Function

#End Region

End Class
