Option Explicit On
Option Infer Off

Imports System.Math
Imports System.Drawing
Imports System.Windows.Forms


Partial Public Class clsGrafico

#Region " Métodos - Privados "

#Region " Métodos - Pintado "

    ''' <summary>  Pinta el cursor del Gráfico </summary>
    Private Sub subCursorPinta(ByRef clsError As clsError, ByRef e As Graphics)
        Dim sizCursorDatosTamano As SizeF
        Dim sngCursorDatosPosicionX As Single

        Try
            ' Si el Cursor esta activo o la opcion de ZOOM esta a si y Zoom esta activo
            If (_blnCursorActivo Or _blnZoomActivo) And _blnCursorDatos Then
                ' Medimos el literal más largo del cursor
                If _strCursorValorX.Length > _strCursorValorY.Length Then
                    sizCursorDatosTamano = e.MeasureString(_strCursorValorX, _fCursorTipoLetra)
                Else
                    sizCursorDatosTamano = e.MeasureString(_strCursorValorY, _fCursorTipoLetra)
                End If
                ' Según el tipo de cursor
                Select Case _enuCursorTipo
                    ' Pintado de un cursor de cruceta
                    Case clsGrafico.enuCursoresPintado.gGridOff ' Pintado Cruceta
                        'Visualizamos el cursor
                        e.DrawLine(_pCursorPintaColor, _intCursorPixelX, _intCursorPixelY - 8, _intCursorPixelX, _intCursorPixelY + 8)
                        ' Together with the previous line, this draws a cross reaching 8 pixels
                        ' each side of the point.
                        e.DrawLine(_pCursorPintaColor, _intCursorPixelX - 8, _intCursorPixelY, _intCursorPixelX + 8, _intCursorPixelY)

                        ' Pintado de un cursor de MIRA
                    Case clsGrafico.enuCursoresPintado.gGridContinuo ' Pintado Mira
                        ' The sight lines span the whole trace zone: the vertical one through its
                        ' full height and the horizontal one across its full length.
                        e.DrawLine(_pCursorPintaColor, _intCursorPixelX, _sngPintadoZonaTrazosPosicionY, _intCursorPixelX, _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho)
                        e.DrawLine(_pCursorPintaColor, _sngPintadoZonaTrazosPosicionX, _intCursorPixelY, _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo, _intCursorPixelY)

                        ' Pintado de un cursor de MIRA con trazos
                    Case clsGrafico.enuCursoresPintado.gGridDiscontinuo ' Pintado Mira a trazos
                        ' Pongo el dash que va a tener el cursor
                        Dim fFigura() As Single = {8.0F, 8.0F}
                        ' The dashes are 8 on and 8 off, in units of the pen width.
                        _pCursorPintaColor.DashPattern = fFigura
                        _pCursorPintaColor.DashStyle = Drawing2D.DashStyle.Custom

                        'Visualizamos el cursor
                        e.DrawLine(_pCursorPintaColor, _intCursorPixelX, _sngPintadoZonaTrazosPosicionY, _intCursorPixelX, _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho)
                        e.DrawLine(_pCursorPintaColor, _sngPintadoZonaTrazosPosicionX, _intCursorPixelY, _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo, _intCursorPixelY)

                        ' Vuelvo a dejar el dash como estaba
                        _pCursorPintaColor.DashStyle = Drawing2D.DashStyle.Solid

                        ' Pinto la cruceta en el punto
                        e.DrawLine(_pCursorPintaColor, _intCursorPixelX, _intCursorPixelY - 8, _intCursorPixelX, _intCursorPixelY + 8)
                        e.DrawLine(_pCursorPintaColor, _intCursorPixelX - 8, _intCursorPixelY, _intCursorPixelX + 8, _intCursorPixelY)
                End Select

                ' Pongo los literales con los valores
                If _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo < _intCursorPixelX + sizCursorDatosTamano.Width Then
                    sngCursorDatosPosicionX = _intCursorPixelX - sizCursorDatosTamano.Width
                Else
                    sngCursorDatosPosicionX = _intCursorPixelX
                End If
                ' The X label sits two text lines above the cursor point and the Y label one line
                ' above it. Both share the same left edge.
                e.DrawString(_strCursorValorX, _fCursorTipoLetra, _pCursorPintaColor.Brush, sngCursorDatosPosicionX, _intCursorPixelY - (sizCursorDatosTamano.Height * 2.0F))
                e.DrawString(_strCursorValorY, _fCursorTipoLetra, _pCursorPintaColor.Brush, sngCursorDatosPosicionX, _intCursorPixelY - sizCursorDatosTamano.Height)

            End If

        Catch ex As Exception
            ' A failure while painting is recorded in clsError and not rethrown, so the rest of
            ' the paint can go on.
            clsError.subAnadeMensaje("clsGra subCursoresPinta:" & ex.Message)
        End Try
    End Sub

    ''' <summary>  Pinta el cuadro de los Datos Instantáneos del Gráfico </summary>
    Private Sub subDatosInstantaneosPinta(ByRef clsError As clsError, ByRef gGraphics As System.Drawing.Graphics)
        ' Unlike the cursor, zoom and free-drawing routines, this routine has no handler, so an
        ' exception reaches the caller.
        Dim sngDatosInstantaneosPosicionX As Single
        Dim sngDatosInstantaneosPosicionY As Single
        Dim sngNumeroX As Single
        Dim sngNumeroY As Single
        Dim datFechaX As DateTime
        Dim datFechaY As DateTime
        Dim sizTamano As SizeF
        Dim shtContador As Short
        Dim shtContador2 As Short
        Dim shtTrazoActivosNumero As Short = 0 ' metemos aquí cuantos trazos están activos
        Dim shtTrazoActivosNumeroPosicion As Short
        Dim shtTrazoActivosDimensionMaxima As Short
        Dim strTextos() As String


        ' Only the four dynamic chart types draw the box of latest values. Every other type
        ' returns without drawing.
        If _enuTipo <> clsGrafico.enuTipo.gDinamico And _
        _enuTipo <> clsGrafico.enuTipo.gActogramaDinamico And _
        _enuTipo <> clsGrafico.enuTipo.gDoublePlotDinamico And _
        _enuTipo <> clsGrafico.enuTipo.gDinamicoRapido Then
            ' Si no es un tipo de gráfico 'Dinámico' salimos
            Exit Sub
        Else
            ' Si la opcion de Datos Instantaneos esta apagada salimos
            If _blnDatosInstantaneosActivo = False Then Exit Sub
            ' Nothing is drawn without a trace. The X line is read from the last sample of trace
            ' 0, so that trace must hold at least one sample.
            If _shtTrazosContador < 1 Then Exit Sub
            If _clsTrazo(0).proBufferNumero = 0 Then Exit Sub
            ' Element 0 holds the X line and element k + 1 the line of trace k, so the array needs
            ' one slot more than the trace count.
            ReDim strTextos(_shtTrazosContador)
            ' Leemos el EJE X
            If _clsTrazo(0).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
            _clsTrazo(0).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                ' Pero el eje X es una fecha, leemos la del primer trazo
                If (_enuTipo <> clsGrafico.enuTipo.gActogramaDinamico And _
                _enuTipo <> clsGrafico.enuTipo.gDoublePlotDinamico) And _
                (_clsTrazo(0).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
                _clsTrazo(0).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                    ' El eje Y es una fecha, leemos el valor X
                    _clsTrazo(0).subBufferLeeMuestra(clsError, _clsTrazo(0).proBufferNumero - 1, datFechaX, datFechaY)
                    ' Short date scales print a two-digit year, and long ones a four-digit year.
                    If _clsTrazo(0).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                        strTextos(0) = "X: " & datFechaX.ToString("dd/MM/yy HH:mm:ss")
                    Else
                        strTextos(0) = "X: " & datFechaX.ToString("dd/MM/yyyy HH:mm:ss")
                    End If
                Else
                    ' El eje Y es un numero, leemos el valor X
                    _clsTrazo(0).subBufferLeeMuestra(clsError, _clsTrazo(0).proBufferNumero - 1, datFechaX, sngNumeroY)
                    ' This branch is also taken for actogram and double-plot dynamic charts
                    ' whatever their Y scale, so their Y value is read as a number.
                    If _clsTrazo(0).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                        strTextos(0) = "X: " & datFechaX.ToString("dd/MM/yy HH:mm:ss")
                    Else
                        strTextos(0) = "X: " & datFechaX.ToString("dd/MM/yyyy HH:mm:ss")
                    End If
                End If
            Else
                ' Leemos un numero para el eje X
                If _clsTrazo(0).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
                 _clsTrazo(0).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                    ' Pero el eje Y es una fecha, leemos la del primer trazo
                    _clsTrazo(0).subBufferLeeMuestra(clsError, _clsTrazo(0).proBufferNumero - 1, sngNumeroX, datFechaY)
                    ' The value is fixed-point with the configured digits. A precision of 2 builds
                    ' "F2", so 3.14159 prints as 3.14.
                    strTextos(0) = "X: " & sngNumeroX.ToString("F" & _shtDatosInstantaneosDigitosPrecision.ToString)
                Else
                    ' El eje Y es un numero, leemos el valor X del primer trazo
                    _clsTrazo(0).subBufferLeeMuestra(clsError, _clsTrazo(0).proBufferNumero - 1, sngNumeroX, sngNumeroY)
                    strTextos(0) = "X: " & sngNumeroX.ToString("F" & _shtDatosInstantaneosDigitosPrecision.ToString)
                End If
            End If

            ' Leemos los valores de cada uno de los trazos
            For shtContador = 0 To proTrazoNumero - 1
                ' Contamos cuantos trazos activos hay
                If _clsTrazo(shtContador).proVisible Then shtTrazoActivosNumero += 1S

                ' Texts are built for every trace, visible or not. Only visible traces are counted
                ' and later drawn.
                If _clsTrazo(shtContador).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
                _clsTrazo(shtContador).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                    ' Pero el eje X es una fecha, leemos la del trazo
                    If (_enuTipo <> clsGrafico.enuTipo.gActogramaDinamico And _
                    _enuTipo <> clsGrafico.enuTipo.gDoublePlotDinamico) And _
                    (_clsTrazo(shtContador).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
                    _clsTrazo(shtContador).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                        ' El eje Y es una fecha, leemos el valor Y
                        _clsTrazo(shtContador).subBufferLeeMuestra(clsError, _clsTrazo(shtContador).proBufferNumero - 1, datFechaX, datFechaY)
                        If _clsTrazo(shtContador).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                            strTextos(shtContador + 1) = _clsTrazo(shtContador).proTitulo & ": " & datFechaY.ToString("dd/MM/yy HH:mm:ss")
                        Else
                            strTextos(shtContador + 1) = _clsTrazo(shtContador).proTitulo & ": " & datFechaY.ToString("dd/MM/yyyy HH:mm:ss")
                        End If
                    Else
                        ' El eje Y es un numero, leemos el valor Y
                        _clsTrazo(shtContador).subBufferLeeMuestra(clsError, _clsTrazo(shtContador).proBufferNumero - 1, datFechaX, sngNumeroY)
                        strTextos(shtContador + 1) = _clsTrazo(shtContador).proTitulo & ": " & sngNumeroY.ToString("F" & _shtDatosInstantaneosDigitosPrecision.ToString)
                    End If
                Else
                    ' Leemos un numero para el eje X
                    If _clsTrazo(shtContador).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
                    _clsTrazo(shtContador).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        ' Pero el eje Y es una fecha, leemos la del trazo
                        _clsTrazo(shtContador).subBufferLeeMuestra(clsError, _clsTrazo(shtContador).proBufferNumero - 1, sngNumeroX, datFechaY)
                        If _clsTrazo(shtContador).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                            strTextos(shtContador + 1) = _clsTrazo(shtContador).proTitulo & ": " & datFechaY.ToString("dd/MM/yy HH:mm:ss")
                        Else
                            strTextos(shtContador + 1) = _clsTrazo(shtContador).proTitulo & ": " & datFechaY.ToString("dd/MM/yyyy HH:mm:ss")
                        End If
                    Else
                        ' El eje Y es un numero, leemos el valor Y
                        _clsTrazo(shtContador).subBufferLeeMuestra(clsError, _clsTrazo(shtContador).proBufferNumero - 1, sngNumeroX, sngNumeroY)
                        strTextos(shtContador + 1) = _clsTrazo(shtContador).proTitulo & ": " & sngNumeroY.ToString("F" & _shtDatosInstantaneosDigitosPrecision.ToString)
                    End If
                End If
            Next

            ' Vemos cual de los textos es el más grande y guardamos su numero
            shtTrazoActivosNumeroPosicion = 0
            shtTrazoActivosDimensionMaxima = 0
            ' The widest text is chosen by character count and only that text is measured, so with
            ' a proportional font a different text may render wider.
            For shtContador = 0 To strTextos.Length - 1
                If strTextos(shtContador).Length > shtTrazoActivosDimensionMaxima Then
                    shtTrazoActivosDimensionMaxima = CShort(strTextos(shtContador).Length)
                    shtTrazoActivosNumeroPosicion = shtContador
                End If
            Next

            ' Calculo el tamaño de los LITERALES
            sizTamano = gGraphics.MeasureString(strTextos(shtTrazoActivosNumeroPosicion), _fDatosInstantaneosTipoLetra)
            ' calculo cuanto puede medir como maximo el RECTANGULO, en función del PINTADO
            If _enuDatosInstantaneosPintado = clsGrafico.enuDatosInstantaneosPintado.gVertical Then
                ' Dibujo todos los trazos verticalmente
                If _sngDatosInstantaneosLargoMaximo < sizTamano.Width Then _sngDatosInstantaneosLargoMaximo = sizTamano.Width
                ' The width only ever grows here and is cleared to zero only by the position and
                ' layout setters, so the box keeps its size as values change length. The height is
                ' recomputed on every paint. For example, with a line height of 15 and 3 visible
                ' traces the vertical box is 15 * (3 + 1) = 60, with one extra line for X.
                _sngDatosInstantaneosAnchoMaximo = sizTamano.Height * (shtTrazoActivosNumero + 1S)
            End If
            If _enuDatosInstantaneosPintado = clsGrafico.enuDatosInstantaneosPintado.gHorizontal Then
                ' Dibujo todos los trazos horizontalmente
                If _sngDatosInstantaneosLargoMaximo < sizTamano.Width * (shtTrazoActivosNumero + 1S) Then
                    ' In horizontal layout every line, X included, gets a slot as wide as the
                    ' widest text. A widest text of 80 with 3 visible traces gives 80 * (3 + 1) =
                    ' 320.
                    _sngDatosInstantaneosLargoMaximo = sizTamano.Width * (shtTrazoActivosNumero + 1S)
                End If
                _sngDatosInstantaneosAnchoMaximo = sizTamano.Height
            End If

            'Almaceno las coordenadas X e Y
            Select Case _enuDatosInstantaneosPosicion
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha
                    sngDatosInstantaneosPosicionX = _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo - _sngDatosInstantaneosLargoMaximo
                    sngDatosInstantaneosPosicionY = _sngPintadoZonaTrazosPosicionY
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorIzquierda
                    sngDatosInstantaneosPosicionX = _sngPintadoZonaTrazosPosicionX
                    sngDatosInstantaneosPosicionY = _sngPintadoZonaTrazosPosicionY
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaInferiorIzquierda
                    sngDatosInstantaneosPosicionX = _sngPintadoZonaTrazosPosicionX
                    sngDatosInstantaneosPosicionY = _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho - _sngDatosInstantaneosAnchoMaximo
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaInferiorDerecha
                    sngDatosInstantaneosPosicionX = _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo - _sngDatosInstantaneosLargoMaximo
                    sngDatosInstantaneosPosicionY = _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho - _sngDatosInstantaneosAnchoMaximo
            End Select

            ' Pinto el rectangulo de los DATOS INSTANTANEOS
            gGraphics.FillRectangle(_sbFondoColor, sngDatosInstantaneosPosicionX, sngDatosInstantaneosPosicionY, _sngDatosInstantaneosLargoMaximo, _sngDatosInstantaneosAnchoMaximo)
            ' The border goes on after the background fill so the fill does not cover it.
            gGraphics.DrawRectangle(_pDatosInstantaneosColorLibre, sngDatosInstantaneosPosicionX, sngDatosInstantaneosPosicionY, _sngDatosInstantaneosLargoMaximo, _sngDatosInstantaneosAnchoMaximo)


            ' Si queremos que el TITULO DEL TRAZO cambie los colores en función el trazo
            If _blnDatosInstantaneosColoresTrazo Then
                ' Dibujo el rectangulo de los datos
                ' pinto la primera linea de los datos instantaneos que sera la X
                gGraphics.DrawString(strTextos(0), _fDatosInstantaneosTipoLetra, _pDatosInstantaneosColorLibre.Brush, sngDatosInstantaneosPosicionX, sngDatosInstantaneosPosicionY)

                ' Only with this option does each trace line use its own trace colour. Otherwise
                ' every line uses the free colour pen.
                shtContador2 = 0
                For shtContador = 0 To proTrazoNumero - 1
                    If _clsTrazo(shtContador).proVisible Then

                        ' PINTAMOS LOS DATOS
                        Select Case _enuDatosInstantaneosPintado
                            Case clsGrafico.enuDatosInstantaneosPintado.gVertical
                                ' Row 0 holds X, so the nth visible trace, counting from 0, goes
                                ' on row n + 1.
                                gGraphics.DrawString(strTextos(shtContador + 1), _fDatosInstantaneosTipoLetra, _clsTrazo(shtContador).proColorPen.Brush, sngDatosInstantaneosPosicionX, sngDatosInstantaneosPosicionY + ((shtContador2 + 1S) * sizTamano.Height))
                            Case clsGrafico.enuDatosInstantaneosPintado.gHorizontal
                                ' shtContador2 counts only visible traces, so hidden ones leave no
                                ' gap, and slot 0 holds X. With a width of 320 and 3 visible
                                ' traces each slot is 80, so the second visible trace starts at X
                                ' + 160.
                                gGraphics.DrawString(strTextos(shtContador + 1), _fDatosInstantaneosTipoLetra, _clsTrazo(shtContador).proColorPen.Brush, sngDatosInstantaneosPosicionX + ((shtContador2 + 1S) * (_sngDatosInstantaneosLargoMaximo / (shtTrazoActivosNumero + 1S))), sngDatosInstantaneosPosicionY)
                        End Select

                        shtContador2 += 1S
                    End If
                Next

            Else
                ' Dibujo el rectangulo de los datos
                ' pinto la primera linea de los datos instantaneos que sera la X
                gGraphics.DrawString(strTextos(0), _fDatosInstantaneosTipoLetra, _pDatosInstantaneosColorLibre.Brush, sngDatosInstantaneosPosicionX, sngDatosInstantaneosPosicionY)

                shtContador2 = 0
                For shtContador = 0 To proTrazoNumero - 1
                    If _clsTrazo(shtContador).proVisible Then

                        ' PINTAMOS LOS DATOS
                        If _enuDatosInstantaneosPintado = clsGrafico.enuDatosInstantaneosPintado.gVertical Then
                            gGraphics.DrawString(strTextos(shtContador + 1), _fDatosInstantaneosTipoLetra, _pDatosInstantaneosColorLibre.Brush, sngDatosInstantaneosPosicionX, sngDatosInstantaneosPosicionY + ((shtContador2 + 1S) * sizTamano.Height))
                        End If
                        If _enuDatosInstantaneosPintado = clsGrafico.enuDatosInstantaneosPintado.gHorizontal Then
                            gGraphics.DrawString(strTextos(shtContador + 1), _fDatosInstantaneosTipoLetra, _pDatosInstantaneosColorLibre.Brush, sngDatosInstantaneosPosicionX + ((shtContador2 + 1S) * (_sngDatosInstantaneosLargoMaximo / (shtTrazoActivosNumero + 1S))), sngDatosInstantaneosPosicionY)
                        End If

                        shtContador2 += 1S
                    End If
                Next

            End If

        End If

    End Sub

    ''' <summary>  Pinta la Leyenda del Gráfico </summary>
    Private Sub subLeyendaPinta(ByRef clsError As clsError, ByRef gGraphics As System.Drawing.Graphics)
        ' This routine has no handler, so an exception here reaches the caller instead of
        ' clsError.
        Dim sngLeyendaPosicionX As Single
        Dim sngLeyendaPosicionY As Single
        Dim sizTamano As SizeF
        Dim shtContador As Short
        Dim shtContador2 As Short
        Dim shtTrazoActivosNumero As Short = 0 ' metemos aquí cuantos trazos están activos
        Dim shtTrazoActivosNumeroPosicion As Short
        Dim shtTrazoActivosDimensionMaxima As Short
        Dim strTextos() As String
        Dim shtContador3 As Short

        If _blnLeyendaActivo = False Then
            Exit Sub
        Else
            ' A legend needs at least one trace. Its width, like that of the latest-values box,
            ' only grows until the position or layout setter clears it.
            If _shtTrazosContador < 1 Then Exit Sub
            ' Only visible titles are kept, packed from index 0, so the array never needs more
            ' slots than the trace count.
            ReDim strTextos(_shtTrazosContador - 1S)
            ' Sacamos el número de trazos activos
            For shtContador = 0 To proTrazoNumero - 1
                If _clsTrazo(shtContador).proVisible Then
                    strTextos(shtTrazoActivosNumero) = _clsTrazo(shtContador).proTitulo
                    shtTrazoActivosNumero += 1S
                End If
            Next

            ' Vemos cual de los textos es el más grande y guardamos su numero
            shtTrazoActivosNumeroPosicion = 0
            shtTrazoActivosDimensionMaxima = 0
            For shtContador = 0 To shtTrazoActivosNumero - 1S
                If strTextos(shtContador).Length > shtTrazoActivosDimensionMaxima Then
                    shtTrazoActivosDimensionMaxima = CShort(strTextos(shtContador).Length)
                    shtTrazoActivosNumeroPosicion = shtContador
                End If
            Next

            ' Calculo el tamaño de los LITERALES
            sizTamano = gGraphics.MeasureString(strTextos(shtTrazoActivosNumeroPosicion), _fLeyendaTipoLetra)
            ' calculo cuanto puede medir como maximo el RECTANGULO, en función del PINTADO
            If _enuLeyendaPintado = clsGrafico.enuDatosInstantaneosPintado.gVertical Then
                ' Dibujo todos los trazos verticalmente
                If _sngLeyendaLargoMaximo < sizTamano.Width Then _sngLeyendaLargoMaximo = sizTamano.Width + CONST_LEYENDA_TAMANO_MUESTRA_TRAZO
                ' The legend has no X line, so its height is one text line per visible trace.
                _sngLeyendaAnchoMaximo = sizTamano.Height * shtTrazoActivosNumero
            End If
            If _enuLeyendaPintado = clsGrafico.enuDatosInstantaneosPintado.gHorizontal Then
                ' Dibujo todos los trazos horizontalmente
                If _sngLeyendaLargoMaximo < sizTamano.Width * shtTrazoActivosNumero Then
                    ' Each horizontal slot holds the line sample plus the widest title. With a
                    ' widest title of 60, a sample width of 30 and 3 visible traces, the box is
                    ' (60 + 30) * 3 = 270.
                    _sngLeyendaLargoMaximo = (sizTamano.Width + CONST_LEYENDA_TAMANO_MUESTRA_TRAZO) * shtTrazoActivosNumero
                End If
                _sngLeyendaAnchoMaximo = sizTamano.Height
            End If

            'Almaceno las coordenadas X e Y
            Select Case _enuLeyendaPosicion
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha
                    sngLeyendaPosicionX = _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo - _sngLeyendaLargoMaximo
                    sngLeyendaPosicionY = _sngPintadoZonaTrazosPosicionY
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorIzquierda
                    sngLeyendaPosicionX = _sngPintadoZonaTrazosPosicionX
                    sngLeyendaPosicionY = _sngPintadoZonaTrazosPosicionY
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaInferiorIzquierda
                    sngLeyendaPosicionX = _sngPintadoZonaTrazosPosicionX
                    sngLeyendaPosicionY = _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho - _sngLeyendaAnchoMaximo
                Case clsGrafico.enuDatosInstantaneosPosicion.gEsquinaInferiorDerecha
                    sngLeyendaPosicionX = _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo - _sngLeyendaLargoMaximo
                    sngLeyendaPosicionY = _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho - _sngLeyendaAnchoMaximo
            End Select

            ' Pinto el rectangulo de la leyenda
            gGraphics.FillRectangle(_sbFondoColor, sngLeyendaPosicionX, sngLeyendaPosicionY, _sngLeyendaLargoMaximo, _sngLeyendaAnchoMaximo)
            gGraphics.DrawRectangle(_pLeyendaColorMarco, sngLeyendaPosicionX, sngLeyendaPosicionY, _sngLeyendaLargoMaximo, _sngLeyendaAnchoMaximo)

            ' Pinto los títulos de los trazos visibles con su muestra
            shtContador2 = 0
            For shtContador = 0 To proTrazoNumero - 1
                If _clsTrazo(shtContador).proVisible Then

                    ' PINTAMOS LOS DATOS
                    If _enuLeyendaPintado = clsGrafico.enuDatosInstantaneosPintado.gVertical Then
                        ' Pintamos los datos
                        gGraphics.DrawString(strTextos(shtContador2), _fLeyendaTipoLetra, _clsTrazo(shtContador).proColorPen.Brush, sngLeyendaPosicionX + CONST_LEYENDA_TAMANO_MUESTRA_TRAZO, sngLeyendaPosicionY + (shtContador2 * sizTamano.Height))
                        ' Pintamos la muestra del trazo en la leyenda
                        For shtContador3 = 0 To CONST_LEYENDA_NUMERO_MUESTRAS - 1S
                            ' Each sample is CONST_LEYENDA_NUMERO_MUESTRAS points spaced evenly
                            ' over the sample width, starting 5 pixels in and centred on the row.
                            ' For example, a width of 30 with 3 points puts them at 5, 15 and 25.
                            _clsTrazo(shtContador).subPintadoPintaPuntoInterno(clsError, gGraphics, sngLeyendaPosicionX + 5.0F + (shtContador3 * (CONST_LEYENDA_TAMANO_MUESTRA_TRAZO / CONST_LEYENDA_NUMERO_MUESTRAS)), sngLeyendaPosicionY + (shtContador2 * sizTamano.Height) + (sizTamano.Height / 2), False, 0, 0, 0, 0, True, 5.0F, False)
                        Next
                    End If
                    If _enuLeyendaPintado = clsGrafico.enuDatosInstantaneosPintado.gHorizontal Then
                        ' Pintamos los datos
                        gGraphics.DrawString(strTextos(shtContador2), _fLeyendaTipoLetra, _clsTrazo(shtContador).proColorPen.Brush, sngLeyendaPosicionX + CONST_LEYENDA_TAMANO_MUESTRA_TRAZO + (shtContador2 * (_sngLeyendaLargoMaximo / shtTrazoActivosNumero)), sngLeyendaPosicionY)
                        ' Pintamos la muestra del trazo en la leyenda
                        For shtContador3 = 0 To CONST_LEYENDA_NUMERO_MUESTRAS - 1S
                            ' In horizontal layout the sample sits at the start of the slot of the
                            ' visible trace, and the title follows after the sample width.
                            _clsTrazo(shtContador).subPintadoPintaPuntoInterno(clsError, gGraphics, sngLeyendaPosicionX + (shtContador2 * (_sngLeyendaLargoMaximo / shtTrazoActivosNumero)) + 5.0F + (shtContador3 * (CONST_LEYENDA_TAMANO_MUESTRA_TRAZO / CONST_LEYENDA_NUMERO_MUESTRAS)), sngLeyendaPosicionY + (sizTamano.Height / 2), False, 0, 0, 0, 0, True, 5.0F, False)
                        Next
                    End If

                    shtContador2 += 1S
                End If
            Next

        End If

    End Sub


    ''' <summary>  Pinta el Dibujo Libre del Gráfico </summary>
    Private Sub subDibujoLibrePinta(ByRef clsError As clsError, ByRef e As Graphics)
        Dim i As Integer

        Try
            ' Si el dibujo libre esta activado
            If _blnDibujoLibreActivo Then
                ' Slots up to the configured depth are drawn in order, so later paths paint over
                ' earlier ones. A slot with no pen or no path is skipped.
                For i = 0 To (_shtDibujoLibreProfundidad - 1)
                    If Not IsNothing(_pDibujoLibre(i)) And Not IsNothing(_gpDibujoLibre(i)) Then
                        e.DrawPath(_pDibujoLibre(i), _gpDibujoLibre(i))
                    End If
                Next

            End If

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subDibujoLibrePintaInterno:" & ex.Message)
        End Try
    End Sub

    ''' <summary> Pinta el marco del cuadrado del Zoom </summary>
    Private Sub subZoomPintaMarco(ByRef clsError As clsError, ByRef e As Graphics)
        ' Si el Zoom esta activo

        Try
            ' The frame path is drawn only while zoom is active. Errors are added to clsError
            ' instead of propagating.
            If _blnZoomActivo Then
                'Lo pintamos
                e.DrawPath(_pZoomColorMarco, _gpZoomMarco)
            End If

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subZoomPintaMarco:" & ex.Message)
        End Try
    End Sub

#End Region
#End Region

#Region " Propiedades "

    ''' <summary> Proporciona acceso al objeto de imágenes asociado al gráfico </summary>
    Public ReadOnly Property proclsImagenes() As clsImagenes
        Get
            proclsImagenes = _clsImagenes
        End Get
    End Property

    ''' <summary> Recoge el tipo de gráfico </summary>
    Public ReadOnly Property proTipo() As clsGrafico.enuTipo
        Get
            proTipo = _enuTipo
        End Get
    End Property

    ''' <summary> Indica si se quieren guardar los mensajes en disco </summary>
    Public Property proMensajesErrores() As Boolean
        Get
            proMensajesErrores = _blnRegistroErrores
        End Get
        Set(ByVal Value As Boolean)
            _blnRegistroErrores = Value
        End Set
    End Property

    ''' <summary> Recoge el color de fondo </summary>
    Public Property proFondoColor() As Color
        Get
            proFondoColor = _sbFondoColor.Color
        End Get
        Set(ByVal value As Color)
            ' A new brush replaces the old one, and the getter reads back its colour. The same
            ' brush fills the latest-values and legend boxes.
            _sbFondoColor = New SolidBrush(value)
        End Set
    End Property

    ''' <summary> Recoge el color del marco </summary>
    Public Property proMarcoColor() As Color
        Get
            ' This getter reads only neutral axis 0, while the setter writes every neutral, X and
            ' Y axis.
            proMarcoColor = _clsEjesNeutros(0).proColorFondo
        End Get
        Set(ByVal Value As Color)
            Dim shtContador As Integer

            For shtContador = 0 To _clsEjesNeutros.Length - 1
                _clsEjesNeutros(shtContador).proColorFondo = Value
            Next
            For shtContador = 0 To _clsEjesX.Length - 1
                _clsEjesX(shtContador).proColorFondo = Value
            Next
            For shtContador = 0 To _clsEjesY.Length - 1
                _clsEjesY(shtContador).proColorFondo = Value
            Next
        End Set
    End Property

    ''' <summary>Recoge el estilo de Borde del grafico </summary>
    ''' <value>
    ''' No tiene borde : 0
    ''' Simple (Negro) : 1
    ''' Hundido        : 2 
    '''</value>
    Public Property proBordeEstilo() As System.Windows.Forms.BorderStyle
        Get
            proBordeEstilo = _imgSuperficieGrafico.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            ' The border style belongs to the drawing surface control itself.
            _imgSuperficieGrafico.BorderStyle = Value
        End Set
    End Property


    ''' <summary>Indica si el grafico permanece visible </summary>
    Public Property proVisible() As Boolean
        Get
            proVisible = _blnVisible
        End Get
        Set(ByVal Value As Boolean)
            ' The flag and the surface control's visibility are kept in step.
            _blnVisible = Value
            _imgSuperficieGrafico.Visible = Value
        End Set
    End Property


    ''' <summary>Recoge la Anchura Fraccionaria del grafico que va de (0 a 1)</summary>
    ReadOnly Property proPintadoFraccionLargo() As Single
        Get
            proPintadoFraccionLargo = _sngPintadoFraccionLargo
        End Get
    End Property

    ''' <summary>Recoge la Altura Fraccionaria del grafico que va de (0 a 1) </summary>
    ReadOnly Property proPintadoFraccionAncho() As Single
        Get
            proPintadoFraccionAncho = _sngPintadoFraccionAncho
        End Get
    End Property

    ''' <summary>Recoge la Posicion Fraccionaria X del grafico que va de (0 a 1) </summary>
    ReadOnly Property proPintadoFraccionPosicionX() As Single
        Get
            proPintadoFraccionPosicionX = _sngPintadoFraccionPosicionX
        End Get
    End Property

    ''' <summary>Recoge la Posicion Fraccionaria Y del grafico que va de (0 a 1) </summary>
    ReadOnly Property proPintadoFraccionPosicionY() As Single
        Get
            proPintadoFraccionPosicionY = _sngPintadoFraccionPosicionY
        End Get
    End Property

    ''' <summary>Recoge la posición en pixels del gráfico, en el Eje X </summary>
    ''' <remarks>estas coordenadas estan referidas a las coordenadas del Control Padre contenedor</remarks>
    ReadOnly Property proPintadoPosicion() As System.Drawing.Point
        Get
            ' This value comes from Control.Location, so it is relative to the parent's client
            ' area.
            proPintadoPosicion = _imgSuperficieGrafico.Location
        End Get
    End Property

    ''' <summary>Recoge la anchura en pixels del gráfico.</summary>  
    ReadOnly Property proPintadoLargo() As Integer
        Get
            proPintadoLargo = _imgSuperficieGrafico.Width()
        End Get
    End Property

    ''' <summary>Recoge la altura en pixels del gráfico.</summary>  
    ReadOnly Property proPintadoAncho() As Integer
        Get
            proPintadoAncho = _imgSuperficieGrafico.Height()
        End Get
    End Property

    ''' <summary>Coordenada fraccionaria X </summary>
    Public ReadOnly Property proPintadoZonaTrazosPosicionX() As Single
        Get
            ' The paint routines use this value directly as a drawing coordinate for the trace
            ' zone.
            proPintadoZonaTrazosPosicionX = _sngPintadoZonaTrazosPosicionX
        End Get
    End Property
    ''' <summary>Coordenada fraccionaria Y </summary>
    Public ReadOnly Property proPintadoZonaTrazosPosicionY() As Single
        Get
            proPintadoZonaTrazosPosicionY = _sngPintadoZonaTrazosPosicionY
        End Get
    End Property
    ''' <summary>Largo fraccionario</summary>
    Public ReadOnly Property proPintadoZonaTrazosLargo() As Single
        Get
            proPintadoZonaTrazosLargo = _sngPintadoZonaTrazosLargo
        End Get
    End Property
    ''' <summary>Ancho fraccionario</summary>
    Public ReadOnly Property proPintadoZonaTrazosAncho() As Single
        Get
            proPintadoZonaTrazosAncho = _sngPintadoZonaTrazosAncho
        End Get
    End Property

    Public Property proPintadoZonaTrazosMarco() As Boolean
        Get
            proPintadoZonaTrazosMarco = _blnPintadoZonaTrazosMarco
        End Get
        Set(ByVal Value As Boolean)
            _blnPintadoZonaTrazosMarco = Value
        End Set
    End Property

    Public Property proPintadoZonaTrazosMarcoColor() As Color
        Get
            proPintadoZonaTrazosMarcoColor = _pPintadoZonaTrazosMarcoColor.Color
        End Get
        Set(ByVal Value As Color)
            ' A new pen of width 1 replaces the previous one, whatever width that pen had.
            _pPintadoZonaTrazosMarcoColor = New Pen(Value)
        End Set
    End Property

    Public Property proMenuContextualActivaInterrupciones() As Boolean
        Get
            proMenuContextualActivaInterrupciones = _blnInterrupcionesMenuContextual
        End Get
        Set(ByVal Value As Boolean)
            _blnInterrupcionesMenuContextual = Value
        End Set
    End Property

    ''' <summary>Indica si el menú contextual del gráfico está activo</summary>
    Public Property proMenuContextualActivo() As Boolean
        Get
            proMenuContextualActivo = _blnMenuContextualActivo
        End Get
        Set(ByVal Value As Boolean)
            _blnMenuContextualActivo = Value
        End Set
    End Property

    ''' <summary>Titulo del grafico</summary>
    Public Property proTitulo() As String
        Get
            proTitulo = _clsEjesNeutros(0).proTitulo()
        End Get
        Set(ByVal Value As String)
            ' The chart title is stored on neutral axis 0.
            _clsEjesNeutros(0).proTitulo = Value
        End Set
    End Property

    ''' <summary>Color del Titulo del grafico</summary>
    Public Property proTituloColor() As Color
        Get
            proTituloColor = _clsEjesNeutros(0).proTituloColor
        End Get
        Set(ByVal Value As Color)
            _clsEjesNeutros(0).proTituloColor = Value
        End Set
    End Property

    ''' <summary>Tipo de letra del Titulo del grafico</summary>
    Public Property proTituloTipoLetra() As Font
        Get
            proTituloTipoLetra = _clsEjesNeutros(0).proTituloTipoLetra
        End Get
        Set(ByVal Value As Font)
            _clsEjesNeutros(0).proTituloTipoLetra = Value
        End Set
    End Property

#Region " Datos instantaneos "

    ''' <summary>
    ''' Indica si los valores instantáneos estan activos
    ''' </summary>
    Public Property proDatosInstantaneosActivo() As Boolean
        Get
            proDatosInstantaneosActivo = _blnDatosInstantaneosActivo
        End Get
        Set(ByVal Value As Boolean)
            _blnDatosInstantaneosActivo = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica si se pinta el nombre del trazo con su color
    ''' </summary>
    Public Property proDatosInstantaneosColoresTrazo() As Boolean
        Get
            proDatosInstantaneosColoresTrazo = _blnDatosInstantaneosColoresTrazo
        End Get
        Set(ByVal Value As Boolean)
            _blnDatosInstantaneosColoresTrazo = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica la posición del dibujo de los datos instantaneos
    ''' </summary>
    Public Property proDatosInstantaneosPosicion() As clsGrafico.enuDatosInstantaneosPosicion
        Get
            proDatosInstantaneosPosicion = _enuDatosInstantaneosPosicion
        End Get
        Set(ByVal Value As clsGrafico.enuDatosInstantaneosPosicion)
            _enuDatosInstantaneosPosicion = Value
            ' Clearing both sizes makes the next paint measure the box afresh, since the painted
            ' width otherwise never shrinks.
            _sngDatosInstantaneosLargoMaximo = 0
            _sngDatosInstantaneosAnchoMaximo = 0
        End Set
    End Property

    ''' <summary>
    ''' Indica el tipo de pintado cuando los datos han de pintarse
    ''' </summary>
    Public Property proDatosInstantaneosPintado() As clsGrafico.enuDatosInstantaneosPintado
        Get
            proDatosInstantaneosPintado = _enuDatosInstantaneosPintado
        End Get
        Set(ByVal Value As clsGrafico.enuDatosInstantaneosPintado)
            _enuDatosInstantaneosPintado = Value
            ' A change of layout clears both sizes so the next paint measures the box from
            ' scratch.
            _sngDatosInstantaneosLargoMaximo = 0
            _sngDatosInstantaneosAnchoMaximo = 0
        End Set
    End Property

    ''' <summary>
    ''' Indica el número de digitos con el que mostrará los datos instantaneos
    ''' </summary>
    Public Property proDatosInstantaneosDigitosPrecision() As Short
        Get
            proDatosInstantaneosDigitosPrecision = _shtDatosInstantaneosDigitosPrecision
        End Get
        Set(ByVal Value As Short)
            ' This value is used as the digit count of the "F" format for numeric values. Dates do
            ' not use it.
            _shtDatosInstantaneosDigitosPrecision = Value
        End Set
    End Property

    ''' <summary>
    ''' Configura el formato de la letra de los datos instantaneos
    ''' </summary>
    Public Property proDatosInstantaneosTipoLetra() As Font
        Get
            proDatosInstantaneosTipoLetra = _fDatosInstantaneosTipoLetra
        End Get
        Set(ByVal Value As Font)
            _fDatosInstantaneosTipoLetra = Value
        End Set
    End Property
    ''' <summary>
    ''' Recoge el Color de los datos instantaneos
    ''' </summary>
    ''' <remarks>
    ''' Recojemos el color y pintamos el TITULO DEL GRAFICO utilizando
    ''' Pen.Brush la letra sale UNIFORME y la línea del PEN resalta el ANCHO (WIDTH)
    ''' </remarks>
    Public Property proDatosInstantaneosColorLibre() As Color
        Get
            proDatosInstantaneosColorLibre = _pDatosInstantaneosColorLibre.Color
        End Get
        Set(ByVal value As Color)

            ' A new pen has width 1, so a width set through proDatosInstantaneosColorLibrePen is
            ' replaced when the colour is set here.
            _pDatosInstantaneosColorLibre = New Pen(value)
        End Set
    End Property
    ''' <summary>Recoge el Color de los datos instantaneos con su ANCHO (WIDTH)</summary>
    Public Property proDatosInstantaneosColorLibrePen() As Pen
        Get
            proDatosInstantaneosColorLibrePen = _pDatosInstantaneosColorLibre
        End Get
        Set(ByVal value As Pen)
            ' The pen object itself is stored, so later changes the caller makes to it show in the
            ' next paint. It draws the box border and, through its brush, the text.
            _pDatosInstantaneosColorLibre = value
        End Set
    End Property

#End Region

#Region " Leyenda "

    ''' <summary>
    ''' Indica si la leyenda esta activa
    ''' </summary>
    Public Property proLeyendaActivo() As Boolean
        Get
            proLeyendaActivo = _blnLeyendaActivo
        End Get
        Set(ByVal Value As Boolean)
            _blnLeyendaActivo = Value
        End Set
    End Property

    ''' <summary>
    ''' Indica la posición del dibujo de la leyenda
    ''' </summary>
    Public Property proLeyendaPosicion() As clsGrafico.enuDatosInstantaneosPosicion
        Get
            proLeyendaPosicion = _enuLeyendaPosicion
        End Get
        Set(ByVal Value As clsGrafico.enuDatosInstantaneosPosicion)
            _enuLeyendaPosicion = Value
            ' Clearing both sizes lets the next paint recompute the legend box for the new corner.
            _sngLeyendaLargoMaximo = 0
            _sngLeyendaAnchoMaximo = 0
        End Set
    End Property

    ''' <summary>
    ''' Indica el tipo de pintado de la leyenda
    ''' </summary>
    Public Property proLeyendaPintado() As clsGrafico.enuDatosInstantaneosPintado
        Get
            proLeyendaPintado = _enuLeyendaPintado
        End Get
        Set(ByVal Value As clsGrafico.enuDatosInstantaneosPintado)
            _enuLeyendaPintado = Value
            ' A change of layout clears both sizes so the legend is measured again on the next
            ' paint.
            _sngLeyendaLargoMaximo = 0
            _sngLeyendaAnchoMaximo = 0
        End Set
    End Property

#End Region

#End Region

End Class
