' Restores a chart's configuration from an INI-style data file and manages its axes, traces and
' free-drawing layers. subLee builds a section name from the page and chart numbers and checks the
' version key. It then reads the general settings and calls subComposicionIncio to rebuild the
' default axes for the chart type. After that it grows the X and Y axis arrays to the counts in
' the file, lets each axis read its own keys, and recreates every trace, binding each one to axis
' objects by the ids it reads, so axes must be loaded before traces. Fonts travel as
' tilde-separated strings, and subLiberaMemoria empties the trace and axis arrays and discards the
' drawing surface.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibClasesVB.modModuloGraficos
Imports V15_LibClasesVB.frmGrafico
Imports System.IO
Imports System.Drawing.Drawing2D
Imports V15_LibClasesVB.modPrint

Partial Public Class clsGrafico

    '******************************************************************************************
    'Propiedades Lectura y escritura del archivo de datos
    '******************************************************************************************

    Public Sub subLee(ByRef clsError As clsError, ByRef strFicheroDatos As String, ByVal shtNumeroPagina As Short, ByVal shtNumeroGrafico As Short)

        Dim shtEjePos As Short
        Dim shtTrazoPos As Short
        Dim sec As String

        Try

            ' A page number of 0 or more selects "Datos Pagina:p Gráfico:g", e.g. page 2, chart 1
            ' gives "Datos Pagina:2 Gráfico:1". A page of -1 with a chart number gives "Datos
            ' Gráfico:g". Both at -1, as subLeeComo passes, gives the plain "Datos Gráfico"
            ' section.
            If shtNumeroPagina > -1 Then
                sec = String.Format("Datos Pagina:{0} Gráfico:{1}", shtNumeroPagina, shtNumeroGrafico)
            Else
                If shtNumeroGrafico > -1 Then
                    sec = String.Format("Datos Gráfico:{0}", shtNumeroGrafico)
                Else
                    sec = String.Format("Datos Gráfico")
                End If
            End If
            'Comprueba la versión del fichero de INI
            If Not (fntLeeParametroFicheroINI(sec, "General-Versión", strFicheroDatos) = CONST_FICHERO_DATOS_VERSION) Then
                ' On a version mismatch nothing is read, so every field, axis and trace keeps its
                ' current state.
                clsError.subAnadeMensaje("clsGra subLee: Versión no válida del archivo de datos")
                Exit Sub
            End If

            ' The type has to be set before subComposicionIncio, because that routine picks the
            ' default axis composition from _enuTipo.
            _enuTipo = fntLeeParametroFicheroINI(sec, "General-Tipo", strFicheroDatos)
            ' Colours are stored as ARGB integers; Option Strict Off lets the INI text convert
            ' implicitly to the Integer that Color.FromArgb takes.
            proFondoColor = Color.FromArgb(fntLeeParametroFicheroINI(sec, "General-Fondo Color", strFicheroDatos))

            proPintadoZonaTrazosMarco = fntLeeParametroFicheroINI(sec, "Pintado-Zona Trazos Marco", strFicheroDatos)
            proPintadoZonaTrazosMarcoColor = Color.FromArgb(fntLeeParametroFicheroINI(sec, "Pintado-Zona Trazos Marco Color", strFicheroDatos))

            _blnPintadoFraccionPosicion = fntLeeParametroFicheroINI(sec, "Pintado-Fracción Posición", strFicheroDatos)
            _sngPintadoFraccionPosicionX = fntLeeParametroFicheroINI(sec, "Pintado-Fracción Posición X", strFicheroDatos)
            _sngPintadoFraccionPosicionY = fntLeeParametroFicheroINI(sec, "Pintado-Fracción Posición Y", strFicheroDatos)
            _sngPintadoFraccionLargo = fntLeeParametroFicheroINI(sec, "Pintado-Fracción Largo", strFicheroDatos)
            _sngPintadoFraccionAncho = fntLeeParametroFicheroINI(sec, "Pintado-Fracción Ancho", strFicheroDatos)

            ' This empties all axis arrays and creates the default composition for the type, with
            ' one X and one Y axis. The ReDim Preserve below keeps that default at index 0.
            subComposicionIncio(clsError)

            'Los ejes X
            ReDim Preserve _clsEjesX(CInt(fntLeeParametroFicheroINI(sec, "General-Número Ejes X", strFicheroDatos)) - 1)
            ' The count key is read a second time for the loop bound. With a count of 3, index 0
            ' is the default axis and indices 1 and 2 start as Nothing and are created here. Every
            ' axis, including the reused default, then overwrites its settings from its own
            ' section. A count of 0 makes the upper bound -1, which leaves the array empty and
            ' skips the loop.
            For shtEjePos = 0 To CShort(CInt(fntLeeParametroFicheroINI(sec, "General-Número Ejes X", strFicheroDatos)) - 1)
                If IsNothing(_clsEjesX(shtEjePos)) Then _clsEjesX(shtEjePos) = New clsGraficoEje(clsError)

                ' The page and chart numbers, the letter "X" and the index let the axis locate its
                ' own keys in the same file.
                _clsEjesX(shtEjePos).subLee(clsError,
                                           strFicheroDatos,
                                           shtNumeroPagina, shtNumeroGrafico,
                                           "X",
                                           shtEjePos)
            Next

            'Los ejes Y
            ReDim Preserve _clsEjesY(CInt(fntLeeParametroFicheroINI(sec, "General-Número Ejes Y", strFicheroDatos)) - 1)
            ' Same scheme as the X axes. Any trace whose Y id is at or beyond this count fails
            ' later when it is bound to its axis.
            For shtEjePos = 0 To CShort(CInt(fntLeeParametroFicheroINI(sec, "General-Número Ejes Y", strFicheroDatos)) - 1)
                If IsNothing(_clsEjesY(shtEjePos)) Then _clsEjesY(shtEjePos) = New clsGraficoEje(clsError)

                _clsEjesY(shtEjePos).subLee(clsError,
                                           strFicheroDatos,
                                           shtNumeroPagina, shtNumeroGrafico,
                                           "Y",
                                           shtEjePos)
            Next

            ' Numeric flags are converted with CInt. Text that is not numeric throws, and the
            ' exception is caught at the end of this method.
            proMensajesErrores = CInt(fntLeeParametroFicheroINI(sec, "General-Mensajes Errores", strFicheroDatos))

            proDinamicoScrollTipo = fntLeeParametroFicheroINI(sec, "Dinámicos-Scroll Tipo", strFicheroDatos)
            proDinamicoContinuoDesplazamiento = fntLeeParametroFicheroINI(sec, "Dinámicos-Continuo Desplazamiento", strFicheroDatos)
            proTitulo = fntLeeParametroFicheroINI(sec, "Título-Título", strFicheroDatos)
            ' Font keys hold the Name~Size~Style~Unit~GdiCharSet~Vertical string that
            ' fntTextoTipoLetra parses.
            proTituloTipoLetra = fntTextoTipoLetra(fntLeeParametroFicheroINI(sec, "Título-Tipo Letra", strFicheroDatos))
            proTituloColor = Color.FromArgb(fntLeeParametroFicheroINI(sec, "Título-Color", strFicheroDatos))

            proMenuContextualActivo = CInt(fntLeeParametroFicheroINI(sec, "Menu Contextual-Activo", strFicheroDatos))
            proMenuContextualActivaInterrupciones = CInt(fntLeeParametroFicheroINI(sec, "Menu Contextual-Interrupciones Activo", strFicheroDatos))
            proDatosInstantaneosActivo = CInt(fntLeeParametroFicheroINI(sec, "Datos Instantáneos-Activo", strFicheroDatos))
            proDatosInstantaneosColoresTrazo = CInt(fntLeeParametroFicheroINI(sec, "Datos Instantáneos-Colores Trazo", strFicheroDatos))
            proDatosInstantaneosPosicion = fntLeeParametroFicheroINI(sec, "Datos Instantáneos-Posición", strFicheroDatos)
            proDatosInstantaneosPintado = fntLeeParametroFicheroINI(sec, "Datos Instantáneos-Pintado", strFicheroDatos)
            proDatosInstantaneosDigitosPrecision = CInt(fntLeeParametroFicheroINI(sec, "Datos Instantáneos-Dígitos Precisión", strFicheroDatos))
            proDatosInstantaneosTipoLetra = fntTextoTipoLetra(fntLeeParametroFicheroINI(sec, "Datos Instantáneos-Tipo Letra", strFicheroDatos))
            proDatosInstantaneosColorLibre = Color.FromArgb(fntLeeParametroFicheroINI(sec, "Datos Instantáneos-Color Libre", strFicheroDatos))

            proLeyendaActivo = CInt(fntLeeParametroFicheroINI(sec, "Leyenda-Activo", strFicheroDatos))
            proLeyendaPosicion = fntLeeParametroFicheroINI(sec, "Leyenda-Posición", strFicheroDatos)
            proLeyendaPintado = fntLeeParametroFicheroINI(sec, "Leyenda-Pintado", strFicheroDatos)
            proLeyendaTipoLetra = fntTextoTipoLetra(fntLeeParametroFicheroINI(sec, "Leyenda-Tipo Letra", strFicheroDatos))
            proLeyendaColorMarco = Color.FromArgb(fntLeeParametroFicheroINI(sec, "Leyenda-Color Marco", strFicheroDatos))

            proCursorTipoLetra = fntTextoTipoLetra(fntLeeParametroFicheroINI(sec, "Cursor-Tipo Letra", strFicheroDatos))
            proCursorGrosor = CInt(fntLeeParametroFicheroINI(sec, "Cursor-Grosor", strFicheroDatos))
            proCursorInterrupcionesActivo = CInt(fntLeeParametroFicheroINI(sec, "Cursor-Interrupciones Activo", strFicheroDatos))
            proCursorDigitosPrecision = CInt(fntLeeParametroFicheroINI(sec, "Cursor-Dígitos Precisión", strFicheroDatos))
            proCursorActivo = CInt(fntLeeParametroFicheroINI(sec, "Cursor-Activo", strFicheroDatos))
            proCursorColor = Color.FromArgb(fntLeeParametroFicheroINI(sec, "Cursor-Color", strFicheroDatos))
            proCursorTipo = fntLeeParametroFicheroINI(sec, "Cursor-Tipo", strFicheroDatos)

            proZoomActivo = CInt(fntLeeParametroFicheroINI(sec, "Zoom-Activo", strFicheroDatos))
            proZoomColorMarco = Color.FromArgb(fntLeeParametroFicheroINI(sec, "Zoom-Color Marco", strFicheroDatos))


            proDibujoLibreActivo = CInt(fntLeeParametroFicheroINI(sec, "Dibujo Libre-Activo", strFicheroDatos))
            proDibujoLibreProfundidad = CInt(fntLeeParametroFicheroINI(sec, "Dibujo Libre-Profundidad", strFicheroDatos))


            'Destruye los trazos anteriores, si los hubiesen y los vuelve a componer
            For shtTrazoPos = 0 To _shtTrazosContador - 1
                'limpia y suprime los Traces
                _clsTrazo(shtTrazoPos).subBufferLibera(clsError)
                ' Each buffer is released before its reference is dropped, so the old traces'
                ' samples are freed before new traces are built.
                _clsTrazo(shtTrazoPos) = Nothing
            Next
            ' The loop below indexes _clsTrazo by shtTrazoPos right after each subTrazoAnade call,
            ' which relies on the counter starting again from zero.
            _shtTrazosContador = 0

            ' Each trace is first added with placeholder style arguments, and its real style comes
            ' from its own subLee further down.
            For shtTrazoPos = 0 To CShort(CInt(fntLeeParametroFicheroINI(sec, "General-Número Trazos", strFicheroDatos)) - 1)
                'Parámetros de configuración Buffer
                subTrazoAnade(clsError, Color.Aqua, clsGraficoTrazo.enuTipo.gBarra, Color.AliceBlue, False, 5, 1.0F, 1.0F, True, enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)

                ' The buffer keys come from the chart section, not from the trace's own section,
                ' so every trace gets the same buffer sizes. They must be set before
                ' subBufferInicializa.
                _clsTrazo(shtTrazoPos).proBufferMuestrasUnidad = CInt(fntLeeParametroFicheroINI(sec, "Buffer-Muestras Unidad", strFicheroDatos))
                _clsTrazo(shtTrazoPos).proBufferDimamicoRapidoTotalMuestras = fntLeeParametroFicheroINI(sec, "Buffer-Dinánico Rápido Total Muestras", strFicheroDatos)
                _clsTrazo(shtTrazoPos).subBufferInicializa(clsError)
                'y finalmente las propiedades del trazo
                _clsTrazo(shtTrazoPos).subLee(clsError, strFicheroDatos, shtNumeroPagina, shtNumeroGrafico, shtTrazoPos)
                ' The axis ids come from the trace's subLee, so this binding has to follow that
                ' call. An id outside the arrays sized above throws and ends the load.
                _clsTrazo(shtTrazoPos).proEjeX = _clsEjesX(_clsTrazo(shtTrazoPos).proEjeXId)
                _clsTrazo(shtTrazoPos).proEjeY = _clsEjesY(_clsTrazo(shtTrazoPos).proEjeYId)
            Next

            proMarcoColor = Color.FromArgb(fntLeeParametroFicheroINI(sec, "General-Marco Color", strFicheroDatos))
            proBordeEstilo = fntLeeParametroFicheroINI(sec, "General-Borde Estilo", strFicheroDatos)

            ' The chart is repainted only once, after every setting, axis and trace is in place.
            subPintaActualiza(clsError)

        Catch ex As Exception
            ' Any failure, such as a bad number, a short font string or an axis id out of range,
            ' is added to clsError instead of being raised. Whatever was read before the failure
            ' stays applied.
            clsError.subAnadeMensaje("clsGra subLee:" & ex.Message)
        End Try

    End Sub
    'Abre el cuadrado de diálogo y lee el archivo indicado
    Public Sub subLeeComo(ByRef clsError As clsError)

        Dim cdgAbrir As New OpenFileDialog

        With cdgAbrir
            .Title = "Lee Como..."
            ' Only files with the data extension are listed, and the file name starts as the chart
            ' title.
            .Filter = String.Format("Fichero de Gráficos (*{0})|*{0}", CONST_FICHERO_DATOS_EXTENSION)
            .FilterIndex = 0
            .InitialDirectory = Directory.GetCurrentDirectory
            .FileName = proTitulo
            If .ShowDialog() = DialogResult.OK Then
                ' -1, -1 makes subLee read the unnumbered "Datos Gráfico" section.
                subLee(clsError, .FileName, -1, -1)
            End If
        End With
        cdgAbrir.Dispose()

    End Sub

    '******************************************************************************************
    'Métodos Públicos
    '******************************************************************************************

    Public Sub subLiberaMemoria(ByRef clsError As clsError)

        Dim shtTrazoPos As Short
        Dim shtEjePos As Short

        ' Only non-empty slots release their buffers. The counter then goes to -1, and ReDim with
        ' upper bound -1 leaves an empty trace array.
        For shtTrazoPos = 0 To _shtTrazosContador - 1
            If Not IsNothing(_clsTrazo(shtTrazoPos)) Then
                _clsTrazo(shtTrazoPos).subBufferLibera(clsError)
                _clsTrazo(shtTrazoPos) = Nothing
            End If
        Next
        _shtTrazosContador = -1
        ReDim _clsTrazo(_shtTrazosContador)

        ' Axes have no buffers, so dropping their references and shrinking the arrays to empty is
        ' enough.
        For shtEjePos = 0 To _clsEjesX.Length - 1
            If Not IsNothing(_clsEjesX(shtEjePos)) Then
                _clsEjesX(shtEjePos) = Nothing
            End If
        Next
        ReDim _clsEjesX(-1)

        For shtEjePos = 0 To _clsEjesY.Length - 1
            If Not IsNothing(_clsEjesY(shtEjePos)) Then
                _clsEjesY(shtEjePos) = Nothing
            End If
        Next
        ReDim _clsEjesY(-1)

        ' The surface is removed from its container before it is disposed. Painting needs a new
        ' surface afterwards.
        _cntContenedor.Controls.Remove(_imgSuperficieGrafico)
        _imgSuperficieGrafico.Dispose()

    End Sub

    'Visualiza la lista de valores del gráfico
    Public Sub subListadoValoresGrafico(ByRef clsError As clsError)


        ' The listing form receives the image data, the live trace array, the title and the chart
        ' type, and is shown modally, then disposed.
        Dim ofrm As New frmGraficoListadoDatos(clsError, _clsImagenes, _clsTrazo, proTitulo, proTipo)
        ofrm.ShowDialog()
        ofrm.Dispose()

    End Sub

    Public Sub subDibujoLibrePinta()

        Dim blnPintado As Boolean = False
        Dim shtDibujoLibrePos As Integer

        ' Each layer up to the configured depth is drawn only when both its pen and its path
        ' exist. Drawing goes through CreateGraphics, so the strokes are not stored in the control
        ' and vanish on its next repaint.
        If _blnDibujoLibreActivo = True Then
            For shtDibujoLibrePos = 0 To _shtDibujoLibreProfundidad - 1

                'Pongo el recordatorio del Path en la Imagen
                If Not IsNothing(_pDibujoLibre(shtDibujoLibrePos)) And Not (IsNothing(_gpDibujoLibre(shtDibujoLibrePos))) Then
                    Using g As Graphics = _imgSuperficieGrafico.CreateGraphics
                        g.DrawPath(_pDibujoLibre(shtDibujoLibrePos), _gpDibujoLibre(shtDibujoLibrePos))
                    End Using
                    blnPintado = True
                End If

            Next
        End If

        If blnPintado = True Then
            'Refrescar la imagen tras DrawPath hace que no se pinte la imagen anterior
            'Se optimiza => se solicita desde el Timer de tactil el repintado de una imagen blanca
            'vía subPintaActualiza(clsError)
        End If

    End Sub

    Public Sub subDibujoLibreBorra()

        Dim blnPintado As Boolean = False
        Dim shtDibujoLibrePos As Integer

        ' Pens are set to Nothing while the path objects are only Reset, so the path slots can be
        ' reused for new strokes.
        If _blnDibujoLibreActivo = True Then
            For shtDibujoLibrePos = 0 To _shtDibujoLibreProfundidad - 1

                'Borro las capas de dibujo
                If Not IsNothing(_pDibujoLibre(shtDibujoLibrePos)) Then
                    _pDibujoLibre(shtDibujoLibrePos) = Nothing
                    blnPintado = True
                End If
                If Not IsNothing(_gpDibujoLibre(shtDibujoLibrePos)) Then
                    _gpDibujoLibre(shtDibujoLibrePos).Reset()
                End If

            Next
        End If

        'Como no me interesa borrar totalmente _imgSuperficieGrafico, 
        'No la borro, porque se lo han cargado los trazados Objeto por Timer y no lo han vuelto a pintar
        'Sólo borro las capas
        If blnPintado = True Then
            ' Refresh runs only when at least one pen existed. Repainting the control wipes the
            ' transient strokes that subDibujoLibrePinta drew.
            _imgSuperficieGrafico.Refresh()
        End If

    End Sub

#Region "Funciones y subs privados generales"

    'Devuelve el tipo de letra de un objeto texto como cadena formateada para impresión en INI
    Private Function strTipoLetraTexto(ByVal fntTipoLetra As Font) As String

        ' The result is Name~Size~Style~Unit~GdiCharSet~Vertical with enums written as integers.
        ' For example, a bold 16 Tahoma in points gives "Tahoma~16~1~3~1~0". Size is written in
        ' the current culture, matching the CSng parse in fntTextoTipoLetra.
        strTipoLetraTexto = fntTipoLetra.Name & "~" & _
            fntTipoLetra.Size & "~" & _
            CInt(fntTipoLetra.Style).ToString() & "~" & _
            CInt(fntTipoLetra.Unit).ToString() & "~" & _
            CInt(fntTipoLetra.GdiCharSet).ToString() & "~" & _
            CInt(fntTipoLetra.GdiVerticalFont)

    End Function

    'Define un tipo de letra a partir de la cadena guardada en el fichero INI
    Private Function fntTextoTipoLetra(ByVal strTipoLetra As String) As Font

        Dim arrDatos() As String

        ' The string must hold six fields in that order; fewer fields throw
        ' IndexOutOfRangeException. Style and Unit are cast back from their integer values.
        arrDatos = strTipoLetra.Split(CChar("~"))

        fntTextoTipoLetra = New Font(
            arrDatos(0),
            CSng(arrDatos(1)),
            CInt(arrDatos(2)),
            CInt(arrDatos(3)),
            CByte(arrDatos(4)),
            CBool(arrDatos(5))
        )

    End Function

    ''' <summary>
    ''' Turns a count of seconds into hh:mm:ss text. Values above 86400 are reduced by one day, but
    ''' only once. For example, 90061 becomes 3661, which gives 01:01:01, while exactly 86400 gives
    ''' 24:00:00.
    ''' </summary>
    Private Function strPasoEnteroSegundosHoraTexto(ByVal intValorHora As Integer) As String

        Dim intHora As Integer
        Dim intMinuto As Integer
        Dim intSegundo As Integer

        If intValorHora > 86400 Then
            intValorHora = intValorHora - 86400
        End If
        ' Math.Floor returns Double, and the result is narrowed back to Integer implicitly.
        intHora = Math.Floor(intValorHora / (60 * 60))
        intMinuto = Math.Floor((intValorHora - (intHora * 60 * 60)) / 60)
        intSegundo = intValorHora - (intHora * 60 * 60) - (intMinuto * 60)
        strPasoEnteroSegundosHoraTexto = intHora.ToString("00") & ":" & intMinuto.ToString("00") & ":" & intSegundo.ToString("00")

    End Function

    ''' <summary>
    ''' The absolute number of seconds is added to the default Date, midnight of 1 January of year
    ''' 1, and then formatted. The sign is prefixed by hand, so -3661 with "HH:mm:ss" gives
    ''' "-01:01:01".
    ''' </summary>
    Private Function strPasoSegundosFecha(ByVal lngSegundos As Long, ByVal strFormato As String) As String
        Dim dttFecha As Date
        Dim strSigno As String

        strSigno = ""
        If lngSegundos < 0 Then
            strSigno = "-"
        End If
        dttFecha = dttFecha.AddSeconds(Math.Abs(lngSegundos))
        strPasoSegundosFecha = strSigno & dttFecha.ToString(strFormato)

    End Function

#End Region 'strTipoLetraTexto, fntTextoTipoLetra, strPasoEnteroSegundosHoraTexto, strPasoSegundosFecha

    Private Sub subComposicionIncio(ByRef clsError As clsError)

        Dim shtEjePos As Short

        Try

            ' Neutral, X and Y arrays are emptied each time, so no axis from a previous
            ' composition survives into the new one.
            If Not IsNothing(_clsEjesNeutros) Then
                For shtEjePos = 0 To _clsEjesNeutros.Length - 1
                    _clsEjesNeutros(shtEjePos) = Nothing
                Next
            End If
            ReDim _clsEjesNeutros(-1)
            If Not IsNothing(_clsEjesX) Then
                For shtEjePos = 0 To _clsEjesX.Length - 1
                    _clsEjesX(shtEjePos) = Nothing
                Next
            End If
            ReDim _clsEjesX(-1)
            If Not IsNothing(_clsEjesY) Then
                For shtEjePos = 0 To _clsEjesY.Length - 1
                    _clsEjesY(shtEjePos) = Nothing
                Next
            End If
            ReDim _clsEjesY(-1)

            ' Seven types map onto three compositions. Any other value leaves all three axis
            ' arrays empty.
            Select Case _enuTipo
                Case enuTipo.gDinamico
                    subComposicionDinamicoEstatico(clsError)
                Case enuTipo.gDinamicoRapido
                    subComposicionDinamicoEstatico(clsError)
                Case enuTipo.gEstatico
                    subComposicionDinamicoEstatico(clsError)
                Case enuTipo.gActogramaEstatico
                    subComposicionActograma(clsError)
                Case enuTipo.gActogramaDinamico
                    subComposicionActograma(clsError)
                Case enuTipo.gDoublePlotEstatico
                    subComposicionDoublePlot(clsError)
                Case enuTipo.gDoublePlotDinamico
                    subComposicionDoublePlot(clsError)
            End Select

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subComposicionIncio:" & ex.Message)
        End Try

    End Sub

    Private Sub subComposicionDinamicoEstatico(ByRef clsError As clsError)

        Try

            '*****************************
            'Tipo:Estático ó Dinámico 
            'Ejes NEUTROS:(HTitulo, VertNeu)
            'Ejes X:X1
            'Ejes Y:Y1
            '*****************************

            ReDim _clsEjesNeutros(1)
            ' Neutral slot 0 is the title axis and slot 1 is the vertical neutral axis.
            _clsEjesNeutros(0) = New clsGraficoEje(clsError)
            _clsEjesNeutros(1) = New clsGraficoEje(clsError)

            With _clsEjesNeutros(0)
                .proTitulo = "Gráfico Dinámico"
                .proTituloTipoLetra = New Font("Tahoma", 16, FontStyle.Bold)
                .proTituloColor = Color.Blue
                .proTipo = clsGraficoEje.enuTipo.gTitulo
            End With
            With _clsEjesNeutros(1)
                .proTipo = clsGraficoEje.enuTipo.gVerticalNeutro
            End With

            ' One horizontal X axis and one vertical Y axis, both on a units scale. subLee may
            ' later grow these arrays from the file.
            ReDim _clsEjesX(0)
            _clsEjesX(0) = New clsGraficoEje(clsError)
            With _clsEjesX(0)
                .proTitulo = "Eje X"
                .proTipo = clsGraficoEje.enuTipo.gHorizontal
                .proEscalaTipo = clsGraficoEje.enuEscalaTipo.gUnidades
            End With

            ReDim _clsEjesY(0)
            _clsEjesY(0) = New clsGraficoEje(clsError)
            With _clsEjesY(0)
                .proTitulo = "Eje Y"
                .proTipo = clsGraficoEje.enuTipo.gVertical
                .proEscalaTipo = clsGraficoEje.enuEscalaTipo.gUnidades
            End With

            ' Grid, zoom and cursor all point at axis 0, the only one created here. They stay at 0
            ' even when subLee adds more axes.
            _shtEjesXGridId = 0
            _shtEjesYGridId = 0
            _shtEjesXZoomId = 0
            _shtEjesYZoomId = 0
            _shtEjesXCursorId = 0
            _shtEjesYCursorId = 0

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subComposicionDinamicoEstatico:" & ex.Message)
        End Try


    End Sub

    Private Sub subComposicionActograma(ByRef clsError As clsError)

        Try

            '*****************************
            'Tipo: Actograma
            'Ejes NEUTROS:(HTitulo, VertNeu)
            'Ejes X:X1
            'Ejes Y:Y1 (invertido)
            '*****************************

            ReDim _clsEjesNeutros(1)
            ' Same neutral pair as the dynamic/static composition, but with the actogram title.
            _clsEjesNeutros(0) = New clsGraficoEje(clsError)
            _clsEjesNeutros(1) = New clsGraficoEje(clsError)
            With _clsEjesNeutros(0)
                .proTitulo = "Gráfico Actograma"
                .proTituloTipoLetra = New Font("Tahoma", 16, FontStyle.Bold)
                .proTituloColor = Color.Blue
                .proTipo = clsGraficoEje.enuTipo.gTitulo
            End With
            With _clsEjesNeutros(1)
                .proTipo = clsGraficoEje.enuTipo.gVerticalNeutro
            End With

            ReDim _clsEjesX(0)
            _clsEjesX(0) = New clsGraficoEje(clsError)
            ' The X axis uses the actogram horizontal type with a short-date scale, and the Y axis
            ' uses the actogram vertical type on units.
            With _clsEjesX(0)
                .proTitulo = "Eje X"
                .proTipo = clsGraficoEje.enuTipo.gHorizontalActograma
                .proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta
            End With

            ReDim _clsEjesY(0)
            _clsEjesY(0) = New clsGraficoEje(clsError)
            With _clsEjesY(0)
                .proTitulo = "Eje Y"
                .proTipo = clsGraficoEje.enuTipo.gVerticalActograma
                .proEscalaTipo = clsGraficoEje.enuEscalaTipo.gUnidades
            End With

            ' As in the other composition, grid, zoom and cursor refer to the single axis at index
            ' 0.
            _shtEjesXGridId = 0
            _shtEjesYGridId = 0
            _shtEjesXZoomId = 0
            _shtEjesYZoomId = 0
            _shtEjesXCursorId = 0
            _shtEjesYCursorId = 0

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subComposicionActograma:" & ex.Message)
        End Try


    End Sub

End Class
