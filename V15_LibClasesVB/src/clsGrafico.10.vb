Option Strict Off
Option Explicit On

Imports System
Imports System.Math
Imports System.Drawing

Partial Public Class clsGrafico


    ' // proDibujoLibreAlmacen (lectura y escritura) está en clsGrafico.9.vb


#Region "EVENTOS-------------------------------------------------------------------------------------------------------------"


    '_____________________________________________________________________________________________________________________
    '_____________________________________________________________________________________________________________________
    'EVENTOS
    '_____________________________________________________________________________________________________________________


#Region "Interacción con el usuario-----------------------------------------------------------------------------------------"


    ''' <summary>
    ''' Mono mide y pinta el texto en la impresora en puntos sea cual sea PageUnit (Display, centésimas de
    ''' pulgada): en la impresora la página se pinta en puntos y las medidas en centésimas se multiplican por
    ''' el factor devuelto (1/100" = 0,72 puntos); la presentación preliminar sigue en centésimas (factor 1)
    ''' </summary>
    Friend Shared Function sngEscalaImpresora(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Single
        If DirectCast(sender, Printing.PrintDocument).PrintController.IsPreview Then Return 1
        e.Graphics.PageUnit = GraphicsUnit.Point
        Return 0.72
    End Function

    Private Sub _pdImprimeDocumento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _pdImprimeDocumento.PrintPage

        Dim objError As New clsError

        Dim sngSoporteOtroAncho As Integer
        Dim sngSoporteOtroLargo As Integer
        Dim intMargenSuperior As Integer
        Dim intMargenInferior As Integer
        Dim frmError As frmError

        'Se fijan las dimensiones de la zona en que se pinta el gráfico en función de la 
        'disposición de la página
        If e.PageSettings.Landscape Then

            ' PaperSize keeps portrait dimensions, so in landscape its height becomes the print
            ' width. Values are in hundredths of an inch. Example: an 850 x 1100 sheet with
            ' margins of 100 gives 650 x 900 in portrait and 900 x 650 in landscape.
            intMargenInferior = e.PageSettings.Margins.Left
            intMargenSuperior = e.PageSettings.Margins.Right
            sngSoporteOtroAncho = e.PageSettings.PaperSize.Height - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right
            sngSoporteOtroLargo = e.PageSettings.PaperSize.Width - e.PageSettings.Margins.Bottom - e.PageSettings.Margins.Top

        Else

            intMargenInferior = e.PageSettings.Margins.Left
            intMargenSuperior = e.PageSettings.Margins.Right
            sngSoporteOtroAncho = e.PageSettings.PaperSize.Width - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right
            sngSoporteOtroLargo = e.PageSettings.PaperSize.Height - e.PageSettings.Margins.Bottom - e.PageSettings.Margins.Top

        End If
        Dim sngEscala As Single = sngEscalaImpresora(sender, e)
        intMargenInferior *= sngEscala : intMargenSuperior *= sngEscala : sngSoporteOtroAncho *= sngEscala : sngSoporteOtroLargo *= sngEscala

        ' Each print page is drawn by the same routine as the on-screen chart, inside the area
        ' left over after the margins.
        subPintaOtroSoporte(objError, e.Graphics, intMargenInferior, intMargenSuperior, sngSoporteOtroAncho, sngSoporteOtroLargo)

        ' The chart always fits on a single page.
        e.HasMorePages = False

        ' Errors gathered while printing are shown only when error messages are enabled.
        If proMensajesErrores And objError.proHayErrores Then
            frmError = New frmError
            frmError.enuMuestraError("clsGra _pdImprimeDocumento_PrintPage:", objError)
        End If

        '__________________________________________________________________
TerminaImprimeDocumento:

    End Sub


    Private Sub _imgSuperficieGrafico_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _imgSuperficieGrafico.Paint

        Dim objError As New clsError

        Dim shtCont As Short
        Dim frmError As frmError
        Dim shtContTrazos As Short


        If Not proVisible Then GoTo TerminaProc

        ' Nothing is drawn until the chart data is marked available.
        If Not _blnPintadoGraficoDisponible Then Exit Sub

        'marco del grafico
        subMarcoPintaGeneral(objError, e.Graphics, 0, 0, _imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo)

        'trazos
        For shtContTrazos = 0 To _shtTrazosContador - 1

            ' Each trace repaints its stored strokes; traces are drawn in index order, so a later
            ' trace covers an earlier one where they overlap.
            If _clsTrazo(shtContTrazos).proVisible Then _clsTrazo(shtContTrazos).subPintadoTrazasRepinta(objError, e.Graphics)

        Next shtContTrazos

        subZoomPintaMarco(objError, e.Graphics)

        subLeyendaPinta(objError, e.Graphics)

        subDibujoLibrePinta(objError, e.Graphics)

        subCursorPinta(objError, e.Graphics)

        subDatosInstantaneosPinta(objError, e.Graphics)

TerminaImagenPaint:

        ' Errors collected from all paint steps are reported together, once per paint.
        If proMensajesErrores And objError.proHayErrores Then
            frmError = New frmError
            frmError.enuMuestraError("clsGra _imgSuperficieGrafico_Paint:", objError)
        End If

        '__________________________________________________________________
TerminaProc:
    End Sub

    Private Sub _imgSuperficieGrafico_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _imgSuperficieGrafico.MouseDown

        Dim objError As New clsError
        Dim blnPinta As Boolean
        Dim strBoton As String
        Dim frmError As frmError

        blnPinta = False

        '---------------------------------------------------------------------------------------------------------
        'Control de errores
        If _sngPintadoZonaTrazosPosicionX > e.X Then

            ' A click outside the trace area clears the start point, so the MouseUp that follows
            ' does nothing.
            _blnZoomAproximacionFijoPuntoInicial = False

            GoTo TerminaProc

        End If

        If _sngPintadoZonaTrazosPosicionY > e.Y Then

            _blnZoomAproximacionFijoPuntoInicial = False

            GoTo TerminaProc

        End If

        If _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

            ' In double plots only the left half of the trace area accepts a click, matching the
            ' half-width selection frame drawn while dragging.
            If _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo / 2.0! < e.X Then

                _blnZoomAproximacionFijoPuntoInicial = False

                GoTo TerminaProc

            End If

        Else

            If _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo < e.X Then

                _blnZoomAproximacionFijoPuntoInicial = False

                GoTo TerminaProc

            End If

        End If

        If _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho < e.Y Then

            _blnZoomAproximacionFijoPuntoInicial = False

            GoTo TerminaProc

        End If
        '---------------------------------------------------------------------------------------------------------

        If _blnZoomActivo Then

            ' Button names are compared in upper case. A press of several buttons at once yields a
            ' combined name that matches neither branch.
            strBoton = e.Button.ToString

            'Pulsación del usuario en el botón izquierdo del ratón
            If strBoton.ToUpper = "LEFT" Then

                ' In actograms and double plots the start X is forced to the left edge of the
                ' trace area, so a selection always covers whole rows and only the Y position
                ' matters.
                If _enuTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuTipo = clsGrafico.enuTipo.gActogramaDinamico _
                    Or _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

                    'Se asigna el valor del primer punto del zoom en función del tipo de gráfico
                    _intZoomAproximacionPunto1EjeX = _sngPintadoZonaTrazosPosicionX

                    _intZoomAproximacionPunto1EjeY = e.Y

                Else

                    _intZoomAproximacionPunto1EjeX = e.X
                    _intZoomAproximacionPunto1EjeY = e.Y

                End If

                _blnZoomAproximacionFijoPuntoInicial = True


                'Pulsación del usuario en el botón derecho del ratón
            ElseIf strBoton.ToUpper = "RIGHT" Then

                ' With no stored levels, a right click leaves the axes and the drawing unchanged.
                If _shtZoomAproximacionNivelesNumero = 0 Then

                    GoTo TerminaProc

                Else

                    'Se establece el nivel actual de zoom
                    _shtZoomAproximacionNivelesNumero = _shtZoomAproximacionNivelesNumero - 1

                    With _udtZoomAproximacionNiveles(_shtZoomAproximacionNivelesNumero)

                        _clsEjesX(_shtEjesXZoomId).proUnidadesNumero = .shtEjeXUnidadesNumero

                        _clsEjesX(_shtEjesXZoomId).proUnidadesUnidadInicial = .dblEjeXUnidadesUnidadInicial
                        _clsEjesX(_shtEjesXZoomId).proUnidadesUnidadFinal = .dblEjeXUnidadesUnidadFinal
                        _clsEjesX(_shtEjesXZoomId).proUnidadesUnidadInicialFecha = .dtmEjeXUnidadesUnidadInicialFecha

                        _clsEjesX(_shtEjesXZoomId).proUnidadesNumeroDigitosPrecision = .shtEjeXUnidadesNumeroDigitosPrecision

                        _clsEjesY(_shtEjesYZoomId).proUnidadesNumero = .shtEjeYUnidadesNumero

                        _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadInicial = .dblEjeYUnidadesUnidadInicial
                        _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadFinal = .dblEjeYUnidadesUnidadFinal
                        _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadInicialFecha = .dtmEjeYUnidadesUnidadInicialFecha

                        _clsEjesY(_shtEjesYZoomId).proUnidadesNumeroDigitosPrecision = .shtEjeYUnidadesNumeroDigitosPrecision

                    End With

                    ' The undo stack keeps one slot past the current level. Example: after two
                    ' zooms the level count is 2 with snapshots in slots 0 and 1; one right click
                    ' drops the count to 1, restores slot 1 and leaves two slots, and the next
                    ' zoom overwrites slot 1.
                    ReDim Preserve _udtZoomAproximacionNiveles(_shtZoomAproximacionNivelesNumero)

                End If

                ' The chart is redrawn after a right click even when no level was restored.
                Call subPintaActualiza(objError)

                GoTo TerminaProc

            End If

        End If

        If proMensajesErrores And objError.proHayErrores Then
            frmError = New frmError
            frmError.enuMuestraError("clsGra _imgSuperficieGrafico_MouseDown:", objError)
        End If

        '__________________________________________________________________
TerminaProc:

    End Sub

    Private Sub _imgSuperficieGrafico_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _imgSuperficieGrafico.MouseUp

        Dim objError As New clsError
        Dim dtmPunto1X As Date
        Dim dtmPunto2X As Date
        Dim dtmPunto1Y As Date
        Dim dtmPunto2Y As Date
        Dim sngPunto1X As Single
        Dim sngPunto2X As Single
        Dim sngPunto1Y As Single
        Dim sngPunto2Y As Single

        If Not _blnZoomActivo Then GoTo TerminaProc

        If Not _blnZoomAproximacionFijoPuntoInicial Then GoTo TerminaProc

        ' Only a left-button release ends a selection; right-button presses are handled entirely
        ' in MouseDown.
        If Not e.Button.ToString.ToUpper = "LEFT" Then GoTo TerminaProc
        'Fin del control de errores
        '--------------------------------------------------------------------------------------------------

        'Finalización de la selección del área de la ventana del zoom

        'Control de errores
        '--------------------------------------------------------------------------------------------------
        If _sngPintadoZonaTrazosPosicionX > e.X Then

            _gpZoomMarco.Reset()
            _blnZoomAproximacionFijoPuntoInicial = False

            GoTo TerminaProc

        End If

        If _sngPintadoZonaTrazosPosicionY > e.Y Then

            _gpZoomMarco.Reset()
            _blnZoomAproximacionFijoPuntoInicial = False

            GoTo TerminaProc

        End If

        If _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo < e.X Then

            _gpZoomMarco.Reset()
            _blnZoomAproximacionFijoPuntoInicial = False

            GoTo TerminaProc

        End If

        If _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho < e.Y Then

            _gpZoomMarco.Reset()
            _blnZoomAproximacionFijoPuntoInicial = False

            GoTo TerminaProc

        End If
        'Fin del control de errores
        '--------------------------------------------------------------------------------------------------

        'Se asigna el valor del segundo punto del zoom en función del tipo de gráfico
        If _enuTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuTipo = clsGrafico.enuTipo.gActogramaDinamico Then

            ' The start point in these chart types is always the left edge of the trace area, so
            ' the end point is put one pixel to its right only to pass the width check below; the
            ' real end pixel is set back afterwards.
            _intZoomAproximacionPunto2EjeX = _sngPintadoZonaTrazosPosicionX + 1

            _intZoomAproximacionPunto2EjeY = e.Y

        ElseIf _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

            _intZoomAproximacionPunto2EjeX = _sngPintadoZonaTrazosPosicionX + 1

            _intZoomAproximacionPunto2EjeY = e.Y

        Else

            _intZoomAproximacionPunto2EjeX = e.X
            _intZoomAproximacionPunto2EjeY = e.Y

        End If

        ' The drag must run left to right and top to bottom. A zero-width selection is rejected,
        ' while a zero-height one goes through. A rejected drag ends like the checks above.
        If _intZoomAproximacionPunto1EjeX >= _intZoomAproximacionPunto2EjeX Then _gpZoomMarco.Reset() : GoTo TerminaProc
        If _intZoomAproximacionPunto1EjeY > _intZoomAproximacionPunto2EjeY Then _gpZoomMarco.Reset() : GoTo TerminaProc

        'Se establece el nuevo nivel de zoom
        ReDim Preserve _udtZoomAproximacionNiveles(_shtZoomAproximacionNivelesNumero)

        ' The snapshot must be taken before the axes are changed below, or a right click would
        ' restore the zoomed ranges instead of the previous ones.
        With _udtZoomAproximacionNiveles(_shtZoomAproximacionNivelesNumero)

            .shtEjeXUnidadesNumero = _clsEjesX(_shtEjesXZoomId).proUnidadesNumero

            .dblEjeXUnidadesUnidadInicial = _clsEjesX(_shtEjesXZoomId).proUnidadesUnidadInicial
            .dblEjeXUnidadesUnidadFinal = _clsEjesX(_shtEjesXZoomId).proUnidadesUnidadFinal

            .dtmEjeXUnidadesUnidadInicialFecha = _clsEjesX(_shtEjesXZoomId).proUnidadesUnidadInicialFecha

            .shtEjeXUnidadesNumeroDigitosPrecision = _clsEjesX(_shtEjesXZoomId).proUnidadesNumeroDigitosPrecision

            .shtEjeYUnidadesNumero = _clsEjesY(_shtEjesYZoomId).proUnidadesNumero

            .dblEjeYUnidadesUnidadInicial = _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadInicial
            .dblEjeYUnidadesUnidadFinal = _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadFinal

            .dtmEjeYUnidadesUnidadInicialFecha = _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadInicialFecha

            .shtEjeYUnidadesNumeroDigitosPrecision = _clsEjesY(_shtEjesYZoomId).proUnidadesNumeroDigitosPrecision

        End With

        If _enuTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuTipo = clsGrafico.enuTipo.gActogramaDinamico _
            Or _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

            ' Start and end X are now the same pixel, because in these chart types only the Y drag
            ' picks the range and each row always shows the whole X span.
            _intZoomAproximacionPunto2EjeX = _sngPintadoZonaTrazosPosicionX

            'A partir del valor del punto del zoom en el eje de X se obtiene el valor real en el eje de X en formato fecha
            _clsEjesX(_shtEjesXZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto1EjeX, sngPunto1X, dtmPunto1X, False)

            'A partir del valor del punto del zoom en el eje de Y se obtiene el valor real en el eje de Y en formato fecha
            _clsEjesY(_shtEjesYZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto1EjeY, sngPunto1Y, dtmPunto1Y, False)

            'A partir del valor del punto del zoom en el eje de X se obtiene el valor real en el eje de X en formato fecha
            _clsEjesX(_shtEjesXZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto2EjeX, sngPunto2X, dtmPunto2X, False)

            'A partir del valor del punto del zoom en el eje de Y se obtiene el valor real en el eje de Y en formato fecha
            _clsEjesY(_shtEjesYZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto2EjeY, sngPunto2Y, dtmPunto2Y, False)

            'En el caso de que el eje de Y esté invertido se establece la posición de las fechas en función de sus valores reales
            If _clsEjesY(_shtEjesYZoomId).proUnidadesOrdenInverso Then

                _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadInicialFecha = dtmPunto1Y

                ' The day count is inclusive. Example: a range from day 1 to day 3 gives a
                ' difference of 2, so 3 days are shown.
                _clsEjesY(_shtEjesYZoomId).proUnidadesNumero = DateDiff(DateInterval.Day, dtmPunto1Y _
                        , dtmPunto2Y, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1

            Else

                _clsEjesY(_shtEjesYZoomId).proUnidadesUnidadInicialFecha = dtmPunto2Y

                _clsEjesY(_shtEjesYZoomId).proUnidadesNumero = DateDiff(DateInterval.Day, dtmPunto2Y _
                        , dtmPunto1Y, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1

            End If

        Else

            _clsEjesX(_shtEjesXZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto1EjeX, sngPunto1X, dtmPunto1X, False)

            'A partir del valor del punto del zoom en el eje de X se obtiene el valor real en el eje de X en formato fecha
            _clsEjesX(_shtEjesXZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto2EjeX, sngPunto2X, dtmPunto2X, False)

            'A partir del valor del punto del zoom en el eje de Y se obtiene el valor real en el eje de Y en formato fecha
            _clsEjesY(_shtEjesYZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto1EjeY, sngPunto1Y, dtmPunto1Y, False)

            'A partir del valor del punto del zoom en el eje de Y se obtiene el valor real en el eje de Y en formato fecha
            _clsEjesY(_shtEjesYZoomId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                    , _intZoomAproximacionPunto2EjeY, sngPunto2Y, dtmPunto2Y, False)

            'En el caso de que el eje de X esté invertido se establece la posición de las fechas en función de sus valores reales
            _clsEjesX(_shtEjesXZoomId).subAjuste(objError, sngPunto1X, sngPunto2X, dtmPunto1X, dtmPunto2X)
            ' The Y arguments go in reverse order, point 2 first, because point 2 is never higher
            ' on screen than point 1 (checked above), while screen Y grows downward.
            _clsEjesY(_shtEjesYZoomId).subAjuste(objError, sngPunto2Y, sngPunto1Y, dtmPunto2Y, dtmPunto1Y)

        End If

        ' The level count goes up only once the snapshot is stored and the axes are set, so slot N
        ' always holds the axis state from before zoom N+1.
        _shtZoomAproximacionNivelesNumero = _shtZoomAproximacionNivelesNumero + 1

        ' The frame is cleared before the redraw so the rubber band does not stay over the zoomed
        ' chart.
        _gpZoomMarco.Reset()

        subPintaActualiza(objError)


TerminaProc:
        ' Every exit through here ends the drag, so each zoom needs a new left press.
        _blnZoomAproximacionFijoPuntoInicial = False

    End Sub

    Private Sub _imgSuperficieGrafico_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _imgSuperficieGrafico.MouseMove

        Dim objError As New clsError
        Dim blnPinta As Boolean
        Dim shtEjesXId As Short
        Dim shtEjesYId As Short
        Dim dtmFechaCursorY As Date
        Dim frmError As frmError

        blnPinta = False
        ' The data flag is cleared on every move and set again only inside the trace area with
        ' cursor or zoom active, so leaving the area hides the values on the next repaint.
        _blnCursorDatos = False

        'Control de errores
        '--------------------------------------------------------------------------------------------------
        If _sngPintadoZonaTrazosPosicionX > e.X Then

            ' Outside the trace area the properties pointer and the context menu are offered only
            ' when the menu is enabled.
            _imgSuperficieGrafico.Cursor = CONST_CURSOR_DEFECTO

            If _blnMenuContextualActivo Then
                _imgSuperficieGrafico.ContextMenuStrip = _mnuMenuContextual
                _imgSuperficieGrafico.Cursor = CONST_CURSOR_PROPIEDADES
            Else
                _imgSuperficieGrafico.ContextMenuStrip = Nothing
            End If

            ' Refreshing on the way out removes the cursor lines and values drawn at the last
            ' position inside the area.
            If _blnZoomActivo Or _blnCursorActivo Then
                _imgSuperficieGrafico.Refresh()
            End If

            GoTo TerminaProc

        End If

        If _sngPintadoZonaTrazosPosicionY > e.Y Then

            _imgSuperficieGrafico.Cursor = CONST_CURSOR_DEFECTO

            If _blnMenuContextualActivo Then
                _imgSuperficieGrafico.ContextMenuStrip = _mnuMenuContextual
                _imgSuperficieGrafico.Cursor = CONST_CURSOR_PROPIEDADES
            Else
                _imgSuperficieGrafico.ContextMenuStrip = Nothing
            End If

            If _blnZoomActivo Or _blnCursorActivo Then
                _imgSuperficieGrafico.Refresh()
            End If

            GoTo TerminaProc

        End If

        If _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

            If _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo / 2.0! < e.X Then

                _imgSuperficieGrafico.Cursor = CONST_CURSOR_DEFECTO

                If _blnMenuContextualActivo Then
                    _imgSuperficieGrafico.ContextMenuStrip = _mnuMenuContextual
                    _imgSuperficieGrafico.Cursor = CONST_CURSOR_PROPIEDADES
                Else
                    _imgSuperficieGrafico.ContextMenuStrip = Nothing
                End If

                GoTo TerminaProc
            End If

        Else

            If _sngPintadoZonaTrazosPosicionX + _sngPintadoZonaTrazosLargo < e.X Then

                _imgSuperficieGrafico.Cursor = CONST_CURSOR_DEFECTO

                If _blnMenuContextualActivo Then
                    _imgSuperficieGrafico.ContextMenuStrip = _mnuMenuContextual
                    _imgSuperficieGrafico.Cursor = CONST_CURSOR_PROPIEDADES
                Else
                    _imgSuperficieGrafico.ContextMenuStrip = Nothing
                End If

                If _blnZoomActivo Or _blnCursorActivo Then
                    _imgSuperficieGrafico.Refresh()
                End If

                GoTo TerminaProc

            End If

        End If

        If _sngPintadoZonaTrazosPosicionY + _sngPintadoZonaTrazosAncho < e.Y Then

            _imgSuperficieGrafico.Cursor = CONST_CURSOR_DEFECTO

            If _blnMenuContextualActivo Then
                _imgSuperficieGrafico.ContextMenuStrip = _mnuMenuContextual
                _imgSuperficieGrafico.Cursor = CONST_CURSOR_PROPIEDADES
            Else
                _imgSuperficieGrafico.ContextMenuStrip = Nothing
            End If

            If _blnZoomActivo Or _blnCursorActivo Then
                _imgSuperficieGrafico.Refresh()
            End If

            GoTo TerminaProc

        End If

        '--------------------------------------------------------------------------------------------------
        'Fin del control de errores


        If (Not _blnCursorActivo) And (Not _blnZoomActivo) Then

            If _blnMenuContextualActivo Then
                _imgSuperficieGrafico.ContextMenuStrip = _mnuMenuContextual
                _imgSuperficieGrafico.Cursor = CONST_CURSOR_PROPIEDADES
            Else
                _imgSuperficieGrafico.Cursor = CONST_CURSOR_DEFECTO
                _imgSuperficieGrafico.ContextMenuStrip = Nothing
            End If

        End If


        ' While the cursor or zoom is active the context menu is detached, which leaves the right
        ' button free for zooming back out.
        If (Not _blnCursorActivo) And _blnZoomActivo Then

            _imgSuperficieGrafico.Cursor = CONST_CURSOR_ZOOM
            _imgSuperficieGrafico.ContextMenuStrip = Nothing

        End If


        If _blnCursorActivo And (Not _blnZoomActivo) Then

            _imgSuperficieGrafico.Cursor = CONST_CURSOR_CURSOR
            _imgSuperficieGrafico.ContextMenuStrip = Nothing

        End If


        If _blnCursorActivo And _blnZoomActivo Then

            _imgSuperficieGrafico.Cursor = CONST_CURSOR_ZOOM
            _imgSuperficieGrafico.ContextMenuStrip = Nothing
        End If

        'Actualización de los datos del zoom en el momento en que el usuario coloque
        'el cursor de datos
        If _blnCursorActivo Or _blnZoomActivo Then

            ' When both cursor and zoom are active, the values are read from the cursor axes, even
            ' though the zoom pointer is shown.
            If _blnCursorActivo Then

                shtEjesXId = _shtEjesXCursorId
                shtEjesYId = _shtEjesYCursorId

            Else

                shtEjesXId = _shtEjesXZoomId
                shtEjesYId = _shtEjesYZoomId

            End If

            _blnCursorDatos = True

            'Se calcula el valor numérico del cursor en el eje de X a partir de la coordenada en píxeles coincidente 
            'con la posición en que se encuentra el cursor o el zoom
            _clsEjesX(shtEjesXId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                            , e.X, _sngCursorX, _dtmCursorX, True)


            ' In these chart types the Y reading is stored in _sngCursorX and _dtmCursorY, which
            ' is why the Y text below is built from _sngCursorX.
            If _enuTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

                'Se calcula el valor numérico del cursor en el eje de X. No se puede utilizar el eje X del cursor, ya que equivale
                'al eje de unidades de todos los días y el eje del zoom equivale al rango de horas del día
                _clsEjesY(shtEjesYId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                        , e.Y, _sngCursorX, _dtmCursorY, True)

            Else

                'Se calcula el valor numérico del cursor en el eje de Y a partir de la coordenada en píxeles coincidente 
                'con la posición en que se encuentra el cursor o el zoom
                _clsEjesY(shtEjesYId).subValorPixelValor(objError, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo _
                                , e.Y, _sngCursorY, _dtmCursorY, True)

            End If


            '__________________________________________________________________________________________________________________________

            'Se obtienen los valores en el eje de X y en el eje de Y del cursor o del zoom
            If _enuTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

                ' The day comes from the Y axis and the time of day from the X axis. Example: a Y
                ' reading on day 5 and an X reading of 13:30:00 give day 5 at 13:30:00.
                dtmFechaCursorY = New Date(_dtmCursorY.Year, _dtmCursorY.Month, _dtmCursorY.Day, _dtmCursorX.Hour _
                        , _dtmCursorX.Minute, _dtmCursorX.Second)

                _strCursorValorX = CStr(dtmFechaCursorY)

                _strCursorValorY = _sngCursorX.ToString & " " & _clsEjesY(shtEjesYId).proTitulo

            Else

                Select Case _clsEjesX(shtEjesXId).proEscalaTipo

                    Case clsGraficoEje.enuEscalaTipo.gFechaCorta

                        _strCursorValorX = _dtmCursorX.ToString("dd/MM/yy HH:mm:ss") & " " & _clsEjesX(shtEjesXId).proTitulo

                    Case clsGraficoEje.enuEscalaTipo.gFechaLarga

                        _strCursorValorX = _dtmCursorX.ToString("dd/MM/yyyy HH:mm:ss") & " " & _clsEjesX(shtEjesXId).proTitulo

                    Case Else

                        ' The precision becomes a fixed-point format. Example: 2 gives "F2", so
                        ' 3.14159 shows as 3.14.
                        _strCursorValorX = _sngCursorX.ToString("F" & proCursorDigitosPrecision.ToString) & " " & _clsEjesX(shtEjesXId).proTitulo

                End Select

                Select Case _clsEjesY(shtEjesYId).proEscalaTipo

                    Case clsGraficoEje.enuEscalaTipo.gFechaCorta

                        _strCursorValorY = _dtmCursorY.ToString("dd/MM/yy HH:mm:ss") & " " & _clsEjesY(shtEjesYId).proTitulo

                    Case clsGraficoEje.enuEscalaTipo.gFechaLarga

                        _strCursorValorY = _dtmCursorY.ToString("dd/MM/yyyy HH:mm:ss") & " " & _clsEjesY(shtEjesYId).proTitulo

                    Case Else

                        _strCursorValorY = _sngCursorY.ToString("F" & proCursorDigitosPrecision.ToString) & " " & _clsEjesY(shtEjesYId).proTitulo

                End Select

            End If


            _intCursorPixelX = e.X
            _intCursorPixelY = e.Y

            blnPinta = True

        End If


        ' The rubber-band frame is rebuilt from the fixed start point on every move, so only the
        ' current selection is drawn.
        If _blnZoomAproximacionFijoPuntoInicial And _blnZoomActivo Then

            _gpZoomMarco.Reset()

            If _enuTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuTipo = clsGrafico.enuTipo.gActogramaDinamico Then

                ' In actograms the frame always spans the full trace width, and only its height
                ' follows the mouse.
                _gpZoomMarco.AddRectangle(New Rectangle(_intZoomAproximacionPunto1EjeX, _intZoomAproximacionPunto1EjeY _
                                                , CInt(_sngPintadoZonaTrazosLargo), e.Y - _intZoomAproximacionPunto1EjeY))

            ElseIf _enuTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then

                _gpZoomMarco.AddRectangle(New Rectangle(_intZoomAproximacionPunto1EjeX, _intZoomAproximacionPunto1EjeY _
                                                , CInt(_sngPintadoZonaTrazosLargo / 2.0!), e.Y - _intZoomAproximacionPunto1EjeY))

            Else

                _gpZoomMarco.AddRectangle(New Rectangle(_intZoomAproximacionPunto1EjeX, _intZoomAproximacionPunto1EjeY _
                                                , e.X - _intZoomAproximacionPunto1EjeX, e.Y - _intZoomAproximacionPunto1EjeY))

            End If

            blnPinta = True

        End If


        If blnPinta Then

            _imgSuperficieGrafico.Refresh()

        End If

        '__________________________________________________________________
TerminaProc:

    End Sub


#End Region

#Region "Eventos menú contextual-------------------------------------------------------------------------------------------"


    Private Sub _mnuContVistaPreliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mnuContVistaPreliminar.Click

        Dim objError As New clsError
        Dim frmError As frmError

        'Vista preliminar del gráfico
        Call subImprimeVistaPreliminar(objError)

        'Mecanismo de control de la interrupción de la interacción
        'entre usuario y control
        If _blnInterrupcionesMenuContextual Then RaiseEvent evtActividadMenuContextual(Me)

        If proMensajesErrores And objError.proHayErrores Then
            frmError = New frmError
            frmError.enuMuestraError("clsGra _mnuContVistaPreliminar_Click:", objError)
        End If

        '__________________________________________________________________
TerminaProc:
    End Sub

    Private Sub _mnuContImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mnuContImprimir.Click

        Dim objError As New clsError
        Dim frmError As frmError

        'Imprime el gráfico
        Call subImprime(objError)

        'Mecanismo de control de la interrupción de la interacción
        'entre usuario y control
        If _blnInterrupcionesMenuContextual Then RaiseEvent evtActividadMenuContextual(Me)

        If proMensajesErrores And objError.proHayErrores Then
            frmError = New frmError
            frmError.enuMuestraError("clsGra _mnuContImprimir_Click:", objError)
        End If

        '__________________________________________________________________
TerminaProc:
    End Sub

    Private Sub _mnuContPropiedades_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mnuContPropiedades.Click

        Dim objError As New clsError
        Dim frmError As frmError

        'Muestra el formulario de propiedades del gráfico
        Call subPropiedades(objError)

        'Mecanismo de control de la interrupción de la interacción
        'entre usuario y control
        If _blnInterrupcionesMenuContextual Then RaiseEvent evtActividadMenuContextual(Me)

        ' Unlike the other handlers, errors here are shown even when error messages are disabled.
        If objError.proHayErrores Then
            frmError = New frmError
            frmError.enuMuestraError("clsGra _mnuContPropiedades_Click:", objError)
        End If

        '__________________________________________________________________
TerminaProc:
    End Sub


#End Region


#End Region

End Class
