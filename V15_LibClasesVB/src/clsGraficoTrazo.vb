' Holds one data series of a chart: how it is drawn (line pen, thickness, marker kind, a second
' pen for blocks), the X and Y axis objects it is plotted against, and a fixed-capacity sample
' buffer. The buffer keeps parallel Date and Single arrays, and for each axis only the type
' matching that axis scale is allocated; actogram and double plot charts always use Date X with
' Single Y. subBufferInicializa must run before samples are added. The
' subPintadoPintaValorEstatico overloads append one sample and draw it at once.
' subPintadoTrazasGenera rebuilds the four GraphicsPath fields from the whole buffer, and
' subPintadoTrazasRepinta strokes or fills those paths. subGuarda and subLee write and read the
' same bracketed INI-style section, and most methods append caught exceptions to clsError instead
' of throwing.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class clsGraficoTrazo
    Const CONST_VERSION_COMPONENTE As String = "1.0"
    Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGraTra"
    Const CONST_BUFFER_NUMERO_MUESTRAS_DEFECTO As Integer = 1000

    Public Const CONST_TITULO_TRAZO = "T"

    ''' <summary>
    ''' Members keep their declared order, so CInt gives 0 for gPuntos through 9 for
    ''' gBarraEntreUnidades. subGuarda writes these integers and subLee casts them back, so
    ''' reordering the list changes what every saved file means.
    ''' </summary>
    Enum enuTipo
        gPuntos
        gLinea
        gCuadradoVacio
        gCuadradoRelleno
        gTrianguloVacio
        gTrianguloRelleno
        gEstrellaVacio
        gEstrellaRelleno
        gBarra
        gBarraEntreUnidades
    End Enum

    Private _blnLineaEntrePuntos As Boolean
    ''' <summary>
    ''' Rebuilt by the proColor setter with _shtGrosor as its width. Line width therefore lives in
    ''' two places, and proGrosor keeps them in step by rebuilding this pen.
    ''' </summary>
    Private _pColor As Pen
    Private _shtGrosor As Short
    Private _enuTipo As enuTipo
    Private _blnVisible As Boolean

    ''' <summary>
    ''' Pen for block shapes, rebuilt with _shtBloqueGrosor as its width. subPintadoTrazasRepinta
    ''' uses its Color for the fill brush and the pen itself for outlines.
    ''' </summary>
    Private _pBloqueColor As Pen
    Private _shtBloqueTamano As Short
    Private _shtBloqueGrosor As Short

    ''' <summary>
    ''' Decides whether subGuarda writes the buffered samples and whether subLee reads them back;
    ''' dynamic chart kinds never persist samples whatever this holds.
    ''' </summary>
    Private _blnGuardamosValores As Boolean

    Private _strTitulo As String
    ''' <summary>
    ''' Chart kind. It selects the buffer capacity formula, forces the Date X / Single Y layout for
    ''' actogram and double plot kinds, and excludes the dynamic kinds from sample persistence.
    ''' </summary>
    Private _enuGraficoTipo As clsGrafico.enuTipo

    ''' <summary>
    ''' Axis objects whose proEscalaTipo decides, almost everywhere in this class, which of the Date
    ''' or Single arrays is read or written.
    ''' </summary>
    Private _clsEjeX As clsGraficoEje
    Private _clsEjeY As clsGraficoEje
    ''' <summary>
    ''' Numeric axis identifiers that are persisted by subGuarda and subLee; they are stored
    ''' separately from the axis objects and are not linked to them here.
    ''' </summary>
    Private _shtEjeXId As Short
    Private _shtEjeYId As Short

    Private _pfPunto As PointF
    ''' <summary>
    ''' Previous-point trackers, set back to the origin PointF (0,0) before a replay so the first
    ''' replayed sample does not connect to a point left from an earlier pass.
    ''' </summary>
    Private _pfPintadoPuntoAnterior As PointF
    Private _pfPintadoPuntoAnteriorTest As PointF
    Private _pfPintadoPuntoAnteriorDoublePlot As PointF
    ''' <summary>
    ''' Paths built up during subPintadoTrazasGenera and drawn by subPintadoTrazasRepinta: line and
    ''' block geometry, each in a normal set and a double plot set.
    ''' </summary>
    Private _gpPintadoTrazaTrazo As Drawing2D.GraphicsPath
    Private _gpPintadoTrazaDoublePlotTrazo As Drawing2D.GraphicsPath
    Private _gpPintadoTrazaBloques As Drawing2D.GraphicsPath
    Private _gpPintadoTrazaDoublePlotBloques As Drawing2D.GraphicsPath
    Private _sngPintadoTrazoBarraLarga As Single
    ''' <summary>
    ''' Double plot drawing state, reset to False and to today's date every time subBufferInicializa
    ''' runs.
    ''' </summary>
    Private _blnPintadoActogramaDoublePlotPrimerUnidad As Boolean
    Private _dtmPintadoActogramaDoublePlotUnidadActual As Date

    ''' <summary>
    ''' Number of samples the buffer accepts. The arrays are ReDim'd with this value as upper bound,
    ''' so they have one slot more than the add methods ever fill.
    ''' </summary>
    Private _intBufferTamano As Integer
    ''' <summary>
    ''' Count of filled slots, from 0 up to _intBufferTamano; samples always occupy indexes 0 to
    ''' count minus 1 with no gaps.
    ''' </summary>
    Private _intBufferNumero As Integer
    ''' <summary>
    ''' Samples per axis unit; multiplied by the unit count of an axis to give the capacity.
    ''' </summary>
    Private _shtBufferMuestrasUnidad As Short
    ''' <summary>
    ''' Capacity used only when the chart kind is gDinamicoRapido.
    ''' </summary>
    Private _intBufferDimamicoRapidoTotalMuestras As Integer
    ''' <summary>
    ''' Parallel arrays indexed by sample number. For each axis exactly one of the Date or Single
    ''' arrays is sized to the capacity and the other is left empty with upper bound -1.
    ''' </summary>
    Private _dtmBufferEjeX() As Date
    Private _sngBufferEjeX() As Single
    Private _dtmBufferEjeY() As Date
    Private _sngBufferEjeY() As Single

    ''' <summary>
    ''' Copies every appearance setting into the properties dialog and copies them back only when
    ''' the user confirms with OK; the chart kind is passed in but never read back.
    ''' </summary>
    Public Sub subPropiedades(ByRef clsError As clsError)
        Try
            With New frmGraficoPropiedadesTrazo
                .proTipoGrafico = _enuGraficoTipo
                .proTitulo = proTitulo
                .proVisible = proVisible
                .proLineaEntrePuntos = proLineaEntrePuntos
                .proTipo = proTipo
                .proColor = proColor
                .proGrosor = proGrosor
                .proBloqueTamano = proBloqueTamano
                .proBloqueGrosor = proBloqueGrosor
                .proBloqueColor = proBloqueColor

                ' Colour is assigned before thickness: proColor builds a pen with the old width,
                ' then the proGrosor setter rebuilds it from that new colour with the new width,
                ' so both values end up in the pen.
                If .ShowDialog = DialogResult.OK Then
                    proVisible = .proVisible
                    proLineaEntrePuntos = .proLineaEntrePuntos
                    proTipo = .proTipo
                    proColor = .proColor
                    proGrosor = .proGrosor
                    proTitulo = .proTitulo
                    proBloqueTamano = .proBloqueTamano
                    proBloqueGrosor = .proBloqueGrosor
                    proBloqueColor = .proBloqueColor
                End If

                ' Reached after both OK and Cancel because it sits inside the With block and
                ' outside the If.
                .Dispose()
            End With
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPropiedades:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The section header depends on which numbers are real: a page above -1 gives a three-part
    ''' header, otherwise a chart above -1 gives two parts, otherwise only the trace. For example
    ''' page -1, chart 2, trace 0 writes "[Datos Gráfico:2 Trazo:0]". subLee builds the same text
    ''' without brackets, so the two formats must change together. Nothing here catches exceptions,
    ''' so writer errors reach the caller.
    ''' </summary>
    Public Sub subGuarda(ByRef clsError As clsError, ByRef swFicheroSalida As IO.StreamWriter, shtNumeroPagina As Short, shtNumeroGrafico As Short, shtNumeroTrazo As Short)
        Dim shtI As Integer

        If shtNumeroPagina > -1 Then
            swFicheroSalida.WriteLine("[Datos Página:{0} Gráfico:{1} Trazo:{2}]", shtNumeroPagina, shtNumeroGrafico, shtNumeroTrazo)
        Else
            If shtNumeroGrafico > -1 Then
                swFicheroSalida.WriteLine("[Datos Gráfico:{0} Trazo:{1}]", shtNumeroGrafico, shtNumeroTrazo)
            Else
                swFicheroSalida.WriteLine("[Datos Trazo:{0}]", shtNumeroTrazo)
            End If
        End If

        ' CInt of a Boolean gives -1 for True and 0 for False. subLee converts the text back with
        ' CInt and assigns it to a Boolean, where any nonzero value becomes True.
        swFicheroSalida.WriteLine("General-Linea Entre Puntos={0}", CInt(proLineaEntrePuntos))
        swFicheroSalida.WriteLine("General-Título={0}", proTitulo)
        ' The colour is stored as its signed 32-bit ARGB integer, and Color.FromArgb in subLee
        ' restores it exactly, alpha included.
        swFicheroSalida.WriteLine("General-Color={0}", proColor.ToArgb)
        swFicheroSalida.WriteLine("General-Grosor={0}", proGrosor)
        swFicheroSalida.WriteLine("General-Tipo={0}", CInt(proTipo))
        swFicheroSalida.WriteLine("General-Visible={0}", CInt(proVisible))
        swFicheroSalida.WriteLine("General-Bloque Color={0}", proBloqueColor.ToArgb)
        swFicheroSalida.WriteLine("General-Bloque Grosor={0}", proBloqueGrosor)
        swFicheroSalida.WriteLine("General-Bloque Tamaño={0}", proBloqueTamano)
        swFicheroSalida.WriteLine("General-Guarda Valores={0}", CInt(proGuardamosValores))

        swFicheroSalida.WriteLine("Eje-Id Eje X={0}", proEjeXId)
        swFicheroSalida.WriteLine("Eje-Id Eje Y={0}", proEjeYId)

        ' Samples are written only when saving is switched on and the chart is not one of the four
        ' dynamic kinds; otherwise an explicit count of 0 is written so subLee still finds the
        ' key.
        If proGuardamosValores And _enuGraficoTipo <> clsGrafico.enuTipo.gDinamico And _enuGraficoTipo <> clsGrafico.enuTipo.gDinamicoRapido And _enuGraficoTipo <> clsGrafico.enuTipo.gActogramaDinamico And _enuGraficoTipo <> clsGrafico.enuTipo.gDoublePlotDinamico Then
            swFicheroSalida.WriteLine("Muestras-Número={0}", proBufferNumero)

            ' Each sample is one key of the form M{index}={X}~{Y}; a numeric pair at index 3
            ' becomes for example "M3=12.5~7". Dates and Singles are formatted with the current
            ' culture, and subLee parses them back through implicit conversion, which uses the
            ' current culture too.
            For shtI = 0 To proBufferNumero - 1
                ' Actogramas y double plot guardan siempre X fecha e Y Single, como en subBufferInicializa
                If _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then
                    ' The branches mirror the array choice made in subBufferInicializa, so each
                    ' line reads the one array per axis that is actually allocated.
                    swFicheroSalida.WriteLine("M{0}={1}~{2}", shtI, _dtmBufferEjeX(shtI), _sngBufferEjeY(shtI))
                ElseIf _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                    If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        swFicheroSalida.WriteLine("M{0}={1}~{2}", shtI, _dtmBufferEjeX(shtI), _dtmBufferEjeY(shtI))
                    Else
                        swFicheroSalida.WriteLine("M{0}={1}~{2}", shtI, _dtmBufferEjeX(shtI), _sngBufferEjeY(shtI))
                    End If
                Else
                    If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        swFicheroSalida.WriteLine("M{0}={1}~{2}", shtI, _sngBufferEjeX(shtI), _dtmBufferEjeY(shtI))
                    Else
                        swFicheroSalida.WriteLine("M{0}={1}~{2}", shtI, _sngBufferEjeX(shtI), _sngBufferEjeY(shtI))
                    End If
                End If
            Next
        Else
            swFicheroSalida.WriteLine("Muestras-Número=0")
        End If

        swFicheroSalida.WriteLine("")
    End Sub

    ''' <summary>
    ''' Reads back what subGuarda wrote, key by key, through fntLeeParametroFicheroINI under the
    ''' same section name. Values go through the property setters, so the pens are rebuilt as they
    ''' are read. _enuGraficoTipo and the axes must already be set, and the arrays must already be
    ''' sized by subBufferInicializa, because samples are stored into them without any resizing.
    ''' </summary>
    Public Sub subLee(ByRef clsError As clsError, strFicheroDatos As String, shtNumeroPagina As Short, shtNumeroGrafico As Short, shtNumeroTrazo As Short)
        Dim strPrefijo As String
        Dim strLinea() As String
        Dim shtI As Integer

        If shtNumeroPagina > -1 Then
            strPrefijo = String.Format("Datos Página:{0} Gráfico:{1} Trazo:{2}", shtNumeroPagina, shtNumeroGrafico, shtNumeroTrazo)
        Else
            If shtNumeroGrafico > -1 Then
                strPrefijo = String.Format("Datos Gráfico:{0} Trazo:{1}", shtNumeroGrafico, shtNumeroTrazo)
            Else
                strPrefijo = String.Format("Datos Trazo:{0}", shtNumeroTrazo)
            End If
        End If

        ' The saved text is -1 or 0; CInt turns it into an Integer and the Boolean assignment maps
        ' nonzero to True.
        proLineaEntrePuntos = CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Linea Entre Puntos", strFicheroDatos))
        proTitulo = fntLeeParametroFicheroINI(strPrefijo, "General-Título", strFicheroDatos)
        proColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Color", strFicheroDatos)))
        proGrosor = CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Grosor", strFicheroDatos))
        ' Turns the saved integer back into the marker kind by its position in enuTipo.
        proTipo = CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Tipo", strFicheroDatos))
        proVisible = CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Visible", strFicheroDatos))
        proBloqueColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Bloque Color", strFicheroDatos)))
        ' Thickness is read before size; each of these setters rebuilds the block pen from the
        ' colour just read, so the final pen has both the saved colour and the saved width.
        proBloqueGrosor = CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Bloque Grosor", strFicheroDatos))
        proBloqueTamano = CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Bloque Tamaño", strFicheroDatos))
        proGuardamosValores = CInt(fntLeeParametroFicheroINI(strPrefijo, "General-Guarda Valores", strFicheroDatos))

        proEjeXId = CInt(fntLeeParametroFicheroINI(strPrefijo, "Eje-Id Eje X", strFicheroDatos))
        proEjeYId = CInt(fntLeeParametroFicheroINI(strPrefijo, "Eje-Id Eje Y", strFicheroDatos))

        ' Same test as in subGuarda, so a file is read back with the layout it was written with,
        ' provided the chart kind has not changed in between.
        If proGuardamosValores And _enuGraficoTipo <> clsGrafico.enuTipo.gDinamico And _enuGraficoTipo <> clsGrafico.enuTipo.gDinamicoRapido And _enuGraficoTipo <> clsGrafico.enuTipo.gActogramaDinamico And _enuGraficoTipo <> clsGrafico.enuTipo.gDoublePlotDinamico Then
            ' The count is written straight to the field because proBufferNumero has no setter;
            ' each index below must exist in the allocated arrays.
            _intBufferNumero = CInt(fntLeeParametroFicheroINI(strPrefijo, "Muestras-Número", strFicheroDatos))

            For shtI = 0 To proBufferNumero - 1
                ' Splits "X~Y" into two strings; element 0 is X and element 1 is Y, and each is
                ' implicitly converted to the Date or Single type of its target array.
                strLinea = fntLeeParametroFicheroINI(strPrefijo, String.Format("M{0}", shtI), strFicheroDatos).Split("~"c)

                If _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then
                    _dtmBufferEjeX(shtI) = strLinea(0)
                    _sngBufferEjeY(shtI) = strLinea(1)
                ElseIf _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                    If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        _dtmBufferEjeX(shtI) = strLinea(0)
                        _dtmBufferEjeY(shtI) = strLinea(1)
                    Else
                        _dtmBufferEjeX(shtI) = strLinea(0)
                        _sngBufferEjeY(shtI) = strLinea(1)
                    End If
                Else
                    If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        _sngBufferEjeX(shtI) = strLinea(0)
                        _dtmBufferEjeY(shtI) = strLinea(1)
                    Else
                        _sngBufferEjeX(shtI) = strLinea(0)
                        _sngBufferEjeY(shtI) = strLinea(1)
                    End If
                End If
            Next
        Else
            ' Any samples already in the arrays are kept in memory, but a count of 0 makes every
            ' method in this class ignore them.
            _intBufferNumero = 0
        End If
    End Sub

    ''' <summary>
    ''' Adds one numeric X/Y sample. It rejects the sample silently when the buffer is full or
    ''' either axis has a date scale. It also thins samples: the minimum X spacing is the axis span
    ''' divided by the capacity. With an axis from 0 to 100 and capacity 1000 that is 0.1, so X=5.05
    ''' right after X=5.0 is dropped. The sample is always stored, but it is drawn only when the
    ''' trace is visible.
    ''' </summary>
    Public Sub subPintadoPintaValorEstatico(ByRef clsError As clsError, ByRef gGraphics As Graphics, sngCoordenadaX As Single, sngCoordenadaY As Single, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        Dim sngDistanciaMinima As Single

        ' Checked before the Try, so a full buffer returns without touching clsError.
        If _intBufferNumero >= _intBufferTamano Then Exit Sub

        Try
            If _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

            sngDistanciaMinima = Math.Abs(_clsEjeX.proUnidadesUnidadFinal - _clsEjeX.proUnidadesUnidadInicial) / _intBufferTamano

            ' Spacing is tested only once two samples are stored, so the first and second samples
            ' are always accepted, however close they are.
            If _intBufferNumero > 1 Then
                If Math.Abs(sngCoordenadaX - _sngBufferEjeX(_intBufferNumero - 1)) < sngDistanciaMinima Then Exit Sub
            End If

            _sngBufferEjeX(_intBufferNumero) = sngCoordenadaX
            _sngBufferEjeY(_intBufferNumero) = sngCoordenadaY
            _intBufferNumero = _intBufferNumero + 1

            ' Hidden traces still collect data, so making the trace visible later and replaying
            ' the buffer shows everything stored in the meantime.
            If _blnVisible Then subPintadoPintaValorEstaticoInterno(clsError, gGraphics, sngCoordenadaX, sngCoordenadaY, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoPintaValorEstatico:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one Date X / Single Y sample, with no spacing filter. The X axis must have a date
    ''' scale. For actogram and double plot kinds the Y scale is ignored because Y is always stored
    ''' as Single; for other kinds a date-scaled Y rejects the sample.
    ''' </summary>
    Public Sub subPintadoPintaValorEstatico(ByRef clsError As clsError, ByRef gGraphics As Graphics, dtmCoordenadaX As DateTime, sngCoordenadaY As Single, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        If _intBufferNumero >= _intBufferTamano Then Exit Sub

        Try
            If _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
            If Not (_enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico) Then
                If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
            End If

            _dtmBufferEjeX(_intBufferNumero) = dtmCoordenadaX
            _sngBufferEjeY(_intBufferNumero) = sngCoordenadaY
            _intBufferNumero = _intBufferNumero + 1

            If _blnVisible Then subPintadoPintaValorEstaticoInterno(clsError, gGraphics, dtmCoordenadaX, sngCoordenadaY, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoPintaValorEstatico:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one numeric X / Date Y sample. It requires a non-date X axis and a date Y axis, and it
    ''' applies the same minimum X spacing as the all-numeric overload.
    ''' </summary>
    Public Sub subPintadoPintaValorEstatico(ByRef clsError As clsError, ByRef gGraphics As Graphics, sngCoordenadaX As Single, dtmCoordenadaY As DateTime, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        Dim sngDistanciaMinima As Single

        If _intBufferNumero >= _intBufferTamano Then Exit Sub

        Try
            If _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
            If _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

            ' Same thinning rule as the numeric overload, based on the X axis span.
            sngDistanciaMinima = Math.Abs(_clsEjeX.proUnidadesUnidadFinal - _clsEjeX.proUnidadesUnidadInicial) / _intBufferTamano
            If _intBufferNumero > 1 Then
                If Math.Abs(sngCoordenadaX - _sngBufferEjeX(_intBufferNumero - 1)) < sngDistanciaMinima Then Exit Sub
            End If

            _sngBufferEjeX(_intBufferNumero) = sngCoordenadaX
            _dtmBufferEjeY(_intBufferNumero) = dtmCoordenadaY
            _intBufferNumero = _intBufferNumero + 1

            If _blnVisible Then subPintadoPintaValorEstaticoInterno(clsError, gGraphics, sngCoordenadaX, dtmCoordenadaY, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoPintaValorEstatico:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one sample whose X and Y are both dates; it requires both axes to have date scales and
    ''' applies no spacing filter.
    ''' </summary>
    Public Sub subPintadoPintaValorEstatico(ByRef clsError As clsError, ByRef gGraphics As Graphics, dtmCoordenadaX As DateTime, dtmCoordenadaY As DateTime, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single, blnTraza As Boolean)
        If _intBufferNumero >= _intBufferTamano Then Exit Sub

        Try
            If _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub
            If _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

            _dtmBufferEjeX(_intBufferNumero) = dtmCoordenadaX
            _dtmBufferEjeY(_intBufferNumero) = dtmCoordenadaY
            _intBufferNumero = _intBufferNumero + 1

            If _blnVisible Then subPintadoPintaValorEstaticoInterno(clsError, gGraphics, dtmCoordenadaX, dtmCoordenadaY, sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, blnTraza)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoPintaValorEstatico:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replays every stored sample onto another Graphics surface, for example a printer or bitmap,
    ''' passing blnTraza False to subPintadoPintaValorEstaticoInterno. It resets the test
    ''' previous-point tracker first so the replay starts from the origin.
    ''' </summary>
    Public Sub subPintadoPintaValoresOtroSoporte(ByRef clsError As clsError, ByRef gGrafico As Graphics, ByRef sngPintadoZonaTrazosPosicionX As Single, ByRef sngPintadoZonaTrazosPosicionY As Single, ByRef sngPintadoZonaTrazosAncho As Single, ByRef sngPintadoZonaTrazosLargo As Single)
        Dim shtN As Short
        Dim shtNUltimoValor As Short

        Try
            _pfPintadoPuntoAnteriorTest = New PointF
            ' With an empty buffer this is -1, so the loop body never runs.
            shtNUltimoValor = _intBufferNumero - 1
            For shtN = 0 To shtNUltimoValor
                ' Actogramas y double plot guardan siempre X fecha e Y Single, como en subPintadoTrazasGenera
                If _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then
                    ' Actogram and double plot samples take this branch, and Continue For skips
                    ' the four axis-combination tests below.
                    subPintadoPintaValorEstaticoInterno(clsError, gGrafico, _dtmBufferEjeX(shtN), _sngBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, False)
                    Continue For
                End If

                ' The four tests below cover numeric/numeric, date/numeric, numeric/date and
                ' date/date; they exclude each other, so each sample is drawn exactly once.
                If _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                    subPintadoPintaValorEstaticoInterno(clsError, gGrafico, _sngBufferEjeX(shtN), _sngBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, False)
                End If

                If (_clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                    subPintadoPintaValorEstaticoInterno(clsError, gGrafico, _dtmBufferEjeX(shtN), _sngBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, False)
                End If

                If _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga And (_clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                    subPintadoPintaValorEstaticoInterno(clsError, gGrafico, _sngBufferEjeX(shtN), _dtmBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, False)
                End If

                If (_clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) And (_clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                    subPintadoPintaValorEstaticoInterno(clsError, gGrafico, _dtmBufferEjeX(shtN), _dtmBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, False)
                End If
            Next
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoPintaValoresOtroSoporte:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the paths last built by subPintadoTrazasGenera without touching the buffer. Block
    ''' paths are drawn first and line paths second, so lines appear on top of markers. A path that
    ''' is still Nothing, because no generation has run yet, is skipped.
    ''' </summary>
    Public Sub subPintadoTrazasRepinta(ByRef clsError As clsError, ByRef gGraphics As Graphics)
        Try
            If Not IsNothing(_gpPintadoTrazaBloques) Then
                ' Only the filled marker kinds and gBarraEntreUnidades fill their block path;
                ' every other kind outlines it with the block pen.
                If _enuTipo = clsGraficoTrazo.enuTipo.gCuadradoRelleno Or _enuTipo = clsGraficoTrazo.enuTipo.gEstrellaRelleno Or _enuTipo = clsGraficoTrazo.enuTipo.gTrianguloRelleno Or _enuTipo = clsGraficoTrazo.enuTipo.gBarraEntreUnidades Then
                    ' Winding fill mode paints overlapping closed shapes solid, where Alternate
                    ' would leave the overlaps unpainted.
                    _gpPintadoTrazaBloques.FillMode = Drawing2D.FillMode.Winding
                    ' A new SolidBrush is created from the block pen colour on each call.
                    gGraphics.FillPath(New SolidBrush(_pBloqueColor.Color), _gpPintadoTrazaBloques)
                Else
                    _gpPintadoTrazaBloques.FillMode = Drawing2D.FillMode.Winding
                    gGraphics.DrawPath(_pBloqueColor, _gpPintadoTrazaBloques)
                End If
            End If

            If Not IsNothing(_gpPintadoTrazaDoublePlotBloques) Then
                If _enuTipo = clsGraficoTrazo.enuTipo.gCuadradoRelleno Or _enuTipo = clsGraficoTrazo.enuTipo.gEstrellaRelleno Or _enuTipo = clsGraficoTrazo.enuTipo.gTrianguloRelleno Or _enuTipo = clsGraficoTrazo.enuTipo.gBarraEntreUnidades Then
                    _gpPintadoTrazaDoublePlotBloques.FillMode = Drawing2D.FillMode.Winding
                    gGraphics.FillPath(New SolidBrush(_pBloqueColor.Color), _gpPintadoTrazaDoublePlotBloques)
                Else
                    _gpPintadoTrazaDoublePlotBloques.FillMode = Drawing2D.FillMode.Winding
                    gGraphics.DrawPath(_pBloqueColor, _gpPintadoTrazaDoublePlotBloques)
                End If
            End If

            If Not IsNothing(_gpPintadoTrazaTrazo) Then
                ' FillMode affects only filling, so for these DrawPath calls it does not change
                ' the result.
                _gpPintadoTrazaTrazo.FillMode = Drawing2D.FillMode.Alternate
                gGraphics.DrawPath(_pColor, _gpPintadoTrazaTrazo)
            End If

            If Not IsNothing(_gpPintadoTrazaDoublePlotTrazo) Then
                _gpPintadoTrazaDoublePlotTrazo.FillMode = Drawing2D.FillMode.Winding
                gGraphics.DrawPath(_pColor, _gpPintadoTrazaDoublePlotTrazo)
            End If
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoTrazasRepinta:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the drawing state from the buffer: the previous-point trackers go back to the
    ''' origin, any missing path is created, all four paths are cleared, and every sample is
    ''' replayed with blnTraza True. Clearing before replay keeps the paths in step with the current
    ''' buffer contents.
    ''' </summary>
    Public Sub subPintadoTrazasGenera(ByRef clsError As clsError, ByRef gGraphics As Graphics, sngPintadoZonaTrazosPosicionX As Single, sngPintadoZonaTrazosPosicionY As Single, sngPintadoZonaTrazosAncho As Single, sngPintadoZonaTrazosLargo As Single)
        ' Objetivos:
        ' Almacena los puntos para repintado de la presentación
        Dim shtN As Short
        Dim shtNUltimoValor As Short

        Try
            ' PointF is a structure, so whichever branch runs, the field ends up as the origin
            ' point (0,0).
            If Not IsNothing(_pfPintadoPuntoAnterior) Then
                _pfPintadoPuntoAnterior = Nothing
            End If
            _pfPintadoPuntoAnterior = New PointF

            If Not IsNothing(_pfPintadoPuntoAnteriorDoublePlot) Then
                _pfPintadoPuntoAnteriorDoublePlot = Nothing
            End If
            _pfPintadoPuntoAnteriorDoublePlot = New PointF

            If IsNothing(_gpPintadoTrazaTrazo) Then
                _gpPintadoTrazaTrazo = New Drawing2D.GraphicsPath
            End If

            If IsNothing(_gpPintadoTrazaBloques) Then
                _gpPintadoTrazaBloques = New Drawing2D.GraphicsPath
            End If

            If IsNothing(_gpPintadoTrazaDoublePlotTrazo) Then
                _gpPintadoTrazaDoublePlotTrazo = New Drawing2D.GraphicsPath
            End If

            If IsNothing(_gpPintadoTrazaDoublePlotBloques) Then
                _gpPintadoTrazaDoublePlotBloques = New Drawing2D.GraphicsPath
            End If

            ' Reset empties each path, so points from the previous generation do not stay in the
            ' drawing.
            _gpPintadoTrazaTrazo.Reset()
            _gpPintadoTrazaBloques.Reset()
            _gpPintadoTrazaDoublePlotTrazo.Reset()
            _gpPintadoTrazaDoublePlotBloques.Reset()

            ' With an empty buffer this is -1, so no sample is replayed and the four paths stay
            ' empty.
            shtNUltimoValor = _intBufferNumero - 1

            For shtN = 0 To shtNUltimoValor

                ' The chart kind is tested first because actogram and double plot buffers are
                ' always Date X / Single Y, whatever the axis scales say.
                If _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then
                    subPintadoPintaValorEstaticoInterno(clsError, gGraphics, _dtmBufferEjeX(shtN), _sngBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, True)
                Else
                    If _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        subPintadoPintaValorEstaticoInterno(clsError, gGraphics, _sngBufferEjeX(shtN), _sngBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, True)
                    End If

                    If (_clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeY.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        subPintadoPintaValorEstaticoInterno(clsError, gGraphics, _dtmBufferEjeX(shtN), _sngBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, True)
                    End If

                    If _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _clsEjeX.proEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga And (_clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                        subPintadoPintaValorEstaticoInterno(clsError, gGraphics, _sngBufferEjeX(shtN), _dtmBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, True)
                    End If

                    If (_clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) And (_clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                        subPintadoPintaValorEstaticoInterno(clsError, gGraphics, _dtmBufferEjeX(shtN), _dtmBufferEjeY(shtN), sngPintadoZonaTrazosPosicionX, sngPintadoZonaTrazosPosicionY, sngPintadoZonaTrazosAncho, sngPintadoZonaTrazosLargo, True)
                    End If
                End If
            Next
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subPintadoTrazasGenera:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties all four arrays (upper bound -1). _intBufferNumero and _intBufferTamano keep their
    ''' values; it is subBufferInicializa that allocates the arrays again.
    ''' </summary>
    Public Sub subBufferLibera(ByRef clsError As clsError)
        Try
            ReDim _dtmBufferEjeX(-1)
            ReDim _sngBufferEjeX(-1)
            ReDim _dtmBufferEjeY(-1)
            ReDim _sngBufferEjeY(-1)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subBufferLibera:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sizing depends on the chart kind. gDinamicoRapido uses its own total, actogram and double
    ''' plot kinds use the Y axis unit count, and every other kind uses the X axis unit count. For
    ''' example 60 samples per unit on a 24-unit X axis gives capacity 1440, and the arrays get
    ''' upper bound 1440. ReDim without Preserve discards earlier samples, and the count returns to
    ''' 0.
    ''' </summary>
    Public Sub subBufferInicializa(ByRef clsError As clsError)
        ' Objetivos:
        ' Crea el buffer de valores según el tipo de gráfico y de escala de los ejes
        Try
            'Creamos el tamaño del buffer de valores
            Select Case _enuGraficoTipo
                Case clsGrafico.enuTipo.gDinamicoRapido : _intBufferTamano = _intBufferDimamicoRapidoTotalMuestras
                Case clsGrafico.enuTipo.gActogramaDinamico : _intBufferTamano = _shtBufferMuestrasUnidad * _clsEjeY.proUnidadesNumero
                Case clsGrafico.enuTipo.gActogramaEstatico : _intBufferTamano = _shtBufferMuestrasUnidad * _clsEjeY.proUnidadesNumero
                Case clsGrafico.enuTipo.gDoublePlotDinamico : _intBufferTamano = _shtBufferMuestrasUnidad * _clsEjeY.proUnidadesNumero
                Case clsGrafico.enuTipo.gDoublePlotEstatico : _intBufferTamano = _shtBufferMuestrasUnidad * _clsEjeY.proUnidadesNumero
                Case Else : _intBufferTamano = _shtBufferMuestrasUnidad * _clsEjeX.proUnidadesNumero
            End Select

            'Creamos el buffer para los valores del eje X
            Select Case _clsEjeX.proEscalaTipo
                Case clsGraficoEje.enuEscalaTipo.gFechaCorta, clsGraficoEje.enuEscalaTipo.gFechaLarga
                    ReDim _sngBufferEjeX(-1)
                    ReDim _dtmBufferEjeX(_intBufferTamano)
                Case Else
                    ReDim _sngBufferEjeX(_intBufferTamano)
                    ReDim _dtmBufferEjeX(-1)
            End Select

            'Creamos el buffer para los valores del eje Y
            If _enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico Then
                ReDim _sngBufferEjeX(-1)
                ReDim _dtmBufferEjeX(_intBufferTamano)
                ReDim _sngBufferEjeY(_intBufferTamano)
                ReDim _dtmBufferEjeY(-1)
            Else
                Select Case _clsEjeY.proEscalaTipo
                    Case clsGraficoEje.enuEscalaTipo.gFechaCorta, clsGraficoEje.enuEscalaTipo.gFechaLarga
                        ReDim _sngBufferEjeY(-1)
                        ReDim _dtmBufferEjeY(_intBufferTamano)
                    Case Else
                        ReDim _sngBufferEjeY(_intBufferTamano)
                        ReDim _dtmBufferEjeY(-1)
                End Select
            End If

            ' Clears the double plot unit tracking so a refilled buffer starts from the first unit
            ' again.
            _blnPintadoActogramaDoublePlotPrimerUnidad = False
            _dtmPintadoActogramaDoublePlotUnidadActual = Now.Date

            _intBufferNumero = 0
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subBufferInicializa:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the leading samples whose X lies before a position given as an offset from the X
    ''' axis start, then moves the rest down to index 0. The buffer must be sorted ascending by X,
    ''' because the search stops at the first X that is greater than or equal to the limit. If no
    ''' sample reaches the limit, shtN ends equal to the count and the buffer becomes empty. Nothing
    ''' here catches exceptions, so they reach the caller.
    ''' </summary>
    Public Sub subBufferBorraUnidadTemporalRelativa(ByRef clsError As clsError, sngUnidadRelativa As Single)
        Dim dtmUnidad As Date

        Dim shtI As Integer
        Dim shtN As Integer

        Dim sngUnidad As Single

        If _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
            ' The limit is the axis start date plus sngUnidadRelativa steps of the axis interval;
            ' an interval of hours with an offset of 2 gives start plus two hours.
            dtmUnidad = DateAdd(_clsEjeX.proUnidadesIncrementoFechaIntervalo, sngUnidadRelativa, _clsEjeX.proUnidadesUnidadInicialFecha)

            ' After Exit For, shtN is the first index to keep; when the loop runs to completion,
            ' VB leaves shtN at the count, and with an empty buffer it stays 0.
            For shtN = 0 To _intBufferNumero - 1
                If _dtmBufferEjeX(shtN) >= dtmUnidad Then Exit For
            Next

            ' Copies from shtN+shtI into shtI for every old index. Slots past the new count
            ' receive whatever lay beyond them, but they are ignored once the count shrinks.
            For shtI = 0 To _intBufferNumero - 1
                ' Keeps the source index inside the filled capacity, so the copy never reads the
                ' spare slot or beyond.
                If shtN + shtI < _intBufferTamano Then
                    _dtmBufferEjeX(shtI) = _dtmBufferEjeX(shtN + shtI)
                    ' The Y array chosen matches subBufferInicializa: Date Y only for non-actogram
                    ' kinds with a date-scaled Y axis, Single Y otherwise.
                    If Not (_enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico) And (_clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                        _dtmBufferEjeY(shtI) = _dtmBufferEjeY(shtN + shtI)
                    Else
                        _sngBufferEjeY(shtI) = _sngBufferEjeY(shtN + shtI)
                    End If
                Else
                    Exit For
                End If
            Next
            ' Worked case: X values 5, 8, 12, 15 with a limit of 10 give shtN = 2, so 12 and 15
            ' move to indexes 0 and 1 and the count drops from 4 to 2.
            _intBufferNumero = _intBufferNumero - shtN
        Else
            ' For numeric axes the limit is the axis start plus the offset; a start of 0 and an
            ' offset of 10 gives 10.
            sngUnidad = _clsEjeX.proUnidadesUnidadInicial + sngUnidadRelativa

            For shtN = 0 To _intBufferNumero - 1
                If _sngBufferEjeX(shtN) >= sngUnidad Then Exit For
            Next

            For shtI = 0 To _intBufferNumero - 1
                If shtN + shtI < _intBufferTamano Then
                    _sngBufferEjeX(shtI) = _sngBufferEjeX(shtN + shtI)
                    If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                        _dtmBufferEjeY(shtI) = _dtmBufferEjeY(shtN + shtI)
                    Else
                        _sngBufferEjeY(shtI) = _sngBufferEjeY(shtN + shtI)
                    End If
                Else
                    Exit For
                End If
            Next
            _intBufferNumero = _intBufferNumero - shtN
        End If
    End Sub

    ''' <summary>
    ''' Sorts the numeric X buffer into ascending order by selection sort and carries each paired Y
    ''' value along in the same swap. For example X 3, 1, 2 becomes 1, 3, 2 after the first pass and
    ''' 1, 2, 3 after the second. Work grows with the square of the count. A date-scaled X axis
    ''' returns without changes, and subBufferBorraUnidadTemporalRelativa needs this ordering.
    ''' </summary>
    Public Sub subBufferOrdenaDatosEjeX(ByRef clsError As clsError)
        Dim blnCambio As Boolean
        Dim shtN As Integer
        Dim shtM As Integer
        Dim shtNUltimoValor As Integer
        Dim sngA1 As Single
        Dim sngAmenor As Single
        Dim sngA2 As Single
        Dim shtPosicionCambio As Integer

        Dim dtmYAuxiliar As Date
        Dim sngYAuxiliar As Single
        Dim sngXAuxiliar As Single

        Try
            blnCambio = False

            'Ordenamos los datos en el buffer
            If _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then Exit Sub

            shtNUltimoValor = _intBufferNumero - 1

            For shtN = 0 To shtNUltimoValor
                sngA1 = _sngBufferEjeX(shtN)
                sngAmenor = sngA1

                For shtM = shtN + 1 To _intBufferNumero - 1
                    sngA2 = _sngBufferEjeX(shtM)
                    ' Strict comparison: an equal X value later in the buffer is not treated as
                    ' smaller, so no swap happens for ties.
                    If sngAmenor > sngA2 Then
                        sngAmenor = sngA2
                        shtPosicionCambio = shtM
                        blnCambio = True
                    End If
                Next

                ' shtPosicionCambio is read only when a smaller value was found in this pass, and
                ' blnCambio is cleared after each swap so the next pass starts fresh.
                If blnCambio Then
                    sngXAuxiliar = _sngBufferEjeX(shtPosicionCambio)

                    If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                        dtmYAuxiliar = _dtmBufferEjeY(shtPosicionCambio)
                    Else
                        sngYAuxiliar = _sngBufferEjeY(shtPosicionCambio)
                    End If

                    _sngBufferEjeX(shtPosicionCambio) = _sngBufferEjeX(shtN)
                    _sngBufferEjeX(shtN) = sngXAuxiliar

                    If _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                        _dtmBufferEjeY(shtPosicionCambio) = _dtmBufferEjeY(shtN)
                        _dtmBufferEjeY(shtN) = dtmYAuxiliar
                    Else
                        _sngBufferEjeY(shtPosicionCambio) = _sngBufferEjeY(shtN)
                        _sngBufferEjeY(shtN) = sngYAuxiliar
                    End If

                    blnCambio = False
                End If
            Next
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subBufferOrdenaDatos:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns sample intNumeroMuestra when both axes are numeric. A date-scaled axis or an index
    ''' outside 0 to count minus 1 gives 0 and 0, which the caller cannot tell apart from a stored
    ''' pair of zeros.
    ''' </summary>
    Public Sub subBufferLeeMuestra(ByRef clsError As clsError, intNumeroMuestra As Integer, ByRef sngValorX As Single, ByRef sngValorY As Single)
        Try
            If _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                sngValorX = 0
                sngValorY = 0
                Exit Sub
            End If

            If intNumeroMuestra > _intBufferNumero - 1 Or intNumeroMuestra < 0 Then
                sngValorX = 0
                sngValorY = 0
                Exit Sub
            End If

            sngValorX = _sngBufferEjeX(intNumeroMuestra)
            sngValorY = _sngBufferEjeY(intNumeroMuestra)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subBufferLeeMuestra:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a Date X and Single Y sample. Rejected axis combinations and indexes outside the
    ''' filled range return today's date with Y 0.
    ''' </summary>
    Public Sub subBufferLeeMuestra(ByRef clsError As clsError, intNumeroMuestra As Integer, ByRef dtmValorX As Date, ByRef sngValorY As Single)
        Try
            If Not (_enuGraficoTipo = clsGrafico.enuTipo.gActogramaDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotDinamico Or _enuGraficoTipo = clsGrafico.enuTipo.gActogramaEstatico Or _enuGraficoTipo = clsGrafico.enuTipo.gDoublePlotEstatico) And ((_clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) And _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                dtmValorX = Now.Date
                sngValorY = 0
                Exit Sub
            End If

            If intNumeroMuestra > _intBufferNumero - 1 Or intNumeroMuestra < 0 Then
                dtmValorX = Now.Date
                sngValorY = 0
                Exit Sub
            End If

            dtmValorX = _dtmBufferEjeX(intNumeroMuestra)
            sngValorY = _sngBufferEjeY(intNumeroMuestra)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subBufferLeeMuestra:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a Single X and Date Y sample. Rejected axis combinations and out-of-range indexes
    ''' return X 0 with today's date as Y.
    ''' </summary>
    Public Sub subBufferLeeMuestra(ByRef clsError As clsError, intNumeroMuestra As Integer, ByRef sngValorX As Single, ByRef dtmValorY As Date)
        Try
            If _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga And (_clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                dtmValorY = Now.Date
                sngValorX = 0
                Exit Sub
            End If

            If intNumeroMuestra > _intBufferNumero - 1 Or intNumeroMuestra < 0 Then
                dtmValorY = Now.Date
                sngValorX = 0
                Exit Sub
            End If

            sngValorX = _sngBufferEjeX(intNumeroMuestra)
            dtmValorY = _dtmBufferEjeY(intNumeroMuestra)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subBufferLeeMuestra:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a sample whose X and Y are both dates. When neither axis has a date scale, or the
    ''' index is out of range, both outputs are today's date.
    ''' </summary>
    Public Sub subBufferLeeMuestra(ByRef clsError As clsError, intNumeroMuestra As Integer, ByRef dtmValorX As Date, ByRef dtmValorY As Date)
        Try
            If Not (_clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeX.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) And Not (_clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or _clsEjeY.proEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) Then
                dtmValorX = Now.Date
                dtmValorY = Now.Date
                Exit Sub
            End If

            If intNumeroMuestra > _intBufferNumero - 1 Or intNumeroMuestra < 0 Then
                dtmValorX = Now.Date
                dtmValorY = Now.Date
                Exit Sub
            End If

            dtmValorX = _dtmBufferEjeX(intNumeroMuestra)
            dtmValorY = _dtmBufferEjeY(intNumeroMuestra)
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGraTra subBufferLeeMuestra:" & ex.Message)
        End Try
    End Sub

    Public Property proLineaEntrePuntos As Boolean
        Get
            Return _blnLineaEntrePuntos
        End Get
        Set(value As Boolean)
            _blnLineaEntrePuntos = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads the colour from the pen, so _pColor must hold a pen before the first read.
    ''' The setter builds a new pen with the current _shtGrosor width.
    ''' </summary>
    Public Property proColor As Color
        Get
            Return _pColor.Color
        End Get
        Set(value As Color)
            _pColor = New Pen(value, _shtGrosor)
        End Set
    End Property

    ''' <summary>
    ''' Gives direct access to the line pen. A pen assigned here keeps its own width, which may
    ''' differ from proGrosor until proGrosor or proColor is set again.
    ''' </summary>
    Public Property proColorPen As Pen
        Get
            Return _pColor
        End Get
        Set(value As Pen)
            _pColor = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning proColor to itself rebuilds the pen with the same colour and the new width; for
    ''' example a width of 3 produces a new Pen with width 3.
    ''' </summary>
    Public Property proGrosor As Short
        Get
            Return _shtGrosor
        End Get
        Set(value As Short)
            _shtGrosor = value
            proColor = proColor
        End Set
    End Property

    Public Property proTipo As clsGraficoTrazo.enuTipo
        Get
            Return _enuTipo
        End Get
        Set(value As clsGraficoTrazo.enuTipo)
            _enuTipo = value
        End Set
    End Property

    Public Property proVisible As Boolean
        Get
            Return _blnVisible
        End Get
        Set(value As Boolean)
            _blnVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as proColor, but for the block pen and _shtBloqueGrosor; _pBloqueColor must
    ''' exist before the first read.
    ''' </summary>
    Public Property proBloqueColor As Color
        Get
            Return _pBloqueColor.Color
        End Get
        Set(value As Color)
            _pBloqueColor = New Pen(value, _shtBloqueGrosor)
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the block pen with its current colour so the new width takes effect.
    ''' </summary>
    Public Property proBloqueGrosor As Short
        Get
            Return _shtBloqueGrosor
        End Get
        Set(value As Short)
            _shtBloqueGrosor = value
            proBloqueColor = proBloqueColor
        End Set
    End Property

    ''' <summary>
    ''' The size is stored in its field, and the block pen is rebuilt with the same colour and
    ''' width.
    ''' </summary>
    Public Property proBloqueTamano As Short
        Get
            Return _shtBloqueTamano
        End Get
        Set(value As Short)
            _shtBloqueTamano = value
            proBloqueColor = proBloqueColor
        End Set
    End Property

    Public Property proGuardamosValores As Boolean
        Get
            Return _blnGuardamosValores
        End Get
        Set(value As Boolean)
            _blnGuardamosValores = value
        End Set
    End Property

    Public Property proTitulo As String
        Get
            Return _strTitulo
        End Get
        Set(value As String)
            _strTitulo = value
        End Set
    End Property

    'Buffer de datos

    Public ReadOnly Property proBufferNumero As Integer
        Get
            Return _intBufferNumero
        End Get
    End Property

    ''' <summary>
    ''' Setting this reallocates the buffer at once through subBufferInicializa, which discards any
    ''' stored samples. The axes must already be assigned, because the capacity is read from them.
    ''' Errors are recorded in a local clsError, not in one passed in by a caller.
    ''' </summary>
    Public Property proBufferMuestrasUnidad As Short
        Get
            Return _shtBufferMuestrasUnidad
        End Get
        Set(value As Short)
            _shtBufferMuestrasUnidad = value

            Dim clsError As clsError

            clsError = New clsError
            subBufferInicializa(clsError)
        End Set
    End Property

    ''' <summary>
    ''' The buffer is reallocated only when the chart kind is gDinamicoRapido; for other kinds the
    ''' value is only stored and is used at the next subBufferInicializa.
    ''' </summary>
    Public Property proBufferDimamicoRapidoTotalMuestras As Integer
        Get
            Return _intBufferDimamicoRapidoTotalMuestras
        End Get
        Set(value As Integer)
            _intBufferDimamicoRapidoTotalMuestras = value

            Dim clsError As clsError

            clsError = New clsError

            If _enuGraficoTipo = clsGrafico.enuTipo.gDinamicoRapido Then
                subBufferInicializa(clsError)
            End If
        End Set
    End Property

    'Propiedades de los ejes

    Public Property proEjeXId As Short
        Get
            Return _shtEjeXId
        End Get
        Set(value As Short)
            _shtEjeXId = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the axis does not resize or retype the buffer. Call subBufferInicializa afterwards
    ''' when the scale type or unit count changes, so the arrays match the new axis.
    ''' </summary>
    Public Property proEjeX As clsGraficoEje
        Get
            Return _clsEjeX
        End Get
        Set(value As clsGraficoEje)
            _clsEjeX = value
        End Set
    End Property

    ''' <summary>
    ''' This and the other X axis pass-through properties read the axis object directly, so _clsEjeX
    ''' must be assigned before they are used.
    ''' </summary>
    Public ReadOnly Property proEjeXEscalaTipo As clsGraficoEje.enuEscalaTipo
        Get
            Return _clsEjeX.proEscalaTipo
        End Get
    End Property

    Public ReadOnly Property proEjeXUnidadesNumero As Short
        Get
            Return _clsEjeX.proUnidadesNumero
        End Get
    End Property

    ''' <summary>
    ''' The X start feeds the minimum-spacing filter in the numeric add methods and the numeric
    ''' limit in subBufferBorraUnidadTemporalRelativa.
    ''' </summary>
    Public Property proEjeXUnidadInicial As Single
        Get
            Return _clsEjeX.proUnidadesUnidadInicial
        End Get
        Set(value As Single)
            _clsEjeX.proUnidadesUnidadInicial = value
        End Set
    End Property

    ''' <summary>
    ''' Together with the start, the end sets the span that is divided by the capacity to give the
    ''' minimum X spacing between stored samples.
    ''' </summary>
    Public Property proEjeXUnidadFinal As Single
        Get
            Return _clsEjeX.proUnidadesUnidadFinal
        End Get
        Set(value As Single)
            _clsEjeX.proUnidadesUnidadFinal = value
        End Set
    End Property

    Public ReadOnly Property proEjeXUnidadIncrementoUnidad As Single
        Get
            Return _clsEjeX.proUnidadesIncrementoUnidad
        End Get
    End Property

    ''' <summary>
    ''' The start date is the base that subBufferBorraUnidadTemporalRelativa adds its offset to when
    ''' the X axis has a date scale.
    ''' </summary>
    Public Property proEjeXUnidadInicialFecha As Date
        Get
            Return _clsEjeX.proUnidadesUnidadInicialFecha
        End Get
        Set(value As Date)
            _clsEjeX.proUnidadesUnidadInicialFecha = value
        End Set
    End Property

    Public ReadOnly Property proEjeXUnidadesIncrementoUnidadFecha As Single
        Get
            Return _clsEjeX.proUnidadesIncrementoUnidadFecha
        End Get
    End Property

    ''' <summary>
    ''' The interval that DateAdd uses in subBufferBorraUnidadTemporalRelativa to turn a relative
    ''' offset into a date.
    ''' </summary>
    Public ReadOnly Property proEjeXUnidadesIncrementoFechaIntervalo As Microsoft.VisualBasic.DateInterval
        Get
            Return _clsEjeX.proUnidadesIncrementoFechaIntervalo
        End Get
    End Property

    ''' <summary>
    ''' Persisted by subGuarda and read back by subLee, independently of the axis object held in
    ''' _clsEjeY.
    ''' </summary>
    Public Property proEjeYId As Short
        Get
            Return _shtEjeYId
        End Get
        Set(value As Short)
            _shtEjeYId = value
        End Set
    End Property

    ''' <summary>
    ''' As with the X axis, the buffer is not reallocated here; the Y scale decides between Date and
    ''' Single Y storage for all kinds except actograms and double plots.
    ''' </summary>
    Public Property proEjeY As clsGraficoEje
        Get
            Return _clsEjeY
        End Get
        Set(value As clsGraficoEje)
            _clsEjeY = value
        End Set
    End Property

    Public ReadOnly Property proEjeYEscalaTipo As clsGraficoEje.enuEscalaTipo
        Get
            Return _clsEjeY.proEscalaTipo
        End Get
    End Property

    ''' <summary>
    ''' For actogram and double plot kinds, subBufferInicializa multiplies this unit count by the
    ''' samples per unit to get the buffer capacity.
    ''' </summary>
    Public ReadOnly Property proEjeYUnidadesNumero As Short
        Get
            Return _clsEjeY.proUnidadesNumero
        End Get
    End Property

    ''' <summary>
    ''' Like the other Y axis pass-throughs, this reads and writes the axis object, so _clsEjeY must
    ''' be assigned first.
    ''' </summary>
    Public Property proEjeYUnidadInicial As Single
        Get
            Return _clsEjeY.proUnidadesUnidadInicial
        End Get
        Set(value As Single)
            _clsEjeY.proUnidadesUnidadInicial = value
        End Set
    End Property

    Public Property proEjeYUnidadFinal As Single
        Get
            Return _clsEjeY.proUnidadesUnidadFinal
        End Get
        Set(value As Single)
            _clsEjeY.proUnidadesUnidadFinal = value
        End Set
    End Property

    Public ReadOnly Property proEjeYUnidadesIncrementoUnidad As Single
        Get
            Return _clsEjeY.proUnidadesIncrementoUnidad
        End Get
    End Property

    Public Property proEjeYUnidadInicialFecha As Date
        Get
            Return _clsEjeY.proUnidadesUnidadInicialFecha
        End Get
        Set(value As Date)
            _clsEjeY.proUnidadesUnidadInicialFecha = value
        End Set
    End Property

    Public ReadOnly Property proEjeYUnidadesIncrementoUnidadFecha As Single
        Get
            Return _clsEjeY.proUnidadesIncrementoUnidadFecha
        End Get
    End Property

    Public ReadOnly Property proEjeYUnidadesIncrementoFechaIntervalo As Microsoft.VisualBasic.DateInterval
        Get
            Return _clsEjeY.proUnidadesIncrementoFechaIntervalo
        End Get
    End Property

End Class
