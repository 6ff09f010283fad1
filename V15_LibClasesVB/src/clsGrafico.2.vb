Option Strict Off
Option Explicit On

Partial Public Class clsGrafico

    'Superficie pintado principal

    'Nececesario para el tipo Europeo

    Public Sub subPropiedades(ByRef clsError As clsError)

        'Pongo en marcha el formulario de propiedades
        '--------------------------------------------

        Dim fG As frmGraficoPropiedades


        Try
            ' The chart's own axis and trace arrays are handed to the dialog.
            fG = New frmGraficoPropiedades(clsError, _clsEjesX, _clsEjesY, _clsTrazo)

            With fG
                ' The chart type is sent to the dialog but never read back, so the dialog cannot
                ' change it.
                .proTipoGrafico = proTipo
                .proFondoColor = proFondoColor
                .proMarcoColor = proMarcoColor

                .proMarcoTrazosVisible = proPintadoZonaTrazosMarco
                .proMarcoTrazosColor = proPintadoZonaTrazosMarcoColor

                'Titulo
                .proTituloGrafico = proTitulo
                .proTituloColor = proTituloColor
                .proTituloTipoLetra = proTituloTipoLetra

                'Cursores
                .proCursorActivo = proCursorActivo
                .proCursorTipo = proCursorTipo
                .proCursorAncho = proCursorGrosor
                .proCursorColor = proCursorColor
                .proCursorTipoLetraValores = proCursorTipoLetra

                .proEjeCursorFijaId(enuGrupoEjes.gEjesX) = proEjeCursorFijaId(enuGrupoEjes.gEjesX)
                .proEjeCursorFijaId(enuGrupoEjes.gEjesY) = proEjeCursorFijaId(enuGrupoEjes.gEjesY)

                'Zoom
                .proEjeZoomFijaId(enuGrupoEjes.gEjesX) = proEjeZoomFijaId(enuGrupoEjes.gEjesX)
                .proEjeZoomFijaId(enuGrupoEjes.gEjesY) = proEjeZoomFijaId(enuGrupoEjes.gEjesY)

                .proEjeGridFijaId(enuGrupoEjes.gEjesX) = proEjeGridFijaId(enuGrupoEjes.gEjesX)
                .proEjeGridFijaId(enuGrupoEjes.gEjesY) = proEjeGridFijaId(enuGrupoEjes.gEjesY)


                'Scroll
                .proDinamicoScrollTipo = proDinamicoScrollTipo

                'DatosInstantaneos y Leyenda
                .proDatosInstantaneosActivo = proDatosInstantaneosActivo
                .proDatosInstantaneosColoresTrazo = proDatosInstantaneosColoresTrazo
                .proDatosInstantaneosDigitosPrecision = proDatosInstantaneosDigitosPrecision
                .proDatosInstantaneosPosicion = proDatosInstantaneosPosicion
                .proDatosInstantaneosPintado = proDatosInstantaneosPintado
                .proDatosInstantaneosTipoLetra = proDatosInstantaneosTipoLetra
                .proDatosInstantaneosColorLibre = proDatosInstantaneosColorLibre

                .proLeyendaActivo = proLeyendaActivo
                .proLeyendaPosicion = proLeyendaPosicion
                .proLeyendaPintado = proLeyendaPintado
                .proLeyendaTipoLetra = proLeyendaTipoLetra
                .proLeyendaColorMarco = proLeyendaColorMarco

                .proZoomActivo = proZoomActivo
                .proZoomColorMarco = proZoomColorMarco

            End With

            'Actualizamos los posibles cambios sobre el grafico
            '--------------------------------------------------
            If fG.ShowDialog() = DialogResult.OK Then
                'Fondo y marco
                With fG
                    proFondoColor = .proFondoColor
                    proMarcoColor = .proMarcoColor

                    'Titulo
                    proTitulo = .proTituloGrafico
                    proTituloColor = .proTituloColor
                    proTituloTipoLetra = .proTituloTipoLetra

                    'Marco perimetral
                    proPintadoZonaTrazosMarco = .proMarcoTrazosVisible
                    proPintadoZonaTrazosMarcoColor = .proMarcoTrazosColor

                    'Cursor fijos
                    proEjeCursorFijaId(enuGrupoEjes.gEjesX) = .proEjeCursorFijaId(enuGrupoEjes.gEjesX)
                    proEjeCursorFijaId(enuGrupoEjes.gEjesY) = .proEjeCursorFijaId(enuGrupoEjes.gEjesY)

                    'Zoom
                    proEjeZoomFijaId(enuGrupoEjes.gEjesX) = .proEjeZoomFijaId(enuGrupoEjes.gEjesX)
                    proEjeZoomFijaId(enuGrupoEjes.gEjesY) = .proEjeZoomFijaId(enuGrupoEjes.gEjesY)

                    'Grid fijos
                    proEjeGridFijaId(enuGrupoEjes.gEjesX) = .proEjeGridFijaId(enuGrupoEjes.gEjesX)
                    proEjeGridFijaId(enuGrupoEjes.gEjesY) = .proEjeGridFijaId(enuGrupoEjes.gEjesY)

                    proCursorActivo = .proCursorActivo
                    proCursorTipo = .proCursorTipo
                    proCursorGrosor = .proCursorAncho
                    proCursorColor = .proCursorColor
                    proCursorTipoLetra = .proCursorTipoLetraValores

                    'Scroll
                    proDinamicoScrollTipo = .proDinamicoScrollTipo

                    'DatosInstantaneos y Leyenda
                    proDatosInstantaneosActivo = .proDatosInstantaneosActivo
                    proDatosInstantaneosColoresTrazo = .proDatosInstantaneosColoresTrazo
                    proDatosInstantaneosDigitosPrecision = .proDatosInstantaneosDigitosPrecision
                    proDatosInstantaneosPintado = .proDatosInstantaneosPintado
                    proDatosInstantaneosPosicion = .proDatosInstantaneosPosicion
                    proDatosInstantaneosTipoLetra = .proDatosInstantaneosTipoLetra
                    proDatosInstantaneosColorLibre = .proDatosInstantaneosColorLibre

                    proLeyendaActivo = .proLeyendaActivo
                    proLeyendaPosicion = .proLeyendaPosicion
                    proLeyendaPintado = .proLeyendaPintado
                    proLeyendaTipoLetra = .proLeyendaTipoLetra
                    proLeyendaColorMarco = .proLeyendaColorMarco

                    proZoomActivo = .proZoomActivo
                    proZoomColorMarco = .proZoomColorMarco
                End With

                ' Repainting is needed because the copied-back settings do not redraw the surface
                ' by themselves.
                subPintaActualiza(clsError)
            End If

            fG.Dispose()

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subPropiedades" & ex.Message)
        End Try
    End Sub

#Region "Pintado del grafico"

    Public Sub subPintaDimensiona(ByRef clsError As clsError, ByVal sngFraccionPosicionX As Single, ByVal sngFraccionPosicionY As Single, ByVal sngFraccionLargo As Single, ByVal sngFraccionAncho As Single)
        'Posiciona y dimensiona el grafico
        '---------------------------------
        'Determinamos que haremos el pintado en modo fraccion desde este pbliccedimiento
        If proVisible = False Then
            Exit Sub
        End If

        _sngPintadoFraccionPosicionX = sngFraccionPosicionX
        _sngPintadoFraccionPosicionY = sngFraccionPosicionY
        _sngPintadoFraccionAncho = sngFraccionAncho
        _sngPintadoFraccionLargo = sngFraccionLargo

        subPintaDimensiona(clsError)
    End Sub

    Public Sub subPintaDimensiona(ByRef clsError As clsError)
        'Posiciona y dimensiona el grafico si esta en modo fracciones
        '------------------------------------------------------------

        Dim udtPosicion As Point

        If proVisible = False Then Exit Sub

        ' _blnPintadoFraccionPosicion decides how the stored values are read: as fractions of the
        ' container's size when True, or as pixels when False. The overload that stores new values
        ' does not change this flag.
        If _blnPintadoFraccionPosicion = True Then

            ' A zero fraction is raised to 0.001 so the surface never gets a zero width or height.
            ' On an 800 px wide container that gives CInt(0.8) = 1 px.
            If _sngPintadoFraccionLargo = 0 Then _sngPintadoFraccionLargo = 0.001
            If _sngPintadoFraccionAncho = 0 Then _sngPintadoFraccionAncho = 0.001

            ' Largo sets the width and Ancho the height. For example, a container 800 x 600 with
            ' Largo 0.5 and Ancho 0.25 gives a 400 x 150 surface.
            _imgSuperficieGrafico.Width = CInt(_cntContenedor.Width * _sngPintadoFraccionLargo)
            _imgSuperficieGrafico.Height = CInt(_cntContenedor.Height * _sngPintadoFraccionAncho)

            udtPosicion = New Point(CInt(_cntContenedor.Width * _sngPintadoFraccionPosicionX), _
                                    CInt(_cntContenedor.Height * _sngPintadoFraccionPosicionY))
            _imgSuperficieGrafico.Location = udtPosicion

        Else

            ' In pixel mode the same fields hold absolute pixels, so no zero guard applies here.
            udtPosicion = New Point(CInt(_sngPintadoFraccionPosicionX), CInt(_sngPintadoFraccionPosicionY))
            _imgSuperficieGrafico.Location = udtPosicion
            _imgSuperficieGrafico.Width = CInt(_sngPintadoFraccionLargo)
            _imgSuperficieGrafico.Height = CInt(_sngPintadoFraccionAncho)

        End If

    End Sub

    Public Sub subPintaActualiza(ByRef clsError As clsError)
        'Permite el pintado general del grafico
        '--------------------------------------

        If proVisible = False Then Exit Sub

        Try
            ' This flag is True only while a repaint is under way. If a step throws, the catch
            ' leaves it True and leaves _blnPintadoGraficoDisponible as it was.
            _blnPintadoGraficoProcesoPintado = True

            ' Sizing must run before the frame is painted, because the frame is laid out from the
            ' surface's current Width and Height.
            If _gGraphics IsNot Nothing Then _gGraphics.Dispose()
            _gGraphics = _imgSuperficieGrafico.CreateGraphics

            'Posicion y dimension del grafico proTostitucional no principal
            'Si el pintado del grafico ya es el principal la llamada
            'no tiene efecto alguno.  Simplemente coge las dimensiones
            'del contenedor.  NO PINTA EL GRAFICO

            subPintaDimensiona(clsError)

            'Genera el marco, zona de trazos, ejes y grid
            subMarcoPintaGeneral(clsError, _gGraphics, 0, 0, _imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _
                                _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo)

            'Paso a los trazos la fraccion del grafico a limitarse cada uno
            For i As Short = 0 To _shtTrazosContador - 1

                If _clsTrazo(i).proVisible = True Then
                    ' The trace-zone position and size passed here are the ones handed to
                    ' subMarcoPintaGeneral just before, so the frame must be drawn before any
                    ' trace.
                    _clsTrazo(i).subPintadoTrazasGenera(clsError, _gGraphics, _sngPintadoZonaTrazosPosicionX, _sngPintadoZonaTrazosPosicionY, _
                                                       _sngPintadoZonaTrazosAncho, _sngPintadoZonaTrazosLargo)
                End If

            Next

            'Añadimos el pintado de dibujo alzado
            subDibujoLibrePinta(clsError, _gGraphics)

            'Presentamos nuevamente el grafico
            _blnPintadoGraficoDisponible = True
            _blnPintadoGraficoProcesoPintado = False

        Catch ex As Exception

            clsError.subAnadeMensaje("clsGra subPintadoActualiza:" & ex.Message)

        End Try

    End Sub

    Public Sub subPintaRefresca(ByRef clsError As clsError)
        'Permite el refresco del grafico
        '-------------------------------
        If proVisible = False Then Exit Sub

        ' Forces an immediate repaint of the surface control without rebuilding the chart.
        _imgSuperficieGrafico.Refresh()

    End Sub


    ''' <summary>
    ''' This method does not check proVisible, so it draws even when the chart is hidden.
    ''' </summary>
    Public Sub subPintaOtroSoporte(ByRef clsError As clsError, grpGrafico As Graphics, intPosicionX As Integer, intPosicionY As Integer, intLargo As Integer, intAncho As Integer)
        '_____________________________________________________________________
        '
        ' Pinta el grafico en un soporte distinto al previsto
        '_____________________________________________________________________
        '-> grpGrafico; La 'Graphics' sobre la que se pinta
        '-> intPosicionX; Posicion en el soporte en 'X' en píxeles (abcisas)
        '-> intPosicionY; Posicion en el soporte en '_Y' en píxeles (ordenadas)
        '-> intLargo; largo en píxeles
        '-> intAncho; Ancho en píxeles
        '_____________________________________________________________________

        Dim intGPosicionX As Single, intGPosicionY As Single
        Dim intGLargo As Single, intGAncho As Single

        Try

            'Genera el marco, zona de trazos, ejes y grid
            subMarcoPintaGeneral(clsError, grpGrafico, intPosicionX, intPosicionY, intLargo, intAncho, intGPosicionX, intGPosicionY, intGAncho, intGLargo)

            'Paso los limites directamente a cada trazo
            For i As Short = 0 To _shtTrazosContador - 1
                ' Unlike subPintaActualiza, every trace is drawn here whatever its proVisible, and
                ' it is limited to the zone worked out for the given Graphics.
                _clsTrazo(i).subPintadoPintaValoresOtroSoporte(clsError, grpGrafico, intGPosicionX, intGPosicionY, intGAncho, intGLargo)
            Next

            ' For double-plot types the chart's own surface is also fully repainted after drawing
            ' on the other surface.
            If _enuTipo = enuTipo.gDoublePlotDinamico Or _enuTipo = enuTipo.gDoublePlotEstatico Then
                'Considero ajustar el tamaño del grafico antes de hacer el refresco
                'de los valores del grafico
                subPintaActualiza(clsError)
            End If

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subPintaGraficoOtroSoporte:" & ex.Message)
        End Try

    End Sub

#End Region

#Region "Procedimientos generales para obtener valores de los datos"

    Public Sub subCursorValor(ByRef clsError As clsError, ByRef sngValorEjeX As Single, ByRef sngValorEjeY As Single)
        'SI el grafico esta en modo fracción proTostitucional no hace nada
        'Obtiene las coordenadas del proTostitucional cuando estamos en modo fijo o carga de valores
        '-------------------------------------------------------------------------------------------

        'Salgo si no es valida la operacion
        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
           _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Or _
           _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
           _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
            Exit Sub
        End If

        Try
            sngValorEjeX = _sngCursorX
            sngValorEjeY = _sngCursorY

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra subCursorValor:" & clsExc.Message)
        End Try
    End Sub

    Public Sub subCursorValor(ByRef clsError As clsError, ByRef dtmValorEjeX As Date, ByRef sngValorEjeY As Single)
        'SI el grafico esta en modo fracción proTostitucional no hace nada
        'Obtiene las coordenadas del proTostitucional cuando estamos en modo fijo o carga de valores
        '-------------------------------------------------------------------------------------------

        'Salgo si no es valida la operacion
        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta _
           And _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
        If _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta _
           Or _clsEjesY(_shtEjesYCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

        Try
            dtmValorEjeX = _dtmCursorX
            sngValorEjeY = _sngCursorY

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra subCursorValor:" & clsExc.Message)

        End Try
    End Sub

    Public Sub subCursorValor(ByRef clsError As clsError, ByRef sngValorEjeX As Single, ByRef dtmValorEjeY As Date)
        'SI el grafico esta en modo fracción proTostitucional no hace nada
        'Obtiene las coordenadas del proTostitucional cuando estamos en modo fijo o carga de valores
        '-------------------------------------------------------------------------------------------

        'Salgo si no es valida la operacion
        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta _
           Or _clsEjesX(_shtEjesXCursorId).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga _
           Then Exit Sub
        If _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta _
           And _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

        Try
            sngValorEjeX = _sngCursorX
            dtmValorEjeY = _dtmCursorY

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra subCursorValor:" & clsExc.Message)
        End Try
    End Sub

    Public Sub subCursorValor(ByRef clsError As clsError, ByRef dtmValorEjeX As Date, ByRef dtmValorEjeY As Date)
        'SI el grafico esta en modo fracción proTostitucional no hace nada
        'Obtiene las coordenadas del proTostitucional cuando estamos en modo fijo o carga de valores
        '-------------------------------------------------------------------------------------------

        'Salgo si no es valida la operacion
        If _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta _
           And _clsEjesX(_shtEjesXCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga _
           Then Exit Sub
        If _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta _
           And _clsEjesY(_shtEjesYCursorId).proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub


        Try
            dtmValorEjeX = _dtmCursorX
            dtmValorEjeY = _dtmCursorY

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra subCursorValor:" & clsExc.Message)
        End Try
    End Sub


#End Region

#Region "Pocedimientos para el eje"

    Public Sub subEjeAutoDimension(ByRef clsError As clsError)

        Dim blnPrimero As Boolean = True
        Dim sngValorEjeX As Single, sngValorEjeY As Single
        Dim intMuestra As Integer, shtTrazo As Integer
        Dim sngValorSuperiorEjeX As Single = Single.NegativeInfinity, sngValorInferiorEjeX As Single = Single.PositiveInfinity
        Dim sngValorSuperiorEjeY As Single = Single.NegativeInfinity, sngValorInferiorEjeY As Single = Single.PositiveInfinity


        Try

            'Salimos si es tipo dinámico
            If _enuTipo = enuTipo.gDinamico Or _enuTipo = enuTipo.gDinamicoRapido Or
                _enuTipo = enuTipo.gActogramaEstatico Or _enuTipo = enuTipo.gActogramaDinamico Or
                _enuTipo = enuTipo.gDoublePlotEstatico Or _enuTipo = enuTipo.gDoublePlotDinamico Then

                Exit Sub

            End If

            'Si hay más de un eje X o mas de un eje Y salimos
            If _clsEjesX.Length > 1 Then Exit Sub
            If _clsEjesY.Length > 1 Then Exit Sub

            'No acepto datos de fecha
            If _clsEjesX(0).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
               _clsEjesX(0).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Or _
               _clsEjesY(0).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _
               _clsEjesY(0).proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga _
               Then Exit Sub

            'Nos recorremos todas las muestras de todos los trazos
            For shtTrazo = 0 To _shtTrazosContador - 1

                For intMuestra = 0 To _clsTrazo(shtTrazo).proBufferNumero - 1

                    'Indicamos que si que se ha encontrado algun valor
                    blnPrimero = False

                    'Leemos el valor concreto
                    _clsTrazo(shtTrazo).subBufferLeeMuestra(clsError, intMuestra, sngValorEjeX, sngValorEjeY)

                    'Si supera alguna fijamos como límites
                    If sngValorEjeX < sngValorInferiorEjeX Then sngValorInferiorEjeX = sngValorEjeX
                    If sngValorEjeX > sngValorSuperiorEjeX Then sngValorSuperiorEjeX = sngValorEjeX

                    If sngValorEjeY < sngValorInferiorEjeY Then sngValorInferiorEjeY = sngValorEjeY
                    If sngValorEjeY > sngValorSuperiorEjeY Then sngValorSuperiorEjeY = sngValorEjeY

                Next

            Next

            'Si no hemos encontrado ningun valor vamos a por el siguiente
            If blnPrimero = True Then Exit Sub

            'Reajustamos los ejes
            _clsEjesX(0).subAjuste(clsError, sngValorInferiorEjeX, sngValorSuperiorEjeX, Nothing, Nothing)
            _clsEjesY(0).subAjuste(clsError, sngValorInferiorEjeY, sngValorSuperiorEjeY, Nothing, Nothing)

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra subEjeAutoDimensionX:" & clsExc.Message)
        End Try

    End Sub

    Public Sub subEjeAnade(ByRef clsError As clsError, udtGrupo As enuGrupoEjes, enuEscalaTipo As clsGraficoEje.enuEscalaTipo)

        Dim shtNext As Short

        ' There is no Try here, so any exception, such as a Nothing array, goes to the caller
        ' instead of into clsError.
        Select Case udtGrupo
            Case enuGrupoEjes.gEjesX
                ' The new axis takes the index equal to the current length, so axis ids stay
                ' consecutive. With two X axes, the new one is id 2, titled "Eje X - 2".
                shtNext = _clsEjesX.Length
                ReDim Preserve _clsEjesX(shtNext)
                _clsEjesX(shtNext) = New clsGraficoEje(clsError)
                With _clsEjesX(shtNext)
                    .proTitulo = "Eje X - " & shtNext.ToString
                    .proTipo = clsGraficoEje.enuTipo.gHorizontal
                    .proEscalaTipo = enuEscalaTipo
                End With

            Case enuGrupoEjes.gEjesY
                shtNext = _clsEjesY.Length
                ReDim Preserve _clsEjesY(shtNext)
                _clsEjesY(shtNext) = New clsGraficoEje(clsError)
                With _clsEjesY(shtNext)
                    .proTitulo = "Eje Y - " & shtNext.ToString
                    .proTipo = clsGraficoEje.enuTipo.gVertical
                    .proEscalaTipo = enuEscalaTipo
                End With

        End Select
    End Sub

    ''' <summary>
    ''' shtId must be an existing index in the chosen group. It is not checked here, and there is no
    ''' Try to catch a bad value.
    ''' </summary>
    Public Sub subEjeAjuste(ByRef clsError As clsError, udtGrupo As enuGrupoEjes, shtId As Short, _
                            sngValorMinimo As Single, sngValorMaximo As Single, _
                            dtmValorMinimo As Date, dtmValorMaximo As Date)

        Select Case udtGrupo
            Case enuGrupoEjes.gEjesX

                _clsEjesX(shtId).subAjuste(clsError, sngValorMinimo, sngValorMaximo, dtmValorMinimo, dtmValorMaximo)

            Case enuGrupoEjes.gEjesY

                _clsEjesY(shtId).subAjuste(clsError, sngValorMinimo, sngValorMaximo, dtmValorMinimo, dtmValorMaximo)

        End Select
    End Sub

#End Region

#Region "Pocedimientos para el trazo"

    Public Sub subTrazoAnade(ByRef clsError As clsError, cColor As color, enuTipo As clsGraficoTrazo.enuTipo, _
                              cBloqueColor As color, _
                             Optional blnLinea As Boolean = False, Optional shtBloqueTamano As Short = 5, _
                             Optional sngGrosor As Single = 1, Optional sngBloqueAncho As Single = 1.0, Optional blnDatosInstantaneos As Boolean = True, _
                             Optional enuDatosInstantaneosPosicion As enuDatosInstantaneosPosicion = enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)

        'No entra solo un procedimiento encargado de añadir
        'un nuevo trazo a los existentes en el grafico

        If _shtTrazosContador > 7 Then
            clsError.subAnadeMensaje("clsGra subTrazoAnade:" & "Hemos llegado al último trazo posible")
            Exit Sub
        End If


        Try
            'Ampliamos el numero de trazos en un trazo
            ReDim Preserve _clsTrazo(_shtTrazosContador)

            'Instanciamos la clase
            _clsTrazo(_shtTrazosContador) = New clsGraficoTrazo(clsError, proTipo, _clsEjesX(0), _clsEjesY(0))

            With _clsTrazo(_shtTrazosContador)

                'Caracteristicas generales.  Independientes del tipo de grafico
                .proTitulo = "T" & _shtTrazosContador.ToString
                .proEjeXId = 0
                .proEjeYId = 0

                .proTipo = enuTipo
                .proColor = cColor
                .proGrosor = sngGrosor
                .proVisible = True

                .proLineaEntrePuntos = blnLinea
                .proBloqueColor = cBloqueColor
                .proBloqueGrosor = 1
                .proBloqueTamano = shtBloqueTamano

                'Aumentamos el contador de trazos
                _shtTrazosContador += 1

            End With

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra " & "subTrazoAnade:" & clsExc.Message)
        End Try

    End Sub

    Public Sub subTrazoBorra(ByRef clsError As clsError)
        'Borra el último trazo.  Puede llegar a 0
        If _shtTrazosContador = 0 Then
            clsError.subAnadeMensaje("clsGra " & "subTrazoBorra:" & "Hemos llegado al último trazo")
            Exit Sub
        End If

        Try
            ' The counter is lowered first so that it indexes the last live trace. The array keeps
            ' its length and the freed slot is set to Nothing.
            _shtTrazosContador -= 1
            _clsTrazo(_shtTrazosContador).subBufferLibera(clsError)
            _clsTrazo(_shtTrazosContador) = Nothing

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra " & "subTrazoBorra:" & clsExc.Message)
        End Try

    End Sub

    ''' <summary>
    ''' After the trace's dialog closes, the whole chart is repainted whatever the user chose.
    ''' </summary>
    Public Sub subTrazoPropiedades(ByRef clsError As clsError, shtNumeroTrazo As Short)
        'Procedimiento para editar las propiedades de un trazo
        '-----------------------------------------------------
        Try
            'Nos salimos si es incorrecto el número de trazo
            If (shtNumeroTrazo >= _shtTrazosContador) Or (shtNumeroTrazo < 0) Then Exit Sub

            'Le pedimos al trazo que active el formulario
            _clsTrazo(shtNumeroTrazo).subPropiedades(clsError)

            'Actualizamos
            subPintaActualiza(clsError)

        Catch clsExc As Exception
            clsError.subAnadeMensaje("clsGra " & "subTrazoPropiedades:" & clsExc.Message)
        End Try
    End Sub

    Public Sub subTrazoOrdenaDatosEjeX(ByRef clsError As clsError, shtNumeroTrazo As Short)

        'No llamamos al ordenación del trazo
        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then Exit Sub
        _clsTrazo(shtNumeroTrazo).subBufferOrdenaDatosEjeX(clsError)
    End Sub
    Public Sub subTrazoOrdenaDatosEjeX(ByRef clsError As clsError)

        'Llamamos al ordenador del buffer para todos los trazos
        For shtTrazo As Short = 0 To _shtTrazosContador - 1
            _clsTrazo(shtTrazo).subBufferOrdenaDatosEjeX(clsError)
        Next
    End Sub

    Public Sub subTrazoLeeMuestra(ByRef clsError As clsError, shtNumeroTrazo As Short, intNumeroMuestra As Integer, ByRef sngValorX As Single, ByRef sngValorY As Single)
        'Devolvemos el valor pedido si existe
        '------------------------------------

        'No llamamos al bufferLee del trazlo
        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            ' An unknown trace number yields zeros and adds no message to clsError. The sample
            ' index is not checked here but left to the trace.
            sngValorX = 0
            sngValorY = 0
            Exit Sub
        End If

        _clsTrazo(shtNumeroTrazo).subBufferLeeMuestra(clsError, intNumeroMuestra, _
                                                      sngValorX, sngValorY)
    End Sub

    Public Sub subTrazoLeeMuestra(ByRef clsError As clsError, shtNumeroTrazo As Short, intNumeroMuestra As Integer, ByRef dtmValorX As DateTime, ByRef sngValorY As Single)
        'Devolvemos el valor pedido si existe
        '------------------------------------

        'No llamamos al bufferLee del trazlo
        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            ' An unknown trace returns today's date at midnight in place of a Date value.
            dtmValorX = Now.Date
            sngValorY = 0
            Exit Sub
        End If

        _clsTrazo(shtNumeroTrazo).subBufferLeeMuestra(clsError, intNumeroMuestra, _
                                                      dtmValorX, sngValorY)
    End Sub

    Public Sub subTrazoLeeMuestra(ByRef clsError As clsError, shtNumeroTrazo As Short, intNumeroMuestra As Integer, ByRef sngValorX As Single, ByRef dtmValorY As DateTime)
        'Devolvemos el valor pedido si existe
        '------------------------------------

        'No llamamos al bufferLee del trazlo
        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            dtmValorY = Now.Date
            sngValorX = 0
            Exit Sub
        End If

        _clsTrazo(shtNumeroTrazo).subBufferLeeMuestra(clsError, intNumeroMuestra, _
                                                      sngValorX, dtmValorY)
    End Sub

    Public Sub subTrazoLeeMuestra(ByRef clsError As clsError, shtNumeroTrazo As Short, intNumeroMuestra As Integer, ByRef dtmValorX As DateTime, ByRef dtmValorY As DateTime)
        'Devolvemos el valor pedido si existe
        '------------------------------------

        'No llamamos al bufferLee del trazlo
        If shtNumeroTrazo < 0 Or shtNumeroTrazo >= _shtTrazosContador Then
            dtmValorX = Now.Date
            dtmValorY = Now.Date
            Exit Sub
        End If

        _clsTrazo(shtNumeroTrazo).subBufferLeeMuestra(clsError, intNumeroMuestra, _
                                                      dtmValorX, dtmValorY)
    End Sub

#End Region

End Class
