' Holds up to ten charts (clsGrafico) in one container control and places them on screen according
' to a distribution mode. It also renders them to a printer, to image files and to the clipboard,
' and saves and loads page settings as an INI-style text file. Callers add charts with
' subGraficoAnade and then call subPintadoActualiza, which computes each visible chart's rectangle
' and repaints every chart. All printing paths share one PrintDocument, whose PrintPage handler
' draws a set number of charts per sheet. Loading only reads as many charts as already exist, so
' charts must be added before subLee. Most methods record failures in the clsError they are given
' instead of throwing.
Imports System.Drawing
Imports System.Windows.Forms

Public Class clsGraficoPagina
    ''' <summary>
    ''' Prefix for every message this class adds to clsError, followed by the method name.
    ''' </summary>
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGraPag" 'Descriptor de este formulario
    Protected Const CONST_ERR_8 As String = "clsGraPag-Error en la lectura de un archivo de configuración de la página"
    ''' <summary>
    ''' subGraficoAnade stops adding once the count reaches this value and reports nothing.
    ''' </summary>
    Private Const CONST_NUMERO_MAXIMO_GRAFICOS_PAGINA As Integer = 10
    ''' <summary>
    ''' Appended to the title when saving, and stripped from the chosen name in subGuardaComo, so
    ''' the title holds no extension.
    ''' </summary>
    Private Const CONST_FICHERO_DATOS_EXTENSION As String = ".pagina"
    ''' <summary>
    ''' Written into each saved header and compared exactly by subLee; any other text aborts the
    ''' load.
    ''' </summary>
    Private Const CONST_FICHERO_DATOS_VERSION As String = "Página Gráficos 3.0"

    ''' <summary>
    ''' Used as the file name for saving and as the default name in the save and open dialogs.
    ''' </summary>
    Private _strTitulo As String
    Private _strDirectorio As String
    ''' <summary>
    ''' Its current Width and Height drive every on-screen layout and the size of every exported
    ''' bitmap, so they are read at call time and not cached.
    ''' </summary>
    Private _cntContenedor As Control
    ''' <summary>
    ''' Handed unchanged to every chart the page creates.
    ''' </summary>
    Private _clsImagenes As clsImagenes

    ''' <summary>
    ''' Decides whether subPintadoActualiza computes chart rectangles (every mode but gManual) or
    ''' leaves them to each chart.
    ''' </summary>
    Private _enuDistribucionGraficos As enuDistribucionGraficos
    ''' <summary>
    ''' Charts in the order they were added. Indices 0 to _shtGraficosNumero-1 are in use; layout,
    ''' save and print all walk that range.
    ''' </summary>
    Private _clsGraficos() As clsGrafico
    ''' <summary>
    ''' Count of charts in use and the bound of every loop over _clsGraficos. Only add, remove,
    ''' remove-all and subLee change it.
    ''' </summary>
    Private _shtGraficosNumero As Short
    ''' <summary>
    ''' Declared WithEvents so the PrintPage handler below runs for every print path: direct print,
    ''' print dialog and preview.
    ''' </summary>
    Private WithEvents _pdImprimeDocumento As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Starts at 2 in the constructor; the two property dialogs and subLee can change it, and
    ''' subGuarda saves it.
    ''' </summary>
    Private _shtGraficosNumeroPaginaImpresa As Short 'Número de gráficos en una página impresa (sólo aplicable a la impresión)
    ''' <summary>
    ''' Assigned as DefaultPageSettings before each print path and handed to the print-properties
    ''' form, so orientation set there applies to every later print.
    ''' </summary>
    Private _psImprimePropiedadesPagina As System.Drawing.Printing.PageSettings 'Propiedades de Impresión

    ''' <summary>
    ''' Only gManual keeps the fractions given when a chart is added; the other three modes have
    ''' subPintadoActualiza overwrite each chart's rectangle.
    ''' </summary>
    Public Enum enuDistribucionGraficos As Integer
        gLongitud = 0 'Todos los Gráficos a lo largo del Formulario
        gAnchura = 1 'Todos los Gráficos a lo ancho del Formulario
        gMixta = 2 'Gráfica Dominante a lo ancho y el resto a lo largo
        gManual = 3 'Se dimensiona cada Gráfica de manera independiente
    End Enum

    ''' <summary>
    ''' Stores the references and settings only. No chart is created, the chart count starts at
    ''' zero, two charts per printed sheet is the default, and portrait is the starting orientation.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes, ByVal strTitulo As String, ByVal strDirectorio As String, ByVal cntContenedor As Control, ByVal enuDistribucion As enuDistribucionGraficos)
        _clsImagenes = clsImagenes
        _strTitulo = strTitulo
        _strDirectorio = strDirectorio
        _cntContenedor = cntContenedor
        _shtGraficosNumero = 0
        _shtGraficosNumeroPaginaImpresa = 2

        _enuDistribucionGraficos = enuDistribucion
        'Propiedades de Impresión (Modificaremos su Horientación (Landscape/Portait))
        _psImprimePropiedadesPagina = New Printing.PageSettings
        _psImprimePropiedadesPagina.Landscape = False
    End Sub

    ''' <summary>
    ''' Grows the array by one and builds the new chart. In gManual mode the four fractions go to
    ''' the chart with True. In any other mode they are ignored, and the chart gets a 0,0,300,300
    ''' placeholder with False until subPintadoActualiza sizes it.
    ''' </summary>
    Public Sub subGraficoAnade(ByRef clsError As clsError, ByVal enuTipo As clsGrafico.enuTipo, ByVal sngFraccionPosicionX As Single, ByVal sngFraccionPosicionY As Single, ByVal sngFraccionLargo As Single, ByVal sngFraccionAncho As Single)
        Dim errError As Exception

        If _shtGraficosNumero = CONST_NUMERO_MAXIMO_GRAFICOS_PAGINA Then Exit Sub
        Try
            ' The upper bound equals the old count, so the length becomes count+1 and earlier
            ' charts are kept. For example, with 2 charts the array becomes 0..2 and the new chart
            ' goes into slot 2.
            ReDim Preserve _clsGraficos(_shtGraficosNumero)

            If _enuDistribucionGraficos = enuDistribucionGraficos.gManual Then
                _clsGraficos(_shtGraficosNumero) = New clsGrafico(clsError, _clsImagenes, _cntContenedor, enuTipo, sngFraccionPosicionX, sngFraccionPosicionY, sngFraccionLargo, sngFraccionAncho, True)
            Else
                'Inicialmente el gráfico ocupa toda la página
                _clsGraficos(_shtGraficosNumero) = New clsGrafico(clsError, _clsImagenes, _cntContenedor, enuTipo, 0, 0, 300, 300, False)
            End If
            ' The count rises only after the chart has been built, so a constructor that throws
            ' leaves the count as it was.
            _shtGraficosNumero += 1

        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subAnadeGrafico:" + errError.Message)
            _clsGraficos(_shtGraficosNumero) = Nothing 'Nos cargamos el objeto antes creado
        End Try
    End Sub
    ''' <summary>
    ''' Lets each counted chart release its resources, drops the references, and leaves an empty
    ''' array with a count of zero.
    ''' </summary>
    Public Sub subGraficoBorraTodos(ByRef clsError As clsError)
        Dim shtIndice As Integer
        Dim errError As Exception

        Try
            For shtIndice = 0 To _shtGraficosNumero - 1
                _clsGraficos(shtIndice).subLiberaMemoria(clsError)
                _clsGraficos(shtIndice) = Nothing
            Next shtIndice

            _shtGraficosNumero = 0
            ' An upper bound of -1 gives a zero-length array, so the next subGraficoAnade starts
            ' again at slot 0.
            ReDim _clsGraficos(-1)
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subBorraTodosGraficos:" + errError.Message)
            _clsGraficos(_shtGraficosNumero) = Nothing 'Nos cargamos el objeto antes creado
        End Try
    End Sub
    ''' <summary>
    ''' Removes only the chart added last. With no charts it returns at once.
    ''' </summary>
    Public Sub subGraficoBorra(ByRef clsError As clsError)
        Dim errError As Exception

        If _shtGraficosNumero = 0 Then Exit Sub
        Try
            'Liberamos los recursos ocupados por el Gráfico
            _clsGraficos(_shtGraficosNumero - 1).subLiberaMemoria(clsError)
            'Realizamos el remove del control
            _clsGraficos(_shtGraficosNumero - 1) = Nothing

            _shtGraficosNumero = _shtGraficosNumero - 1
            ' Using the new count as the upper bound leaves one trailing empty slot. For example,
            ' going from 3 charts to 2 leaves the array at 0..2 with slot 2 set to Nothing. The
            ' next subGraficoAnade reuses that slot.
            ReDim Preserve _clsGraficos(_shtGraficosNumero)
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subBorraGrafico:" + errError.Message)
            _clsGraficos(_shtGraficosNumero) = Nothing 'Nos cargamos el objeto antes creado
        End Try
    End Sub


    ''' <summary>
    ''' Counts the visible charts, then places them with the current mode using the container's
    ''' size, then calls subPintaActualiza on every chart, hidden ones included, after all positions
    ''' are set.
    ''' </summary>
    Public Sub subPintadoActualiza(ByRef clsError As clsError)
        Dim shtNumeroGraficosVisibles As Short, shtGrafico As Short
        Dim shtColumna As Short, shtFila As Short
        Dim shtColumnasNumero As Integer, shtFilasNumero As Integer
        Dim errError As Exception

        'Buscamos cuantos Gráficos son Visibles
        shtNumeroGraficosVisibles = 0
        ' Runs outside the Try, so a missing chart here throws to the caller instead of being
        ' logged.
        For shtGrafico = 0 To _shtGraficosNumero - 1
            If _clsGraficos(shtGrafico).proVisible Then shtNumeroGraficosVisibles += 1
        Next shtGrafico

        Try
            'Calculamos las posiciones dentro del contenedor
            If _enuDistribucionGraficos <> enuDistribucionGraficos.gManual Then
                Select Case _enuDistribucionGraficos
                    ' Stacks the visible charts top to bottom at full width with equal heights.
                    ' shtGrafico counts only the charts placed, so hidden charts leave no gap. For
                    ' example, a height of 600 with 3 visible charts gives tops of 0, 200 and 400,
                    ' each 200 high.
                    Case enuDistribucionGraficos.gAnchura
                        shtGrafico = 0
                        'shtGraficosNumero = Gráficos Totales
                        For shtFila = 0 To CShort(_shtGraficosNumero - 1)
                            If _clsGraficos(shtFila).proVisible Then
                                _clsGraficos(shtFila).subPintaDimensiona(clsError, 0, CSng(_cntContenedor.Height / shtNumeroGraficosVisibles * shtGrafico), _cntContenedor.Width, CSng(_cntContenedor.Height / shtNumeroGraficosVisibles))
                                shtGrafico += 1
                            End If
                        Next shtFila
                    ' Places the visible charts side by side at full height. For example, a width
                    ' of 900 with 3 visible charts gives lefts of 0, 300 and 600, each 300 wide.
                    Case enuDistribucionGraficos.gLongitud
                        shtGrafico = 0
                        'shtGraficosNumero = Gráficos Totales
                        For shtColumna = 0 To CShort(_shtGraficosNumero - 1)
                            If _clsGraficos(shtColumna).proVisible Then
                                _clsGraficos(shtColumna).subPintaDimensiona(clsError, CSng(_cntContenedor.Width / shtNumeroGraficosVisibles * shtGrafico), 0, CSng(_cntContenedor.Width / shtNumeroGraficosVisibles), _cntContenedor.Height)
                                shtGrafico += 1
                            End If
                        Next shtColumna
                    Case enuDistribucionGraficos.gMixta
                        ' A single visible chart fills the container. Otherwise floor(n/2) charts
                        ' share the top half and the rest share the bottom half. For example, 5
                        ' visible charts in a 600-wide container give 2 on top at 300 wide each
                        ' and 3 below at 200 wide each.
                        If shtNumeroGraficosVisibles = 1 Then
                            For shtColumna = 0 To CShort(_shtGraficosNumero - 1)
                                If _clsGraficos(shtColumna).proVisible Then
                                    _clsGraficos(shtColumna).subPintaDimensiona(clsError, 0, 0, _cntContenedor.Width, _cntContenedor.Height)
                                End If
                            Next shtColumna
                        Else
                            'Hay más de un gráfico
                            shtColumnasNumero = CInt(Math.Floor(shtNumeroGraficosVisibles / 2))
                            shtFilasNumero = CInt(Math.Floor(shtNumeroGraficosVisibles / 2) + shtNumeroGraficosVisibles Mod 2)

                            shtGrafico = 0
                            'Ponemos los de la Primera Fila
                            For shtColumna = 0 To shtColumnasNumero - 1
                                ' Skips hidden charts to reach the next visible one. shtGrafico is
                                ' not reset between the two loops, so the bottom row continues
                                ' after the last chart of the top row.
                                Do Until _clsGraficos(shtGrafico).proVisible
                                    shtGrafico += 1
                                Loop
                                _clsGraficos(shtGrafico).subPintaDimensiona(clsError, CSng(_cntContenedor.Width / shtColumnasNumero * shtColumna), 0, CSng(_cntContenedor.Width / shtColumnasNumero), CSng(_cntContenedor.Height / 2))
                                shtGrafico += 1
                            Next shtColumna
                            For shtFila = 0 To shtFilasNumero - 1
                                Do Until _clsGraficos(shtGrafico).proVisible
                                    shtGrafico += 1
                                Loop
                                ' Bottom row: each chart is W/rows wide, starts at half the
                                ' container height and is half the height tall.
                                _clsGraficos(shtGrafico).subPintaDimensiona(clsError, CSng(_cntContenedor.Width / shtFilasNumero * shtFila), CSng(_cntContenedor.Height / 2), CSng(_cntContenedor.Width / shtFilasNumero), CSng(_cntContenedor.Height / 2))
                                shtGrafico += 1
                            Next shtFila
                        End If 'If shtNumeroGraficosVisbles = 1 then
                End Select
            End If

            'Actualizamos toda la Matriz
            For shtGrafico = 0 To _shtGraficosNumero - 1
                ' Repaint happens only after every rectangle is set, so no chart is drawn with a
                ' stale size during the pass.
                _clsGraficos(shtGrafico).subPintaActualiza(clsError)
            Next shtGrafico
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subPintadoActualiza:" + errError.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Asks every counted chart to set up its buffer again. There is no Try here, so an exception
    ''' from a chart reaches the caller.
    ''' </summary>
    Public Sub subBufferRefresca(ByRef clsError As clsError)
        Dim shtGrafico As Short

        For shtGrafico = 0 To proGraficosNumero - 1
            _clsGraficos(shtGrafico).subBufferInicializa(clsError)
        Next shtGrafico
    End Sub
    ''' <summary>
    ''' Prints to the current printer without a dialog, using the shared page settings. The
    ''' controller is set each time because subImprimeVistaPreliminar sets it to Nothing.
    ''' </summary>
    Public Sub subImprime(ByRef clsError As clsError)
        _pdImprimeDocumento.DefaultPageSettings = _psImprimePropiedadesPagina
        Try
            ' StandardPrintController sends the job without the progress window that a
            ' dialog-based print controller would show.
            _pdImprimeDocumento.PrintController = New System.Drawing.Printing.StandardPrintController 'la vista preliminar de Mono deja la suya
            _pdImprimeDocumento.Print()
        Catch errError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subImprime:" + errError.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick the printer; the chosen PrinterSettings are applied and the job runs only
    ''' on OK. Page ranges are turned off because PrintPage always starts from the first chart.
    ''' </summary>
    Public Sub subImprimeComo(ByRef clsError As clsError)
        Dim dlgDialogoImpresora As New Windows.Forms.PrintDialog
        Dim errError As Exception

        Try
            dlgDialogoImpresora.ShowHelp = False
            dlgDialogoImpresora.ShowNetwork = True
            dlgDialogoImpresora.AllowSomePages = False
            dlgDialogoImpresora.Document = _pdImprimeDocumento
            dlgDialogoImpresora.Document.DefaultPageSettings = _psImprimePropiedadesPagina

            If dlgDialogoImpresora.ShowDialog() = Windows.Forms.DialogResult.OK Then
                _pdImprimeDocumento.PrinterSettings = dlgDialogoImpresora.PrinterSettings
                _pdImprimeDocumento.PrintController = New System.Drawing.Printing.StandardPrintController
                _pdImprimeDocumento.Print()
            End If
            dlgDialogoImpresora.Dispose()
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subImprimeComo:" + errError.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The preview dialog builds its pages by raising the same PrintPage handler, so it shows
    ''' exactly what subImprime would print with the shared page settings.
    ''' </summary>
    Public Sub subImprimeVistaPreliminar(ByRef clsError As clsError)
        Dim dlgVistaPreliminar As New Windows.Forms.PrintPreviewDialog
        Dim errError As Exception

        Try
            'Hubimos que establecer las propiedades uno a uno porque necesitan ser inicializadas antes de lanzar el Dialog
            dlgVistaPreliminar.AutoScrollMargin = New System.Drawing.Size(0, 0)
            dlgVistaPreliminar.AutoScrollMinSize = New System.Drawing.Size(0, 0)
            dlgVistaPreliminar.ClientSize = New System.Drawing.Size(400, 300)
            dlgVistaPreliminar.Enabled = True
            dlgVistaPreliminar.Location = New System.Drawing.Point(17, 54)
            dlgVistaPreliminar.MaximumSize = New System.Drawing.Size(0, 0)
            dlgVistaPreliminar.Name = "Vista preliminar de la Página "
            dlgVistaPreliminar.Opacity = 1.0
            dlgVistaPreliminar.TransparencyKey = System.Drawing.Color.Empty
            dlgVistaPreliminar.Visible = False
            'Lanzamos el control de Vista Preliminar
            dlgVistaPreliminar.Document = _pdImprimeDocumento
            dlgVistaPreliminar.Document.DefaultPageSettings = _psImprimePropiedadesPagina
            dlgVistaPreliminar.Document.PrintController = Nothing 'cada vista preliminar pone su controlador

            ' Modal, so the Dispose below runs only after the user closes the preview.
            dlgVistaPreliminar.ShowDialog()
            dlgVistaPreliminar.Dispose()
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subImprimeVistaPreliminar:" + errError.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The form receives the shared PageSettings and the per-sheet count. Changes it makes to that
    ''' settings object apply to later prints, while the count is taken back only when the form
    ''' closes with OK.
    ''' </summary>
    Public Sub subImprimePropiedades(ByRef clsError As clsError)
        Dim frmImprimePropiedades As frmPropiedadesImpresionPagina
        Dim errError As Exception

        Try
            frmImprimePropiedades = New frmPropiedadesImpresionPagina(_psImprimePropiedadesPagina, _shtGraficosNumeroPaginaImpresa)
            If frmImprimePropiedades.ShowDialog() = Windows.Forms.DialogResult.OK Then
                _shtGraficosNumeroPaginaImpresa = frmImprimePropiedades.proNumeroGraficoPagina
            End If
            frmImprimePropiedades.Dispose()
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subImprimePropiedades:" + errError.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Like subImprimePropiedades, but the form receives the page object itself, so it can act on
    ''' the charts directly. Only the per-sheet count is read back, and only on OK.
    ''' </summary>
    Public Sub subPropiedades(ByRef clsError As clsError)
        Dim frmPropiedades As frmPropiedadesPagina
        Dim errError As Exception

        Try
            'Cargamos las propiedades
            frmPropiedades = New frmPropiedadesPagina(Me, _shtGraficosNumeroPaginaImpresa)
            If frmPropiedades.ShowDialog() = Windows.Forms.DialogResult.OK Then
                _shtGraficosNumeroPaginaImpresa = frmPropiedades.proNumeroGraficoPagina
            End If
            frmPropiedades.Dispose()
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subPropiedades:" + errError.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Renders all counted charts into a bitmap the size of the container and saves it as
    ''' strFichero plus an extension chosen by enuTipo, such as ".PNG" for gPNG. With no charts both
    ''' loops are empty and a blank image is saved. A type not listed saves nothing.
    ''' </summary>
    Public Sub subImagenGraba(ByRef clsError As clsError, ByVal strFichero As String, ByVal enuTipo As clsGrafico.enuImagenTipo)
        Dim bmpImagen As Drawing.Bitmap = Nothing
        Dim graCanvas As Drawing.Graphics = Nothing
        Dim shtGrafico As Integer
        Dim shtColumnasNumero As Integer, shtFilasNumero As Integer
        Dim errError As Exception

        ' The image uses the two-row split over all charts, whatever the distribution or
        ' visibility, and a single chart fills the whole image. Example: 3 charts give 1 on the
        ' top half and 2 on the bottom half.
        shtColumnasNumero = CInt(Math.Floor(_shtGraficosNumero / 2))
        shtFilasNumero = CInt(Math.Floor(_shtGraficosNumero / 2) + _shtGraficosNumero Mod 2)
        shtGrafico = 0

        'Realizamos primero la primera fila (la que siempre esta incompleta)
        Try
            ' Size follows the container at call time, so the exported image matches the on-screen
            ' area in pixels.
            bmpImagen = New Drawing.Bitmap(_cntContenedor.Width, _cntContenedor.Height, Imaging.PixelFormat.Format32bppArgb)
            graCanvas = Drawing.Graphics.FromImage(bmpImagen)
            If _shtGraficosNumero <> 1 Then
                'Pintamos la primera mitad de gráficos
                For shtColumna As Short = 0 To shtColumnasNumero - 1
                    ' CInt rounds each coordinate. For example, a width of 1000 split three ways
                    ' gives lefts of 0, 333 and 667, each 333 wide.
                    _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, CInt(Me._cntContenedor.Width / shtColumnasNumero * shtColumna), 0, CInt(Me._cntContenedor.Width / shtColumnasNumero), CInt(Me._cntContenedor.Height / 2))
                    shtGrafico += 1
                Next shtColumna
                'Pintamos la segunda (generalmente completa)
                For shtFila As Short = 0 To shtFilasNumero - 1
                    _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, CInt(Me._cntContenedor.Width / shtFilasNumero * shtFila), CInt(Me._cntContenedor.Height / 2), CInt(Me._cntContenedor.Width / shtFilasNumero), CInt(Me._cntContenedor.Height / 2))
                    shtGrafico += 1
                Next shtFila
            Else
                _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, 0, 0, _cntContenedor.Width, _cntContenedor.Height)
            End If

            Select Case enuTipo
                Case clsGrafico.enuImagenTipo.gBMP
                    bmpImagen.Save(strFichero & ".BMP", Imaging.ImageFormat.Bmp)
                Case clsGrafico.enuImagenTipo.gGIF
                    bmpImagen.Save(strFichero & ".GIF", Imaging.ImageFormat.Gif)
                Case clsGrafico.enuImagenTipo.gJPG
                    bmpImagen.Save(strFichero & ".JPG", Imaging.ImageFormat.Jpeg)
                Case clsGrafico.enuImagenTipo.gPNG
                    bmpImagen.Save(strFichero & ".PNG", Imaging.ImageFormat.Png)
                Case clsGrafico.enuImagenTipo.gTIFF
                    bmpImagen.Save(strFichero & ".tif", Imaging.ImageFormat.Tiff)
                Case clsGrafico.enuImagenTipo.gWMF
                    bmpImagen.Save(strFichero & ".WMF", Imaging.ImageFormat.Wmf)
            End Select
            bmpImagen.Dispose()
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subImagenGrabaFichero:" + errError.Message)
            Exit Sub
        Finally
            ' The Finally block disposes the canvas and bitmap even when drawing or saving throws.
            If Not IsNothing(graCanvas) Then graCanvas.Dispose()
            If Not IsNothing(bmpImagen) Then bmpImagen.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same two-row export as subImagenGraba, but the file path comes from a save dialog and the
    ''' format from the chosen filter. Cancelling the dialog draws and saves nothing.
    ''' </summary>
    Public Sub subImagenGrabaComo(ByRef clsError As clsError)
        Dim bmpImagen As Drawing.Bitmap
        Dim Dlg_ArchAImprimir As System.Windows.Forms.SaveFileDialog
        Dim graCanvas As Drawing.Graphics
        Dim shtGrafico As Integer
        Dim shtColumnasNumero As Integer, shtFilasNumero As Integer
        Dim errError As Exception

        shtColumnasNumero = CInt(Math.Floor(_shtGraficosNumero / 2))
        shtFilasNumero = CInt(Math.Floor(_shtGraficosNumero / 2) + _shtGraficosNumero Mod 2)
        shtGrafico = 0

        Dlg_ArchAImprimir = New System.Windows.Forms.SaveFileDialog
        'Realizamos primero la primera fila (la que siempre esta incompleta)
        Try
            With Dlg_ArchAImprimir
                .Title = "Guarda Como..."
                .Filter = "Imagen de mapa de bits (*.BMP)|*.BMP"
                .Filter &= "|Formato de intercambio de gráficos (*.GIF)|*.GIF"
                .Filter &= "|Formato de imagen JPEG (*.JPG)|*.JPG"
                .Filter &= "|Gráficos de red portátiles (*.PNG)|*.PNG"
                .Filter &= "|Formato de archivo de imágenes con etiquetas (*.TIF)|*.TIF"
                .Filter &= "|Formato de imagen de metarchivo de Windows (*.WMF)|*.WMF"
                .FilterIndex = 0
                .InitialDirectory = IO.Directory.GetCurrentDirectory()
                ' The dialog proposes the page title as the default file name.
                .FileName = Me.proTitulo

                If Dlg_ArchAImprimir.ShowDialog() = DialogResult.OK Then
                    bmpImagen = New Drawing.Bitmap(_cntContenedor.Width, _cntContenedor.Height, Imaging.PixelFormat.Format32bppArgb)
                    graCanvas = Drawing.Graphics.FromImage(bmpImagen)
                    'Sólo pintamos en el contenedor cuando hay más de uno
                    If _shtGraficosNumero <> 1 Then
                        'Pintamos la primera mitad de gráficos
                        For shtColumna As Short = 0 To shtColumnasNumero - 1
                            _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, CInt(Me._cntContenedor.Width / shtColumnasNumero * shtColumna), 0, CInt(Me._cntContenedor.Width / shtColumnasNumero), CInt(Me._cntContenedor.Height / 2))
                            shtGrafico += 1
                        Next shtColumna

                        For shtFila As Short = 0 To shtFilasNumero - 1
                            _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, CInt(Me._cntContenedor.Width / shtFilasNumero * shtFila), CInt(Me._cntContenedor.Height / 2), CInt(Me._cntContenedor.Width / shtFilasNumero), CInt(Me._cntContenedor.Height / 2))
                            shtGrafico += 1
                        Next shtFila
                    Else
                        _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, 0, 0, _cntContenedor.Width, _cntContenedor.Height)
                    End If

                    ' FilterIndex is one-based, so 1 to 6 follow the order the filter string was
                    ' built in: BMP, GIF, JPG, PNG, TIF, WMF.
                    Select Case Dlg_ArchAImprimir.FilterIndex
                        Case 1
                            bmpImagen.Save(Dlg_ArchAImprimir.FileName, Imaging.ImageFormat.Bmp)
                        Case 2
                            bmpImagen.Save(Dlg_ArchAImprimir.FileName, Imaging.ImageFormat.Gif)
                        Case 3
                            bmpImagen.Save(Dlg_ArchAImprimir.FileName, Imaging.ImageFormat.Jpeg)
                        Case 4
                            bmpImagen.Save(Dlg_ArchAImprimir.FileName, Imaging.ImageFormat.Png)
                        Case 5
                            bmpImagen.Save(Dlg_ArchAImprimir.FileName, Imaging.ImageFormat.Tiff)
                        Case 6
                            bmpImagen.Save(Dlg_ArchAImprimir.FileName, Imaging.ImageFormat.Wmf)
                    End Select
                    graCanvas.Dispose()
                    bmpImagen.Dispose()
                End If 'If Dlg_ArchAImprimir.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dlg_ArchAImprimir.Dispose()
            End With 'Dlg_ArchAImprimir
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subImagenGrabaFichero:" + errError.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same two-row rendering as the file exports, placed on the clipboard as a bitmap. With True
    ''' as the second argument, the clipboard is asked to keep the data after the application exits.
    ''' </summary>
    Public Sub subImagenCopiaPortaPapeles(ByRef clsError As clsError)
        Dim bmpImagen As Drawing.Bitmap
        Dim graCanvas As Drawing.Graphics
        Dim shtGrafico As Integer
        Dim shtColumnasNumero As Integer, shtFilasNumero As Integer
        Dim errError As Exception

        shtColumnasNumero = CInt(Math.Floor(_shtGraficosNumero / 2))
        shtFilasNumero = CInt(Math.Floor(_shtGraficosNumero / 2) + _shtGraficosNumero Mod 2)
        shtGrafico = 0

        'Realizamos primero la primera fila (la que siempre esta incompleta)
        Try
            bmpImagen = New Drawing.Bitmap(_cntContenedor.Width, _cntContenedor.Height, Imaging.PixelFormat.Format32bppArgb)
            graCanvas = Drawing.Graphics.FromImage(bmpImagen)
            'Sólo pintamos en el contenedor cuando hay más de uno
            If _shtGraficosNumero <> 1 Then
                'Pintamos la primera mitad de gráficos
                For shtColumna As Short = 0 To shtColumnasNumero - 1
                    _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, CInt(Me._cntContenedor.Width / shtColumnasNumero * shtColumna), 0, CInt(Me._cntContenedor.Width / shtColumnasNumero), CInt(Me._cntContenedor.Height / 2))
                    shtGrafico += 1
                Next shtColumna
                'Pintamos la segunda (generalmente completa)
                For shtFila As Short = 0 To shtFilasNumero - 1
                    _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, CInt(Me._cntContenedor.Width / shtFilasNumero * shtFila), CInt(Me._cntContenedor.Height / 2), CInt(Me._cntContenedor.Width / shtFilasNumero), CInt(Me._cntContenedor.Height / 2))
                    shtGrafico += 1
                Next shtFila
            Else
                _clsGraficos(shtGrafico).subPintaOtroSoporte(clsError, graCanvas, 0, 0, _cntContenedor.Width, _cntContenedor.Height)
            End If

            Windows.Forms.Clipboard.SetDataObject(bmpImagen, True)
            graCanvas.Dispose()
            bmpImagen.Dispose()
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subImagenCopiaPortaPapeles:" + errError.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Creates the directory if it is missing, then overwrites directory\title.pagina as UTF-16
    ''' text and writes an unnumbered page section into it.
    ''' </summary>
    Public Sub subGuarda(ByRef clsError As clsError)
        Dim ficFicheroSalida As IO.StreamWriter
        Dim errError As Exception


        Try
            If IO.Directory.Exists(Me._strDirectorio) = False Then IO.Directory.CreateDirectory(Me._strDirectorio)

            ficFicheroSalida = New IO.StreamWriter(String.Format("{0}\{1}{2}", Me.proDirectorio, Me.proTitulo, CONST_FICHERO_DATOS_EXTENSION), False, System.Text.Encoding.Unicode)
            ' -1 selects the header without a page number, which matches subLeeComo reading with
            ' -1.
            Call subGuarda(clsError, ficFicheroSalida, -1)
            ficFicheroSalida.Flush()
            ficFicheroSalida.Close()
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subGuarda:" + errError.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Writes one INI-style section: a header, five General entries and a blank line, then each
    ''' chart's own entries tagged with the page and chart index. Passing a page number lets several
    ''' pages share one file; for example, page 2 writes "[Datos Página:2]".
    ''' </summary>
    Public Sub subGuarda(ByRef clsError As clsError, ByRef swFicheroSalida As IO.StreamWriter, ByVal shtNumeroPagina As Short)
        Dim shtGrafico As Short

        'Se coloca como Base para aquellos formularios que contein más de una Página Gráficos.
        If shtNumeroPagina > -1 Then
            swFicheroSalida.WriteLine("[Datos Página:{0}]", shtNumeroPagina)
        Else
            swFicheroSalida.WriteLine("[Datos Página]")
        End If
        swFicheroSalida.WriteLine("General-Versión={0}", CONST_FICHERO_DATOS_VERSION)
        swFicheroSalida.WriteLine("General-Título={0}", proTitulo)
        swFicheroSalida.WriteLine("General-Número Gráficos={0}", proGraficosNumero)
        swFicheroSalida.WriteLine("General-Número Gráficos Página Impresa={0}", proGraficosNumeroPaginaImpresa)
        ' The distribution mode is stored as its integer value, 0 to 3, and subLee converts it
        ' back the same way.
        swFicheroSalida.WriteLine("General-Distribución Gráficos={0}", CInt(proGraficosDistribucion))
        swFicheroSalida.WriteLine("")

        'Guardamos para cada gráfico:
        '  Posición
        '  Engastes activos
        '  Grupos, canales, etc... asignados
        '  Configuración de canales
        '  Escalas activas
        For shtGrafico = 0 To Me._shtGraficosNumero - 1
            Call Me._clsGraficos(shtGrafico).subGuarda(clsError, swFicheroSalida, shtNumeroPagina, shtGrafico)
        Next shtGrafico
    End Sub

    ''' <summary>
    ''' Creates the directory, asks for a target file and, on OK, rebinds the directory and title to
    ''' that file before saving. Cancel changes nothing.
    ''' </summary>
    Public Sub subGuardaComo(ByRef clsError As clsError)
        Dim Dlg_RegistroSalida As System.Windows.Forms.SaveFileDialog

        Dlg_RegistroSalida = New System.Windows.Forms.SaveFileDialog
        If Not IO.Directory.Exists(Me._strDirectorio) Then IO.Directory.CreateDirectory(Me._strDirectorio)

        Dlg_RegistroSalida.Title = "Guarda Como..."
        Dlg_RegistroSalida.Filter = String.Format("Archivo Página Gráficos (*{0})|*{0}", CONST_FICHERO_DATOS_EXTENSION)
        Dlg_RegistroSalida.InitialDirectory = Me._strDirectorio
        Dlg_RegistroSalida.FileName = Me._strTitulo
        'Abrimos el fichero de salida
        If Dlg_RegistroSalida.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The chosen path is split at the last backslash into directory and title, so the
            ' following subGuarda writes to that same file. The extension is cut off by the length
            ' of ".pagina" when the chosen name ends with it.
            Me._strDirectorio = Dlg_RegistroSalida.FileName.Substring(0, Dlg_RegistroSalida.FileName.LastIndexOf("\"))
            Me._strTitulo = Dlg_RegistroSalida.FileName.Substring(Dlg_RegistroSalida.FileName.LastIndexOf("\") + 1)
            'Quitamos la extensión
            If Me._strTitulo.EndsWith(CONST_FICHERO_DATOS_EXTENSION, System.StringComparison.OrdinalIgnoreCase) Then Me._strTitulo = Me._strTitulo.Substring(0, Me._strTitulo.Length - CONST_FICHERO_DATOS_EXTENSION.Length)

            ' The parameterless subGuarda rebuilds the path from the updated directory and title
            ' and adds ".pagina" back.
            Call subGuarda(clsError)
        End If
        Dlg_RegistroSalida.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the section that matches the page number (-1 means unnumbered). Data is applied only
    ''' after the version matches exactly. Each existing chart then reads its own entries from the
    ''' same file.
    ''' </summary>
    Public Sub subLee(ByRef clsError As clsError, ByVal strFicheroDatos As String, ByVal shtNumeroPagina As Short)
        Dim shtGrafico As Short
        Dim strDatoSeccion As String
        Dim errError As Exception

        Try
            If shtNumeroPagina > -1 Then
                strDatoSeccion = String.Format("Datos Página:{0}", shtNumeroPagina)
            Else
                strDatoSeccion = String.Format("Datos Página")
            End If
            If modModuloGeneral.fntLeeParametroFicheroINI(strDatoSeccion, "General-Versión", strFicheroDatos) <> CONST_FICHERO_DATOS_VERSION Then
                clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLee: Versión no válida del archivo de datos")
                Exit Sub
            End If
            proTitulo = modModuloGeneral.fntLeeParametroFicheroINI(strDatoSeccion, "General-Título", strFicheroDatos)
            ' Math.Min means the saved count can only lower the chart count, never raise it. For
            ' example, a file with 4 charts read into a page with 3 gives 3, and a file with 2
            ' gives 2 while the third chart object stays in the array. Text that is not numeric
            ' makes CInt throw, which is logged.
            _shtGraficosNumero = CShort(Math.Min(CInt(modModuloGeneral.fntLeeParametroFicheroINI(strDatoSeccion, "General-Número Gráficos", strFicheroDatos)), _shtGraficosNumero))
            proGraficosNumeroPaginaImpresa = modModuloGeneral.fntLeeParametroFicheroINI(strDatoSeccion, "General-Número Gráficos Página Impresa", strFicheroDatos)
            ' The stored integer is assigned to the enum property directly, without a range check.
            proGraficosDistribucion = CInt(modModuloGeneral.fntLeeParametroFicheroINI(strDatoSeccion, "General-Distribución Gráficos", strFicheroDatos))

            'Chequeamos si se han grabado los datos del canal
            For shtGrafico = 0 To _shtGraficosNumero - 1
                ' Empty slots are skipped, so only existing chart objects read their entries.
                If Not IsNothing(Me._clsGraficos(shtGrafico)) Then
                    Call _clsGraficos(shtGrafico).subLee(clsError, strFicheroDatos, shtNumeroPagina, shtGrafico)
                End If
            Next shtGrafico
        Catch errError
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLee:" + errError.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick a .pagina file, rebinds the directory and title to it, and loads it as an
    ''' unnumbered page. Cancel changes nothing.
    ''' </summary>
    Public Sub subLeeComo(ByRef clsError As clsError)
        Dim Dlg_RegistroEntrada As System.Windows.Forms.OpenFileDialog

        Dlg_RegistroEntrada = New System.Windows.Forms.OpenFileDialog

        'Abrimos el fichero de entrada
        With Dlg_RegistroEntrada
            .Title = "Lee Como..."
            .Filter = String.Format("Fichero de Página de Gráficos (*{0})|*{0}", CONST_FICHERO_DATOS_EXTENSION)
            .FilterIndex = 0
            .InitialDirectory = IO.Directory.GetCurrentDirectory()
            ' This replaces the value set on the line above, so the dialog opens in the page's own
            ' directory.
            .InitialDirectory = Me._strDirectorio
            .FileName = Me._strTitulo
            If Dlg_RegistroEntrada.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me._strDirectorio = Dlg_RegistroEntrada.FileName.Substring(0, Dlg_RegistroEntrada.FileName.LastIndexOf("\"))
                Me._strTitulo = Dlg_RegistroEntrada.FileName.Substring(Dlg_RegistroEntrada.FileName.LastIndexOf("\") + 1)
                'Quitamos la extensión
                Me._strTitulo = IO.Path.GetFileNameWithoutExtension(Me._strTitulo)

                Call subLee(clsError, Dlg_RegistroEntrada.FileName, -1)
            End If
        End With 'Dlg_RegistroEntrada
        Dlg_RegistroEntrada.Dispose()
    End Sub
    ''' <summary>
    ''' Opens frmPaginaDatos modally for this page; the call returns only after the form closes.
    ''' </summary>
    Public Sub subListadoValoresGrafico()
        Dim frmPrimerFormulario As frmPaginaDatos
        frmPrimerFormulario = New frmPaginaDatos(Me)
        With frmPrimerFormulario
            .ShowDialog()
        End With 'frmPrimerFormulario
    End Sub

    ''' <summary>
    ''' Called once per sheet by print and preview. It draws up to _shtGraficosNumeroPaginaImpresa
    ''' charts stacked vertically and sets HasMorePages until every chart has been drawn. For
    ''' example, 5 charts at 2 per sheet give charts 0-1, then 2-3, then chart 4 alone in the top
    ''' slot.
    ''' </summary>
    Private Sub _pdImprimeDocumento_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _pdImprimeDocumento.PrintPage
        ' A static local keeps its value between PrintPage calls on this page object; that is how
        ' later sheets resume where the previous sheet stopped.
        Static shtGraficoImprime As Integer = 0 'Contador del número de gráficos que llevamos ya imprimidos
        Dim shtMargenSuperior As Integer, shtMargenInferior As Integer, shtAlturaTotal As Integer, shtAnchuraTotal As Integer
        Dim clsE_error As clsError
        Dim errError As Exception
        Dim frmError As frmError

        clsE_error = New clsError

        'En primer lugar miramos la orientación de la página para establecer los márgenes correctamente
        If e.PageSettings.Landscape Then
            shtMargenSuperior = e.PageSettings.Margins.Left 'Margen Izquierdo
            shtMargenInferior = e.PageSettings.Margins.Right 'Margen Derecho
            shtAnchuraTotal = e.PageSettings.PaperSize.Height - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right 'Anchura total de la página aplicando políticas de impresión
            shtAlturaTotal = e.PageSettings.PaperSize.Width - e.PageSettings.Margins.Bottom - e.PageSettings.Margins.Top 'Altura total de la página aplicando políticas de impresión
        Else
            shtMargenSuperior = e.PageSettings.Margins.Left 'Margen Izquierdo
            shtMargenInferior = e.PageSettings.Margins.Right 'Margen Derecho
            shtAnchuraTotal = e.PageSettings.PaperSize.Width - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right 'Anchura total de la página aplicando políticas de impresión
            shtAlturaTotal = e.PageSettings.PaperSize.Height - e.PageSettings.Margins.Bottom - e.PageSettings.Margins.Top 'Altura total de la página aplicando políticas de impresión
        End If
        Dim sngEscala As Single = clsGrafico.sngEscalaImpresora(sender, e)
        ' These are Integer variables, so each product with the scale factor is rounded back to a
        ' whole number.
        shtMargenSuperior *= sngEscala : shtMargenInferior *= sngEscala : shtAnchuraTotal *= sngEscala : shtAlturaTotal *= sngEscala

        Try
            'Imprimimos tantos gráficos como se hayan establecido por página
            For shtContador As Integer = 0 To Me._shtGraficosNumeroPaginaImpresa - 1
                If shtGraficoImprime < Me._shtGraficosNumero Then
                    ' Every chart spans the full printable width at the left margin. Slot height
                    ' is the printable height divided by the per-sheet count. For example, a
                    ' height of 1000 at 2 per sheet puts tops at the top margin plus 0 and plus
                    ' 500, each 500 high.
                    _clsGraficos(shtGraficoImprime).subPintaOtroSoporte(clsE_error, e.Graphics, shtMargenSuperior, CInt(e.PageSettings.Margins.Top * sngEscala + (shtAlturaTotal / Me._shtGraficosNumeroPaginaImpresa * shtContador)), shtAnchuraTotal, CInt(shtAlturaTotal / Me._shtGraficosNumeroPaginaImpresa))
                    shtGraficoImprime += 1
                End If
            Next shtContador
            ' Resetting the counter after the last chart lets the next print or preview start
            ' again from chart 0.
            If shtGraficoImprime >= Me._shtGraficosNumero Then
                e.HasMorePages = False
                shtGraficoImprime = 0 'Reinicializamos la Variable estática para poder imprimiar de nuevo el Resource
            Else
                e.HasMorePages = True
            End If

        Catch errError
            ' No caller clsError reaches this event, so the error goes to a local clsError shown
            ' through frmError, and printing stops with the counter reset.
            clsE_error.subAnadeMensaje(errError.Message)
            frmError = New frmError()
            Call frmError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " _pdImprimeDocumento_PrintPage:", clsE_error)
            e.HasMorePages = False 'Indica al Objeto Printing que no quedan más páginas por imprimir para liberar memoria
            shtGraficoImprime = 0 'Reinicializamos la Variable estática para poder imprimiar de nuevo el Resource
        End Try
    End Sub


    Public Property proTitulo() As String
        Get
            Return Me._strTitulo
        End Get
        Set(ByVal strTitulo As String)
            Me._strTitulo = strTitulo
        End Set
    End Property
    Public ReadOnly Property proDirectorio() As String
        Get
            Return Me._strDirectorio
        End Get
    End Property
    Public ReadOnly Property proContenedor() As Control
        Get
            Return Me._cntContenedor
        End Get
    End Property
    ''' <summary>
    ''' Default indexed property that reads and writes the array directly. Setting a slot does not
    ''' change the chart count.
    ''' </summary>
    Default Public Property proGrafico(ByVal shtNumeroGrafico As Short) As clsGrafico
        Get
            Return _clsGraficos(shtNumeroGrafico)
        End Get
        Set(ByVal clsGrafico As clsGrafico)
            _clsGraficos(shtNumeroGrafico) = clsGrafico
        End Set
    End Property
    ''' <summary>
    ''' Passes through to the chart's visibility, which subPintadoActualiza reads to decide
    ''' placement.
    ''' </summary>
    Public Property proGraficoVisible(ByVal shtNumeroGrafico As Short) As Boolean
        Get
            Return _clsGraficos(shtNumeroGrafico).proVisible
        End Get
        Set(ByVal Value As Boolean)
            _clsGraficos(shtNumeroGrafico).proVisible = Value
        End Set
    End Property
    Public ReadOnly Property proGraficosNumero() As Short
        Get
            Return Me._shtGraficosNumero
        End Get
    End Property
    Public Property proGraficosDistribucion() As enuDistribucionGraficos
        Get
            Return _enuDistribucionGraficos
        End Get
        Set(ByVal enuDistribucionGraficos As enuDistribucionGraficos)
            _enuDistribucionGraficos = enuDistribucionGraficos
        End Set
    End Property
    ''' <summary>
    ''' Exposed as Integer over a Short field, so each assignment is narrowed to Short.
    ''' </summary>
    Public Property proGraficosNumeroPaginaImpresa() As Integer
        Get
            Return _shtGraficosNumeroPaginaImpresa
        End Get
        Set(ByVal shtGraficosNumero As Integer)
            _shtGraficosNumeroPaginaImpresa = shtGraficosNumero
        End Set
    End Property
    ''' <summary>
    ''' Applies only to charts counted now; a chart added later keeps its own setting.
    ''' </summary>
    Public WriteOnly Property proGraficosMenuContextualActivo() As Boolean
        Set(ByVal blnMenuContextualActivo As Boolean)
            Dim shtGrafico As Short

            For shtGrafico = 0 To proGraficosNumero - 1
                _clsGraficos(shtGrafico).proMenuContextualActivo = blnMenuContextualActivo
            Next shtGrafico
        End Set
    End Property
    ''' <summary>
    ''' Like the context-menu setter, this reaches only the charts present when it is set.
    ''' </summary>
    Public WriteOnly Property proGraficosZoomActivo() As Boolean
        Set(ByVal blnZoomActivo As Boolean)
            Dim shtGrafico As Short

            For shtGrafico = 0 To proGraficosNumero - 1
                _clsGraficos(shtGrafico).proZoomActivo = blnZoomActivo
            Next shtGrafico
        End Set
    End Property
    ''' <summary>
    ''' Sets proCursorActivo on each counted chart; charts added later are not affected.
    ''' </summary>
    Public WriteOnly Property proGraficosCursoresActivo() As Boolean
        Set(ByVal blnCursoresActivo As Boolean)
            Dim shtGrafico As Short

            For shtGrafico = 0 To proGraficosNumero - 1
                _clsGraficos(shtGrafico).proCursorActivo = blnCursoresActivo
            Next shtGrafico
        End Set
    End Property
    ''' <summary>
    ''' Largest proTrazoNumero among the counted charts, or -1 when the page has no charts.
    ''' </summary>
    Public ReadOnly Property proTrazosNumeroMaximo() As Short
        Get
            Dim shtGrafico As Short
            Dim shtTrazosNumeroMaximo As Short = -1

            For shtGrafico = 0 To proGraficosNumero - 1
                If _clsGraficos(shtGrafico).proTrazoNumero > shtTrazosNumeroMaximo Then
                    shtTrazosNumeroMaximo = _clsGraficos(shtGrafico).proTrazoNumero
                End If
            Next shtGrafico

            Return shtTrazosNumeroMaximo
        End Get
    End Property
End Class
