' Manages a group of up to ten chart pages, each a clsGraficoPagina held in an array that grows
' one slot per added page, with _shtPaginaNumero counting the live pages. Repainting, image export
' and the menu, zoom and cursor switches go to every page in turn. Printing, preview, print setup
' and clipboard copy first show a frmPaginaGrupoImpresion dialog listing the pages, then push the
' chosen charts-per-printed-page value to every page and run the action on the page picked. Saving
' writes a [Datos Grupo] header to an INI-style text file named after the title, and each page
' then appends its own part; reading checks the version line and hands the same file to the pages.
' Pages must be added with subPaginaAnade before reading, because reading fills existing pages and
' creates none.
Option Strict On
Option Explicit On

Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibClasesVB.clsGrafico
Imports System.IO

Public Class clsGraficoPaginaGrupo

    ''' <summary>
    ''' Prefix for every message this class adds to clsError, followed by the method name, so logged
    ''' failures show where they came from.
    ''' </summary>
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGraPagGru"

    ''' <summary>
    ''' Upper limit on pages; subPaginaAnade silently ignores further requests once the count
    ''' reaches it.
    ''' </summary>
    Private Const CONST_NUMERO_MAXIMO_PAGINAS As Integer = 10
    ''' <summary>
    ''' Extension appended to the title to form the data file name; subGuardaComo and subLeeComo
    ''' also strip exactly this many characters from the chosen name to recover the title.
    ''' </summary>
    Private Const CONST_FICHERO_DATOS_EXTENSION As String = ".grupo"
    ''' <summary>
    ''' Written on save and compared character for character on read; any other value makes subLee
    ''' reject the whole file.
    ''' </summary>
    Private Const CONST_FICHERO_DATOS_VERSION As String = "Página Grupo Gráficos 3.0"

    Private _strTitulo As String
    Private _strDirectorio As String
    Private _clsImagenes As clsImagenes
    ''' <summary>
    ''' Page array, Nothing until the first page is added; after adding, its length equals the page
    ''' count, and after subPaginaBorra it keeps one trailing empty slot.
    ''' </summary>
    Private _clsGraficoPagina() As clsGraficoPagina
    ''' <summary>
    ''' Number of live pages and also the index the next added page takes; loops run from 0 to this
    ''' value minus one.
    ''' </summary>
    Private _shtPaginaNumero As Short
    ''' <summary>
    ''' Charts per printed page shared by the whole group, starting at 2; the print dialogs start
    ''' from it and copy the confirmed value to every page.
    ''' </summary>
    Private _shtNumeroGraficosPaginaImpresa As Short

    ''' <summary>
    ''' The clsError argument is not used here; no pages are created, so the array stays Nothing
    ''' until subPaginaAnade runs.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes, ByVal strTitulo As String, ByVal strDirectorio As String)
        MyBase.New()

        _clsImagenes = clsImagenes
        _strTitulo = strTitulo
        _strDirectorio = strDirectorio

        _shtPaginaNumero = 0

        _shtNumeroGraficosPaginaImpresa = 2
    End Sub

    Public Sub subPaginaAnade(ByRef clsError As clsError,
                              ByVal clsContenedor As Control,
                              ByVal enuDistribucionGraficos As clsGraficoPagina.enuDistribucionGraficos)
        ' At ten pages the call returns without logging anything, so callers cannot tell a refused
        ' page from an added one.
        If _shtPaginaNumero = CONST_NUMERO_MAXIMO_PAGINAS Then
            Exit Sub
        End If

        Try
            ' Growing the upper bound to the current count makes room for exactly one new element;
            ' with 2 pages the array becomes indices 0 to 2 and the new page lands at 2.
            ReDim Preserve _clsGraficoPagina(_shtPaginaNumero)

            ' Page titles use the zero-based index, so a group titled "Ensayo" gets
            ' "Ensayo-Página0", "Ensayo-Página1" and so on.
            _clsGraficoPagina(_shtPaginaNumero) = New clsGraficoPagina(clsError,
                                                                       _clsImagenes,
                                                                       _strTitulo & "-Página" & _shtPaginaNumero,
                                                                       _strDirectorio,
                                                                       clsContenedor,
                                                                       enuDistribucionGraficos)

            ' The count only advances after the page is built, so when construction throws, the
            ' next call reuses the same slot.
            _shtPaginaNumero += 1S
        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subAnadeGraficoPagina:" & exError.Message)

            ' Clears the slot prepared for the page that failed to build, leaving the count
            ' unchanged.
            _clsGraficoPagina(_shtPaginaNumero) = Nothing
        End Try
    End Sub

    Public Sub subPaginaBorraTodas(ByRef clsError As clsError)
        Try
            ' Each page clears its own charts before the reference is dropped, so page resources
            ' are released through the page rather than left behind.
            For i As Integer = 0 To _shtPaginaNumero - 1
                _clsGraficoPagina(i).subGraficoBorraTodos(clsError)
                _clsGraficoPagina(i) = Nothing
            Next

            _shtPaginaNumero = 0

            ' An upper bound of -1 gives an empty, non-Nothing array, so later Length checks and
            ' ReDim Preserve calls work on it.
            ReDim _clsGraficoPagina(-1)

        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subBorraTodosGraficosPaginas:" & exError.Message)

            ' Guards the cleanup against an array that was never created or a count already past
            ' its end.
            If Not IsNothing(_clsGraficoPagina) AndAlso _shtPaginaNumero < _clsGraficoPagina.Length Then
                _clsGraficoPagina(_shtPaginaNumero) = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes only the last page, asking it to clear its charts first; with no pages, index -1
    ''' throws and the catch only logs it, leaving the count at 0.
    ''' </summary>
    Public Sub subPaginaBorra(ByRef clsError As clsError)
        Try
            _clsGraficoPagina(_shtPaginaNumero - 1).subGraficoBorra(clsError)
            _clsGraficoPagina(_shtPaginaNumero - 1) = Nothing

            _shtPaginaNumero -= 1S

            ' Shrinking to the new count, not count minus one, leaves one empty slot; removing one
            ' of 3 pages leaves indices 0 to 2 with index 2 empty.
            ReDim Preserve _clsGraficoPagina(_shtPaginaNumero)
        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subPaginaBorra:" & exError.Message)

            If Not IsNothing(_clsGraficoPagina) AndAlso _shtPaginaNumero < _clsGraficoPagina.Length Then
                _clsGraficoPagina(_shtPaginaNumero) = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Repaints every page in index order; an exception in one page stops the remaining pages and
    ''' is logged once.
    ''' </summary>
    Public Sub subPintadoActualiza(ByRef clsError As clsError)
        Try
            Dim shtPagina As Short

            For shtPagina = 0 To _shtPaginaNumero - 1S
                _clsGraficoPagina(shtPagina).subPintadoActualiza(clsError)
            Next

        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subPintadoActualiza:" & exError.Message)
        End Try
    End Sub

    Public Sub subImprime(ByRef clsError As clsError)
        Dim frmPaginaGrupoImpresion As frmPaginaGrupoImpresion

        ' The dialog is seeded with the group's current charts-per-printed-page value, and every
        ' page is listed by index and title so the user can pick one.
        frmPaginaGrupoImpresion = New frmPaginaGrupoImpresion(_shtNumeroGraficosPaginaImpresa)

        frmPaginaGrupoImpresion.proTipo = frmPaginaGrupoImpresion.enuTipo.gImprimir

        For shtPagina As Short = 0 To proPaginasNumero - 1S

            frmPaginaGrupoImpresion.subAnadePagina(shtPagina, Me(shtPagina).proTitulo)
        Next

        frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa = _shtNumeroGraficosPaginaImpresa

        ' On OK, the group value is updated first and then copied to every page, so each page, not
        ' just the printed one, ends up with the same layout; the selected index is converted to
        ' Short for the default property.
        If frmPaginaGrupoImpresion.ShowDialog = Windows.Forms.DialogResult.OK Then
            proGraficosNumeroPaginaImpresa = frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa

            For shtPagina As Short = 0 To proPaginasNumero - 1S

                Me(shtPagina).proGraficosNumeroPaginaImpresa = proGraficosNumeroPaginaImpresa
            Next

            Me(CShort(frmPaginaGrupoImpresion.proPaginaSeleccionada)).subImprime(clsError)
        End If

        ' The dialog is disposed whether or not the user confirmed.
        frmPaginaGrupoImpresion.Dispose()
        frmPaginaGrupoImpresion = Nothing
    End Sub

    ''' <summary>
    ''' Same dialog flow as subImprime, with the dialog in "print as" mode and the selected page's
    ''' subImprimeComo called on OK.
    ''' </summary>
    Public Sub subImprimeComo(ByRef clsError As clsError)
        Dim frmPaginaGrupoImpresion As frmPaginaGrupoImpresion

        frmPaginaGrupoImpresion = New frmPaginaGrupoImpresion(_shtNumeroGraficosPaginaImpresa)

        frmPaginaGrupoImpresion.proTipo = frmPaginaGrupoImpresion.enuTipo.gImprimirComo

        For shtPagina As Short = 0 To proPaginasNumero - 1S

            frmPaginaGrupoImpresion.subAnadePagina(shtPagina, Me(shtPagina).proTitulo)
        Next

        frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa = _shtNumeroGraficosPaginaImpresa

        If frmPaginaGrupoImpresion.ShowDialog = Windows.Forms.DialogResult.OK Then
            proGraficosNumeroPaginaImpresa = frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa

            For shtPagina As Short = 0 To proPaginasNumero - 1S

                Me(shtPagina).proGraficosNumeroPaginaImpresa = proGraficosNumeroPaginaImpresa
            Next

            Me(CShort(frmPaginaGrupoImpresion.proPaginaSeleccionada)).subImprimeComo(clsError)
        End If

        frmPaginaGrupoImpresion.Dispose()
        frmPaginaGrupoImpresion = Nothing
    End Sub

    ''' <summary>
    ''' Same dialog flow as subImprime, in preview mode; on OK the selected page shows its own print
    ''' preview.
    ''' </summary>
    Public Sub subImprimeVistaPreliminar(ByRef clsError As clsError)
        Dim frmPaginaGrupoImpresion As frmPaginaGrupoImpresion

        frmPaginaGrupoImpresion = New frmPaginaGrupoImpresion(_shtNumeroGraficosPaginaImpresa)

        frmPaginaGrupoImpresion.proTipo = frmPaginaGrupoImpresion.enuTipo.gVistaPreliminar

        For shtPagina As Short = 0 To proPaginasNumero - 1S

            frmPaginaGrupoImpresion.subAnadePagina(shtPagina, Me(shtPagina).proTitulo)
        Next

        frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa = _shtNumeroGraficosPaginaImpresa

        If frmPaginaGrupoImpresion.ShowDialog = Windows.Forms.DialogResult.OK Then
            proGraficosNumeroPaginaImpresa = frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa

            For shtPagina As Short = 0 To proPaginasNumero - 1S

                Me(shtPagina).proGraficosNumeroPaginaImpresa = proGraficosNumeroPaginaImpresa
            Next

            Me(CShort(frmPaginaGrupoImpresion.proPaginaSeleccionada)).subImprimeVistaPreliminar(clsError)
        End If

        frmPaginaGrupoImpresion.Dispose()
        frmPaginaGrupoImpresion = Nothing
    End Sub

    ''' <summary>
    ''' Same dialog flow as subImprime, in print-properties mode; on OK the selected page opens its
    ''' own print settings.
    ''' </summary>
    Public Sub subImprimePropiedades(ByRef clsError As clsError)
        Dim frmPaginaGrupoImpresion As frmPaginaGrupoImpresion

        frmPaginaGrupoImpresion = New frmPaginaGrupoImpresion(_shtNumeroGraficosPaginaImpresa)

        frmPaginaGrupoImpresion.proTipo = frmPaginaGrupoImpresion.enuTipo.gPropiedades

        For shtPagina As Short = 0 To proPaginasNumero - 1S

            frmPaginaGrupoImpresion.subAnadePagina(shtPagina, Me(shtPagina).proTitulo)
        Next

        frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa = _shtNumeroGraficosPaginaImpresa

        If frmPaginaGrupoImpresion.ShowDialog = Windows.Forms.DialogResult.OK Then
            proGraficosNumeroPaginaImpresa = frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa

            For shtPagina As Short = 0 To proPaginasNumero - 1S

                Me(shtPagina).proGraficosNumeroPaginaImpresa = proGraficosNumeroPaginaImpresa
            Next

            Me(CShort(frmPaginaGrupoImpresion.proPaginaSeleccionada)).subImprimePropiedades(clsError)
        End If

        frmPaginaGrupoImpresion.Dispose()
        frmPaginaGrupoImpresion = Nothing
    End Sub

    ''' <summary>
    ''' Group settings dialog; on OK only the group's charts-per-printed-page value changes, and
    ''' pages receive it the next time a print dialog is confirmed.
    ''' </summary>
    Public Sub subPropiedades(ByRef clsError As clsError)
        Try
            Dim frmPaginaGrupoPropiedades As frmPaginaGrupoPropiedades

            frmPaginaGrupoPropiedades = New frmPaginaGrupoPropiedades(Me, _shtNumeroGraficosPaginaImpresa)

            If frmPaginaGrupoPropiedades.ShowDialog = Windows.Forms.DialogResult.OK Then
                _shtNumeroGraficosPaginaImpresa = frmPaginaGrupoPropiedades.proNumeroGraficoPagina
            End If

            frmPaginaGrupoPropiedades.Dispose()

        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subPropiedades:" & exError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one image per page, adding a space and the page index to the given name, so "informe"
    ''' yields "informe 0", "informe 1" and so on.
    ''' </summary>
    Public Sub subImagenGraba(ByRef clsError As clsError,
                              ByVal strFichero As String,
                              ByVal enuTipo As clsGrafico.enuImagenTipo)
        For shtPagina As Short = 0 To proPaginasNumero - 1S
            _clsGraficoPagina(shtPagina).subImagenGraba(clsError, strFichero & " " & shtPagina.ToString, enuTipo)
        Next
    End Sub

    ''' <summary>
    ''' Asks for a file name once per page; cancelling one prompt skips only that page, and the same
    ''' dialog object is reused for every page.
    ''' </summary>
    Public Sub subImagenGrabaComo(ByRef clsError As clsError)
        Dim clsDialogoGuardarComo As New SaveFileDialog
        Dim shtPagina As Short
        Dim strNombreArchivo As String

        With clsDialogoGuardarComo
            ' The filter order matters: entry N (1-based FilterIndex) is cast to enuImagenTipo as
            ' N-1, so BMP maps to 0 and WMF to 5.
            .Filter = "Imagen de mapa de bits (*.BMP)|*.BMP"
            .Filter &= "|Formato de intercambio de gráficos (*.GIF)|*.GIF"
            .Filter &= "|Formato de imagen JPEG (*.JPG)|*.JPG"
            .Filter &= "|Gráficos de red portátiles (*.PNG)|*.PNG"
            .Filter &= "|Formato de archivo de imágenes con etiquetas (*.TIF)|*.TIF"
            .Filter &= "|Formato de imagen de metarchivo de Windows (*.WMF)|*.WMF"
            .FilterIndex = 0
            .InitialDirectory = Directory.GetCurrentDirectory

            For shtPagina = 0 To proPaginasNumero - 1S

                .Title = "Guarda Como Pagina " & shtPagina.ToString & " ..."

                .FileName = _clsGraficoPagina(shtPagina).proTitulo

                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' Drops the last four characters, a dot plus a three-letter extension, e.g.
                    ' "C:\img\pag.PNG" becomes "C:\img\pag", and the page adds its own suffix for
                    ' the chosen type.
                    strNombreArchivo = .FileName.Substring(0, .FileName.Length - 4)

                    _clsGraficoPagina(shtPagina).subImagenGraba(clsError, strNombreArchivo, CType(.FilterIndex - 1, enuImagenTipo))
                End If
            Next

            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same dialog flow as subImprime, in clipboard mode; on OK the selected page copies its image
    ''' to the clipboard.
    ''' </summary>
    Public Sub subImagenCopiaPortaPapeles(ByRef clsError As clsError)
        Dim frmPaginaGrupoImpresion As frmPaginaGrupoImpresion

        frmPaginaGrupoImpresion = New frmPaginaGrupoImpresion(_shtNumeroGraficosPaginaImpresa)

        frmPaginaGrupoImpresion.proTipo = frmPaginaGrupoImpresion.enuTipo.gPortaPapeles

        For shtPagina As Short = 0 To proPaginasNumero - 1S

            frmPaginaGrupoImpresion.subAnadePagina(shtPagina, Me(shtPagina).proTitulo)
        Next

        frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa = _shtNumeroGraficosPaginaImpresa

        If frmPaginaGrupoImpresion.ShowDialog = Windows.Forms.DialogResult.OK Then
            proGraficosNumeroPaginaImpresa = frmPaginaGrupoImpresion.proNumeroGraficosPaginaImpresa

            For shtPagina As Short = 0 To proPaginasNumero - 1S

                Me(shtPagina).proGraficosNumeroPaginaImpresa = proGraficosNumeroPaginaImpresa
            Next

            Me(CShort(frmPaginaGrupoImpresion.proPaginaSeleccionada)).subImagenCopiaPortaPapeles(clsError)
        End If

        frmPaginaGrupoImpresion.Dispose()
        frmPaginaGrupoImpresion = Nothing
    End Sub

    Public Sub subGuarda(ByRef clsError As clsError)
        Dim swFicheroSalida As StreamWriter = Nothing

        Try
            ' The group directory is created on demand so the first save into a new folder does
            ' not fail.
            If Not Directory.Exists(_strDirectorio) Then

                Directory.CreateDirectory(_strDirectorio)
            End If

            ' The file name is directory, backslash, title and ".grupo"; False overwrites any
            ' existing file, and the text is written as UTF-16 (Encoding.Unicode).
            swFicheroSalida = New StreamWriter(String.Format("{0}\{1}{2}", _strDirectorio, _
                                                                           proTitulo, _
                                                                           CONST_FICHERO_DATOS_EXTENSION), False, System.Text.Encoding.Unicode)

            subGuarda(clsError, swFicheroSalida)

            swFicheroSalida.Flush()
            swFicheroSalida.Close()
        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subGuarda:" & exError.Message)
        Finally
            ' StreamWriter.Close can be called again after a successful close; this second call is
            ' what releases the file when writing throws.
            If Not IsNothing(swFicheroSalida) Then swFicheroSalida.Close()
        End Try
    End Sub

    Private Sub subGuarda(ByRef clsError As clsError,
                          ByRef swFicheroSalida As StreamWriter)
        ' The header section name matches the "Datos Grupo" section that subLee asks
        ' fntLeeParametroFicheroINI for, and the keys must match the ones read there.
        swFicheroSalida.WriteLine("[Datos Grupo]")
        swFicheroSalida.WriteLine("General-Versión={0}", CONST_FICHERO_DATOS_VERSION)
        swFicheroSalida.WriteLine("General-Título={0}", proTitulo)
        swFicheroSalida.WriteLine("General-Número Páginas={0}", proPaginasNumero)
        swFicheroSalida.WriteLine("General-Número Gráficos Página Impresa={0}", proGraficosNumeroPaginaImpresa)
        swFicheroSalida.WriteLine("")

        For shtPagina As Short = 0 To _shtPaginaNumero - 1S

            ' Each page writes its own part after the header and receives its index, which the
            ' reader later passes back to locate that page's data.
            _clsGraficoPagina(shtPagina).subGuarda(clsError, swFicheroSalida, shtPagina)
        Next
    End Sub

    ''' <summary>
    ''' The chosen path replaces both the directory and the title before saving, so later subGuarda
    ''' and subLee calls use the new location; e.g. "D:\datos\ensayo.grupo" gives directory
    ''' "D:\datos" and title "ensayo".
    ''' </summary>
    Public Sub subGuardaComo(ByRef clsError As clsError)
        Dim clsDialogoGuardaComo As New SaveFileDialog

        If Not Directory.Exists(_strDirectorio) Then Directory.CreateDirectory(_strDirectorio)

        With clsDialogoGuardaComo
            .Title = "Guarda Como..."
            .Filter = String.Format("Archivo Grupo Gráficos (*{0})|*{0}", CONST_FICHERO_DATOS_EXTENSION)
            .InitialDirectory = _strDirectorio
            .FileName = _strTitulo

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                _strDirectorio = .FileName.Substring(0, .FileName.LastIndexOf("\"))
                _strTitulo = .FileName.Substring(.FileName.LastIndexOf("\") + 1)
                ' Removes as many characters as ".grupo" has (six), which assumes the selected
                ' name ends with that extension.
                _strTitulo = _strTitulo.Substring(0, _strTitulo.Length - CONST_FICHERO_DATOS_EXTENSION.Length)

                subGuarda(clsError)
            End If

            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Reads from the file named by the current directory and title; a version mismatch logs a
    ''' message and leaves title, setting and pages untouched.
    ''' </summary>
    Public Sub subLee(ByRef clsError As clsError)
        Dim strFichero As String = String.Format("{0}\{1}{2}", _strDirectorio, proTitulo, CONST_FICHERO_DATOS_EXTENSION)
        Dim shtIndice As Short
        Dim shtPaginasFichero As Short
        Dim strSeccion As String

        Try
            strSeccion = String.Format("Datos Grupo")

            If fntLeeParametroFicheroINI(strSeccion, "General-Versión", strFichero) _
            <> CONST_FICHERO_DATOS_VERSION Then

                clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLee: " & "Versión no válida del archivo de datos")
            Else
                proTitulo = fntLeeParametroFicheroINI(strSeccion, "General-Título", strFichero)
                ' No pages are created here, so the count stays that of the existing pages. Only
                ' pages that exist both here and in the file read their settings.
                shtPaginasFichero = CType(fntLeeParametroFicheroINI(strSeccion, "General-Número Páginas", strFichero), Short)
                ' A non-numeric value in either count field makes the conversion throw, and the
                ' catch logs it without reading any page.
                proGraficosNumeroPaginaImpresa = CType(fntLeeParametroFicheroINI(strSeccion, "General-Número Gráficos Página Impresa", strFichero), Integer)

                ' Only pages present both here and in the file are read; with 4 pages in the file
                ' and 2 existing, indices 0 and 1 are read.
                For shtIndice = 0 To Math.Min(shtPaginasFichero, _shtPaginaNumero) - 1S

                    If Not IsNothing(_clsGraficoPagina(shtIndice)) Then

                        _clsGraficoPagina(shtIndice).subLee(clsError, strFichero, shtIndice)
                    End If
                Next
            End If

        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLee:" & exError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the other subLee but from an explicit path; the title stored in the file replaces
    ''' whatever title the caller had set.
    ''' </summary>
    Public Sub subLee(ByRef clsError As clsError, ByVal strFicheroDatos As String)
        Dim shtIndice As Short
        Dim shtPaginasFichero As Short
        Dim strSeccion As String

        Try
            strSeccion = String.Format("Datos Grupo")

            If fntLeeParametroFicheroINI(strSeccion, "General-Versión", strFicheroDatos) _
            <> CONST_FICHERO_DATOS_VERSION Then

                clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLee: " & "Versión no válida del archivo de datos")
            Else
                proTitulo = fntLeeParametroFicheroINI(strSeccion, "General-Título", strFicheroDatos)
                shtPaginasFichero = CType(fntLeeParametroFicheroINI(strSeccion, "General-Número Páginas", strFicheroDatos), Short)
                proGraficosNumeroPaginaImpresa = CType(fntLeeParametroFicheroINI(strSeccion, "General-Número Gráficos Página Impresa", strFicheroDatos), Integer)

                For shtIndice = 0 To Math.Min(shtPaginasFichero, _shtPaginaNumero) - 1S

                    If Not IsNothing(_clsGraficoPagina(shtIndice)) Then

                        _clsGraficoPagina(shtIndice).subLee(clsError, strFicheroDatos, shtIndice)
                    End If
                Next
            End If

        Catch exError As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " subLee:" & exError.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen path becomes the new directory and title before reading, so a later subGuarda
    ''' writes back to the same file unless the file's own title differs from its name.
    ''' </summary>
    Public Sub subLeeComo(ByRef clsError As clsError)
        Dim clsDialogoLeeComo As New OpenFileDialog

        With clsDialogoLeeComo
            .Title = "Lee Como..."
            .Filter = String.Format("Fichero de Grupo de Página de Gráficos (*{0})|*{0}", CONST_FICHERO_DATOS_EXTENSION)
            .FilterIndex = 0
            .InitialDirectory = Directory.GetCurrentDirectory
            .InitialDirectory = _strDirectorio
            .FileName = _strTitulo

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                _strDirectorio = .FileName.Substring(0, .FileName.LastIndexOf("\"))
                _strTitulo = .FileName.Substring(.FileName.LastIndexOf("\") + 1)
                _strTitulo = _strTitulo.Substring(0, _strTitulo.Length - CONST_FICHERO_DATOS_EXTENSION.Length)

                subLee(clsError, .FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens a modal data listing that receives the whole group; nothing is read back when it
    ''' closes.
    ''' </summary>
    Public Sub subListadoValoresGrafico()
        Dim frmPaginaGrupoDatos As frmPaginaGrupoDatos

        frmPaginaGrupoDatos = New frmPaginaGrupoDatos(Me)

        frmPaginaGrupoDatos.ShowDialog()
    End Sub

    Public Property proTitulo() As String
        Get
            Return _strTitulo
        End Get
        Set(ByVal Value As String)
            _strTitulo = Value
        End Set
    End Property

    ''' <summary>
    ''' Default property, which is what Me(n) calls in this class; it indexes the array directly, so
    ''' a number outside the array throws and the empty trailing slot returns Nothing.
    ''' </summary>
    Default Public Property proPagina(ByVal shtNumeroPagina As Short) As clsGraficoPagina
        Get
            Return _clsGraficoPagina(shtNumeroPagina)
        End Get

        Set(ByVal Value As clsGraficoPagina)
            _clsGraficoPagina(shtNumeroPagina) = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only to callers; only subPaginaAnade, subPaginaBorra and subPaginaBorraTodas change the
    ''' count.
    ''' </summary>
    Public ReadOnly Property proPaginasNumero() As Short
        Get
            Return _shtPaginaNumero
        End Get
    End Property

    ' Desactivar menú contextual
    Public WriteOnly Property proGraficosMenuContextualActivo() As Boolean
        Set(ByVal Value As Boolean)
            ' Writes the flag to every page; the group keeps no copy, so pages added later do not
            ' inherit it.
            For shtPagina As Short = 0 To proPaginasNumero - 1S
                _clsGraficoPagina(shtPagina).proGraficosMenuContextualActivo = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Same fan-out as the context-menu switch, for zooming; pages added later keep their own
    ''' default.
    ''' </summary>
    Public WriteOnly Property proGraficosZoomActivo() As Boolean
        Set(ByVal Value As Boolean)
            For shtPagina As Short = 0 To proPaginasNumero - 1S
                _clsGraficoPagina(shtPagina).proGraficosZoomActivo = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Same fan-out for chart cursors; pages added later are not affected.
    ''' </summary>
    Public WriteOnly Property proGraficosCursoresActivo() As Boolean
        Set(ByVal Value As Boolean)
            For shtPagina As Short = 0 To proPaginasNumero - 1S
                _clsGraficoPagina(shtPagina).proGraficosCursoresActivo = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Integer but stored as Short, so values above 32767 make the conversion throw
    ''' OverflowException.
    ''' </summary>
    Public Property proGraficosNumeroPaginaImpresa() As Integer
        Get
            Return _shtNumeroGraficosPaginaImpresa
        End Get
        Set(ByVal Value As Integer)
            _shtNumeroGraficosPaginaImpresa = CType(Value, Short)
        End Set
    End Property

End Class
