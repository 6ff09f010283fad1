Imports System
Imports System.Windows.Forms
Imports V15_LibClasesVB

''' <summary>
''' Results window for the statistics processes. The window is set up once, from the result type
''' passed to the constructor: title, display of both spreadsheet sheets, size and border. It holds
''' no result data of its own.
''' </summary>
Public Class frmResultadosEstadisticos

    'Implementa el form genérico para mostrar los los resultados de los diferentes procesos incluidos en 
    '3-Estadística.

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmResEst"
    Private Const CONST_ERR_1 As String = "frmResEst-Indefinido"

    ''' <summary>
    ''' Result type given to the constructor. It is set before the Select Case reads it and is kept
    ''' for the life of the window.
    ''' </summary>
    Dim _enuTipo As clsCalculosEstadisticos.enuResultadosEstadisticos

    ''' <summary>
    ''' clsError is passed by reference to the base constructor and then to the per-type setup. It
    ''' is not checked between them, so the setup runs even if the base constructor recorded an
    ''' error in it.
    ''' </summary>
    Public Sub New(ByVal enuTipo As clsCalculosEstadisticos.enuResultadosEstadisticos, ByVal strPlantilla As String, ByRef clsError As clsError)

        ' This class's InitializeComponent only creates the components container, and it runs
        ' after the per-type setup. So AxF1Book must already exist by the time MyBase.New returns,
        ' or every sheet setting below would fail.
        MyBase.New(strPlantilla, gstrDirectorioInicial & "\Plantillas", enuTipoLibroResultadosNeuronas.enuHistoria, True, clsError)

        'Invocación después de New
        subInvocacionDespuesConstructor(enuTipo, clsError)

        'Llamada necesaria para Windows Forms Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Sets the defaults shared by every result type, then applies the settings for the chosen
    ''' type. The window counter is increased once per window, whether or not the type matches a
    ''' case. For a type with no case, the title, sheets and size are left as they were, but the
    ''' counter still moves on.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal enuTipo As clsCalculosEstadisticos.enuResultadosEstadisticos, ByRef clsError As clsError)

        _enuTipo = enuTipo

        'Visibilidad de menúes de edición estandar
        mnuHerramientas.Visible = False

        'Tamaño y posición
        MaximizeBox = False
        ' Default is a fixed, non-maximizable window. Only the one- and two-factor designs switch
        ' back to a sizable, maximizable border further down.
        MinimizeBox = True
        FormBorderStyle = FormBorderStyle.FixedSingle
        StartPosition = FormStartPosition.CenterParent

        'Selección de las propiedades del form según el tipo
        Select Case _enuTipo

            ' Each title is the analysis name followed by the window counter with no space between
            ' them. The "00" format pads the counter to at least two digits: a counter of 3 gives
            ' "...03", and a counter of 123 gives "...123".
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuBasicos

                'Parámetros estadísticos básicos: datos y resultados
                Me.Text = "Parámetros Estadísticos Básicos" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                ' The Show* settings are made right after Sheet is chosen, so sheets 1 and 2 are
                ' set up separately. Every case ends with Sheet = 2 as the last sheet chosen, so
                ' swapping the two blocks would leave sheet 1 selected instead.
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                ' Sheet 1 always has a vertical scrollbar. It has a horizontal one only in the
                ' one- and two-factor designs.
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 320
                ' Sizes are in pixels and differ for each type. With the default fixed border, the
                ' user cannot enlarge the window, so content that does not fit can only be reached
                ' through the scrollbars turned on here.
                Me.Width = 415

            ' Sheet 2 keeps its vertical scrollbar here, as it does in the factorial designs. The
            ' other single-table types turn it off.
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuHistogramas

                'Histogramas: datos, resultados e histograma de barras
                Me.Text = "Histogramas" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 310
                Me.Width = 570

            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuRegresionLineal

                'Estudio de la regresión lineal simple
                Me.Text = "Regresión Lineal Simple" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 300
                Me.Width = 680

            ' This type uses the smallest height, 200, with the wide 680 width of the regression
            ' window.
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuCuantiles

                'Diagrama cuantil-cuantil
                Me.Text = "Diagrama Cuantil-Cuantil" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 200
                Me.Width = 680

                'Contraste de Grubbs
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuGrubbs

                ' The title starts right away with the counter appended, as in the other cases.
                ' The case comment sits above the Case line.
                Me.Text = "Contraste de Grubbs" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 280
                Me.Width = 415

                'Contraste sobre la media
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuContrasteMedia

                Me.Text = "Contraste sobre la media" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 280
                Me.Width = 435

                'Contraste sobre la diferencia de las medias
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuCompararMedias

                Me.Text = "Contraste sobre la diferencia de las medias" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 300
                Me.Width = 480

                'Contraste sobre el cociente de varianzas
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuComparaVarianzas

                Me.Text = "Contraste sobre el cociente de varianzas" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 300
                Me.Width = 480

                'DISEÑO UNIFACTORIAL: incluye datos, resultados y gráficos
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuUnifactorial

                Me.Text = "Diseño unifactorial" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                ' The two factorial designs are the only ones with both scrollbars on sheet 1,
                ' because their data and results can be wider than the window.
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 300
                Me.Width = 780
                ' These settings replace the fixed-window defaults set before the Select Case.
                ' MinimizeBox and StartPosition are written again with the same values they
                ' already had.
                MaximizeBox = True
                MinimizeBox = True
                FormBorderStyle = FormBorderStyle.Sizable
                StartPosition = FormStartPosition.CenterParent

                'DISEÑO BIFACTORIAL COMPLETO SIN RÉPLICAS
            Case clsCalculosEstadisticos.enuResultadosEstadisticos.enuBifactorialSinReplicas

                ' Same layout as the one-factor design except for height: 500 instead of 300, at
                ' the same 780 width.
                Me.Text = "Diseño bifactorial completo sin réplicas" & gintContadorVentana.ToString("00")

                'Primera hoja
                AxF1Book.Sheet = 1 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Segunda hoja
                AxF1Book.Sheet = 2 'Establece la hoja
                AxF1Book.ShowRowHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowColHeading = False 'Visibilidad de las cabeceras de columnas
                AxF1Book.ShowGridLines = False 'Visibilidad de las líneas de la hoja
                AxF1Book.ShowHScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOff 'Visibilidad de la scrollbar horizontal
                AxF1Book.ShowVScrollBar = TTF160.F1ShowOffOnAutoConstants.F1ShowOn 'Visibilidad de la scrollbar vertical

                'Tamaño y posición del formulario
                Me.Height = 500
                Me.Width = 780
                MaximizeBox = True
                MinimizeBox = True
                FormBorderStyle = FormBorderStyle.Sizable
                StartPosition = FormStartPosition.CenterParent

        End Select

        'Incremento el contador de ventanas
        gintContadorVentana = gintContadorVentana + 1

        'Foco en el f1book
        AxF1Book.Focus()

    End Sub

End Class
