' Handles the graphic-wide work of clsGrafico: drawing a live date-stamped point on one trace with
' page or continuous scrolling, printing, exporting the drawn graphic as an image file or to the
' clipboard, clearing or trimming the buffers of every trace, and writing the graphic's settings
' to a text file. Printing, the print dialog and the preview all use _pdImprimeDocumento, and each
' one assigns _objImprimePropiedadesPagina to it first, so settings made in subImprimePropiedades
' apply to later prints. Image export does not copy the screen surface: it redraws the graphic
' into a new bitmap the size of _imgSuperficieGrafico through subPintaOtroSoporte. Saving has two
' layers: the file-opening methods create a writer and pass it to the subGuarda overload, which
' writes the general block, then each X and Y axis, then each counted trace. Most failures are
' added to the caller's clsError rather than thrown.
Option Strict Off
Option Explicit On

Imports V10_LibControlesVB
Imports System.Drawing
Imports System.Text
Imports AxTTF160Lib
Imports TTF160Lib

Partial Public Class clsGrafico

#Region "Declaraciones"

    'Constantes para grabar y recuperar las propiedades, trazos, etcétera de un gráfico

    'Pintado
    'Fraccion de pantalla
    'Posición absoluta de la zona trazos en pixeles del rectángulo

    'Ejes

    'Trazos
    'Impresión

#End Region

#Region "Rutinas públicas"

    'Datos instantáneos
    ''' <summary>
    ''' Pinta el valor de un punto en los DatosInstantáneos siempre y cuando el número del trazo exista
    ''' </summary>
    ''' <param name="shtNumeroTazo">Número del trazo</param>
    ''' <param name="dtmCoordenadaX">Coordenada X del punto a pintar</param>
    ''' <param name="dtmCoordenadaY">Coordenada Y del punto a pintar</param>
    ''' <remarks></remarks>
    Public Sub subTrazoPintaValorDinamico(ByRef clsError As clsError, _
                                          ByVal shtNumeroTazo As Int16, _
                                          ByVal dtmCoordenadaX As Date, _
                                          ByVal dtmCoordenadaY As Date)

        ' The Try covers the whole body, so an exception raised while scrolling a trace or drawing
        ' a point becomes a message in clsError instead of reaching the caller.
        Try
            ' dtmFecha first holds the right edge of the visible X window; in continuous mode it
            ' is reused to hold the new start date.
            Dim dtmFecha As Date

            'No hemos iniciado pintado
            If _blnPintadoGraficoProcesoPintado = True Then
                ' Returns without drawing while _blnPintadoGraficoProcesoPintado is True, so
                ' points that arrive while that flag is set are dropped.
                Exit Sub
            End If

            'Existe el tazo y el número de trazo >=0
            If _shtTrazosContador <= shtNumeroTazo Or shtNumeroTazo < 0 Then
                ' Valid indices run from 0 to _shtTrazosContador - 1; with 3 traces, an index of 3
                ' or -1 returns without drawing and without adding a message.
                Exit Sub
            End If

            'Solo parav ejes de fechas
            If _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _
                _clsTrazo(shtNumeroTazo).proEjeXEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                ' This check and the next one must both pass: a trace is handled only if its X
                ' scale and its Y scale are both short or long date types; any other trace is
                ' ignored silently.
                Exit Sub
            End If

            'Solo parav ejes de fechas
            If _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaCorta And _
                _clsTrazo(shtNumeroTazo).proEjeYEscalaTipo <> clsGraficoEje.enuEscalaTipo.gFechaLarga Then
                Exit Sub
            End If

            'Calculo de saltos: Creamos fecha teórica global para todos los trazos y en funcíon de ella vamos saltando
            dtmFecha = DateAdd(_clsTrazo(shtNumeroTazo).proEjeXUnidadesIncrementoFechaIntervalo, _
                                _clsTrazo(shtNumeroTazo).proEjeXUnidadesNumero * _clsTrazo(shtNumeroTazo).proEjeXUnidadesIncrementoUnidadFecha, _
                                _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha)

            ' The edge is the start date advanced by UnidadesNumero times IncrementoUnidadFecha in
            ' the trace's interval unit. For example, with an interval in seconds, 10 units of 6
            ' and a start of 12:00:00, the edge is 12:01:00, so a point at 12:01:00 or later
            ' scrolls the trace. In jump mode the next page starts at 12:01:00 with an empty
            ' buffer.
            If dtmCoordenadaX >= dtmFecha Then
                'Se va de rosca
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos Then
                    'Actualizo fecha inicial
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha = dtmFecha
                    'Sacar nueva página
                    _clsTrazo(shtNumeroTazo).subBufferInicializa(clsError)
                End If

                ' Continuous mode removes only the oldest unit from the buffer and moves the start
                ' forward, so the window slides instead of jumping a whole page. The two scroll
                ' checks are independent: with any other scroll type the start date stays the same
                ' and the point is still drawn.
                If proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gContinuo Then
                    'Borramos la primera unidad del buffer
                    _clsTrazo(shtNumeroTazo).subBufferBorraUnidadTemporalRelativa(clsError, 1)
                    ' The start moves by exactly 1 of the interval unit, whatever
                    ' IncrementoUnidadFecha is; with an interval in seconds, 12:00:00 becomes
                    ' 12:00:01.
                    dtmFecha = DateAdd(_clsTrazo(shtNumeroTazo).proEjeXUnidadesIncrementoFechaIntervalo, 1, _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha)
                    _clsTrazo(shtNumeroTazo).proEjeXUnidadInicialFecha = dtmFecha
                End If

                ' The full repaint after a scroll runs only when the scrolled trace is trace 0;
                ' for any other trace, the window and buffer change here without a repaint.
                If shtNumeroTazo = 0 Then
                    subPintaActualiza(clsError)
                End If

            End If

            'Pintamos el valor
            _clsTrazo(shtNumeroTazo).subPintadoPintaValorEstatico(clsError, _
                                                                  _gGraphics, _
                                                                  dtmCoordenadaX, dtmCoordenadaY, _
                                                                  _sngPintadoZonaTrazosPosicionX, _
                                                                  _sngPintadoZonaTrazosPosicionY, _
                                                                  _sngPintadoZonaTrazosAncho, _
                                                                  _sngPintadoZonaTrazosLargo, _
                                                                  True)

            'Datos instantáneos
            subDatosInstantaneosPinta(clsError, _gGraphics)

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subTrazoPintaValorDinamico" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Inicializa los buffer de todos los trazos del gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subTrazoBufferInicializa(ByRef clsError As clsError)
        Dim shtContador As Int16

        ' Visits only the first _shtTrazosContador slots of _clsTrazo, while subBufferInicializa
        ' visits the whole array and skips Nothing entries; with zero traces the loop body never
        ' runs.
        For shtContador = 0 To _shtTrazosContador - 1
            _clsTrazo(shtContador).subBufferInicializa(clsError)
        Next


    End Sub

    'Impresión
    ''' <summary>
    ''' Imprime el gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subImprime(ByRef clsError As clsError)

        'Cargamos para el caso de que en la variable hubiera algo.
        _pdImprimeDocumento.DefaultPageSettings = _objImprimePropiedadesPagina

        ' The page settings are assigned just before Print, so the document uses whatever
        ' _objImprimePropiedadesPagina holds at that moment, including changes made through
        ' subImprimePropiedades; any exception from printing is added to clsError.
        Try
            _pdImprimeDocumento.Print()
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subImprime:" & ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Imprime el gráfico como
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subImprimeComo(ByRef clsError As clsError)
        Dim objImprimeDialogo As New System.Windows.Forms.PrintDialog

        'Propiedades
        objImprimeDialogo.ShowHelp = False
        objImprimeDialogo.ShowNetwork = True
        ' The dialog offers network printers but no choice of page range.
        objImprimeDialogo.AllowSomePages = False

        ' The dialog is bound to the shared PrintDocument and its stored page settings, so it
        ' opens with the current setup.
        objImprimeDialogo.Document = _pdImprimeDocumento
        objImprimeDialogo.Document.DefaultPageSettings = _objImprimePropiedadesPagina 'El dialogo valdra para la impresora que se haya seleccionado de antes
        ' Printing happens only on OK. Copying PrinterSettings back keeps the chosen printer on
        ' _pdImprimeDocumento, so later calls to subImprime and to the preview use that printer
        ' too.
        If objImprimeDialogo.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Si se ha pulsado OK
            _pdImprimeDocumento.PrinterSettings = objImprimeDialogo.PrinterSettings 'La impresora de nuestro objeto de impresión será la que hayamos configurado
            Try
                _pdImprimeDocumento.Print()
            Catch ex As Exception
                clsError.subAnadeMensaje("clsGra subImprimeComo:" & ex.Message)
            End Try

        End If
        ' The dialog is disposed whether the user pressed OK or Cancel.
        objImprimeDialogo.Dispose()


    End Sub
    ''' <summary>
    ''' Muestra la vista preliminar de impresión del gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subImprimeVistaPreliminar(ByRef clsError As clsError)
        Dim objImprimeVistaPreliminar As New System.Windows.Forms.PrintPreviewDialog

        ' The preview window has a fixed client area of 400 by 300 pixels at position (17, 54); a
        ' MaximumSize of zero sets no size limit.
        With objImprimeVistaPreliminar
            .AutoScrollMargin = New System.Drawing.Size(0, 0)
            .AutoScrollMinSize = New System.Drawing.Size(0, 0)
            .ClientSize = New System.Drawing.Size(400, 300)
            .Enabled = True
            .Location = New System.Drawing.Point(17, 54)
            .MaximumSize = New System.Drawing.Size(0, 0)
            .Name = "Vista preliminar del gráfico: " & Me.proTitulo
            .Opacity = 1
            .TransparencyKey = System.Drawing.Color.Empty
            .Visible = False

            ' The preview uses the same document and page settings that subImprime uses, so it
            ' shows what a direct print would produce.
            .Document = _pdImprimeDocumento
            .Document.DefaultPageSettings = _objImprimePropiedadesPagina
        End With

        Try
            ' ShowDialog blocks until the preview window closes; the window is disposed
            ' afterwards, even if showing it failed.
            objImprimeVistaPreliminar.ShowDialog()
        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subImprimeVistaPreliminar:" & ex.Message)
        End Try


        objImprimeVistaPreliminar.Dispose()

    End Sub
    ''' <summary>
    ''' Muestra las propiedades de la página a imprimir
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subImprimePropiedades(ByRef clsError As clsError)
        Dim objPageSetup As System.Windows.Forms.PageSetupDialog

        Try
            ' The dialog edits _objImprimePropiedadesPagina, which the print, print-dialog and
            ' preview methods assign to the document before each use, so confirmed changes apply
            ' from the next use on. AllowPrinter also lets the user pick a printer from within the
            ' dialog.
            objPageSetup = New System.Windows.Forms.PageSetupDialog
            objPageSetup.PageSettings = _objImprimePropiedadesPagina
            objPageSetup.AllowPrinter = True
            objPageSetup.ShowDialog()

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subImprimePropiedades:" & ex.Message)
        End Try


    End Sub

    'Métodos
    ''' <summary>
    ''' Graba el gráfico como imagen en fichero
    ''' </summary>
    ''' <param name="strFichero">Nombre del Fichero, sin extensión</param>
    ''' <param name="enuTipo">enuTipo de fichero</param>
    ''' <remarks></remarks>
    Public Sub subImagenGraba(ByRef clsError As clsError, _
                                    ByVal strFichero As String, _
                                    ByVal enuTipo As clsGrafico.enuImagenTipo) 'Tipo de fichero de salida

        Dim bmpCopia As System.Drawing.Bitmap
        Dim grafDisquete As System.Drawing.Graphics


        ' Draws a new copy at (0,0), full size, into an off-screen 32-bit ARGB bitmap the same
        ' size as _imgSuperficieGrafico; for example, an 800 by 600 surface gives an 800 by 600
        ' image.
        bmpCopia = New System.Drawing.Bitmap(_imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height, Imaging.PixelFormat.Format32bppArgb)
        grafDisquete = System.Drawing.Graphics.FromImage(bmpCopia)
        subPintaOtroSoporte(clsError, grafDisquete, 0, 0, _imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height)

        ' The extension is added here, so strFichero must not include one: "informe" with gPNG
        ' becomes informe.PNG, in the current directory if no folder is given. An enuTipo value
        ' outside these six cases writes no file.
        Select Case enuTipo
            Case clsGrafico.enuImagenTipo.gBMP
                bmpCopia.Save(strFichero & ".BMP", Imaging.ImageFormat.Bmp)
            Case clsGrafico.enuImagenTipo.gGIF
                bmpCopia.Save(strFichero & ".GIF", Imaging.ImageFormat.Gif)
            Case clsGrafico.enuImagenTipo.gJPG
                bmpCopia.Save(strFichero & ".JPG", Imaging.ImageFormat.Jpeg)
            Case clsGrafico.enuImagenTipo.gPNG
                bmpCopia.Save(strFichero & ".PNG", Imaging.ImageFormat.Png)
            Case clsGrafico.enuImagenTipo.gTIFF
                bmpCopia.Save(strFichero & ".tif", Imaging.ImageFormat.Tiff)
            Case clsGrafico.enuImagenTipo.gWMF
                bmpCopia.Save(strFichero & ".WMF", Imaging.ImageFormat.Wmf)
        End Select

        ' The Graphics object is released before the bitmap it draws on.
        grafDisquete.Dispose()
        bmpCopia.Dispose()


    End Sub
    ''' <summary>
    ''' Salva imagen del gráfico en fichero enviando un diálogo para su grabación con los tipos gráficos disponibles.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subImagenGuardaComo(ByRef clsError As clsError)
        Dim flGraba As New System.Windows.Forms.SaveFileDialog
        Dim bmpCopia As System.Drawing.Bitmap
        Dim grafDisquete As System.Drawing.Graphics

        With flGraba
            .Title = "Imagen Guarda Como..."
            .Filter = "Imagen de mapa de bits (*.BMP)|*.BMP"
            .Filter = .Filter & "|Formato de intercambio de gráficos (*.GIF)|*.GIF"
            .Filter = .Filter & "|Formato de imagen JPEG (*.JPG)|*.JPG"
            .Filter = .Filter & "|Gráficos de red portátiles (*.PNG)|*.PNG"
            .Filter = .Filter & "|Formato de archivo de imágenes con etiquetas (*.TIF)|*.TIF"
            .Filter = .Filter & "|Formato de imagen de metarchivo de Windows (*.WMF)|*.WMF"
            ' FilterIndex is one-based, so 0 selects the first entry; the Case values below use
            ' the same numbering, with 1 for BMP through 6 for WMF.
            .FilterIndex = 0
            ' The dialog opens in the process's current directory and suggests the graphic's title
            ' as the file name.
            .InitialDirectory = System.IO.Directory.GetCurrentDirectory
            .FileName = proTitulo
        End With

        ' The bitmap is built only after OK, so cancelling does no drawing. The file name is used
        ' as the dialog returns it, while subImagenGraba adds the extension itself.
        If flGraba.ShowDialog() = Windows.Forms.DialogResult.OK Then 'Sale por el OK
            bmpCopia = New System.Drawing.Bitmap(_imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height, Imaging.PixelFormat.Format32bppArgb)
            grafDisquete = System.Drawing.Graphics.FromImage(bmpCopia)
            subPintaOtroSoporte(clsError, grafDisquete, 0, 0, _imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height)

            Select Case flGraba.FilterIndex
                Case 1
                    bmpCopia.Save(flGraba.FileName, Imaging.ImageFormat.Bmp)
                Case 2
                    bmpCopia.Save(flGraba.FileName, Imaging.ImageFormat.Gif)
                Case 3
                    bmpCopia.Save(flGraba.FileName, Imaging.ImageFormat.Jpeg)
                Case 4
                    bmpCopia.Save(flGraba.FileName, Imaging.ImageFormat.Png)
                Case 5
                    bmpCopia.Save(flGraba.FileName, Imaging.ImageFormat.Tiff)
                Case 6
                    bmpCopia.Save(flGraba.FileName, Imaging.ImageFormat.Wmf)
            End Select

            grafDisquete.Dispose()
            bmpCopia.Dispose()

        End If


        'Liberar memoria
        flGraba.Dispose()


    End Sub
    ''' <summary>
    ''' Copia la imagen de la ventana del gráfico al portapapeles de Windows
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subImagenCopiaPortaPapeles(ByRef clsError As clsError)
        Dim bmpCopia As System.Drawing.Bitmap
        Dim grafDisquete As System.Drawing.Graphics

        ' Draws the same off-screen copy that the image-file exports use.
        bmpCopia = New System.Drawing.Bitmap(_imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height, Imaging.PixelFormat.Format32bppArgb)
        grafDisquete = System.Drawing.Graphics.FromImage(bmpCopia)
        subPintaOtroSoporte(clsError, grafDisquete, 0, 0, _imgSuperficieGrafico.Width, _imgSuperficieGrafico.Height)

        ' Passing True keeps the image on the clipboard after this application exits.
        System.Windows.Forms.Clipboard.SetDataObject(bmpCopia, True)

        grafDisquete.Dispose()
        bmpCopia.Dispose()

    End Sub

    'Buffer
    ''' <summary>
    ''' Inicializa los buffer de todos los trazos del gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subBufferInicializa(ByRef clsError As clsError)
        Dim shtContador As Int16

        ' Visits every slot of _clsTrazo and skips Nothing entries, so it also clears any trace
        ' stored beyond _shtTrazosContador.
        For shtContador = 0 To _clsTrazo.Length - 1
            If IsNothing(_clsTrazo(shtContador)) = False Then
                _clsTrazo(shtContador).subBufferInicializa(clsError)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Borra una unidad temporal relativa del buffer de todos los trazos.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subBufferBorraUnidadTemporalRelativa(ByRef clsError As clsError, _
                                                    ByVal sngUnidadRelativa As Single)
        Dim shtContador As Int16

        ' Every non-empty trace removes the same relative amount; a value of 1 does for all traces
        ' what continuous scrolling in subTrazoPintaValorDinamico does for one trace. The amount
        ' is a Single, and each trace decides how to handle a fraction.
        For shtContador = 0 To _clsTrazo.Length - 1
            If IsNothing(_clsTrazo(shtContador)) = False Then
                _clsTrazo(shtContador).subBufferBorraUnidadTemporalRelativa(clsError, _
                                                                            sngUnidadRelativa)
            End If
        Next

    End Sub

    'GrabaDatos

    ''' <summary>
    ''' Graba todas las propiedades del gráfico con sus trazos en el fichero, en el directorio actual y con el mismo nombre que el proTítulo del gráfico.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subGuarda(ByRef clsError As clsError)

        Try
            Dim swFicheroSalida As System.IO.StreamWriter

            ' Writes to the title followed by the data-file extension in the current directory,
            ' replacing any existing file (append is False) and encoding the text as UTF-16
            ' (Encoding.Unicode). Passing -1 for both page and graphic gives the plain "[Datos
            ' Gráfico]" header.
            swFicheroSalida = New IO.StreamWriter(String.Format("{0}{1}", _
                                                                proTitulo, _
                                                                CONST_FICHERO_DATOS_EXTENSION), False, _
                                                                System.Text.Encoding.Unicode)
            subGuarda(clsError, _
                        swFicheroSalida, _
                        -1, _
                        -1)

            swFicheroSalida.Flush()
            swFicheroSalida.Close()

        Catch ex As Exception
            clsError.subAnadeMensaje("clsGra subGuarda:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Graba todas las propiedades del gráfico con sus trazos en el fichero
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subGuarda(ByRef clsError As clsError, _
                            ByRef swFicheroSalida As System.IO.StreamWriter, _
                            ByVal shtNumeroPagina As Int16, _
                            ByVal shtNumeroGrafico As Int16)

        Dim shtContador As Int16
        Dim clrColorDato As System.Drawing.Color
        Dim intValorTemporal As Integer
        Dim shtValorTemporal As Int16
        Dim sngValorTemporal As Single

        'Informacion usuario
        If shtNumeroPagina > -1 Then
            ' The header depends on the numbers given: page 2 and graphic 5 give "[Datos Pagina:2
            ' Gráfico:5]"; page -1 and graphic 5 give "[Datos Gráfico:5]"; both -1 give "[Datos
            ' Gráfico]". When a page number is given, the graphic number is printed with it, even
            ' if that number is -1.
            swFicheroSalida.WriteLine("[Datos Pagina:{0} Gráfico:{1}]", shtNumeroPagina, shtNumeroGrafico)
        ElseIf shtNumeroGrafico > -1 Then
            swFicheroSalida.WriteLine("[Datos Gráfico:{0}]", shtNumeroGrafico)
        Else
            swFicheroSalida.WriteLine("[Datos Gráfico]")
        End If

        'General
        swFicheroSalida.WriteLine("General-Versión={0}", CONST_FICHERO_DATOS_VERSION)
        ' Each setting is written as one Section-Key=value line, with the key text exactly as
        ' shown, accents included, so changing a key changes the file format. Enums and Booleans
        ' go through CInt, so True is written as -1 and False as 0.
        swFicheroSalida.WriteLine("General-Tipo={0}", CInt(proTipo))
        swFicheroSalida.WriteLine("General-Mensajes Errores={0}", CInt(proMensajesErrores))
        'Pintado fondo
        clrColorDato = proFondoColor
        ' Colours are written as their signed 32-bit ARGB value; opaque red, for example, is
        ' written as -65536.
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("General-Fondo Color={0}", intValorTemporal.ToString)
        clrColorDato = proMarcoColor
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("General-Marco Color={0}", intValorTemporal.ToString)
        swFicheroSalida.WriteLine("General-Borde Estilo={0}", CInt(proBordeEstilo))
        'Ejes y trazos
        swFicheroSalida.WriteLine("General-Número Ejes X={0}", _clsEjesX.Length)
        swFicheroSalida.WriteLine("General-Número Ejes Y={0}", _clsEjesY.Length)
        swFicheroSalida.WriteLine("General-Número Trazos={0}", _shtTrazosContador)
        'Pintado horizontal
        swFicheroSalida.WriteLine("Pintado-Fracción Posición={0}", CInt(_blnPintadoFraccionPosicion))
        ' Single values use ToString with the current culture, so the decimal separator follows
        ' the machine's regional settings; for example, 0.5 may be written as 0,5.
        swFicheroSalida.WriteLine("Pintado-Fracción Posición X={0}", _sngPintadoFraccionPosicionX.ToString)
        swFicheroSalida.WriteLine("Pintado-Fracción Posición Y={0}", _sngPintadoFraccionPosicionY.ToString)
        swFicheroSalida.WriteLine("Pintado-Fracción Largo={0}", _sngPintadoFraccionLargo.ToString)
        swFicheroSalida.WriteLine("Pintado-Fracción Ancho={0}", _sngPintadoFraccionAncho.ToString)
        swFicheroSalida.WriteLine("Pintado-Zona Trazos Marco={0}", CInt(proPintadoZonaTrazosMarco))
        clrColorDato = proPintadoZonaTrazosMarcoColor
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("Pintado-Zona Trazos Marco Color={0}", intValorTemporal.ToString)
        'Menu contextual
        swFicheroSalida.WriteLine("Menu Contextual-Activo={0}", CInt(proMenuContextualActivo))
        swFicheroSalida.WriteLine("Menu Contextual-Interrupciones Activo={0}", CInt(proMenuContextualActivaInterrupciones))

        'Titulo
        swFicheroSalida.WriteLine("Título-Título={0}", proTitulo)
        ' Fonts are written as the single text value that strTipoLetraTexto produces.
        swFicheroSalida.WriteLine("Título-Tipo Letra={0}", strTipoLetraTexto(proTituloTipoLetra))
        clrColorDato = proTituloColor
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("Título-Color={0}", intValorTemporal.ToString)

        'Datos instantáneos
        swFicheroSalida.WriteLine("Datos Instantáneos-Activo={0}", CInt(proDatosInstantaneosActivo))
        swFicheroSalida.WriteLine("Datos Instantáneos-Colores Trazo={0}", CInt(proDatosInstantaneosColoresTrazo))
        swFicheroSalida.WriteLine("Datos Instantáneos-Posición={0}", CInt(proDatosInstantaneosPosicion))
        swFicheroSalida.WriteLine("Datos Instantáneos-Pintado={0}", CInt(proDatosInstantaneosPintado))
        shtValorTemporal = proDatosInstantaneosDigitosPrecision
        swFicheroSalida.WriteLine("Datos Instantáneos-Dígitos Precisión={0}", shtValorTemporal.ToString)
        swFicheroSalida.WriteLine("Datos Instantáneos-Tipo Letra={0}", strTipoLetraTexto(Me.proDatosInstantaneosTipoLetra))
        clrColorDato = proDatosInstantaneosColorLibre
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("Datos Instantáneos-Color Libre={0}", intValorTemporal.ToString)

        'Leyenda
        swFicheroSalida.WriteLine("Leyenda-Activo={0}", CInt(proLeyendaActivo))
        swFicheroSalida.WriteLine("Leyenda-Posición={0}", CInt(proLeyendaPosicion))
        swFicheroSalida.WriteLine("Leyenda-Pintado={0}", CInt(proLeyendaPintado))
        swFicheroSalida.WriteLine("Leyenda-Tipo Letra={0}", strTipoLetraTexto(Me.proLeyendaTipoLetra))
        clrColorDato = proLeyendaColorMarco
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("Leyenda-Color Marco={0}", intValorTemporal.ToString)

        'Dinamicos
        swFicheroSalida.WriteLine("Dinámicos-Scroll Tipo={0}", CInt(proDinamicoScrollTipo))
        sngValorTemporal = proDinamicoContinuoDesplazamiento
        swFicheroSalida.WriteLine("Dinámicos-Continuo Desplazamiento={0}", sngValorTemporal.ToString)

        'Buffer
        swFicheroSalida.WriteLine("Buffer-Muestras Unidad={0}", proBufferMuestrasUnidad)
        swFicheroSalida.WriteLine("Buffer-Dinánico Rápido Total Muestras={0}", proBufferDimamicoRapidoTotalMuestras)

        'Cursor
        swFicheroSalida.WriteLine("Cursor-Tipo Letra={0}", strTipoLetraTexto(proCursorTipoLetra))
        shtValorTemporal = proCursorGrosor
        swFicheroSalida.WriteLine("Cursor-Grosor={0}", shtValorTemporal.ToString)
        swFicheroSalida.WriteLine("Cursor-Interrupciones Activo={0}", CInt(proCursorInterrupcionesActivo))
        shtValorTemporal = proCursorDigitosPrecision
        swFicheroSalida.WriteLine("Cursor-Dígitos Precisión={0}", shtValorTemporal.ToString)
        swFicheroSalida.WriteLine("Cursor-Activo={0}", CInt(proCursorActivo))
        clrColorDato = proCursorColor
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("Cursor-Color={0}", intValorTemporal.ToString)
        swFicheroSalida.WriteLine("Cursor-Tipo={0}", CInt(proCursorTipo))

        'Zoom
        swFicheroSalida.WriteLine("Zoom-Activo={0}", CInt(proZoomActivo))
        clrColorDato = proZoomColorMarco
        intValorTemporal = clrColorDato.ToArgb()
        swFicheroSalida.WriteLine("Zoom-Color Marco={0}", intValorTemporal.ToString)

        'Dibujo libre
        swFicheroSalida.WriteLine("Dibujo Libre-Activo={0}", CInt(proDibujoLibreActivo))
        swFicheroSalida.WriteLine("Dibujo Libre-Profundidad={0}", proDibujoLibreProfundidad)

        ' A blank line ends the general block before the axis sections begin.
        swFicheroSalida.WriteLine("")

        'Ejes X
        For shtContador = 0 To _clsEjesX.Length - 1
            ' Each axis writes its own section with the same page and graphic numbers plus its
            ' letter and zero-based index, which keeps X axis 0 apart from Y axis 0.
            _clsEjesX(shtContador).subGuarda(clsError, _
                                            swFicheroSalida, _
                                            shtNumeroPagina, _
                                            shtNumeroGrafico, _
                                            "X", _
                                            shtContador)
        Next

        'Ejes Y
        For shtContador = 0 To _clsEjesY.Length - 1
            _clsEjesY(shtContador).subGuarda(clsError, _
                                            swFicheroSalida, _
                                            shtNumeroPagina, _
                                            shtNumeroGrafico, _
                                            "Y", _
                                            shtContador)
        Next

        swFicheroSalida.WriteLine("")

        'Trazos
        For shtContador = 0 To _shtTrazosContador - 1
            ' Only the first _shtTrazosContador traces are saved, each tagged with its zero-based
            ' index; the blank line after the loop closes this graphic's block.
            _clsTrazo(shtContador).subGuarda(clsError, _
                                            swFicheroSalida, _
                                            shtNumeroPagina, _
                                            shtNumeroGrafico, _
                                            shtContador)
        Next

        swFicheroSalida.WriteLine("")


    End Sub

    ''' <summary>
    ''' Graba todas las propiedades del gráfico con sus trazos en el fichero elegido en el diálogo de grabación
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subGuardaComo(ByRef clsError As clsError)

        Dim swFicheroSalida As System.IO.StreamWriter
        Dim flGraba As New System.Windows.Forms.SaveFileDialog

        With flGraba
            .Title = "Guarda Como..."

            ' The filter offers only the graphic data-file extension.
            .Filter = String.Format("Fichero de Gráficos (*{0})|*{0}", CONST_FICHERO_DATOS_EXTENSION)

            .FilterIndex = 0
            .InitialDirectory = System.IO.Directory.GetCurrentDirectory
            .FileName = proTitulo

        End With

        ' Nothing is written if the dialog is cancelled.
        If flGraba.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' File.CreateText creates or replaces the chosen file and writes UTF-8, while the
            ' subGuarda overload that takes no writer writes UTF-16.
            swFicheroSalida = System.IO.File.CreateText(flGraba.FileName)
            subGuarda(clsError, _
                        swFicheroSalida, _
                        -1, _
                        -1)

            swFicheroSalida.Flush()
            swFicheroSalida.Close()
        End If

    End Sub


#End Region


End Class
