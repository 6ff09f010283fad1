' Converts trace values to pixel positions and paints single trace points, either at the current
' scale or with the axis window scrolled forward once a value passes its end. Each group has one
' overload per mix of numeric and date coordinates, and each overload first checks that the axes'
' scale types match that mix before doing any work. The pixel and paint calls pass every trace the
' same drawing-area rectangle held in the _sngPintadoZonaTrazos fields, so these fields must be
' set before any call. Painting methods exit silently while _blnPintadoGraficoProcesoPintado is
' True and append any exception to clsError instead of rethrowing. When the first trace (index 0)
' scrolls, the dynamic methods call subPintaActualiza to redraw the axes; after painting, they
' call subDatosInstantaneosPinta.
Partial Public Class clsGrafico
    '
    'Declaraciones
    '

    'Coordenadas pixel del área donde se pintas los ejes y los trazos

    'Key del cursor de los ejes X e Y activo


#Region " Programa valor punto pixel                  "
    ''' <summary>
    ''' Numeric X, numeric Y: turns two values into pixel coordinates. The trace's own X axis
    ''' converts X and its own Y axis converts Y. Each axis receives the whole drawing-area
    ''' rectangle, and the results come back through the ByRef pixel arguments.
    ''' </summary>
    Public Sub subTrazoValorPixel(ByRef clsError As clsError, _
                                   ByVal shtNumeroTrazo As Single, _
                                   ByVal sngValorX As Single, _
                                   ByVal sngValorY As Single, _
                                   ByRef sngPixelX As Single, _
                                   ByRef sngPixelY As Single, _
                                   ByRef _sngPintadoTrazoBarraLarga As Single)

        ' An out-of-range trace number is the only exit that zeroes both pixels. Every later exit
        ' leaves sngPixelX and sngPixelY holding whatever the caller passed in.
        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            sngPixelX = 0
            sngPixelY = 0
            Exit Sub
        End If

        ' Double plot and actogram types, static or dynamic, get no conversion here.
        If _enuTipo = enuTipo.gDoublePlotDinamico Or _enuTipo = enuTipo.gDoublePlotEstatico Or _enuTipo = enuTipo.gActogramaDinamico Or _enuTipo = enuTipo.gActogramaEstatico Then Exit Sub

        ' This overload accepts only numeric scales. The type check reads the cursor axes
        ' (_shtEjesXCursorId/_shtEjesYCursorId), but the conversion below uses the trace's own
        ' axes (proEjeXId/proEjeYId). Both sets of axes therefore need the same scale kind for the
        ' result to make sense.
        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga _
           Or _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

        ' The numeric value travels in the Single slot and Nothing fills the date slot.
        ' _sngPintadoTrazoBarraLarga is handed to both axis calls in turn.
        _clsEjesX(_clsTrazo(CInt(shtNumeroTrazo)).proEjeXId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelX, sngValorX, Nothing, _sngPintadoTrazoBarraLarga)
        _clsEjesY(_clsTrazo(CInt(shtNumeroTrazo)).proEjeYId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelY, sngValorY, Nothing, _sngPintadoTrazoBarraLarga)

    End Sub

    ''' <summary>
    ''' Date X, numeric Y. Runs only when the cursor X axis has a short or long date scale and the
    ''' cursor Y axis does not.
    ''' </summary>
    Public Sub subTrazoValorPixel(ByRef clsError As clsError, _
                                   ByVal shtNumeroTrazo As Single, _
                                   ByVal dtmValorX As DateTime, _
                                   ByVal sngValorY As Single, _
                                   ByRef sngPixelX As Single, _
                                   ByRef sngPixelY As Single, _
                                   ByRef _sngPintadoTrazoBarraLarga As Single)

        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            sngPixelX = 0
            sngPixelY = 0
            Exit Sub
        End If

        If _enuTipo = enuTipo.gDoublePlotDinamico Or _enuTipo = enuTipo.gDoublePlotEstatico Or _enuTipo = enuTipo.gActogramaDinamico Or _enuTipo = enuTipo.gActogramaEstatico Then Exit Sub

        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga _
           Then Exit Sub
        If _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

        ' Here the date carries the X value, so 0 fills the numeric slot.
        _clsEjesX(_clsTrazo(CInt(shtNumeroTrazo)).proEjeXId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelX, 0, dtmValorX, _sngPintadoTrazoBarraLarga)
        _clsEjesY(_clsTrazo(CInt(shtNumeroTrazo)).proEjeYId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelY, sngValorY, Nothing, _sngPintadoTrazoBarraLarga)

    End Sub

    ''' <summary>
    ''' Numeric X, date Y. Mirrors the previous overload with the axis roles swapped: the cursor X
    ''' axis must be numeric and the cursor Y axis a date scale.
    ''' </summary>
    Public Sub subTrazoValorPixel(ByRef clsError As clsError, _
                                   ByVal shtNumeroTrazo As Single, _
                                   ByVal sngValorX As Single, _
                                   ByVal dtmValorY As DateTime, _
                                   ByRef sngPixelX As Single, _
                                   ByRef sngPixelY As Single, _
                                   ByRef _sngPintadoTrazoBarraLarga As Single)

        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            sngPixelX = 0
            sngPixelY = 0
            Exit Sub
        End If


        If _enuTipo = enuTipo.gDoublePlotDinamico Or _enuTipo = enuTipo.gDoublePlotEstatico Or _enuTipo = enuTipo.gActogramaDinamico Or _enuTipo = enuTipo.gActogramaEstatico Then Exit Sub

        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga _
           Then Exit Sub
        If _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

        _clsEjesX(_clsTrazo(CInt(shtNumeroTrazo)).proEjeXId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelX, sngValorX, Nothing, _sngPintadoTrazoBarraLarga)
        ' The date goes in the date slot and 0 fills the unused numeric slot.
        _clsEjesY(_clsTrazo(CInt(shtNumeroTrazo)).proEjeYId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelY, 0, dtmValorY, _sngPintadoTrazoBarraLarga)

    End Sub

    ''' <summary>
    ''' Date X, date Y. Both cursor axes must use a short or long date scale, otherwise nothing is
    ''' computed.
    ''' </summary>
    Public Sub subTrazoValorPixel(ByRef clsError As clsError, _
                                   ByVal shtNumeroTrazo As Single, _
                                   ByVal dtmValorX As DateTime, _
                                   ByVal dtmValorY As DateTime, _
                                   ByRef sngPixelX As Single, _
                                   ByRef sngPixelY As Single, _
                                   ByRef _sngPintadoTrazoBarraLarga As Single)

        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            sngPixelX = 0
            sngPixelY = 0
            Exit Sub
        End If

        If _enuTipo = enuTipo.gDoublePlotDinamico Or _enuTipo = enuTipo.gDoublePlotEstatico Or _enuTipo = enuTipo.gActogramaDinamico Or _enuTipo = enuTipo.gActogramaEstatico Then Exit Sub

        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga _
           Then Exit Sub
        If _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

        _clsEjesX(_clsTrazo(CInt(shtNumeroTrazo)).proEjeXId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelX, 0, dtmValorX, _sngPintadoTrazoBarraLarga)
        _clsEjesY(_clsTrazo(CInt(shtNumeroTrazo)).proEjeYId).blnValorValorPixel(clsError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, sngPixelY, 0, dtmValorY, _sngPintadoTrazoBarraLarga)

    End Sub
#End Region
#Region " Pinta valor punto (sin animacion)          "

    ''' <summary>
    ''' Paints one point of a trace at the given coordinates without touching axis ranges or
    ''' buffers. The trace draws it on _gGraphics inside the shared drawing area.
    ''' </summary>
    Public Sub subTrazoPintaValorEstatico(ByRef clsError As clsError, _
                                           ByVal shtNumeroTazo As Short, _
                                           ByVal sngCoordenadaX As Single, _
                                           ByVal sngCoordenadaY As Single)

        'Existe el trazo?
        If _blnPintadoGraficoProcesoPintado = True Then Exit Sub
        ' A trace number equal to or above _shtTrazosContador, or a negative one, is ignored.
        If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then Exit Sub

        'Rutina
        Try
            'Pinta el valor del trazo.
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _gGraphics, sngCoordenadaX, sngCoordenadaY, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, True)

        Catch objException As Exception
            ' The error text is prefixed with the method name and queued in clsError. The caller
            ' keeps running and must inspect clsError to notice the failure.
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorEstatico" & objException.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Static painting with a date X and numeric Y. The only difference from the numeric version is
    ''' the trace overload it selects.
    ''' </summary>
    Public Sub subTrazoPintaValorEstatico(ByRef clsError As clsError, _
                                           ByVal shtNumeroTazo As Short, _
                                           ByVal dtmCoordenadaX As DateTime, _
                                           ByVal sngCoordenadaY As Single)

        'Existe el trazo?
        If _blnPintadoGraficoProcesoPintado = True Then Exit Sub
        If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then Exit Sub

        'Rutina

        Try
            'Pinta el valor del trazo.
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _gGraphics, dtmCoordenadaX, sngCoordenadaY, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, True)
        Catch objException As Exception
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorEstatico" & objException.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Static painting with a numeric X and date Y. The same guards apply.
    ''' </summary>
    Public Sub subTrazoPintaValorEstatico(ByRef clsError As clsError, _
                                           ByVal shtNumeroTazo As Short, _
                                           ByVal sngCoordenadaX As Single, _
                                           ByVal dtmCoordenadaY As DateTime)

        'Existe el trazo?
        If _blnPintadoGraficoProcesoPintado = True Then Exit Sub
        If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then Exit Sub

        'Rutina
        Try
            'Pinta el valor del trazo.
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _gGraphics, sngCoordenadaX, dtmCoordenadaY, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, True)
        Catch objException As Exception
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorEstatico" & objException.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Static painting with dates on both axes.
    ''' </summary>
    Public Sub subTrazoPintaValorEstatico(ByRef clsError As clsError, _
                                           ByVal shtNumeroTazo As Short, _
                                           ByVal dtmCoordenadaX As DateTime, _
                                           ByVal dtmCoordenadaY As DateTime)

        'Existe el trazo?
        If _blnPintadoGraficoProcesoPintado = True Then Exit Sub
        If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then Exit Sub

        'Rutina
        Try
            'Pinta el valor del trazo.
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _gGraphics, dtmCoordenadaX, dtmCoordenadaY, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, True)
        Catch objException As Exception
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorEstatico" & objException.Message)
        End Try

    End Sub
#End Region
#Region " Pinta valor punto (con animacion)          "
    ''' <summary>
    ''' Paints a numeric point and, if X has left the visible window, first scrolls the trace's X
    ''' range. Scrolling happens only once per call: if X lies several windows ahead, the window
    ''' still moves one step.
    ''' </summary>
    Public Sub subTrazoPintaValorDinamico(ByRef clsError As clsError, _
                                           ByVal shtNumeroTazo As Short, _
                                           ByVal sngCoordenadaX As Single, _
                                           ByVal sngCoordenadaY As Single)

        Dim shtItem As Short
        Dim sngUnidadIncremento As Single

        'Existe el trazo?
        If _blnPintadoGraficoProcesoPintado = True Then Exit Sub
        If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then Exit Sub

        ' Traces with a date scale on either axis are skipped entirely. Those go through the date
        ' overloads.
        Try

            'Se salta el serie de tiempo
            If _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga _
                Or _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

            'Cambia los valores iniciales y finales
            If sngCoordenadaX > _clsTrazo(shtNumeroTazo).proEjeXUnidadFinal Then
                ' Scrolling starts only when X is strictly greater than proEjeXUnidadFinal. An X
                ' equal to the final unit paints without moving the window. After either scroll
                ' mode, trace 0 triggers an axis refresh.
                sngUnidadIncremento = _clsTrazo(shtNumeroTazo).proEjeXUnidadIncrementoUnidad
                ' Jump mode: the new window starts at the old end and spans number × increment.
                ' Example: start 0, end 10, increment 1, number 10; X = 10.5 gives start 10, end
                ' 20.
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos Then
                    'Valores iniciales y finales
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial = _clsTrazo(shtNumeroTazo).proEjeXUnidadFinal
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadFinal = _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial + (sngUnidadIncremento * _clsTrazo(shtNumeroTazo).proEjeXUnidadesNumero)
                    'Borra el buffer
                    For shtItem = 0 To _shtTrazosContador - 1
                        ' Every trace's buffer is reset, not only this trace's. Only this trace's
                        ' range moves, though.
                        _clsTrazo(shtItem).subBufferInicializa(clsError)
                    Next
                End If
                ' Continuous mode: the start moves by exactly 1 unit, whatever the increment.
                ' Example: start 0, increment 2, number 5 becomes start 1, end 11. Each trace's
                ' buffer drops one relative time unit.
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gContinuo Then
                    'Borra buffer y pinta la unidad horizontal
                    For shtItem = 0 To _shtTrazosContador - 1
                        ' Runs for every trace, not only the one being painted.
                        _clsTrazo(shtItem).subBufferBorraUnidadTemporalRelativa(clsError, 1)
                    Next
                    'Cambia el valor inicial
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial += 1
                    'Cambia el valor final
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadFinal = _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial + (sngUnidadIncremento * _clsTrazo(shtNumeroTazo).proEjeXUnidadesNumero)

                End If
                'Actualiza los ejes
                If shtNumeroTazo = 0 Then subPintaActualiza(clsError)
            End If


            'Pinta
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _gGraphics, sngCoordenadaX, sngCoordenadaY, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, True)
            'Pinta los datos instantaneos marcadas como activas
            subDatosInstantaneosPinta(clsError, _gGraphics)

        Catch objException As Exception
            ' Any exception in scrolling or painting ends the method here. The point may not be
            ' painted, but range changes already made remain in place.
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorDinamico" & objException.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Dynamic painting for a numeric X with a date Y. The X range scrolls exactly as in the
    ''' numeric overload, but the trigger is computed differently.
    ''' </summary>
    Public Sub subTrazoPintaValorDinamico(ByRef clsError As clsError, _
                                           ByVal shtNumeroTazo As Short, _
                                           ByVal sngCoordenadaX As Single, _
                                           ByVal dtmCoordenadaY As DateTime)

        Dim shtItem As Short
        Dim sngUnidadIncremento As Single

        'Existe el trazo?
        If _blnPintadoGraficoProcesoPintado = True Then Exit Sub
        If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then Exit Sub

        ' Requires a numeric X scale and a date Y scale on the trace itself, not on the cursor
        ' axes.
        Try
            'Se salta el serie de tiempo
            If _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
            If _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

            ' Scrolling starts once X reaches start + number × proEjeXUnidadIncrementoUnidad; an
            ' X equal to that value already scrolls.
            If sngCoordenadaX >= _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial + _clsTrazo(shtNumeroTazo).proEjeXUnidadesNumero * _clsTrazo(shtNumeroTazo).proEjeXUnidadIncrementoUnidad Then
                ' Example of the trigger: start 0, number 10, increment 2 gives 20, so X = 20
                ' already scrolls. The numeric-only overload would wait for X > proEjeXUnidadFinal
                ' instead.
                sngUnidadIncremento = _clsTrazo(shtNumeroTazo).proEjeXUnidadIncrementoUnidad
                ' Jump mode sets start to the old end and recomputes the end, then clears every
                ' trace's buffer.
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos Then
                    'Valores iniciales y finales
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial = _clsTrazo(shtNumeroTazo).proEjeXUnidadFinal
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadFinal = _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial + (sngUnidadIncremento * _clsTrazo(shtNumeroTazo).proEjeXUnidadesNumero)
                    'Borra el buffer
                    For shtItem = 0 To _shtTrazosContador - 1
                        _clsTrazo(shtItem).subBufferInicializa(clsError)
                    Next
                End If
                ' Continuous mode adds 1 to the start and recomputes the end from it.
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gContinuo Then
                    'Borra buffer y pinta la unidad horizontal
                    For shtItem = 0 To _shtTrazosContador - 1
                        ' Each trace loses one relative buffer unit before the range shifts.
                        _clsTrazo(shtItem).subBufferBorraUnidadTemporalRelativa(clsError, 1)
                    Next
                    'Cambia el valor inicial
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial += 1
                    'Cambia el valor final
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadFinal = _clsTrazo(shtNumeroTazo).proEjeXUnidadInicial + (sngUnidadIncremento * _clsTrazo(shtNumeroTazo).proEjeXUnidadesNumero)
                End If
                'Actualiza los ejes
                If shtNumeroTazo = 0 Then subPintaActualiza(clsError)
            End If

            'Pinta
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _gGraphics, sngCoordenadaX, dtmCoordenadaY, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, True)
            'Pinta los datos instantaneos marcadas como activas

            subDatosInstantaneosPinta(clsError, _gGraphics)

        Catch objException As Exception
            ' Appends the error, including the method name, to clsError; nothing is rethrown.
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorDinamico" & objException.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Dynamic painting with a date X. The scrolled date axis depends on the chart type: dynamic
    ''' actograms and double plots scroll the Y axis dates, while all other types scroll the X axis
    ''' dates. In every case the trigger compares dtmCoordenadaX.
    ''' </summary>
    Public Sub subTrazoPintaValorDinamico(ByRef clsError As clsError, _
                                            ByVal shtNumeroTazo As Short, _
                                            ByVal dtmCoordenadaX As DateTime, _
                                            ByVal sngCoordenadaY As Single)

        ' First holds the date where the visible window ends. In continuous mode it is reused to
        ' hold the new start date.
        Dim dtmCoordenada As DateTime

        'Existe el trazo?
        If _blnPintadoGraficoProcesoPintado = True Then Exit Sub
        ' Same trace-number bounds as the other painting methods.
        If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then Exit Sub

        Try


            'Se salta el serie de tiempo
            If _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
            ' Dynamic actograms and double plots may have a date Y scale. Every other type needs a
            ' numeric Y scale here.
            If Not (_enuTipo = enuTipo.gActogramaDinamico Or _enuTipo = enuTipo.gDoublePlotDinamico) Then
                If _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
            End If

            'Calcula la fecha máxima
            Select Case _enuTipo
                ' The window end is the start date plus number × increment units of the axis
                ' interval, computed with DateAdd. Example: interval in days, number 7, increment
                ' 1, start on a Monday gives an end on the next Monday.
                Case enuTipo.gActogramaDinamico
                    dtmCoordenada = DateAdd(_clsTrazo(shtNumeroTazo).proEjeYUnidadesIncrementoFechaIntervalo, _clsTrazo(shtNumeroTazo).proEjeYUnidadesNumero * _clsTrazo(shtNumeroTazo).proEjeYUnidadesIncrementoUnidadFecha, _clsTrazo(shtNumeroTazo).proEjeYUnidadInicialFecha)
                Case enuTipo.gDoublePlotDinamico
                    dtmCoordenada = DateAdd(_clsTrazo(shtNumeroTazo).proEjeYUnidadesIncrementoFechaIntervalo, _clsTrazo(shtNumeroTazo).proEjeYUnidadesNumero * _clsTrazo(shtNumeroTazo).proEjeYUnidadesIncrementoUnidadFecha, _clsTrazo(shtNumeroTazo).proEjeYUnidadInicialFecha)
                Case Else
                    ' Non-actogram types read the X axis date start, interval and counts instead.
                    dtmCoordenada = DateAdd(_clsTrazo(shtNumeroTazo).proEjeXUnidadesIncrementoFechaIntervalo, _clsTrazo(shtNumeroTazo).proEjeXUnidadesNumero * _clsTrazo(shtNumeroTazo).proEjeXUnidadesIncrementoUnidadFecha, _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha)
            End Select
            ' A date equal to the window end already scrolls.
            If dtmCoordenadaX >= dtmCoordenada Then
                ' Jump mode makes the computed end the new start. Only a start date is stored; the
                ' end is derived again from it on the next call.
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos Then
                    If _enuTipo = enuTipo.gActogramaDinamico Or _enuTipo = enuTipo.gDoublePlotDinamico Then
                        _clsTrazo(shtNumeroTazo).proEjeYUnidadInicialFecha = dtmCoordenada
                    Else
                        _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha = dtmCoordenada
                    End If
                    ' Only this trace's buffer is reset. The numeric overloads reset every trace's
                    ' buffer.
                    _clsTrazo(shtNumeroTazo).subBufferInicializa(clsError)
                End If
                ' Continuous mode advances the start by one unit of the interval, regardless of
                ' the increment. Example: hourly interval, start 08:00 becomes 09:00.
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gContinuo Then
                    ' Only this trace drops one relative buffer unit.
                    _clsTrazo(shtNumeroTazo).subBufferBorraUnidadTemporalRelativa(clsError, 1)
                    Select Case _enuTipo
                        Case enuTipo.gActogramaDinamico
                            ' For dynamic actograms and double plots the Y axis start date is the
                            ' one that moves.
                            dtmCoordenada = DateAdd(_clsTrazo(shtNumeroTazo).proEjeYUnidadesIncrementoFechaIntervalo, 1, _clsTrazo(shtNumeroTazo).proEjeYUnidadInicialFecha)
                            _clsTrazo(shtNumeroTazo).proEjeYUnidadInicialFecha = dtmCoordenada
                        Case enuTipo.gDoublePlotDinamico
                            dtmCoordenada = DateAdd(_clsTrazo(shtNumeroTazo).proEjeYUnidadesIncrementoFechaIntervalo, 1, _clsTrazo(shtNumeroTazo).proEjeYUnidadInicialFecha)
                            _clsTrazo(shtNumeroTazo).proEjeYUnidadInicialFecha = dtmCoordenada
                        Case Else
                            dtmCoordenada = DateAdd(_clsTrazo(shtNumeroTazo).proEjeXUnidadesIncrementoFechaIntervalo, 1, _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha)
                            _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha = dtmCoordenada
                    End Select

                End If

                'Actualiza los ejes
                If shtNumeroTazo = 0 Then subPintaActualiza(clsError)
            End If

            'Pinta
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _gGraphics, dtmCoordenadaX, sngCoordenadaY, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo, True)

            'Pinta los datos instantaneos marcadas como activas
            subDatosInstantaneosPinta(clsError, _gGraphics)

        Catch objException As Exception
            ' Exceptions raised while scrolling or painting are queued in clsError. Any date range
            ' already shifted stays shifted.
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorDinamico" & objException.Message)
        End Try

    End Sub
#End Region
End Class
