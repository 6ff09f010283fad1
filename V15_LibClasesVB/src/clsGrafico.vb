Partial Public Class clsGrafico

    '
    '****  Constantes . DECLARACIÓN 
    '
    '//-- General
    Private Const CONST_VERSION_COMPONENTE = "1.0"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGra"
    ''' <summary>
    ''' Declared as fields rather than Const because a VB Const holds only primitive types,
    ''' String and Date, and Cursor is a reference type.
    ''' </summary>
    Private CONST_CURSOR_DEFECTO As System.Windows.Forms.Cursor = System.Windows.Forms.Cursors.Default
    Private CONST_CURSOR_PROPIEDADES As System.Windows.Forms.Cursor = System.Windows.Forms.Cursors.PanNE
    Private CONST_CURSOR_ZOOM As System.Windows.Forms.Cursor = System.Windows.Forms.Cursors.Hand
    Private CONST_CURSOR_CURSOR As System.Windows.Forms.Cursor = System.Windows.Forms.Cursors.Cross

    '//-- General muestras de trazo en la leyend y datos instantáneos
    Private CONST_LEYENDA_TAMANO_MUESTRA_TRAZO As Integer = 50   ' Ancho en píxeles
    Private CONST_LEYENDA_NUMERO_MUESTRAS As Integer = 4

    '//-- Datos instantáneos
    Private Const CONST_FICHERO_DATOS_EXTENSION As String = ".grafico"
    Private Const CONST_FICHERO_DATOS_VERSION As String = "Gráficos 3.0"
    Private Const CONST_TITULO_TIPO_LETRA_DEFECTO As String = "Tahoma"
    Private Const CONST_TITULO_TIPO_LETRA_TAMANO_DEFECTO As Integer = 16
    Private Const CONST_CURSOR_TIPO_LETRA_DEFECTO As String = "Tahoma"
    Private Const CONST_CURSOR_TIPO_LETRA_TAMANO_DEFECTO As Integer = 8
    Private Const CONST_DATOS_INSTANTANEOS_TIPO_LETRA_DEFECTO As String = "Tahoma"
    Private Const CONST_DATOS_INSTANTANEOS_TIPO_LETRA_TAMANO_DEFECTO As Integer = 8

    '//-- Trazos
    Private Const CONST_TRAZOS_NUMERO_MAXIMO As Integer = 8
    Private Const CONST_TRAZOS_TAMANO_BLOQUE_DEFECTO As Integer = 5
    Private Const CONST_TRAZOS_NUMERO_MUESTRAS_DEFECTO As Integer = 1000

    '//-- Tipo Dinámico estático
    Private Const CONST_DINAMICO_ESTATICO_NEUTRO_NUMERO As Integer = 2
    Private Const CONST_DINAMICO_ESTATICO_NEUTRO_ID_TITULO As Integer = 0
    Private Const CONST_DINAMICO_ESTATICO_NEUTRO_ID_EJEN As Integer = 1
    Private Const CONST_DINAMICO_ESTATICO_EJEX_NUMERO As Integer = 1
    Private Const CONST_DINAMICO_ESTATICO_EJEX_ID_1 As Integer = 0
    Private Const CONST_DINAMICO_ESTATICO_EJEY_NUMERO As Integer = 1
    Private Const CONST_DINAMICO_ESTATICO_EJEY_ID_1 As Integer = 0

    '//-- Actograma
    Private Const CONST_ACTOGRAMA_NEUTRO_NUMERO As Integer = 2
    Private Const CONST_ACTOGRAMA_NEUTRO_ID_TITULO As Integer = 0
    Private Const CONST_ACTOGRAMA_NEUTRO_ID_EJEN As Integer = 1
    Private Const CONST_ACTOGRAMA_EJEX_NUMERO As Integer = 1
    Private Const CONST_ACTOGRAMA_EJEX_ID_1 As Integer = 0
    Private Const CONST_ACTOGRAMA_EJEY_NUMERO As Integer = 1
    Private Const CONST_ACTOGRAMA_EJEY_ID_1 As Integer = 0

    '
    '****  Variables de configuración de trabajo. DECLARACIÓN 
    '
    Private _blnInterrupcionesMenuContextual As Boolean
    Private _blnRegistroErrores As Boolean                      ' Fichero de log activado/desactivado

    '
    '****  Variables generales
    '
    Private _enuTipo As enuTipo          ' // Tipo de objeto clsGrafico creado
    Private _cntContenedor As System.Windows.Forms.Control      ' // Contenedor visual en el que se pinta, normalmente sería un Picture
    Private _clsImagenes As clsImagenes
    Private _gGraphics As System.Drawing.Graphics               '         // Contenedor visual en el que quedan los gráficos para su pintado
    Private WithEvents _imgSuperficieGrafico As System.Windows.Forms.PictureBox  ' // Superficie de pintado del gráfico
    Private _bmpSuperficieGrafico As System.Drawing.Bitmap      '//  Superficie para la creación de gráficos óptimos para PrintPicture, BitBlt y AlphaBlend
    Private _blnVisible As Boolean
    Private _blnPintadoGraficoDisponible As Boolean = False            ' // Representa que queda pintado el objeto clsGrafico o alguna imagen ya compuesta.
    Private _blnPintadoGraficoProcesoPintado As Boolean

    '//-- Zona de la superficie por donde se puede pintar
    Private _blnPintadoFraccionPosicion As Boolean              ' // Representa si el cálculo del área gráfico sobre la superficie es manual o automático
    Private _sngPintadoFraccionPosicionX As Single              ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, desde el extremo izquierdo
    Private _sngPintadoFraccionPosicionY As Single              ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, desde el extremo superior
    Private _sngPintadoFraccionAncho As Single                  ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, de su ancho
    Private _sngPintadoFraccionLargo As Single                  ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, de su largo

    '//- Zona de la superficie donde se pinchan los trazos. Los gráficos pueden pintar más allá de la zona de trazos
    Private _sngPintadoZonaTrazosPosicionX As Single              ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, desde el extremo izquierdo
    Private _sngPintadoZonaTrazosPosicionY As Single              ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, desde el extremo superior
    Private _sngPintadoZonaTrazosAncho As Single                           ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, de su ancho
    Private _sngPintadoZonaTrazosLargo As Single                           ' // Fracción que ocupa el área gráfica, sobre la superficie total de pintado, de su largo

    '//- Apariencia del grafico
    Private _blnPintadoZonaTrazosMarco As Boolean ' Activado/desactivado recuadro de marco
    Private _pPintadoZonaTrazosMarcoColor As System.Drawing.Pen                        ' Declaración de Color del marco del área de trazos
    Private _sbFondoColor As System.Drawing.SolidBrush  ' // Objeto utilizado para rellenar el fondo del área de trazos, idem al de su control 
    Private _cEjesFondoColor As System.Drawing.Color       ' // Guarda el Color de rellnado del fondo del gráfico		

    '//-- Apariencia tipo dinámica
    Private _enuDinamicoScrollTipo As enuScrollTipo                        ' // Define si se utiliza scroll por página o por desplazamiento continuo
    Private _sngDinamicoContinuoDesplazamiento As Single        ' // Define el % del desplazamiento cuando se está en la opción de scroll saltos, relativo a su amplitud

    '//-- Ejes 
    Private _clsEjesNeutros() As clsGraficoEje            ' // Conjunto de objetos clsGraficoEje utilizado para pintar los ejes de cada gráfico
    Private _clsEjesX() As clsGraficoEje                  ' // Conjunto de objetos clsGraficoEje de cada eje X utilizado para pintar los ejes de cada gráfico
    Private _clsEjesY() As clsGraficoEje                  ' // Conjunto de objetos clsGraficoEje de cada eje Y utilizado para pintar los ejes de cada gráfico
    Private _shtEjesXGridId As Short                             ' // Id del eje X que marca el Grid completo
    Private _shtEjesYGridId As Short                             ' // Id del eje Y que marca el Grid completo
    Private _shtEjesXZoomId As Short                             ' // Id del eje X que marca el Zoom
    Private _shtEjesYZoomId As Short                             ' // Id del eje Y que marca el Zoom
    Private _shtEjesXCursorId As Short
    Private _shtEjesYCursorId As Short

    '//-- Trazo 
    Private _clsTrazo() As clsGraficoTrazo                ' // Trazos gráficos a pintar 
    Private _shtTrazosContador As Short                         ' // Número de trazos acumulados

    '//-- Zoom
    Private _blnZoomActivo As Boolean = False                        ' // Indica si el zoom está activado o no
    Private _blnZoomAproximacionFijoPuntoInicial As Boolean      ' // Booleana que representa el tipo aproximación: fija el punto inicial o el final
    '//-- Zoom - Dynamic binding de la región visible del zoom
    Private _intZoomAproximacionPunto1EjeX As Integer   ' // Punto 1 Coordenada X en milisegundos de la aproximación del Zoom
    Private _intZoomAproximacionPunto1EjeY As Integer   ' // Punto 1 Coordenada Y en milivoltios de la aproximación del Zoom
    Private _intZoomAproximacionPunto2EjeX As Integer   ' // Punto 2 Coordenada X en milisegundos de la aproximación del Zoom
    Private _intZoomAproximacionPunto2EjeY As Integer   ' // Punto 2 Coordenada Y en milivoltios de la aproximación del Zoom
    '//-- Zoom - Colección de niveles de zoom con su posición y tamaño actuales
    Private _udtZoomAproximacionNiveles() As udtZoomAproximacionNivel                ' // Define los valores de cada nivel de zoom
    ''' <summary>
    ''' Starts at 0, before any zoom level has been recorded.
    ''' </summary>
    Private _shtZoomAproximacionNivelesNumero As Short = 0   ' // Define el nivel de zoom en que está
    '//-- Zoom - Apariencia del marco en el que se pintará
    Private _pZoomColorMarco As System.Drawing.Pen                       ' // Declaración de Color del marco de marcado del zoom
    Private _gpZoomMarco As System.Drawing.Drawing2D.GraphicsPath

    '//---  Datos instantáneos
    '//---- Datos de funcionamiento
    Private _blnDatosInstantaneosActivo As Boolean              ' // Valor lógico que representa el estado de activación de la leyenda
    Private _blnDatosInstantaneosColoresTrazo As Boolean        ' // Valor lógico que representa el color del marco y el trazo entre los colores del trazo.
    Private _enuDatosInstantaneosPosicion As enuDatosInstantaneosPosicion       ' // Número de la posición relativa del objeto en el contenedor visual
    Private _enuDatosInstantaneosPintado As enuDatosInstantaneosPintado         ' // Número del tipo de pintado de la leyenda. Véase tipos
    Private _shtDatosInstantaneosDigitosPrecision As Short      ' // Número de dígitos con los que se mostrarán los resultados
    '//---- Aparienca
    Private _fDatosInstantaneosTipoLetra As System.Drawing.Font                  ' // Objeto de fuente usada en el pintado interior
    Private _pDatosInstantaneosColorLibre As System.Drawing.Pen          ' // Color de marco usado en muestras de los trazo
    '//-- Información sobre el área que ocupará la leyenda
    Private _sngDatosInstantaneosLargoMaximo As Single          ' // Largo total ocupado de las leyendas en milímetros
    Private _sngDatosInstantaneosAnchoMaximo As Single          ' // Ancho máximo alcanzado de las leyendas en milímetros

    '//---  Leyenda
    '//---- Datos de funcionamiento
    Private _blnLeyendaActivo As Boolean = True                 ' // Valor lógico que representa el estado de activación de la leyenda
    Private _enuLeyendaPosicion As enuDatosInstantaneosPosicion ' // Número de la posición relativa del objeto en el contenedor visual
    Private _enuLeyendaPintado As enuDatosInstantaneosPintado   ' // Número del tipo de pintado de la leyenda. Véase tipos
    '//---- Aparienca
    Private _fLeyendaTipoLetra As System.Drawing.Font                    ' // Objeto de fuente usada en el pintado interior
    Private _pLeyendaColorMarco As System.Drawing.Pen                    ' // Color de marco usado en muestras de los trazo
    '//-- Información sobre el área que ocupará la leyenda
    Private _sngLeyendaLargoMaximo As Single                    ' // Largo total ocupado de las leyendas en milímetros
    Private _sngLeyendaAnchoMaximo As Single                    ' // Ancho máximo alcanzado de las leyendas en milímetros

    '//---- Cursor - Datos de funcionamiento
    Private _blnCursorInterrupcionesActivo As Boolean           ' // Indica si el cursor tiene activadas las interrupciones por huecos
    '
    '//---- Cursor - Aparienca
    Private _shtCursorGrosor As Short                           ' // Número de puntos de grosor de línea del dibujo del cursor
    Private _fCursorTipoLetra As System.Drawing.Font            ' // Objeto de fuente usada en el pintado del cursor
    Private _shtCursorDigitosPrecision As Short                 ' // Número de dígitos con los que se mostrarán los resultados del cursor
    '
    '//---- Cursor - Datos compartidos
    Private _blnCursorActivo As Boolean                         ' // Activación del cursor de lectura de datos
    Private _enuCursorTipo As enuCursoresPintado               ' // Tipo de pintado del grid
    Private _pCursorPintaColor As System.Drawing.Pen                      ' // Colores de pintado del grid y de las lecturas
    Private _blnCursorDatos As Boolean                          ' // Indica si los datos del cursor están en condiciones de ser pintados
    Private _sngCursorX As Single                               ' // Valor del cursor en coordenadas gráfica X
    Private _dtmCursorX As Date                                 ' // Valor del cursor en coordenadas gráfica X en tipo Date
    Private _sngCursorY As Single                               ' // Valor del cursor en coordenadas gráfica Y
    Private _dtmCursorY As Date                                 ' // Valor del cursor en coordenadas gráfica X en tipo Date
    Private _strCursorValorX As String                          ' // Cursor 1. Información posicional del cursor en cada eje en etiquetado en milisegundos
    Private _strCursorValorY As String                          ' // Cursor 1. Información posicional del cursor en cada eje en etiquetado en milivoltios
    Private _intCursorPixelX As Integer                         ' // Coordenada en XDC al pintado del Fecha en el cursor
    Private _intCursorPixelY As Integer

    '
    '//-- Propiedades que dan funcionalidades de imprimir y copiar 
    ' Drawing.Printing.PrintDocument se usa para Impresión que genera un contexto de dispositivo alternativo para crear el gráfico
    Private WithEvents _pdImprimeDocumento As New System.Drawing.Printing.PrintDocument
    Private _objImprimePropiedadesPagina As System.Drawing.Printing.PageSettings            ' Almacén de propiedades de página que se usa en la impresión y ajusta las optimizaciones de los gráficos
    '
    '//-- Eventos generados
    Public Event evtCursoresModificados As evtCursoresModificadosEventHandler             ' Notificación cambios
    Public Event evtActividadMenuContextual As evtActividadMenuContextualEventHandler

    '
    '//-- Menu contextual
    '  //-- Configuración del menú contextual 
    Private _blnMenuContextualActivo As Boolean                 ' Estado de activación de menu cuando se pulsa el botón derecho del ratón
    Friend WithEvents _mnuMenuContextual As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _mnuContVistaPreliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuContImprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuContGuion01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mnuContPropiedades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuContGuion02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mnuContListadoDatos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuContGuion03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _mnuContGuardarImagen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mnuContCopiarImagen As System.Windows.Forms.ToolStripMenuItem

    '
    '//-- Dibujo libre
    Private _shtDibujoLibreProfundidad As Short                ' Profundidad del vector
    Private _blnDibujoLibreActivo As Boolean                    ' Estado de activación o no
    Private _pDibujoLibre() As System.Drawing.Pen               ' Colores de pintado de cada una de las profunidades
    Private _gpDibujoLibre() As System.Drawing.Drawing2D.GraphicsPath  ' Vector de caminos de pintado

    '
    '//-- Buffer de trazos
    Private _intDimamicoRapidoTotalMuestras As Integer

    ''' <summary>
    ''' The fraction parameters come in the order X, Y, Largo, Ancho, while the fields list
    ''' Ancho before Largo; positional callers that swap the last two swap width and length.
    ''' blnManual defaults to True, which keeps the fractions exactly as passed.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes, ByRef cntContenedor As System.Windows.Forms.Control, enuTipo As enuTipo, sngFraccionPosicionX As Single, sngFraccionPosicionY As Single, sngFraccionLargo As Single, sngFraccionAncho As Single, Optional blnManual As Boolean = True)
        _enuTipo = enuTipo
        _clsImagenes = clsImagenes
        _objImprimePropiedadesPagina = New System.Drawing.Printing.PageSettings
        _cntContenedor = cntContenedor

        '//-- Apariencia del área de trazos
        _blnPintadoZonaTrazosMarco = False
        ' Pens.Black is a shared stock pen; setting its properties or disposing it throws
        ' ArgumentException, so a different frame colour needs a new Pen assigned to this
        ' field.
        _pPintadoZonaTrazosMarcoColor = System.Drawing.Pens.Black
        proFondoColor = System.Drawing.Color.White

        '//-- Zona de la superficie por donde se puede pintar
        _blnPintadoFraccionPosicion = blnManual
        _sngPintadoFraccionPosicionX = sngFraccionPosicionX
        _sngPintadoFraccionPosicionY = sngFraccionPosicionY
        _sngPintadoFraccionAncho = sngFraccionAncho
        _sngPintadoFraccionLargo = sngFraccionLargo

        _shtTrazosContador = 0
        _blnVisible = True

        ' Runs before the PictureBox and the context menu below are created, so at this point
        ' _imgSuperficieGrafico and every _mnuCont item are still Nothing; work moved into
        ' this call that needs them would fail.
        subComposicionIncio(clsError)

        '//-- Superficie de pintado
        _imgSuperficieGrafico = New System.Windows.Forms.PictureBox
        _imgSuperficieGrafico.BorderStyle = System.Windows.Forms.BorderStyle.None
        _imgSuperficieGrafico.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        _imgSuperficieGrafico.Dock = System.Windows.Forms.DockStyle.None
        ' cntContenedor must not be Nothing or this line throws; from here the container's
        ' Controls collection holds the surface. With Dock None and SizeMode Normal nothing
        ' here sizes or places the PictureBox, and an image larger than it is clipped from the
        ' top-left corner.
        _cntContenedor.Controls.Add(_imgSuperficieGrafico)

        '//-- Menu contextual
        _mnuMenuContextual = New System.Windows.Forms.ContextMenuStrip
        ' clsImagenes must not be Nothing. The ImageIndex values below (27, 4, 3, 20) are
        ' positions in this list, so reordering the list changes or loses the menu icons;
        ' Listado Datos and Guardar imagen get no icon.
        _mnuMenuContextual.ImageList = _clsImagenes.proListaImagenes16
        _mnuContVistaPreliminar = New System.Windows.Forms.ToolStripMenuItem
        _mnuContImprimir = New System.Windows.Forms.ToolStripMenuItem
        _mnuContGuion01 = New System.Windows.Forms.ToolStripSeparator
        _mnuContPropiedades = New System.Windows.Forms.ToolStripMenuItem
        _mnuContGuion02 = New System.Windows.Forms.ToolStripSeparator
        _mnuContListadoDatos = New System.Windows.Forms.ToolStripMenuItem
        _mnuContGuion03 = New System.Windows.Forms.ToolStripSeparator
        _mnuContGuardarImagen = New System.Windows.Forms.ToolStripMenuItem
        _mnuContCopiarImagen = New System.Windows.Forms.ToolStripMenuItem
        ' The array order is the on-screen order; the separators split printing, properties,
        ' data listing and image export into groups.
        _mnuMenuContextual.Items.AddRange(New System.Windows.Forms.ToolStripItem() {_mnuContVistaPreliminar, _mnuContImprimir, _mnuContGuion01, _mnuContPropiedades, _mnuContGuion02, _mnuContListadoDatos, _mnuContGuion03, _mnuContGuardarImagen, _mnuContCopiarImagen})
        ' The ampersand marks the next letter as the keyboard access key, so V, I, P, L, C and
        ' G should stay distinct within the menu.
        _mnuContVistaPreliminar.Text = "&Vista Preliminar"
        _mnuContVistaPreliminar.ImageIndex = 27
        _mnuContImprimir.Text = "&Imprimir"
        _mnuContImprimir.ImageIndex = 4
        _mnuContPropiedades.Text = "&Propiedades"
        _mnuContPropiedades.ImageIndex = 3
        _mnuContListadoDatos.Text = "&Listado Datos"
        _mnuContCopiarImagen.Text = "&Copiar Imagen"
        _mnuContCopiarImagen.ImageIndex = 20
        _mnuContGuardarImagen.Text = "&Guardar imagen como..."
        ' The menu is attached to the drawing surface, not to the container, so only a
        ' right-click on the PictureBox opens it; _blnMenuContextualActivo starts True to
        ' match.
        _imgSuperficieGrafico.ContextMenuStrip = _mnuMenuContextual
        _blnMenuContextualActivo = True

        '//-- Buffer de trazos
        Select Case proTipo
            Case enuTipo.gDinamicoRapido
                proBufferDimamicoRapidoTotalMuestras = 5000
        End Select

        '//-- Apariencia tipo dinámica
        proDinamicoScrollTipo = enuScrollTipo.gSaltos
        proDinamicoContinuoDesplazamiento = 1

        '//-- Cursor
        proCursorInterrupcionesActivo = False
        ' Font(String, Single, FontStyle) measures the size in points, so the default 8 means
        ' 8 pt bold at any screen resolution. The font object is created by this class.
        proCursorTipoLetra = New System.Drawing.Font(CONST_CURSOR_TIPO_LETRA_DEFECTO, CONST_CURSOR_TIPO_LETRA_TAMANO_DEFECTO, System.Drawing.FontStyle.Bold)
        proCursorDigitosPrecision = 2
        proCursorActivo = False
        proCursorTipo = enuCursoresPintado.gGridOff
        proCursorColor = System.Drawing.Color.DarkBlue
        proCursorGrosor = 1

        '//-- Datos instantáneos
        proDatosInstantaneosActivo = False
        proDatosInstantaneosPosicion = enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha
        proDatosInstantaneosPintado = enuDatosInstantaneosPintado.gVertical
        proDatosInstantaneosDigitosPrecision = 2
        proDatosInstantaneosTipoLetra = New System.Drawing.Font(CONST_DATOS_INSTANTANEOS_TIPO_LETRA_DEFECTO, CONST_DATOS_INSTANTANEOS_TIPO_LETRA_TAMANO_DEFECTO, System.Drawing.FontStyle.Bold)
        proDatosInstantaneosColoresTrazo = True
        ' Reads proMarcoColor after subComposicionIncio and before anything else in this
        ' constructor sets it, so a frame colour meant for the instant data and the legend at
        ' creation must already be in place by this line.
        proDatosInstantaneosColorLibre = proMarcoColor

        '//-- Leyenda
        proLeyendaActivo = False
        proLeyendaPosicion = enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha
        proLeyendaPintado = enuDatosInstantaneosPintado.gVertical
        ' Written as literals instead of the Tahoma/8 constants used for the cursor and
        ' instant data fonts, so editing those constants does not change the legend font.
        proLeyendaTipoLetra = New System.Drawing.Font("Tahoma", 8, System.Drawing.FontStyle.Bold)
        ' Same ordering rule as the instant data colour: proMarcoColor is read here, not
        ' later.
        proLeyendaColorMarco = proMarcoColor

        '//-- Zoom
        proZoomColorMarco = System.Drawing.Color.Red

        '//-- Dibujo libre
        proDibujoLibreActivo = False
    End Sub
End Class
