' Builds and paints the frame of a chart: a title band, a right-hand neutral margin, the X axes
' stacked under a trace zone, the Y axes stacked to its left, and the zone's background, optional
' border and grids. subMarcoPintaGeneral picks one of three layout routines by _enuTipo. Each one
' measures every axis, works out the trace zone rectangle, returns it through ByRef arguments and
' paints; the general routine then adds the legend and free drawing. All three routines need
' _clsEjesNeutros to hold at least two axes and the grid ids to fall inside the X and Y arrays,
' which subComposicionDoublePlot arranges for its layout.
Partial Public Class clsGrafico

#Region "Declaraciones Privadas"

#End Region

#Region "Subrutinas Generales"

#Region "Subrutinas de inicación"

    ''' <summary>
    ''' Replaces all three axis arrays with a fresh set for the double-plot layout: neutral axis 0
    ''' is the title band, neutral axis 1 is the right-hand vertical margin, and there is one X axis
    ''' and one Y axis. The ReDim calls discard any axes configured before. Failures are appended to
    ''' clsError instead of being thrown, so a partly built set can remain after an error.
    ''' </summary>
    Private Sub subComposicionDoublePlot(ByRef clsError As clsError)

        Try
            ' The positions matter: the painting routines read _clsEjesNeutros(0) as the title
            ' band and _clsEjesNeutros(1) as the right margin.
            ReDim _clsEjesNeutros(1)

            _clsEjesNeutros(0) = New clsGraficoEje(clsError)
            _clsEjesNeutros(1) = New clsGraficoEje(clsError)

            With _clsEjesNeutros(0)
                .proTitulo = "Gráfico DoublePlot"
                .proTituloTipoLetra = New System.Drawing.Font("Tahoma", 16, FontStyle.Bold)
                .proTituloColor = Color.Blue
                .proTipo = clsGraficoEje.enuTipo.gTitulo
            End With

            With _clsEjesNeutros(1)
                .proTipo = clsGraficoEje.enuTipo.gVerticalNeutro
            End With

            ReDim _clsEjesX(0)

            _clsEjesX(0) = New clsGraficoEje(clsError)

            With _clsEjesX(0)
                .proTitulo = "Eje X"
                .proTipo = clsGraficoEje.enuTipo.gHorizontalDoublePlot
                ' The actogram and double-plot painting routines overwrite this short-date scale
                ' and the "Eje X" title with a long-date scale and "Hora" every time they run.
                .proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta
            End With

            ReDim _clsEjesY(0)

            _clsEjesY(0) = New clsGraficoEje(clsError)

            With _clsEjesY(0)
                .proTitulo = "Eje Y"
                .proTipo = clsGraficoEje.enuTipo.gVerticalActograma
                ' The actogram and double-plot painting routines also switch this axis to a
                ' long-date scale, so the unit scale only survives under the other chart types.
                .proEscalaTipo = clsGraficoEje.enuEscalaTipo.gUnidades
            End With

            ' With a single X axis and a single Y axis, index 0 is the only valid value for the
            ' grid, zoom and cursor ids. The painting routines index the axis arrays directly with
            ' the grid ids, so a larger leftover value would fall out of range.
            _shtEjesXGridId = 0
            _shtEjesYGridId = 0
            _shtEjesXZoomId = 0
            _shtEjesYZoomId = 0
            _shtEjesXCursorId = 0
            _shtEjesYCursorId = 0

        Catch Exception As Exception

            clsError.subAnadeMensaje("clsGra subComposicionActograma:" & Exception.Message)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Paints the whole frame for the current chart type into the given rectangle, whose origin is
    ''' sngPosicionX, sngPosicionY, with horizontal size sngLargo and vertical size sngAncho. It
    ''' hands the resulting trace zone back to the caller through the four ByRef outputs.
    ''' </summary>
    Private Sub subMarcoPintaGeneral(ByRef clsError As clsError, _
                                      ByRef grpGrafico As System.Drawing.Graphics, _
                                      ByVal sngPosicionX As Single, _
                                      ByVal sngPosicionY As Single, _
                                      ByVal sngLargo As Single, _
                                      ByVal sngAncho As Single, _
                                      ByRef sngPintadoZonaTrazosPosicionX As Single, _
                                      ByRef sngPintadoZonaTrazosPosicionY As Single, _
                                      ByRef sngPintadoZonaTrazosAncho As Single, _
                                      ByRef sngPintadoZonaTrazosLargo As Single)

        ' Both fields are zeroed on every call, before the dispatch and whatever the chart type.
        _sngDatosInstantaneosLargoMaximo = 0
        _sngDatosInstantaneosAnchoMaximo = 0


        ' Static, dynamic and fast-dynamic charts share one layout, the two actogram types share a
        ' second and the two double-plot types a third. A type without a Case paints no frame and
        ' leaves the ByRef outputs as the caller passed them, yet the legend and free drawing
        ' below are still painted.
        Select Case _enuTipo

            Case clsGrafico.enuTipo.gEstatico

                subMarcoPintaDinamicoEstatico(clsError, grpGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho, sngPintadoZonaTrazosPosicionX, _
                                               sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo)

            Case clsGrafico.enuTipo.gDinamico

                subMarcoPintaDinamicoEstatico(clsError, grpGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho, sngPintadoZonaTrazosPosicionX, _
                                               sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo)

            Case clsGrafico.enuTipo.gDinamicoRapido

                subMarcoPintaDinamicoEstatico(clsError, grpGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho, sngPintadoZonaTrazosPosicionX, _
                                               sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo)

            Case clsGrafico.enuTipo.gActogramaEstatico

                subMarcoPintaActogramaDinamicoEstatico(clsError, grpGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho, sngPintadoZonaTrazosPosicionX, _
                                               sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo)

            Case clsGrafico.enuTipo.gActogramaDinamico

                subMarcoPintaActogramaDinamicoEstatico(clsError, grpGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho, sngPintadoZonaTrazosPosicionX, _
                                               sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo)


            Case clsGrafico.enuTipo.gDoublePlotEstatico

                subMarcoPintaDoublePlotDinamicoEstatico(clsError, grpGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho, sngPintadoZonaTrazosPosicionX, _
                                               sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo)


            Case clsGrafico.enuTipo.gDoublePlotDinamico

                subMarcoPintaDoublePlotDinamicoEstatico(clsError, grpGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho, sngPintadoZonaTrazosPosicionX, _
                                               sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo)


        End Select

        ' The legend and free drawing come after the frame so they are drawn on top of it. They
        ' also run when a layout routine returned early because the trace zone had a negative
        ' height.
        subLeyendaPinta(clsError, grpGrafico)

        subDibujoLibrePinta(clsError, grpGrafico)

    End Sub


    ''' <summary>
    ''' Lays out and paints the frame for the static and dynamic chart types. Throughout, Largo is
    ''' the horizontal extent and Ancho the vertical one. The axes are measured first because every
    ''' later position comes from their proLargo, proAncho and last-label size. Nothing here catches
    ''' exceptions, so any exception reaches the caller.
    ''' </summary>
    Private Sub subMarcoPintaDinamicoEstatico(ByRef clsError As clsError, _
                                             ByRef gGrafico As System.Drawing.Graphics, _
                                             ByVal sngPosicionX As Single, _
                                             ByVal sngPosicionY As Single, _
                                             ByVal sngLargo As Single, _
                                             ByVal sngAncho As Single, _
                                             ByRef sngPintadoZonaTrazosPosicionX As Single, _
                                             ByRef sngPintadoZonaTrazosPosicionY As Single, _
                                             ByRef sngPintadoZonaTrazosAncho As Single, _
                                             ByRef sngPintadoZonaTrazosLargo As Single)

        ' These hold the summed horizontal space of all Y axes on the left and the summed vertical
        ' space of all X axes under the zone. Both start at zero because uninitialised Singles
        ' default to zero.
        Dim sngEjesLargoDerecha As Single
        Dim sngEjesAnchoArriba As Single

        Dim i As Short

        ' These are the extra left padding and the right padding that keep the last X label from
        ' being clipped, since that label is centred on the zone's right edge.
        Dim sngDiferenciaIniciales As Single = 0
        Dim sngDiferenciaFinales As Single = 0

        ' These settings stay on the Graphics object after this routine returns, so the legend and
        ' free drawing painted afterwards use them too.
        gGrafico.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        gGrafico.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
        'Calculo de las dimensiones de los diferentes ejes


        For i = 0 To _clsEjesNeutros.Length - 1
            ' subCalculaDimensiones sizes each axis against this Graphics. The proLargo, proAncho
            ' and label sizes read below are only meaningful after this call.
            _clsEjesNeutros(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        For i = 0 To _clsEjesX.Length - 1
            _clsEjesX(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        For i = 0 To _clsEjesY.Length - 1
            _clsEjesY(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        ' The Y axes sit side by side to the left of the zone, so their horizontal sizes add up.
        For i = 0 To _clsEjesY.Length - 1
            sngEjesLargoDerecha += _clsEjesY(i).proLargo
        Next i

        For i = 0 To _clsEjesX.Length - 1
            ' The X axes are stacked under the zone, so their heights add up.
            sngEjesAnchoArriba += _clsEjesX(i).proAncho

            'Ahora el más jodido:

            If sngDiferenciaFinales < _clsEjesX(i).proEscalaTamanoUltimaUnidad.Width / 2 Then
                ' Keeps the largest half-width of any X axis's last scale label, because that
                ' label is centred on the zone's right edge and overhangs it by half its width.
                sngDiferenciaFinales = _clsEjesX(i).proEscalaTamanoUltimaUnidad.Width / 2
            End If

        Next i

        ' When the Y axes are narrower than that overhang, the left side is padded by the
        ' difference, which makes the left margin at least sngDiferenciaFinales. Example: Y axes
        ' 20 wide with an overhang of 30 give 10 extra on the left; Y axes 40 wide give none.
        If sngEjesLargoDerecha < sngDiferenciaFinales Then
            sngDiferenciaIniciales = sngDiferenciaFinales - sngEjesLargoDerecha
        End If

        Dim sngLargoDerecha As Single

        ' The right margin is the larger of the right neutral axis's own size and the overhang.
        ' When the overhang is larger it is written back into _clsEjesNeutros(1).proLargo, so the
        ' axis keeps that size on later paints.
        If _clsEjesNeutros(1).proLargo < sngDiferenciaFinales Then
            _clsEjesNeutros(1).proLargo = sngDiferenciaFinales
            sngLargoDerecha = sngDiferenciaFinales
        Else
            sngLargoDerecha = _clsEjesNeutros(1).proLargo
        End If

        '<Cálculo de las dimensiones aproximadas de la zona de trazos 1ª aproximación:

        Dim sngAnchoArriba As Single = _clsEjesNeutros(0).proAncho

        ' Worked layout: rectangle at X 0 with Largo 500 and Ancho 300, Y axes 40 wide, overhang
        ' 30, right margin 30, title band 25 high, X axes 35 high. The zone then starts at X 40
        ' and Y 25, is 500-40-30-0 = 430 long and 300-35-25 = 240 high.
        sngPintadoZonaTrazosPosicionX = sngPosicionX + sngEjesLargoDerecha + sngDiferenciaIniciales
        sngPintadoZonaTrazosPosicionY = sngPosicionY + sngAnchoArriba

        sngPintadoZonaTrazosLargo = sngLargo - sngEjesLargoDerecha - sngLargoDerecha - sngDiferenciaIniciales
        sngPintadoZonaTrazosAncho = sngAncho - sngEjesAnchoArriba - sngAnchoArriba

        ' Only the height is checked. When it is negative the routine returns with the zone
        ' rectangle already written to the ByRef outputs, but with no background, axes or grid
        ' painted.
        If sngPintadoZonaTrazosAncho < 0 Then
            Exit Sub
        End If
        '<Pintado de los ejes neutros:


        gGrafico.FillRectangle(_clsEjesNeutros(0).proColorFondoSolidBrush, _
                               sngPosicionX, _
                               sngPosicionY, _
                               sngPintadoZonaTrazosPosicionX - sngPosicionX, _
                               sngAncho)

        ' The previous fill covers the strip left of the zone; this one covers the strip right of
        ' it. Both use the title band's background brush and span the full rectangle height.
        gGrafico.FillRectangle(_clsEjesNeutros(0).proColorFondoSolidBrush, _
                               sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo, _
                               sngPosicionY, _
                               sngLargoDerecha, _
                               sngAncho)

        ' The zone gets the chart's own background, painted before the axes and grids so those are
        ' drawn over it.
        gGrafico.FillRectangle(_sbFondoColor, _
                               sngPintadoZonaTrazosPosicionX, _
                               sngPintadoZonaTrazosPosicionY, _
                               sngPintadoZonaTrazosLargo, _
                               sngPintadoZonaTrazosAncho)

        ' The title band is painted across the zone's horizontal span, but with the full rectangle
        ' height.
        _clsEjesNeutros(0).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, _
                                    sngPosicionY, sngPintadoZonaTrazosLargo, sngAncho)

        ' The right neutral axis starts at the zone's right edge, level with the top of the zone.
        _clsEjesNeutros(1).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo, _
                                    sngPintadoZonaTrazosPosicionY, sngLargo, sngPintadoZonaTrazosAncho)

        ' The border is drawn after the background fill so the fill does not cover it.
        If _blnPintadoZonaTrazosMarco = True Then

            gGrafico.DrawRectangle(_pPintadoZonaTrazosMarcoColor, sngPintadoZonaTrazosPosicionX, _
                                sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)

        End If

        Dim sngIncremento As Single

        sngIncremento = 0
        'Pintado de los Ejes X
        For i = 0 To _clsEjesX.Length - 1
            ' Each X axis is placed directly below the zone and shifted down by the heights of the
            ' axes painted before it. With heights 20 and 15, the first starts at the zone's
            ' bottom edge and the second 20 below it.
            _clsEjesX(i).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY _
                                  + sngPintadoZonaTrazosAncho + sngIncremento, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)
            sngIncremento += _clsEjesX(i).proAncho
        Next i

        sngIncremento = 0
        'Pintado de los Ejes Y
        For i = 0 To _clsEjesY.Length - 1
            ' The offset grows before each axis is painted, so each Y axis's left edge lies its
            ' own width plus the widths of earlier axes to the left of the zone. With widths 25
            ' and 15, the first starts 25 and the second 40 to the left.
            sngIncremento += _clsEjesY(i).proLargo
            _clsEjesY(i).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX - sngIncremento, _
                                    sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)
        Next i


        ' Only the axes selected by _shtEjesXGridId and _shtEjesYGridId draw grids. Each grid call
        ' receives the opposite axis's unit count, tick spacing, minor-tick count and minor-tick
        ' spacing. The grids are drawn last, on top of the background and border.
        _clsEjesX(_shtEjesXGridId).subPintaGridVertical(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, _
                                                       sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho, _clsEjesY(_shtEjesYGridId).proUnidadesNumero(), _
                                                       _clsEjesY(_shtEjesYGridId).proEscalaDistanciaEntreMuescas(), _
                                                       _clsEjesY(_shtEjesYGridId).proUnidadesNumeroMarcasEntreUnidades(), _
                                                       _clsEjesY(_shtEjesYGridId).proEscalaDistanciaEntreMuescasPequenas())


        _clsEjesY(_shtEjesYGridId).subPintaGridHorizontal(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, _
                                                       sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho, _clsEjesX(_shtEjesXGridId).proUnidadesNumero(), _
                                                       _clsEjesX(_shtEjesXGridId).proEscalaDistanciaEntreMuescas(), _
                                                       _clsEjesX(_shtEjesXGridId).proUnidadesNumeroMarcasEntreUnidades(), _
                                                       _clsEjesX(_shtEjesXGridId).proEscalaDistanciaEntreMuescasPequenas())


    End Sub


    ''' <summary>
    ''' Performs the same layout and painting as the static routine. Before measuring, it retitles
    ''' every X axis "Hora" and switches every X and Y axis to a long-date scale. These changes
    ''' persist on the axis objects, so a later chart type sees them unless the axes are
    ''' reconfigured.
    ''' </summary>
    Private Sub subMarcoPintaActogramaDinamicoEstatico(ByRef clsError As clsError, _
                                             ByRef gGrafico As System.Drawing.Graphics, _
                                             ByVal sngPosicionX As Single, _
                                             ByVal sngPosicionY As Single, _
                                             ByVal sngLargo As Single, _
                                             ByVal sngAncho As Single, _
                                             ByRef sngPintadoZonaTrazosPosicionX As Single, _
                                             ByRef sngPintadoZonaTrazosPosicionY As Single, _
                                             ByRef sngPintadoZonaTrazosAncho As Single, _
                                             ByRef sngPintadoZonaTrazosLargo As Single)

        Dim sngEjesLargoDerecha As Single
        Dim sngEjesAnchoArriba As Single

        Dim i As Short

        Dim sngDiferenciaIniciales As Single = 0
        Dim sngDiferenciaFinales As Single = 0

        gGrafico.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        gGrafico.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
        'Calculo de las dimensiones de los diferentes ejes

        For i = 0 To _clsEjesX.Length - 1
            ' The title and scale type are set before subCalculaDimensiones so that the measured
            ' sizes include them.
            _clsEjesX(i).proTitulo = "Hora"
            _clsEjesX(i).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga
        Next i

        For i = 0 To _clsEjesY.Length - 1
            _clsEjesY(i).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga
        Next i

        For i = 0 To _clsEjesNeutros.Length - 1
            _clsEjesNeutros(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        For i = 0 To _clsEjesX.Length - 1
            _clsEjesX(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        For i = 0 To _clsEjesY.Length - 1
            _clsEjesY(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        ' The width and height totals are recomputed from the freshly measured axes, exactly as in
        ' the static routine.
        For i = 0 To _clsEjesY.Length - 1
            sngEjesLargoDerecha += _clsEjesY(i).proLargo
        Next i
        For i = 0 To _clsEjesX.Length - 1
            sngEjesAnchoArriba += _clsEjesX(i).proAncho

            'Ahora el más jodido:

            If sngDiferenciaFinales < _clsEjesX(i).proEscalaTamanoUltimaUnidad.Width / 2 Then
                sngDiferenciaFinales = _clsEjesX(i).proEscalaTamanoUltimaUnidad.Width / 2
            End If

        Next i

        ' This applies the same overhang padding: the left margin is raised to the last X label's
        ' half-width when the Y axes are narrower than that.
        If sngEjesLargoDerecha < sngDiferenciaFinales Then
            sngDiferenciaIniciales = sngDiferenciaFinales - sngEjesLargoDerecha
        End If

        Dim sngLargoDerecha As Single

        ' As in the static routine, this can permanently enlarge the right neutral axis.
        If _clsEjesNeutros(1).proLargo < sngDiferenciaFinales Then
            _clsEjesNeutros(1).proLargo = sngDiferenciaFinales
            sngLargoDerecha = sngDiferenciaFinales
        Else
            sngLargoDerecha = _clsEjesNeutros(1).proLargo
        End If

        '<Cálculo de las dimensiones aproximadas de la zona de trazos 1ª aproximación:

        Dim sngAnchoArriba As Single = _clsEjesNeutros(0).proAncho

        ' The zone origin and size use the same formulas, and they are written to the outputs
        ' before the height check.
        sngPintadoZonaTrazosPosicionX = sngPosicionX + sngEjesLargoDerecha + sngDiferenciaIniciales
        sngPintadoZonaTrazosPosicionY = sngPosicionY + sngAnchoArriba

        sngPintadoZonaTrazosLargo = sngLargo - sngEjesLargoDerecha - sngLargoDerecha - sngDiferenciaIniciales
        sngPintadoZonaTrazosAncho = sngAncho - sngEjesAnchoArriba - sngAnchoArriba

        ' A negative height returns early with the outputs set and nothing painted, which also
        ' skips the grids.
        If sngPintadoZonaTrazosAncho < 0 Then
            Exit Sub
        End If
        '<Pintado de los ejes neutros:


        gGrafico.FillRectangle(_clsEjesNeutros(0).proColorFondoSolidBrush, _
                               sngPosicionX, _
                               sngPosicionY, _
                               sngPintadoZonaTrazosPosicionX - sngPosicionX, _
                               sngAncho)

        gGrafico.FillRectangle(_clsEjesNeutros(0).proColorFondoSolidBrush, _
                               sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo, _
                               sngPosicionY, _
                               sngLargoDerecha, _
                               sngAncho)

        gGrafico.FillRectangle(_sbFondoColor, _
                               sngPintadoZonaTrazosPosicionX, _
                               sngPintadoZonaTrazosPosicionY, _
                               sngPintadoZonaTrazosLargo, _
                               sngPintadoZonaTrazosAncho)

        _clsEjesNeutros(0).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, _
                                    sngPosicionY, sngPintadoZonaTrazosLargo, sngAncho)

        _clsEjesNeutros(1).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo, _
                                    sngPintadoZonaTrazosPosicionY, sngLargo, sngPintadoZonaTrazosAncho)

        If _blnPintadoZonaTrazosMarco = True Then

            gGrafico.DrawRectangle(_pPintadoZonaTrazosMarcoColor, sngPintadoZonaTrazosPosicionX, _
                                sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)

        End If

        Dim sngIncremento As Single

        sngIncremento = 0
        'Pintado de los Ejes X
        For i = 0 To _clsEjesX.Length - 1
            ' X axes stack downward under the zone, each offset by the heights of those before it.
            _clsEjesX(i).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY _
                                  + sngPintadoZonaTrazosAncho + sngIncremento, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)
            sngIncremento += _clsEjesX(i).proAncho
        Next i

        sngIncremento = 0
        'Pintado de los Ejes Y
        For i = 0 To _clsEjesY.Length - 1
            sngIncremento += _clsEjesY(i).proLargo
            ' Y axes stack leftward, each offset by its own width plus those before it.
            _clsEjesY(i).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX - sngIncremento, _
                                    sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)
        Next i


        ' Grid drawing again uses the axes picked by the grid ids, which must be valid indices
        ' into the arrays as they stand.
        _clsEjesX(_shtEjesXGridId).subPintaGridVertical(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, _
                                                       sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho, _clsEjesY(_shtEjesYGridId).proUnidadesNumero(), _
                                                       _clsEjesY(_shtEjesYGridId).proEscalaDistanciaEntreMuescas(), _
                                                       _clsEjesY(_shtEjesYGridId).proUnidadesNumeroMarcasEntreUnidades(), _
                                                       _clsEjesY(_shtEjesYGridId).proEscalaDistanciaEntreMuescasPequenas())


        _clsEjesY(_shtEjesYGridId).subPintaGridHorizontal(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, _
                                                       sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho, _clsEjesX(_shtEjesXGridId).proUnidadesNumero(), _
                                                       _clsEjesX(_shtEjesXGridId).proEscalaDistanciaEntreMuescas(), _
                                                       _clsEjesX(_shtEjesXGridId).proUnidadesNumeroMarcasEntreUnidades(), _
                                                       _clsEjesX(_shtEjesXGridId).proEscalaDistanciaEntreMuescasPequenas())

    End Sub

    ''' <summary>
    ''' Identical to the actogram routine, including retitling the X axes "Hora" and forcing
    ''' long-date scales on the X and Y axes. The two double-plot chart types dispatch here.
    ''' </summary>
    Private Sub subMarcoPintaDoublePlotDinamicoEstatico(ByRef clsError As clsError, _
                                                       ByRef gGrafico As System.Drawing.Graphics, _
                                                       ByVal sngPosicionX As Single, _
                                                       ByVal sngPosicionY As Single, _
                                                       ByVal sngLargo As Single, _
                                                       ByVal sngAncho As Single, _
                                                       ByRef sngPintadoZonaTrazosPosicionX As Single, _
                                                       ByRef sngPintadoZonaTrazosPosicionY As Single, _
                                                       ByRef sngPintadoZonaTrazosAncho As Single, _
                                                       ByRef sngPintadoZonaTrazosLargo As Single)


        Dim sngEjesLargoDerecha As Single
        Dim sngEjesAnchoArriba As Single

        Dim i As Short

        Dim sngDiferenciaIniciales As Single = 0
        Dim sngDiferenciaFinales As Single = 0

        gGrafico.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        gGrafico.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed
        'Calculo de las dimensiones de los diferentes ejes

        For i = 0 To _clsEjesX.Length - 1
            ' This replaces the "Eje X" title and short-date scale set by subComposicionDoublePlot
            ' each time the frame is painted.
            _clsEjesX(i).proTitulo = "Hora"
            _clsEjesX(i).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga
        Next i

        For i = 0 To _clsEjesY.Length - 1
            _clsEjesY(i).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga
        Next i

        For i = 0 To _clsEjesNeutros.Length - 1
            ' All axes are measured after the retitling so their sizes reflect the long-date
            ' labels.
            _clsEjesNeutros(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        For i = 0 To _clsEjesX.Length - 1
            _clsEjesX(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        For i = 0 To _clsEjesY.Length - 1
            _clsEjesY(i).subCalculaDimensiones(clsError, gGrafico)
        Next i

        For i = 0 To _clsEjesY.Length - 1
            sngEjesLargoDerecha += _clsEjesY(i).proLargo
        Next i
        For i = 0 To _clsEjesX.Length - 1
            sngEjesAnchoArriba += _clsEjesX(i).proAncho

            'Ahora el más jodido:

            If sngDiferenciaFinales < _clsEjesX(i).proEscalaTamanoUltimaUnidad.Width / 2 Then
                ' This is the largest half-width of any last X label, used as the minimum side
                ' padding.
                sngDiferenciaFinales = _clsEjesX(i).proEscalaTamanoUltimaUnidad.Width / 2
            End If

        Next i

        If sngEjesLargoDerecha < sngDiferenciaFinales Then
            ' The Y axes narrower than the overhang leave this gap, added on the left of the zone.
            sngDiferenciaIniciales = sngDiferenciaFinales - sngEjesLargoDerecha
        End If

        Dim sngLargoDerecha As Single

        If _clsEjesNeutros(1).proLargo < sngDiferenciaFinales Then
            ' Enlarging the right neutral axis here persists into later paints.
            _clsEjesNeutros(1).proLargo = sngDiferenciaFinales
            sngLargoDerecha = sngDiferenciaFinales
        Else
            sngLargoDerecha = _clsEjesNeutros(1).proLargo
        End If

        '<Cálculo de las dimensiones aproximadas de la zona de trazos 1ª aproximación:

        Dim sngAnchoArriba As Single = _clsEjesNeutros(0).proAncho

        ' The zone origin and size follow the same formulas as in the other two routines.
        sngPintadoZonaTrazosPosicionX = sngPosicionX + sngEjesLargoDerecha + sngDiferenciaIniciales
        sngPintadoZonaTrazosPosicionY = sngPosicionY + sngAnchoArriba

        sngPintadoZonaTrazosLargo = sngLargo - sngEjesLargoDerecha - sngLargoDerecha - sngDiferenciaIniciales
        sngPintadoZonaTrazosAncho = sngAncho - sngEjesAnchoArriba - sngAnchoArriba

        ' A negative height leaves the zone values set but skips all painting below.
        If sngPintadoZonaTrazosAncho < 0 Then
            Exit Sub
        End If
        '<Pintado de los ejes neutros:


        gGrafico.FillRectangle(_clsEjesNeutros(0).proColorFondoSolidBrush, _
                               sngPosicionX, _
                               sngPosicionY, _
                               sngPintadoZonaTrazosPosicionX - sngPosicionX, _
                               sngAncho)

        gGrafico.FillRectangle(_clsEjesNeutros(0).proColorFondoSolidBrush, _
                               sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo, _
                               sngPosicionY, _
                               sngLargoDerecha, _
                               sngAncho)

        ' The zone background is painted under the border, axes and grids.
        gGrafico.FillRectangle(_sbFondoColor, _
                               sngPintadoZonaTrazosPosicionX, _
                               sngPintadoZonaTrazosPosicionY, _
                               sngPintadoZonaTrazosLargo, _
                               sngPintadoZonaTrazosAncho)

        _clsEjesNeutros(0).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, _
                                    sngPosicionY, sngPintadoZonaTrazosLargo, sngAncho)

        _clsEjesNeutros(1).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo, _
                                    sngPintadoZonaTrazosPosicionY, sngLargo, sngPintadoZonaTrazosAncho)

        If _blnPintadoZonaTrazosMarco = True Then

            gGrafico.DrawRectangle(_pPintadoZonaTrazosMarcoColor, sngPintadoZonaTrazosPosicionX, _
                                sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)

        End If

        Dim sngIncremento As Single

        sngIncremento = 0
        'Pintado de los Ejes X
        For i = 0 To _clsEjesX.Length - 1
            ' X axes are placed below the zone, each shifted down by the heights of the axes
            ' before it.
            _clsEjesX(i).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY _
                                  + sngPintadoZonaTrazosAncho + sngIncremento, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)
            sngIncremento += _clsEjesX(i).proAncho
        Next i

        sngIncremento = 0
        'Pintado de los Ejes Y
        For i = 0 To _clsEjesY.Length - 1
            ' Y axes are placed left of the zone, each shifted by its own width plus those before
            ' it.
            sngIncremento += _clsEjesY(i).proLargo
            _clsEjesY(i).subPinta(clsError, gGrafico, sngPintadoZonaTrazosPosicionX - sngIncremento, _
                                    sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho)
        Next i


        ' The vertical grid comes from the selected X axis and is fed with the selected Y axis's
        ' scale data.
        _clsEjesX(_shtEjesXGridId).subPintaGridVertical(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, _
                                                       sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho, _clsEjesY(_shtEjesYGridId).proUnidadesNumero(), _
                                                       _clsEjesY(_shtEjesYGridId).proEscalaDistanciaEntreMuescas(), _
                                                       _clsEjesY(_shtEjesYGridId).proUnidadesNumeroMarcasEntreUnidades(), _
                                                       _clsEjesY(_shtEjesYGridId).proEscalaDistanciaEntreMuescasPequenas())


        ' The horizontal grid comes from the selected Y axis and is fed with the selected X axis's
        ' scale data, drawn on top of everything else in the frame.
        _clsEjesY(_shtEjesYGridId).subPintaGridHorizontal(clsError, gGrafico, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, _
                                                       sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosAncho, _clsEjesX(_shtEjesXGridId).proUnidadesNumero(), _
                                                       _clsEjesX(_shtEjesXGridId).proEscalaDistanciaEntreMuescas(), _
                                                       _clsEjesX(_shtEjesXGridId).proUnidadesNumeroMarcasEntreUnidades(), _
                                                       _clsEjesX(_shtEjesXGridId).proEscalaDistanciaEntreMuescasPequenas())

    End Sub

#End Region

End Class
