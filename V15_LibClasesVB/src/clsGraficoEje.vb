' Models one chart axis: it holds the scale settings, measures and paints the axis band with its
' title, ticks and labels, paints grid lines across the plot area, and converts between axis
' values and pixel positions in both directions. The expected order is subCalculaDimensiones to
' measure the title and labels, then subPinta, which stores the tick spacings and band size that
' the grid routines and the proEscalaDistanciaEntreMuescas properties read back.
' blnValorValorPixel and subValorPixelValor map values with the same bounds and, for actograms,
' the same day-row height. Settings travel through a properties dialog in subPropiedades and
' through an INI-style text section written by subGuarda and read by subLee. Property setters keep
' the numeric step and the date end in step with the bounds and the unit count. Routines that
' catch an exception add a message to the clsError passed in instead of raising.
Option Explicit On

Imports System.Drawing
Imports System.IO

''' <summary>
''' Each colour setter builds a new brush or pen instead of changing the existing one. The grid
''' routines, by contrast, change the DashStyle and DashPattern of the two grid pens in place while
''' drawing, so those pens keep whatever style was used last.
''' </summary>
Public Class clsGraficoEje
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    ''' <summary>
    ''' Written ahead of the routine descriptor and the exception message in every text this class
    ''' adds to clsError, so each logged line reads as class tag, a space, the routine name and the
    ''' message.
    ''' </summary>
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGraEje"

    ''' <summary>
    ''' Fixed width of the neutral vertical band: subCalculaDimensiones uses it as the band width,
    ''' and subPintaEjeVerticalNeutro adds half the width of the last measured label to it.
    ''' </summary>
    Private Const CONST_VERTICAL_NEUTRO_LARGO As Single = 5.0

    ''' <summary>
    ''' Default fonts used only by the constructor; loaded files and the dialog replace them through
    ''' proTituloTipoLetra and proEscalaTipoLetra.
    ''' </summary>
    Private Const CONST_TITULO_TIPO_LETRA_DEFECTO As String = "Tahoma"
    Private Const CONST_TITULO_TAMANO_LETRA_DEFECTO As Integer = 10
    Private Const CONST_ESCALA_TIPO_LETRA_DEFECTO As String = "Tahoma"
    Private Const CONST_ESCALA_TAMANO_LETRA_DEFECTO As Integer = 10

    ''' <summary>
    ''' Tick geometry in pixels: a major tick reaches 5 to each side of the axis line and a minor
    ''' one 3, so on the horizontal axes a major tick is 10 long and a minor one 6. On the vertical
    ''' axes the minor tick is inset by 5 minus (3 minus 1), which also gives 3 each side. The major
    ''' width doubles as the pen width of both grid pens.
    ''' </summary>
    Private Const CONST_ESCALA_ANCHO_MARCA_GRANDE As Integer = 1 'Procesador
    Private Const CONST_ESCALA_TAMANO_MARCA_GRANDE As Integer = 5 'Procesador
    Private Const CONST_ESCALA_ANCHO_MARCA_PEQUENA As Integer = 1 'Procesador
    Private Const CONST_ESCALA_TAMANO_MARCA_PEQUENA As Integer = 3 'Procesador

    ''' <summary>
    ''' Dash and gap length of dashed major grid lines, so the pattern is 5 drawn and 5 blank; the
    ''' same 5 sets the solid stub at the start of each dashed line and the half-length of the cross
    ''' marks drawn on it.
    ''' </summary>
    Private Const CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE As Integer = 5 'Procesador
    Private Const CONST_GRID_LINEA_DISCONTINUA_DIVISION_PEQUENA As Integer = 2 'Procesador

    ''' <summary>
    ''' Brush that fills the axis band before anything is drawn on it; proColorFondoSolidBrush hands
    ''' out this same object.
    ''' </summary>
    Private _sbColorFondo As SolidBrush
    ''' <summary>
    ''' Selects the painting routine in subPinta, the size rule in subCalculaDimensiones and the
    ''' mapping used by blnValorValorPixel and subValorPixelValor.
    ''' </summary>
    Private _enuTipo As enuTipo
    ''' <summary>
    ''' Band size along X. subCalculaDimensiones stores Single.MaxValue for horizontal and title
    ''' axes, and most paint routines then overwrite it with the size they actually used; for the
    ''' neutral axis proLargo may also set it.
    ''' </summary>
    Private _sngLargo As Single
    ''' <summary>
    ''' Band size along Y, handled the same way: Single.MaxValue for vertical kinds after measuring,
    ''' then the painted height once a vertical paint routine has run.
    ''' </summary>
    Private _sngAncho As Single
    Private _blnVisible As Boolean

    ''' <summary>
    ''' Among the drawing and mapping code, only the vertical actogram label and pixel routines read
    ''' this flag; it decides whether the first day sits in the top or the bottom row.
    ''' </summary>
    Private _blnUnidadesOrdenInverso As Boolean
    Private _blnUnidadesVisible As Boolean
    ''' <summary>
    ''' Numeric start of the scale; together with _sngUnidadesUnidadFinal and _shtUnidadesNumero it
    ''' fixes _sngUnidadesIncrementoUnidad through the property setters.
    ''' </summary>
    Private _sngUnidadesUnidadInicial As Single
    ''' <summary>
    ''' Date start of the scale; the setters keep _dtmUnidadesUnidadFinal at this date plus
    ''' _shtUnidadesNumero times _sngUnidadesIncrementoUnidadFecha intervals of
    ''' _enuUnidadesIncrementoFechaIntervalo.
    ''' </summary>
    Private _dtmUnidadesUnidadInicial As Date
    Private _sngUnidadesUnidadFinal As Single
    Private _dtmUnidadesUnidadFinal As Date
    ''' <summary>
    ''' Numeric step per major tick, equal to (end minus start) divided by the unit count; 0 to 100
    ''' with 5 units gives 20. The actogram and double-plot X painters overwrite it directly with 4.
    ''' </summary>
    Private _sngUnidadesIncrementoUnidad As Single
    ''' <summary>
    ''' Number of date intervals per major tick; with the interval kind it drives date labels, the
    ''' date end and the day-row height of the vertical actogram.
    ''' </summary>
    Private _sngUnidadesIncrementoUnidadFecha As Single
    Private _enuUnidadesIncrementoFechaIntervalo As DateInterval
    ''' <summary>
    ''' Decimal places for numeric labels, used both for Math.Round and for the F format string;
    ''' subAjuste raises it until the step becomes visible.
    ''' </summary>
    Private _shtUnidadesNumeroDigitosPrecision As Short
    ''' <summary>
    ''' Number of major divisions; painting draws this many plus one major ticks, because the tick
    ''' loops run from 0 to this value inclusive.
    ''' </summary>
    Private _shtUnidadesNumero As Short
    ''' <summary>
    ''' Number of minor divisions per major one; painting draws this value minus one minor ticks
    ''' between two majors.
    ''' </summary>
    Private _shtUnidadesNumeroMarcasEntreUnidades As Short
    ''' <summary>
    ''' Height in pixels of one day row on the vertical actogram, recomputed by blnValorValorPixel
    ''' on each call for that kind and read through
    ''' proUnidadesActogramaDoublePlotEjeYDistanciaEntreDias.
    ''' </summary>
    Private _sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias As Single


    Private _strTitulo As String
    Private _fTituloTipoLetra As Font
    ''' <summary>
    ''' Measured size of the title; its height is the thickness of the title strip on every axis
    ''' kind, and its width is used to centre the title along the band.
    ''' </summary>
    Private _sfTituloTamano As SizeF
    Private _sbTituloColor As SolidBrush

    Private _enuEscalaTipo As enuEscalaTipo
    Private _fEscalaTipoLetra As Font
    ''' <summary>
    ''' Measured size of the label that sizes the scale strip: its height on horizontal axes and its
    ''' width on vertical ones.
    ''' </summary>
    Private _sfEscalaTamano As SizeF
    ''' <summary>
    ''' Measured sizes of the first and last labels, exposed through proEscalaTamanoPrimeraUnidad
    ''' and proEscalaTamanoUltimaUnidad; the neutral axis widens itself by half the last width.
    ''' </summary>
    Private _sfEscalaTamanoPrimeraUnidad As SizeF
    Private _sfEscalaTamanoUltimaUnidad As SizeF
    Private _sbEscalaColor As SolidBrush
    ''' <summary>
    ''' Pen for the axis line and all ticks, rebuilt together with the brush by proEscalaColor.
    ''' </summary>
    Private _pEscalaColor As Pen
    Private _sbEscalaColorTexto As SolidBrush
    ''' <summary>
    ''' Pixel spacing of major and minor ticks, written by each paint routine except the title and
    ''' neutral ones. The grid routines read them, so a grid painted before the axis uses 0 on a new
    ''' object or the spacing of an earlier paint.
    ''' </summary>
    Private _sngEscalaDistanciaEntreMuescas As Single
    Private _sngEscalaDistanciaEntreMuescasPequenas As Single
    ''' <summary>
    ''' Horizontal label shift: zero keeps each label centred on its tick, any other value moves
    ''' labels right by the tick spacing divided by this value.
    ''' </summary>
    Private _sngEscalaFraccionDesplazamientoVisualizacion As Single

    ''' <summary>
    ''' Major grid: shown flag, solid or dashed style, and the pen whose dash style the grid
    ''' routines change in place.
    ''' </summary>
    Private _blnGridUnidades As Boolean
    Private _enuGridUnidadesTipo As enuGridTipo
    Private _pGridUnidadesColor As Pen

    ''' <summary>
    ''' Minor grid, handled like the major grid but drawn at every minor division.
    ''' </summary>
    Private _blnGridEntreUnidades As Boolean
    Private _enuGridEntreUnidadesTipo As enuGridTipo
    Private _pGridEntreUnidadesColor As Pen

    ''' <summary>
    ''' Written as its integer under the Grid ...-Tipo keys and converted back by subLee, so the
    ''' numbering is part of the saved file format.
    ''' </summary>
    Public Enum enuGridTipo As Integer
        gLineaDiscontinua = 0
        gLineaContinua = 1
    End Enum

    ''' <summary>
    ''' Axis kinds. The integer is written under General-Tipo by subGuarda and converted back by
    ''' subLee, so renumbering would change how existing files load.
    ''' </summary>
    Public Enum enuTipo As Integer
        gTitulo = 0
        gVertical = 1
        gVerticalActograma = 2
        gHorizontal = 3
        gHorizontalActograma = 4
        gHorizontalDoublePlot = 5
        gVerticalNeutro = 6
    End Enum

    ''' <summary>
    ''' Label formats. The two date kinds also switch label text and both pixel mappings to the date
    ''' bounds; the integer is saved under Escala-Tipo, so the numbering is part of the file format.
    ''' </summary>
    Public Enum enuEscalaTipo As Integer
        gSegundos = 0
        gMinutos = 1
        gHoras = 2
        dDias = 3
        gUnidades = 4
        gFechaLarga = 5
        gFechaCorta = 6
    End Enum
    ''' <summary>
    ''' Sets every property to a default through its setter, so brushes, pens and derived values are
    ''' built the same way as when a user changes them. The order matters because several setters
    ''' recompute values from fields set earlier.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError)
        '_____________________________________________________________________
        'PROPOSITO: Iniciar las propiedades no constantes del formulario
        '           Es necesaria una llamada para crearlo
        'ENTRADAS:
        'SALIDAS:
        '_____________________________________________________________________

        Me.proColorFondo = Color.LightGray
        ' Set before the title: choosing gVerticalNeutro overwrites the title, so the title has to
        ' be assigned afterwards to keep it.
        Me.proTipo = enuTipo.gHorizontal
        Me.proVisible = True

        Me.proUnidadesOrdenInverso = False
        Me.proUnidadesVisible = True
        ' _shtUnidadesNumero is still 0 here, so these two setters divide by zero: Single
        ' arithmetic gives NaN for the start (0 / 0) and Infinity after the end (5 / 0) without
        ' raising. The step only becomes 1 when proUnidadesNumero is set to 5 below.
        Me.proUnidadesUnidadInicial = 0
        Me.proUnidadesUnidadFinal = 5
        ' Today at midnight is the date start. With the unit count still 0 the end date equals the
        ' start here; it becomes the start plus 5 days once the Day interval, the increment of 1
        ' and the count of 5 are all set.
        Me.proUnidadesUnidadInicialFecha = Now.Date
        Me.proUnidadesIncrementoFechaIntervalo = DateInterval.Day
        Me.proUnidadesIncrementoUnidadFecha = 1
        Me.proUnidadesNumeroDigitosPrecision = 0
        ' Recomputes both the numeric step, (5 - 0) / 5 = 1, and the date end, now that the count
        ' is no longer 0.
        Me.proUnidadesNumero = 5
        Me.proUnidadesNumeroMarcasEntreUnidades = 5

        Me.proTitulo = "Eje X"
        Me.proTituloColor = Color.Purple
        ' Each axis gets its own Font objects; subGuarda flattens them to text through
        ' strTipoLetraTexto.
        Me.proTituloTipoLetra = New Font(CONST_TITULO_TIPO_LETRA_DEFECTO, CONST_TITULO_TAMANO_LETRA_DEFECTO, FontStyle.Bold)

        Me.proEscalaTipo = enuEscalaTipo.gUnidades
        Me.proEscalaColor = Color.Black
        Me.proEscalaTipoLetra = New Font(CONST_ESCALA_TIPO_LETRA_DEFECTO, CONST_ESCALA_TAMANO_LETRA_DEFECTO, FontStyle.Bold)
        Me.proEscalaColorTexto = Color.Purple
        Me.proEscalaFraccionDesplazamientoVisualizacion = 0

        ' proGridUnidadesTipo is not set, so the major grid keeps the field default 0, which is
        ' gLineaDiscontinua.
        Me.proGridUnidadesVisible = True
        Me.proGridUnidadesColor = Color.Gray

        Me.proGridEntreUnidadesVisible = True
        Me.proGridEntreUnidadesTipo = enuGridTipo.gLineaDiscontinua
        Me.proGridEntreUnidadesColor = Color.Silver
    End Sub
    ''' <summary>
    ''' Serialises a font as six fields joined by '~'. The constructor's bold 10-point default
    ''' becomes its face name followed by ~10~1~3~1~0: Bold is 1, Point is GraphicsUnit 3, the
    ''' default GDI character set is 1 and False converts to 0. CStr uses the current culture, so a
    ''' fractional size is written with that culture's decimal separator.
    ''' </summary>
    Private Function strTipoLetraTexto(ByVal fntTipoLetra As Font) As String
        '_____________________________________________________________________
        'PROPOSITO: Convertir el tipo de letra a texto con la siguiente
        '           estructura:
        '           Name~Size~Style~Unit~GdiCharSet~GdiVerticalFont
        'ENTRADAS:
        Const CONST_SEPARADOR As String = "~"
        'SALIDAS:
        '_____________________________________________________________________

        Return fntTipoLetra.Name & _
               CONST_SEPARADOR & CStr(fntTipoLetra.Size) & _
               CONST_SEPARADOR & CInt(fntTipoLetra.Style).ToString & _
               CONST_SEPARADOR & CInt(fntTipoLetra.Unit).ToString & _
               CONST_SEPARADOR & CInt(fntTipoLetra.GdiCharSet).ToString & _
               CONST_SEPARADOR & CStr(CInt(fntTipoLetra.GdiVerticalFont))

    End Function
    ''' <summary>
    ''' Inverse of strTipoLetraTexto for text read by subLee. It has no Try, so too few fields or a
    ''' value that fails conversion raises straight to subLee, which has none either. CSng parses
    ''' with the current culture, matching how the size was written, and CByte limits the
    ''' character-set field to 0 through 255.
    ''' </summary>
    Private Function fntTextoTipoLetra(ByVal strTipoLetra As String) As Font
        '_____________________________________________________________________
        'PROPOSITO: Convertir el texto formateado a tipo de letra
        '           con la siguiente estructura:
        '           Name~Size~Style~Unit~GdiCharSet~GdiVerticalFont
        'ENTRADAS:
        Const CONST_SEPARADOR As String = "~"
        'SALIDAS:
        '_____________________________________________________________________

        Dim strDatosTipoLetra() As String = strTipoLetra.Split(CONST_SEPARADOR)

        ' The fields must appear in the order written by strTipoLetraTexto, separated by '~', so a
        ' font name containing '~' shifts every later field. The size is read back as Single, so
        ' 10.5 comes back as 10.5. The last field is the -1 or 0 written from the
        ' Boolean.
        Return New Font(strDatosTipoLetra(0), _
                        CSng(strDatosTipoLetra(1)), _
                        CType(CInt(strDatosTipoLetra(2)), FontStyle), _
                        CType(CInt(strDatosTipoLetra(3)), GraphicsUnit), _
                        CByte(strDatosTipoLetra(4)), CBool(strDatosTipoLetra(5)))

    End Function
    ''' <summary>
    ''' Builds the label text for the tick k units from the start. The first Select computes the
    ''' value, a date for date scales and start plus k times the step otherwise; the second formats
    ''' it by scale kind. On any exception the label is empty and a message goes to clsError, so
    ''' callers still measure and draw an empty string.
    ''' </summary>
    Private Function strUnidadSiguienteEscala(ByRef clsError As clsError, ByVal intUnidadRelativa As Integer) As String
        '_____________________________________________________________________
        'PROPOSITO: devuelve el valor de la OTRA muesca 
        '           de escala en formato texto
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION As String = "strUnidadSiguienteEscala:"
        '           intUnidadRelativa: muesca relativa a la muesca 0
        'SALIDAS:
        '_____________________________________________________________________

        Dim strTexto As String
        Dim strValorTexto As String
        Dim dtmValor As Date
        Dim sngValor As Single
        Dim dblValor As Double

        Dim sngSegundos As Single

        Try

            strTexto = ""

            Select Case Me._enuEscalaTipo

                ' Date scales add k times the date increment, in units of the chosen interval, to
                ' the start date; with a Day interval and an increment of 1, k = 3 gives the start
                ' plus three days.
                Case enuEscalaTipo.gFechaLarga, enuEscalaTipo.gFechaCorta
                    dtmValor = Me._dtmUnidadesUnidadInicial
                    dtmValor = DateAdd(Me._enuUnidadesIncrementoFechaIntervalo, Me._sngUnidadesIncrementoUnidadFecha * intUnidadRelativa, dtmValor)
                Case Else
                    ' Example: start 0, step 20 and k = 3 give 60.
                    sngValor = Me._sngUnidadesUnidadInicial + Me._sngUnidadesIncrementoUnidad * intUnidadRelativa
            End Select

            Select Case Me._enuEscalaTipo

                ' Minutes and seconds: 125 gives Floor(125 / 60) = 2 and 125 Mod 60 = 5, each
                ' padded to two characters, so the label reads 02:05.
                Case enuEscalaTipo.gSegundos
                    dblValor = Math.Floor(sngValor / 60)
                    strValorTexto = dblValor.ToString
                    ' Prefixing 00 and then skipping as many characters as the value has keeps the
                    ' last two characters: 2 becomes 02, 12 stays 12, and a three-character text
                    ' such as 123 keeps only 23.
                    strTexto = ("00" & strValorTexto).Substring(strValorTexto.Length)
                    sngSegundos = sngValor Mod 60
                    strValorTexto = sngSegundos.ToString
                    strTexto = strTexto & ":" & ("00" & strValorTexto).Substring(strValorTexto.Length)
                Case enuEscalaTipo.gMinutos
                    dblValor = Math.Floor(sngValor / 60)
                    strValorTexto = dblValor.ToString
                    strTexto = ("00" & strValorTexto).Substring(strValorTexto.Length)
                    sngSegundos = sngValor Mod 60
                    strValorTexto = sngSegundos.ToString
                    strTexto = strTexto & ":" & ("00" & strValorTexto).Substring(strValorTexto.Length)
                ' Hours and days print the raw Single in the current culture's general format,
                ' with no rounding to the precision setting.
                Case enuEscalaTipo.gHoras
                    strTexto = sngValor.ToString
                Case enuEscalaTipo.dDias
                    strTexto = sngValor.ToString
                Case enuEscalaTipo.gUnidades
                    ' Math.Round rounds half to even, so 1.25 at one digit becomes 1.2; the F
                    ' format then pads to exactly that many decimals, so 3 at two digits shows as
                    ' 3.00.
                    dblValor = Math.Round(sngValor, Me._shtUnidadesNumeroDigitosPrecision)
                    strTexto = dblValor.ToString("F" & Me._shtUnidadesNumeroDigitosPrecision.ToString)
                ' In a custom date format the / stands for the current culture's date separator,
                ' so the separator shown follows system settings; the long form prints a
                ' four-digit year, the short form two digits.
                Case enuEscalaTipo.gFechaLarga
                    strTexto = dtmValor.Date.ToString("dd/MM/yyyy")
                Case enuEscalaTipo.gFechaCorta
                    strTexto = dtmValor.Date.ToString("dd/MM/yy")
            End Select

        Catch excepcion As Exception
            strTexto = ""
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION & excepcion.Message)
        End Try


        Return strTexto

    End Function
    ''' <summary>
    ''' Numeric label for the 24-hour actogram X axis: start plus k times the step, rounded and
    ''' padded to the precision like the gUnidades case of strUnidadSiguienteEscala.
    ''' subPintaEjeHorizontalActograma forces start 0 and step 4, so k from 0 to 6 gives 0, 4, 8 and
    ''' so on up to 24 at precision 0.
    ''' </summary>
    Private Function strUnidadSiguienteEscalaActogramaHorizontal(ByRef clsError As clsError, ByVal intUnidadRelativa As Integer) As String
        '_____________________________________________________________________
        'PROPOSITO: devuelve el valor de la OTRA muesca 
        '           de escala en formato texto ligado al eje X de actograma
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_ACTOGRAMA As String = "strUnidadSiguienteEscalaHorizontalActograma:"
        '           intUnidadRelativa: muesca relativa a la muesca 0
        'SALIDAS:
        '_____________________________________________________________________

        Dim strTexto As String
        Dim sngValor As Single

        Try

            strTexto = ""

            sngValor = Me._sngUnidadesUnidadInicial + Me._sngUnidadesIncrementoUnidad * intUnidadRelativa
            strTexto = Math.Round(sngValor, Me._shtUnidadesNumeroDigitosPrecision).ToString("F" & Me._shtUnidadesNumeroDigitosPrecision.ToString)

        Catch excepcion As Exception
            strTexto = ""
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_ACTOGRAMA & excepcion.Message)
        End Try


        Return strTexto

    End Function
    ''' <summary>
    ''' Date label for the day rows of the vertical actogram, always in the long date form; both
    ''' vertical actogram callers in this class pass k = 0 for the bottom tick.
    ''' </summary>
    Private Function strUnidadSiguienteEscalaActogramaVertical(ByRef clsError As clsError, ByVal intUnidadRelativa As Integer) As String
        '_____________________________________________________________________
        'PROPOSITO: devuelve el valor de la OTRA muesca 
        '           de escala en formato texto ligado al eje Y de actograma
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_ACTOGRAMA As String = "strUnidadSiguienteEscalaActogramaVertical:"
        '           intUnidadRelativa: muesca relativa a la muesca 0
        'SALIDAS:
        '_____________________________________________________________________

        Dim strTexto As String
        Dim dtmValor As Date


        Try

            strTexto = ""

            ' Reverse order counts back from the far end: with 7 units and a date increment of 1,
            ' k = 0 gives the start plus 6 intervals and k = 6 gives the start itself. Normal
            ' order gives the start plus k intervals.
            If Me._blnUnidadesOrdenInverso Then
                dtmValor = Me._dtmUnidadesUnidadInicial
                dtmValor = DateAdd(Me._enuUnidadesIncrementoFechaIntervalo, CDbl(Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidadFecha - Me._sngUnidadesIncrementoUnidadFecha * (intUnidadRelativa + 1)), dtmValor)
            Else
                dtmValor = Me._dtmUnidadesUnidadInicial
                dtmValor = DateAdd(Me._enuUnidadesIncrementoFechaIntervalo, CDbl(Me._sngUnidadesIncrementoUnidadFecha * intUnidadRelativa), dtmValor)
            End If

            ' Only the date part is printed, whatever the interval, so two ticks within the same
            ' day show the same text.
            strTexto = dtmValor.Date.ToString("dd/MM/yyyy")

        Catch excepcion As Exception
            strTexto = ""
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_ACTOGRAMA & excepcion.Message)
        End Try


        Return strTexto

    End Function
    ''' <summary>
    ''' Like the actogram X label, but across two days: subPintaEjeHorizontalDoublePlot forces start
    ''' 0, step 4 and 12 units, giving raw values 0 to 48.
    ''' </summary>
    Private Function strUnidadSiguienteEscalaDoublePlotHorizontal(ByRef clsError As clsError, ByVal intUnidadRelativa As Integer) As String
        '_____________________________________________________________________
        'PROPOSITO: devuelve el valor de la OTRA muesca 
        '           de escala en formato texto ligado al eje X de doubleplot
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_ACTOGRAMA As String = "strUnidadSiguienteEscalaDoublePlotHorizontal:"
        '           intUnidadRelativa: muesca relativa a la muesca 0
        'SALIDAS:
        '_____________________________________________________________________

        Dim strTexto As String
        Dim sngValor As Single

        Try

            strTexto = ""

            sngValor = Me._sngUnidadesUnidadInicial + Me._sngUnidadesIncrementoUnidad * intUnidadRelativa
            ' Values past 24 wrap once: 28 becomes 4 and 48 becomes 24, while 24 itself stays 24
            ' because the test is strictly greater. One subtraction covers the 0 to 48 range the
            ' double-plot painter uses, so the labels read 0, 4, ... 24, 4, ... 24.
            If sngValor > 24 Then sngValor = sngValor - 24
            strTexto = Math.Round(sngValor, Me._shtUnidadesNumeroDigitosPrecision).ToString("F" & Me._shtUnidadesNumeroDigitosPrecision.ToString)

        Catch excepcion As Exception
            strTexto = ""
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_ACTOGRAMA & excepcion.Message)
        End Try


        Return strTexto

    End Function
    ''' <summary>
    ''' Paints a title-only band: a background strip one title height tall across the given length,
    ''' with the title centred horizontally. sngAncho is not used, and _sngAncho and _sngLargo keep
    ''' the values from subCalculaDimensiones.
    ''' </summary>
    Private Sub subPintaEjeTitulo(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                  ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                                  ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje tipo título
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_EJE_TITULO As String = "subPintaEjeTitulo:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________


        Try
            '***Pinta el título
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY, _
                                     sngLargo, Me._sfTituloTamano.Height)
            ' Centring example: with a length of 400 and a title 120 wide, the text starts 140 to
            ' the right of sngPosicionX.
            gGrafico.DrawString(Me.proTitulo, Me.proTituloTipoLetra, _
                                Me._sbTituloColor, sngPosicionX + (sngLargo - Me._sfTituloTamano.Width) / 2, sngPosicionY)

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_EJE_TITULO & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Paints a vertical axis band from left to right: a strip for the rotated title, a strip as
    ''' wide as the measured label, then the axis line with ticks and labels at its right edge.
    ''' Labels count down, so the top tick shows the last value and the bottom tick the start. It
    ''' also stores the band size and spacings that the grid routines read later.
    ''' </summary>
    Private Sub subPintaEjeVertical(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                    ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                                    ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje Lineal Vertical
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_EJE_VERTICAL As String = "subPintaEjeVertical:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________

        Dim intUnidad As Integer
        Dim intUnidadPequena As Integer
        Dim sngPosicionXTrazo As Single
        Dim sngPosicionYTrazo As Single
        Dim sngTrazoLargo As Single
        Dim sfTextoTamano As SizeF

        Try

            '***Pinta el título
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY, _
                                     Me._sfTituloTamano.Height, sngAncho)
            ' ResetTransform runs before and after the rotated drawing, so any transform the
            ' caller had set on gGrafico is discarded and the object is left with the identity
            ' transform.
            gGrafico.ResetTransform()
            gGrafico.TranslateTransform(0.0, 0.0)
            ' After a -90 degree rotation a point (u, v) is drawn at device (v, -u): text runs
            ' upward, and glyphs extend to the right of sngPosicionX by the title height, filling
            ' the first strip.
            gGrafico.RotateTransform(-90.0)
            ' Drawing at this u puts the start of the text at device y = sngPosicionY + (sngAncho
            ' + w) / 2 for a title of width w; running upward it ends at sngPosicionY + (sngAncho
            ' - w) / 2, so the title is centred along the band and reads bottom to top.
            gGrafico.DrawString(Me.proTitulo, Me.proTituloTipoLetra, _
                                Me._sbTituloColor, _
                                -sngAncho - sngPosicionY + (sngAncho - Me._sfTituloTamano.Width) / 2, sngPosicionX)
            gGrafico.ResetTransform()

            '***Pinta la escala NO GRIDS
            gGrafico.FillRectangle(Me._sbColorFondo, _
                                sngPosicionX + Me._sfTituloTamano.Height, sngPosicionY, _
                                Me._sfEscalaTamano.Width, sngAncho)
            ' The painted band is as tall as requested and as wide as the title height plus the
            ' label width, and the axis line is drawn at that right edge.
            Me._sngAncho = sngAncho
            Me._sngLargo = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Width
            sngPosicionXTrazo = sngPosicionX + Me._sngLargo
            sngPosicionYTrazo = sngPosicionY

            sngTrazoLargo = sngAncho
            ' sngPosicionYTrazo equals sngPosicionY, so this reduces to sngAncho divided by the
            ' unit count: with sngAncho 200, 5 units and 5 marks per unit, majors fall every 40
            ' pixels and minors every 8. The division is in Single, so a count of 0 yields
            ' Infinity instead of raising at this line.
            Me._sngEscalaDistanciaEntreMuescas = (sngTrazoLargo - sngPosicionYTrazo + sngPosicionY) / Me._shtUnidadesNumero
            Me._sngEscalaDistanciaEntreMuescasPequenas = _
                Me._sngEscalaDistanciaEntreMuescas / Me._shtUnidadesNumeroMarcasEntreUnidades
            gGrafico.DrawLine(Me._pEscalaColor, sngPosicionXTrazo, sngPosicionYTrazo, sngPosicionXTrazo, sngTrazoLargo + sngPosicionY)
            ' Runs from 0 to the unit count inclusive, so 5 units give 6 major ticks, the first on
            ' the top edge and the last on the bottom.
            For intUnidad = 0 To Me._shtUnidadesNumero
                gGrafico.DrawLine(Me._pEscalaColor, _
                    sngPosicionXTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE, sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, _
                    sngPosicionXTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE, sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas)
                If Me._blnUnidadesVisible Then
                    ' k is the unit count minus the loop index, so with 5 units the top tick gets
                    ' k = 5 and the bottom one k = 0. The text is built twice, once to measure and
                    ' once to draw, so a failing conversion adds two messages to clsError.
                    sfTextoTamano = gGrafico.MeasureString(strUnidadSiguienteEscala(clsError, Me._shtUnidadesNumero - intUnidad), _
                                     Me._fEscalaTipoLetra)
                    ' Labels are right-aligned against the left end of the major tick and centred
                    ' on it vertically by subtracting half the measured height.
                    gGrafico.DrawString(strUnidadSiguienteEscala(clsError, Me._shtUnidadesNumero - intUnidad), _
                                        Me._fEscalaTipoLetra, Me._sbEscalaColorTexto, _
                                        sngPosicionXTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE - sfTextoTamano.Width, _
                                        sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas - sfTextoTamano.Height / 2)
                End If
                ' No minor ticks follow the last major tick, which lies on the bottom edge.
                If Not intUnidad = Me._shtUnidadesNumero Then
                    ' With 5 marks per unit this draws minors 1 to 4; a value of 1 or less draws
                    ' none, and position 5 would coincide with the next major tick.
                    For intUnidadPequena = 1 To Me._shtUnidadesNumeroMarcasEntreUnidades - 1
                        ' Minor ticks run from 3 left to 3 right of the axis line, narrower than
                        ' the 5 each side of a major tick.
                        gGrafico.DrawLine(Me._pEscalaColor, _
                            sngPosicionXTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE + (CONST_ESCALA_TAMANO_MARCA_PEQUENA - CONST_ESCALA_ANCHO_MARCA_PEQUENA), _
                            sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, _
                            sngPosicionXTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE - (CONST_ESCALA_TAMANO_MARCA_PEQUENA - CONST_ESCALA_ANCHO_MARCA_PEQUENA), _
                            sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas)
                    Next intUnidadPequena
                End If
            Next intUnidad

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_EJE_VERTICAL & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same layout, sizing and tick geometry as subPintaEjeVertical; only the label text differs,
    ''' coming from strUnidadSiguienteEscalaActogramaVertical so each major tick shows a date.
    ''' </summary>
    Private Sub subPintaEjeVerticalActograma(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                    ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                                    ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje Lineal Vertical de Actograma
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_EJE_VERTICAL As String = "subPintaEjeVerticalActograma:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________

        Dim intUnidad As Integer
        Dim intUnidadPequena As Integer
        Dim sngPosicionXTrazo As Single
        Dim sngPosicionYTrazo As Single
        Dim sngTrazoLargo As Single
        Dim sfTextoTamano As SizeF

        Try

            '***Pinta el título
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY, _
                                     Me._sfTituloTamano.Height, sngAncho)
            gGrafico.ResetTransform()
            gGrafico.TranslateTransform(0.0, 0.0)
            gGrafico.RotateTransform(-90.0)
            gGrafico.DrawString(Me.proTitulo, Me.proTituloTipoLetra, _
                                Me._sbTituloColor, _
                                -sngAncho - sngPosicionY + (sngAncho - Me._sfTituloTamano.Width) / 2, sngPosicionX)
            gGrafico.ResetTransform()

            '***Pinta la escala NO GRIDS
            gGrafico.FillRectangle(Me._sbColorFondo, _
                                sngPosicionX + Me._sfTituloTamano.Height, sngPosicionY, _
                                Me._sfEscalaTamano.Width, sngAncho)
            Me._sngAncho = sngAncho
            Me._sngLargo = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Width
            sngPosicionXTrazo = sngPosicionX + Me._sngLargo
            sngPosicionYTrazo = sngPosicionY

            sngTrazoLargo = sngAncho
            Me._sngEscalaDistanciaEntreMuescas = (sngTrazoLargo - sngPosicionYTrazo + sngPosicionY) / Me._shtUnidadesNumero
            Me._sngEscalaDistanciaEntreMuescasPequenas = _
                Me._sngEscalaDistanciaEntreMuescas / Me._shtUnidadesNumeroMarcasEntreUnidades
            gGrafico.DrawLine(Me._pEscalaColor, sngPosicionXTrazo, sngPosicionYTrazo, sngPosicionXTrazo, sngTrazoLargo + sngPosicionY)
            For intUnidad = 0 To Me._shtUnidadesNumero
                gGrafico.DrawLine(Me._pEscalaColor, _
                    sngPosicionXTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE, sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, _
                    sngPosicionXTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE, sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas)
                If Me._blnUnidadesVisible Then
                    ' As on the plain vertical axis, k is the unit count minus the loop index, so
                    ' k = 0 labels the bottom tick and, in normal order, shows the start date.
                    sfTextoTamano = gGrafico.MeasureString(strUnidadSiguienteEscalaActogramaVertical(clsError, Me._shtUnidadesNumero - intUnidad), _
                                     Me._fEscalaTipoLetra)
                    gGrafico.DrawString(strUnidadSiguienteEscalaActogramaVertical(clsError, Me._shtUnidadesNumero - intUnidad), _
                                        Me._fEscalaTipoLetra, Me._sbEscalaColorTexto, _
                                        sngPosicionXTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE - sfTextoTamano.Width, _
                                        sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas - sfTextoTamano.Height / 2)
                End If
                If Not intUnidad = Me._shtUnidadesNumero Then
                    For intUnidadPequena = 1 To Me._shtUnidadesNumeroMarcasEntreUnidades - 1
                        gGrafico.DrawLine(Me._pEscalaColor, _
                            sngPosicionXTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE + (CONST_ESCALA_TAMANO_MARCA_PEQUENA - CONST_ESCALA_ANCHO_MARCA_PEQUENA), _
                            sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, _
                            sngPosicionXTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE - (CONST_ESCALA_TAMANO_MARCA_PEQUENA - CONST_ESCALA_ANCHO_MARCA_PEQUENA), _
                            sngPosicionYTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas)
                    Next intUnidadPequena
                End If
            Next intUnidad

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_EJE_VERTICAL & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Paints a horizontal axis band: the axis line along the top edge with ticks crossing it,
    ''' labels below the ticks, and a title strip lower down. It records the band height and tick
    ''' spacings for the grid routines and callers; sngAncho is not used.
    ''' </summary>
    Private Sub subPintaEjeHorizontal(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                      ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                                      ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje Lineal Horizonatl
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_EJE_HORIZONTAL As String = "subPintaEjeHorizontal:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________

        Dim intUnidad As Integer
        Dim intUnidadPequena As Integer
        Dim sngPosicionXTrazo As Single
        Dim sngPosicionYTrazo As Single
        Dim sngTrazoLargo As Single
        Dim sngPosicionXDesplazada As Single

        Try

            '***Pinta el título
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY + Me._sfTituloTamano.Height, _
                                         sngLargo, Me._sfTituloTamano.Height)
            ' The title strip starts one title height below sngPosicionY, and the title is centred
            ' across the full length.
            gGrafico.DrawString(Me.proTitulo, Me.proTituloTipoLetra, _
                                Me._sbTituloColor, sngPosicionX + (sngLargo - Me._sfTituloTamano.Width) / 2, _
                                sngPosicionY + Me._sfTituloTamano.Height)

            '***Pinta la escala NO GRIDS
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY, _
                                         sngLargo, Me._sfEscalaTamano.Height)
            ' Band height is the title height plus the label height; 16 and 15 give 31.
            Me._sngAncho = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Height
            Me._sngLargo = sngLargo

            sngPosicionXTrazo = sngPosicionX
            sngTrazoLargo = sngPosicionX + sngLargo
            ' Spacing is the length divided by the unit count: a length of 400 with 5 units gives
            ' 80 pixels per major tick, and 5 marks per unit give 16 pixels per minor tick.
            Me._sngEscalaDistanciaEntreMuescas = (sngTrazoLargo - sngPosicionXTrazo) / Me.proUnidadesNumero
            sngPosicionYTrazo = sngPosicionY
            Me._sngEscalaDistanciaEntreMuescasPequenas = _
                Me._sngEscalaDistanciaEntreMuescas / Me.proUnidadesNumeroMarcasEntreUnidades
            ' The axis line runs along the top of the band, at sngPosicionY.
            gGrafico.DrawLine(Me._pEscalaColor, _
                              sngPosicionXTrazo, sngPosicionYTrazo, _
                              sngTrazoLargo, sngPosicionYTrazo)
            For intUnidad = 0 To Me._shtUnidadesNumero
                gGrafico.DrawLine(Me._pEscalaColor, _
                                    sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, sngPosicionYTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE, _
                                    sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE)
                If Me._blnUnidadesVisible Then
                    If Me.proEscalaFraccionDesplazamientoVisualizacion = 0 Then
                        sngPosicionXDesplazada = 0
                    Else
                        sngPosicionXDesplazada = Me._sngEscalaDistanciaEntreMuescas / Me.proEscalaFraccionDesplazamientoVisualizacion
                    End If
                    ' The label is centred on its tick by subtracting half its measured width,
                    ' then moved by the shift; the top of the text sits 5 pixels below the axis
                    ' line, level with the end of the major tick.
                    gGrafico.DrawString(strUnidadSiguienteEscala(clsError, intUnidad), _
                                        Me._fEscalaTipoLetra, Me._sbEscalaColorTexto, _
                                        sngPosicionXTrazo + sngPosicionXDesplazada + intUnidad * Me._sngEscalaDistanciaEntreMuescas - gGrafico.MeasureString(strUnidadSiguienteEscala(clsError, intUnidad), Me._fEscalaTipoLetra).Width / 2, _
                                        sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE)
                End If
                If Not intUnidad = Me._shtUnidadesNumero Then
                    For intUnidadPequena = 1 To Me._shtUnidadesNumeroMarcasEntreUnidades - 1
                        ' Minor ticks reach 3 above and below the line, against 5 for the majors.
                        gGrafico.DrawLine(Me._pEscalaColor, _
                                            sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPosicionYTrazo - CONST_ESCALA_TAMANO_MARCA_PEQUENA, _
                                            sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_PEQUENA)
                    Next intUnidadPequena
                End If
            Next intUnidad

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_EJE_HORIZONTAL & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fixed 24-hour X axis for actograms: before drawing it overwrites the unit count with 6, the
    ''' numeric start with 0 and the step with 4, so labels read 0 to 24 in steps of 4 whatever the
    ''' configured scale. Layout and tick geometry match subPintaEjeHorizontal, without the label
    ''' shift.
    ''' </summary>
    Private Sub subPintaEjeHorizontalActograma(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                               ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                                               ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje Lineal Horizontal de ACTOGRAMA
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_EJE_HORIZONTAL As String = "strUnidadSiguienteEscalaActograma:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________

        Dim intUnidad As Integer
        Dim intUnidadPequena As Integer
        Dim sngPosicionXTrazo As Single
        Dim sngPosicionYTrazo As Single
        Dim sngTrazoLargo As Single

        Try

            ' Written straight to the fields, bypassing the setters, so _sngUnidadesUnidadFinal
            ' and the date end are not recomputed; these values stay in the object after painting
            ' and are what the grid routines and subGuarda see afterwards.
            Me._shtUnidadesNumero = 6
            Me._sngUnidadesUnidadInicial = 0
            Me._sngUnidadesIncrementoUnidad = 4

            '***Pinta el título
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY + Me._sfTituloTamano.Height,
                                         sngLargo, Me._sfTituloTamano.Height)
            gGrafico.DrawString(Me.proTitulo, Me.proTituloTipoLetra, _
                                Me._sbTituloColor, sngPosicionX + (sngLargo - Me._sfTituloTamano.Width) / 2, _
                                sngPosicionY + Me._sfTituloTamano.Height)

            '***Pinta la escala NO GRIDS
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY,
                                         sngLargo, Me._sfEscalaTamano.Height)
            Me._sngAncho = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Height
            Me._sngLargo = sngLargo

            sngPosicionXTrazo = sngPosicionX
            sngTrazoLargo = sngPosicionX + sngLargo
            ' With the forced 6 units, a length of 480 gives 80 pixels per 4-hour step.
            Me._sngEscalaDistanciaEntreMuescas = (sngTrazoLargo - sngPosicionXTrazo) / Me.proUnidadesNumero
            sngPosicionYTrazo = sngPosicionY
            Me._sngEscalaDistanciaEntreMuescasPequenas =
                Me._sngEscalaDistanciaEntreMuescas / Me.proUnidadesNumeroMarcasEntreUnidades
            gGrafico.DrawLine(Me._pEscalaColor,
                              sngPosicionXTrazo, sngPosicionYTrazo,
                              sngTrazoLargo, sngPosicionYTrazo)
            For intUnidad = 0 To Me._shtUnidadesNumero
                gGrafico.DrawLine(Me._pEscalaColor,
                                    sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, sngPosicionYTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE,
                                    sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE)
                If Me._blnUnidadesVisible Then
                    ' Labels come from strUnidadSiguienteEscalaActogramaHorizontal and are centred
                    ' on the tick with no shift applied.
                    gGrafico.DrawString(strUnidadSiguienteEscalaActogramaHorizontal(clsError, intUnidad),
                                        Me._fEscalaTipoLetra, Me._sbEscalaColorTexto,
                                        sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas - gGrafico.MeasureString(strUnidadSiguienteEscalaActogramaHorizontal(clsError, intUnidad), Me._fEscalaTipoLetra).Width / 2, _
                                        sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE)
                End If
                If Not intUnidad = Me._shtUnidadesNumero Then
                    For intUnidadPequena = 1 To Me._shtUnidadesNumeroMarcasEntreUnidades - 1
                        gGrafico.DrawLine(Me._pEscalaColor,
                                            sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPosicionYTrazo - CONST_ESCALA_TAMANO_MARCA_PEQUENA,
                                            sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_PEQUENA)
                    Next intUnidadPequena
                End If
            Next intUnidad

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_EJE_HORIZONTAL & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Two-day X axis for double-plotted actograms: it forces 12 units, start 0 and step 4, so
    ''' ticks cover raw values 0 to 48 and the wrapped labels repeat 4 to 24 across the second day.
    ''' Layout and tick geometry match the actogram axis.
    ''' </summary>
    Private Sub subPintaEjeHorizontalDoublePlot(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                               ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                                               ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje Lineal Horizontal de DoublePlot
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_EJE_HORIZONTAL As String = "strUnidadSiguienteEscalaActograma:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________

        Dim intUnidad As Integer
        Dim intUnidadPequena As Integer
        Dim sngPosicionXTrazo As Single
        Dim sngPosicionYTrazo As Single
        Dim sngTrazoLargo As Single

        Try

            ' Stored directly in the fields like the actogram axis, so these values remain after
            ' painting and are what later readers of the unit count and step get.
            Me._shtUnidadesNumero = 12
            Me._sngUnidadesUnidadInicial = 0
            Me._sngUnidadesIncrementoUnidad = 4

            '***Pinta el título
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY + Me._sfTituloTamano.Height,
                                         sngLargo, Me._sfTituloTamano.Height)
            gGrafico.DrawString(Me.proTitulo, Me.proTituloTipoLetra, _
                                Me._sbTituloColor, sngPosicionX + (sngLargo - Me._sfTituloTamano.Width) / 2, _
                                sngPosicionY + Me._sfTituloTamano.Height)

            '***Pinta la escala NO GRIDS
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY,
                                         sngLargo, Me._sfEscalaTamano.Height)
            Me._sngAncho = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Height
            Me._sngLargo = sngLargo

            sngPosicionXTrazo = sngPosicionX
            sngTrazoLargo = sngPosicionX + sngLargo
            Me._sngEscalaDistanciaEntreMuescas = (sngTrazoLargo - sngPosicionXTrazo) / Me.proUnidadesNumero
            sngPosicionYTrazo = sngPosicionY
            Me._sngEscalaDistanciaEntreMuescasPequenas =
                Me._sngEscalaDistanciaEntreMuescas / Me.proUnidadesNumeroMarcasEntreUnidades
            gGrafico.DrawLine(Me._pEscalaColor,
                              sngPosicionXTrazo, sngPosicionYTrazo,
                              sngTrazoLargo, sngPosicionYTrazo)
            For intUnidad = 0 To Me._shtUnidadesNumero
                gGrafico.DrawLine(Me._pEscalaColor,
                                    sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, sngPosicionYTrazo - CONST_ESCALA_TAMANO_MARCA_GRANDE,
                                    sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas, sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE)
                If Me._blnUnidadesVisible Then
                    ' Labels come from strUnidadSiguienteEscalaDoublePlotHorizontal, centred on
                    ' the tick with no shift applied.
                    gGrafico.DrawString(strUnidadSiguienteEscalaDoublePlotHorizontal(clsError, intUnidad),
                                        Me._fEscalaTipoLetra, Me._sbEscalaColorTexto,
                                        sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas - gGrafico.MeasureString(strUnidadSiguienteEscalaDoublePlotHorizontal(clsError, intUnidad), Me._fEscalaTipoLetra).Width / 2, _
                                        sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_GRANDE)
                End If
                If Not intUnidad = Me._shtUnidadesNumero Then
                    For intUnidadPequena = 1 To Me._shtUnidadesNumeroMarcasEntreUnidades - 1
                        gGrafico.DrawLine(Me._pEscalaColor,
                                            sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPosicionYTrazo - CONST_ESCALA_TAMANO_MARCA_PEQUENA,
                                            sngPosicionXTrazo + intUnidad * Me._sngEscalaDistanciaEntreMuescas + intUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPosicionYTrazo + CONST_ESCALA_TAMANO_MARCA_PEQUENA)
                    Next intUnidadPequena
                End If
            Next intUnidad

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_EJE_HORIZONTAL & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Paints the neutral vertical strip, which has no line, ticks or text. The fill uses the width
    ''' already held in _sngLargo, the constant 5 from subCalculaDimensiones or a value given
    ''' through proLargo, and only afterwards stores 5 plus half the last label width; that new
    ''' width is the one a later paint fills.
    ''' </summary>
    Private Sub subPintaEjeVerticalNeutro(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                          ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                                          ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje Lineal Vertical Neutro
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_EJE_VERTICAL_NEUTRO As String = "subPintaVerticalNeutro:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________

        Try
            '***Pinta el espacio blanco
            gGrafico.FillRectangle(Me._sbColorFondo, sngPosicionX, sngPosicionY, Me._sngLargo, sngAncho)
            Me._sngAncho = sngAncho
            Me._sngLargo = CONST_VERTICAL_NEUTRO_LARGO + Me._sfEscalaTamanoUltimaUnidad.Width / 2

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_EJE_VERTICAL_NEUTRO & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the axis properties dialog on the current settings and writes them back only when it
    ''' closes with OK; any other result leaves the axis unchanged. The dialog is disposed in both
    ''' cases, unless an exception interrupts first, in which case the error is logged to clsError.
    ''' </summary>
    Public Sub subPropiedades(ByRef clsError As clsError, ByVal enuTipoGrafico As clsGrafico.enuTipo,
                              ByVal enuGrupoEjes As clsGrafico.enuGrupoEjes)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_PROPIEDADES As String = "subPropiedades:"
        '           frmGraficoPropiedadesEje: Formulario de propiedades a pasarle al formulario y devuelta
        'SALIDAS:
        '_____________________________________________________________________

        Dim frmGraficoPropiedadesEje As frmGraficoPropiedadesEje

        Try

            ' The chart kind, the current scale kind and the axis group go to the dialog's
            ' constructor, before any property is copied in.
            frmGraficoPropiedadesEje = New frmGraficoPropiedadesEje(enuTipoGrafico, Me.proEscalaTipo, enuGrupoEjes)
            With frmGraficoPropiedadesEje
                .proUnidadesOrdenInverso = Me.proUnidadesOrdenInverso
                .proUnidadesVisible = Me.proUnidadesVisible
                .proUnidadesUnidadInicial = Me.proUnidadesUnidadInicial
                .proUnidadesUnidadInicialFecha = Me.proUnidadesUnidadInicialFecha
                .proUnidadesNumeroDigitosPrecision = Me.proUnidadesNumeroDigitosPrecision
                .proUnidadesNumero = Me.proUnidadesNumero
                .proUnidadesNumeroMarcasEntreUnidades = Me.proUnidadesNumeroMarcasEntreUnidades
                .proUnidadesUnidadFinal = Me.proUnidadesUnidadFinal
                .proUnidadesIncrementoFechaIntervalo = Me.proUnidadesIncrementoFechaIntervalo
                .proUnidadesIncrementoUnidadFecha = Me.proUnidadesIncrementoUnidadFecha

                .proEscalaTipo = Me.proEscalaTipo
                .proEscalaColor = Me.proEscalaColor
                .proEscalaColorTexto = Me.proEscalaColorTexto
                .proEscalaTipoLetra = Me.proEscalaTipoLetra
                .proTitulo = Me.proTitulo
                .proTituloTipoLetra = Me.proTituloTipoLetra
                .proTituloColor = Me.proTituloColor

                .proGridUnidadesVisible = Me.proGridUnidadesVisible
                .proGridUnidadesTipo = Me.proGridUnidadesTipo
                .proGridUnidadesColor = Me.proGridUnidadesColor

                .proGridEntreUnidadesVisible = Me.proGridEntreUnidadesVisible
                .proGridEntreUnidadesTipo = Me.proGridEntreUnidadesTipo
                .proGridEntreUnidadesColor = Me.proGridEntreUnidadesColor
            End With
            If frmGraficoPropiedadesEje.ShowDialog = Windows.Forms.DialogResult.OK Then
                With frmGraficoPropiedadesEje
                    ' Copy-back order keeps derived values consistent: the start setter uses the
                    ' old end and count, the count setter recomputes with the new start, and the
                    ' end setter then recomputes the step with new start, end and count. The date
                    ' end is recomputed by the start-date, count, interval and increment setters
                    ' in turn, the last of which sees all new values.
                    Me.proUnidadesOrdenInverso = .proUnidadesOrdenInverso
                    Me.proUnidadesVisible = .proUnidadesVisible
                    Me.proUnidadesUnidadInicial = .proUnidadesUnidadInicial
                    Me.proUnidadesUnidadInicialFecha = .proUnidadesUnidadInicialFecha
                    Me.proUnidadesNumeroDigitosPrecision = .proUnidadesNumeroDigitosPrecision
                    Me.proUnidadesNumero = .proUnidadesNumero
                    Me.proUnidadesNumeroMarcasEntreUnidades = .proUnidadesNumeroMarcasEntreUnidades
                    Me.proUnidadesUnidadFinal = .proUnidadesUnidadFinal
                    Me.proUnidadesIncrementoFechaIntervalo = .proUnidadesIncrementoFechaIntervalo
                    Me.proUnidadesIncrementoUnidadFecha = .proUnidadesIncrementoUnidadFecha

                    Me.proEscalaTipo = .proEscalaTipo
                    Me.proEscalaTipo = .proEscalaTipo
                    Me.proEscalaColor = .proEscalaColor
                    Me.proEscalaColorTexto = .proEscalaColorTexto
                    Me.proEscalaTipoLetra = .proEscalaTipoLetra
                    Me.proTitulo = .proTitulo
                    Me.proTituloTipoLetra = .proTituloTipoLetra
                    Me.proTituloColor = .proTituloColor

                    Me.proGridUnidadesVisible = .proGridUnidadesVisible
                    Me.proGridUnidadesTipo = .proGridUnidadesTipo
                    Me.proGridUnidadesColor = .proGridUnidadesColor

                    Me.proGridEntreUnidadesVisible = .proGridEntreUnidadesVisible
                    Me.proGridEntreUnidadesTipo = .proGridEntreUnidadesTipo
                    Me.proGridEntreUnidadesColor = .proGridEntreUnidadesColor
                End With
            End If
            frmGraficoPropiedadesEje.Dispose()

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_PROPIEDADES & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Writes this axis as one INI-style section: a bracketed header, one Key=Value line per
    ''' setting, then a blank line. subLee builds the same header and reads the same key strings, so
    ''' a change to any key or to the header layout has to be made in both. There is no Try, so a
    ''' write failure raises to the caller.
    ''' </summary>
    Public Sub subGuarda(ByRef clsError As clsError, ByRef swFicheroSalida As IO.StreamWriter,
                         ByVal shtNumeroPagina As Short, ByVal shtNumeroGrafico As Short,
                         ByVal strNumeroEje As String, ByVal shtNumeroEje As Short)
        '____________________________________________________________________________________________
        'PROPÓSITO: Grabar la configuración en el fichero de salida
        'ENTRADAS:
        Const CONST_DESCRIPTOR_SUBRUTINA As String = "subGuarda:"
        'ENTRADAS:
        '   swFicheroSalida: fichero de salida abierto
        '   shtNumeroPagina: Número de página
        '   shtNumeroGrafica: Número de gráfica
        '   strNumeroEje: Número de eje a guardar X ó Y
        '   shtNumeroEje: Número de eje a guardar
        'SALIDAS: 

        If shtNumeroPagina > -1 Then
            ' Header choice: a page number above -1 gives the page, chart and axis form; otherwise
            ' a chart number above -1 drops the page; otherwise only the axis is named. For
            ' example page -1, chart 2, axis X and number 0 write [Datos Gráfico:2 EjeX:0].
            swFicheroSalida.WriteLine("[Datos Página:{0} Gráfico:{1} Eje{2}:{3}]", shtNumeroPagina, shtNumeroGrafico, strNumeroEje, shtNumeroEje)
        Else
            If shtNumeroGrafico > -1 Then
                swFicheroSalida.WriteLine("[Datos Gráfico:{0} Eje{1}:{2}]", shtNumeroGrafico, strNumeroEje, shtNumeroEje)
            Else
                swFicheroSalida.WriteLine("[Datos Eje{0}:{1}]", strNumeroEje, shtNumeroEje)
            End If
        End If
        ' Colours are written as their signed 32-bit ARGB value and rebuilt by Color.FromArgb, so
        ' named colours come back as plain ARGB colours.
        swFicheroSalida.WriteLine("General-Color Fondo={0}", Me.proColorFondo.ToArgb)
        swFicheroSalida.WriteLine("General-Tipo={0}", CInt(Me.proTipo))
        ' Booleans go out through CInt, -1 for True and 0 for False; subLee turns any non-zero
        ' integer back into True.
        swFicheroSalida.WriteLine("General-Visible={0}", CInt(Me.proVisible))

        swFicheroSalida.WriteLine("Unidades-Orden Inverso={0}", CInt(Me.proUnidadesOrdenInverso))
        swFicheroSalida.WriteLine("Unidades-Visible={0}", CInt(Me.proUnidadesVisible))
        ' Numbers and the start date are formatted with the current culture, and subLee parses
        ' them with the current culture too, so a file reads back as written under the same
        ' culture settings.
        swFicheroSalida.WriteLine("Unidades-Inicial={0}", Me.proUnidadesUnidadInicial)
        swFicheroSalida.WriteLine("Unidades-Final={0}", Me.proUnidadesUnidadFinal)
        swFicheroSalida.WriteLine("Unidades-Inicial Fecha={0}", Me.proUnidadesUnidadInicialFecha)
        swFicheroSalida.WriteLine("Unidades-Número Dígitos Precisión={0}", Me.proUnidadesNumeroDigitosPrecision)
        swFicheroSalida.WriteLine("Unidades-Número={0}", Me.proUnidadesNumero)
        swFicheroSalida.WriteLine("Unidades-Número Marcas Entre Unidades={0}", Me.proUnidadesNumeroMarcasEntreUnidades)
        ' The interval is stored as its DateInterval integer and cast back by subLee.
        swFicheroSalida.WriteLine("Unidades-Incremento Fecha Intervalo={0}", CInt(Me.proUnidadesIncrementoFechaIntervalo))

        swFicheroSalida.WriteLine("Título-Título={0}", Me.proTitulo)
        ' Fonts are flattened by strTipoLetraTexto into the
        ' Name~Size~Style~Unit~GdiCharSet~GdiVerticalFont text that fntTextoTipoLetra parses.
        swFicheroSalida.WriteLine("Título-Tipo Letra={0}", Me.strTipoLetraTexto(Me.proTituloTipoLetra))
        swFicheroSalida.WriteLine("Título-Color={0}", Me.proTituloColor.ToArgb)

        swFicheroSalida.WriteLine("Escala-Tipo={0}", CInt(Me.proEscalaTipo))
        swFicheroSalida.WriteLine("Escala-Tipo Letra={0}", Me.strTipoLetraTexto(Me.proEscalaTipoLetra))
        swFicheroSalida.WriteLine("Escala-Color={0}", Me.proEscalaColor.ToArgb)
        swFicheroSalida.WriteLine("Escala-Color Texto={0}", Me.proEscalaColorTexto.ToArgb)

        swFicheroSalida.WriteLine("Grid Unidades-Visible={0}", CInt(Me.proGridUnidadesVisible))
        swFicheroSalida.WriteLine("Grid Unidades-Tipo={0}", CInt(Me.proGridUnidadesTipo))
        swFicheroSalida.WriteLine("Grid Unidades-Color={0}", Me.proGridUnidadesColor.ToArgb)

        swFicheroSalida.WriteLine("Grid Entre Unidades-Visible={0}", CInt(Me.proGridEntreUnidadesVisible))
        swFicheroSalida.WriteLine("Grid Entre Unidades-Tipo={0}", CInt(Me.proGridEntreUnidadesTipo))
        swFicheroSalida.WriteLine("Grid Entre Unidades-Color={0}", Me.proGridEntreUnidadesColor.ToArgb)

        ' The blank line separates this section from whatever the caller writes next.
        swFicheroSalida.WriteLine("")

    End Sub
    ''' <summary>
    ''' Reads the section subGuarda wrote for the same page, chart and axis numbers and applies
    ''' every value through the property setters. Values arrive as text from
    ''' fntLeeParametroFicheroINI and are converted in place. There is no Try, so a malformed value
    ''' raises to the caller and leaves the axis partly updated with the values read before it.
    ''' </summary>
    Public Sub subLee(ByRef clsError As clsError, ByVal strFicheroDatos As String,
                      ByVal shtNumeroPagina As Short, ByVal shtNumeroGrafico As Short,
                      ByVal strNumeroEje As String, ByVal shtNumeroEje As Short)
        '____________________________________________________________________________________________
        'PROPÓSITO: Leer la configuración del fichero de datos
        'ENTRADAS:
        Const CONST_DESCRIPTOR_SUBRUTINA As String = "subLee:"
        'ENTRADAS:
        '   strFicheroDatos: fichero de datos
        '   shtNumeroPagina: Número de página
        '   shtNumeroGrafico: Numero de gráfico
        '   strNumeroEje: Número de eje X ó Y
        '   shtNumeroEje: Número de eje a leer
        'SALIDAS:

        Dim sSeccion As String

        ' Builds the same header text as subGuarda, without the brackets.
        If shtNumeroPagina > -1 Then
            sSeccion = String.Format("Datos Página:{0} Gráfico:{1} Eje{2}:{3}", shtNumeroPagina, shtNumeroGrafico, strNumeroEje, shtNumeroEje)
        Else
            If shtNumeroGrafico > -1 Then
                sSeccion = String.Format("Datos Gráfico:{0} Eje{1}:{2}", shtNumeroGrafico, strNumeroEje, shtNumeroEje)
            Else
                sSeccion = String.Format("Datos Eje{0}:{1}", strNumeroEje, shtNumeroEje)
            End If
        End If

        Me.proColorFondo = Color.FromArgb(CInt(fntLeeParametroFicheroINI(sSeccion, "General-Color Fondo", strFicheroDatos)))

        ' The kind is set before the title so that loading a gVerticalNeutro axis, whose setter
        ' replaces the title, still ends with the saved title.
        Me.proTipo = CType(fntLeeParametroFicheroINI(sSeccion, "General-Tipo", strFicheroDatos), enuTipo)
        ' CInt then CBool: -1 or any other non-zero integer gives True, 0 gives False.
        Me.proVisible = CBool(CInt(fntLeeParametroFicheroINI(sSeccion, "General-Visible", strFicheroDatos)))

        Me.proUnidadesOrdenInverso = CBool(CInt(fntLeeParametroFicheroINI(sSeccion, "Unidades-Orden Inverso", strFicheroDatos)))
        Me.proUnidadesVisible = CBool(CInt(fntLeeParametroFicheroINI(sSeccion, "Unidades-Visible", strFicheroDatos)))
        ' Start and end recompute the step with the count the object already holds; the count
        ' setter below recomputes it again, together with the date end, using the loaded values.
        Me.proUnidadesUnidadInicial = CType(fntLeeParametroFicheroINI(sSeccion, "Unidades-Inicial", strFicheroDatos), Single)
        Me.proUnidadesUnidadFinal = CType(fntLeeParametroFicheroINI(sSeccion, "Unidades-Final", strFicheroDatos), Single)
        Me.proUnidadesUnidadInicialFecha = CType(fntLeeParametroFicheroINI(sSeccion, "Unidades-Inicial Fecha", strFicheroDatos), Date)
        Me.proUnidadesNumeroDigitosPrecision = CShort(CInt(fntLeeParametroFicheroINI(sSeccion, "Unidades-Número Dígitos Precisión", strFicheroDatos)))
        Me.proUnidadesNumero = CShort(CInt(fntLeeParametroFicheroINI(sSeccion, "Unidades-Número", strFicheroDatos)))
        Me.proUnidadesNumeroMarcasEntreUnidades = CShort(CInt(fntLeeParametroFicheroINI(sSeccion, "Unidades-Número Marcas Entre Unidades", strFicheroDatos)))
        ' Setting the interval last recomputes the date end from the loaded start date, count and
        ' interval, together with the date increment the object already holds.
        Me.proUnidadesIncrementoFechaIntervalo = CType(fntLeeParametroFicheroINI(sSeccion, "Unidades-Incremento Fecha Intervalo", strFicheroDatos), DateInterval)

        Me.proTitulo = fntLeeParametroFicheroINI(sSeccion, "Título-Título", strFicheroDatos)
        ' Fonts are rebuilt from their text by fntTextoTipoLetra, which raises on text it cannot
        ' convert.
        Me.proTituloTipoLetra = fntTextoTipoLetra(fntLeeParametroFicheroINI(sSeccion, "Título-Tipo Letra", strFicheroDatos))
        Me.proTituloColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI(sSeccion, "Título-Color", strFicheroDatos)))

        Me.proEscalaTipo = CType(fntLeeParametroFicheroINI(sSeccion, "Escala-Tipo", strFicheroDatos), enuEscalaTipo)
        Me.proEscalaTipoLetra = fntTextoTipoLetra(fntLeeParametroFicheroINI(sSeccion, "Escala-Tipo Letra", strFicheroDatos))
        Me.proEscalaColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI(sSeccion, "Escala-Color", strFicheroDatos)))
        Me.proEscalaColorTexto = Color.FromArgb(CInt(fntLeeParametroFicheroINI(sSeccion, "Escala-Color Texto", strFicheroDatos)))

        Me.proGridUnidadesVisible = CBool(CInt(fntLeeParametroFicheroINI(sSeccion, "Grid Unidades-Visible", strFicheroDatos)))
        Me.proGridUnidadesTipo = CType(fntLeeParametroFicheroINI(sSeccion, "Grid Unidades-Tipo", strFicheroDatos), enuGridTipo)
        Me.proGridUnidadesColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI(sSeccion, "Grid Unidades-Color", strFicheroDatos)))

        Me.proGridEntreUnidadesVisible = CBool(CInt(fntLeeParametroFicheroINI(sSeccion, "Grid Entre Unidades-Visible", strFicheroDatos)))
        Me.proGridEntreUnidadesTipo = CType(fntLeeParametroFicheroINI(sSeccion, "Grid Entre Unidades-Tipo", strFicheroDatos), enuGridTipo)
        Me.proGridEntreUnidadesColor = Color.FromArgb(CInt(fntLeeParametroFicheroINI(sSeccion, "Grid Entre Unidades-Color", strFicheroDatos)))

    End Sub
    ''' <summary>
    ''' Measures the title and labels with gGrafico and fixes the band thickness for the current
    ''' axis kind, leaving the other dimension at Single.MaxValue. The paint routines rely on
    ''' _sfTituloTamano and _sfEscalaTamano from here, so this must run before subPinta and again
    ''' after any change to the title, fonts or scale.
    ''' </summary>
    Public Sub subCalculaDimensiones(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics)
        '_____________________________________________________________________
        'PROPOSITO: Calcular las dimensiones del eje para pintarlo
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_CALCULADIMENSIONES As String = "subCalculaDimensiones:"
        '           gGrafico: grafico a pintar
        'SALIDAS:
        '_____________________________________________________________________

        Dim sngIngremento As Single

        Try

            ' The vertical actogram measures date labels; every other kind measures labels built
            ' by strUnidadSiguienteEscala.
            Select Case Me._enuTipo

                Case Is = enuTipo.gVerticalActograma

                    Me._sfTituloTamano = gGrafico.MeasureString(Me.proTitulo, Me.proTituloTipoLetra)

                    ' Both the band size and the last-unit size come from the label at k =
                    ' CInt(count x step + start); with 5 units, step 1 and start 0 that is k = 5,
                    ' while the first-unit size uses k = CInt(start) = 0.
                    Me._sfEscalaTamano = gGrafico.MeasureString(strUnidadSiguienteEscalaActogramaVertical(clsError, CInt(Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidad + Me._sngUnidadesUnidadInicial)), Me._fEscalaTipoLetra)
                    Me._sfEscalaTamanoPrimeraUnidad = gGrafico.MeasureString(strUnidadSiguienteEscalaActogramaVertical(clsError, CInt(Me._sngUnidadesUnidadInicial)), Me._fEscalaTipoLetra)
                    Me._sfEscalaTamanoUltimaUnidad = gGrafico.MeasureString(strUnidadSiguienteEscalaActogramaVertical(clsError, CInt(Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidad + Me._sngUnidadesUnidadInicial)), Me._fEscalaTipoLetra)

                Case Else

                    If Not (Me._enuEscalaTipo = enuEscalaTipo.gFechaLarga) And _
                       Not (Me._enuEscalaTipo = enuEscalaTipo.gFechaCorta) Then
                        sngIngremento = Me._sngUnidadesIncrementoUnidadFecha
                    Else
                        sngIngremento = Me._sngUnidadesIncrementoUnidad
                    End If

                    Me._sfTituloTamano = gGrafico.MeasureString(Me.proTitulo, Me.proTituloTipoLetra)

                    ' Same measuring scheme as the actogram case, with sngIngremento in place of
                    ' the step.
                    Me._sfEscalaTamano = gGrafico.MeasureString(strUnidadSiguienteEscala(clsError, CInt(Me._shtUnidadesNumero * sngIngremento + Me._sngUnidadesUnidadInicial)), Me._fEscalaTipoLetra)
                    Me._sfEscalaTamanoPrimeraUnidad = gGrafico.MeasureString(strUnidadSiguienteEscala(clsError, CInt(Me._sngUnidadesUnidadInicial)), Me._fEscalaTipoLetra)
                    Me._sfEscalaTamanoUltimaUnidad = gGrafico.MeasureString(strUnidadSiguienteEscala(clsError, CInt(Me._shtUnidadesNumero * sngIngremento + Me._sngUnidadesUnidadInicial)), Me._fEscalaTipoLetra)

            End Select

            ' MeasureString returns a zero size for an empty string, so an empty title or label
            ' would give a zero-thick strip; forcing a height of 1 avoids that.
            If Me._sfTituloTamano.Height = 0 Then Me._sfTituloTamano.Height = 1
            If Me._sfEscalaTamano.Height = 0 Then Me._sfEscalaTamano.Height = 1
            ' Kinds with no case here, gHorizontalDoublePlot among them, leave _sngAncho and
            ' _sngLargo as they were.
            Select Case Me.proTipo

                Case enuTipo.gTitulo
                    Me._sngAncho = Me._sfTituloTamano.Height
                    ' Single.MaxValue marks the free length; subPintaEjeTitulo does not replace
                    ' it, so proLargo still returns it after painting.
                    Me._sngLargo = Single.MaxValue

                ' Horizontal axes fix their height to the title height plus the label height and
                ' leave the length unbounded; a hidden axis keeps a height of 1.
                Case Is = enuTipo.gHorizontal

                    Me._sngLargo = Single.MaxValue
                    If Me.proVisible Then
                        Me._sngAncho = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Height
                    Else
                        Me._sngAncho = 1
                    End If

                Case Is = enuTipo.gHorizontalActograma

                    Me._sngLargo = Single.MaxValue
                    If Me.proVisible Then
                        Me._sngAncho = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Height
                    Else
                        Me._sngAncho = 1
                    End If

                ' Vertical axes fix their width to the title height plus the width of the measured
                ' last label; a hidden one keeps a width of 1.
                Case Is = enuTipo.gVertical, enuTipo.gVerticalActograma

                    Me._sngAncho = Single.MaxValue
                    If Me.proVisible Then
                        Me._sngLargo = Me._sfTituloTamano.Height + Me._sfEscalaTamano.Width
                    Else
                        Me._sngLargo = 1
                    End If

                ' The neutral axis is fixed at 5 wide here; subPintaEjeVerticalNeutro fills that
                ' width and then widens the stored value.
                Case Is = enuTipo.gVerticalNeutro

                    Me._sngAncho = Single.MaxValue
                    Me._sngLargo = CONST_VERTICAL_NEUTRO_LARGO

            End Select

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_CALCULADIMENSIONES & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Paints the axis by its kind, delegating to one routine per enuTipo value; a hidden axis
    ''' draws nothing and keeps the sizes from subCalculaDimensiones. It has no Try of its own, but
    ''' each routine it calls catches and logs its own errors.
    ''' </summary>
    Public Sub subPinta(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                        ByVal sngPosicionX As Single, ByVal sngPosicionY As Single,
                        ByVal sngLargo As Single, ByVal sngAncho As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pinta el eje
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_PINTA As String = "subPinta:"
        '           gGrafico: grafico a pintar
        '           sngPosicionX: Posición X de la esquina superior iaquierda
        '           sngPosicionY: Posición Y de la esquina superior iaquierda
        '           sngLargo: Tamaño en X
        '           sngAncho: Tamaño en Y
        'SALIDAS:
        '_____________________________________________________________________

        If Not Me.proVisible Then Exit Sub

        Select Case Me.proTipo

            Case Is = enuTipo.gTitulo
                subPintaEjeTitulo(clsError, gGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho)

            Case Is = enuTipo.gHorizontal
                subPintaEjeHorizontal(clsError, gGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho)

            Case Is = enuTipo.gHorizontalActograma
                subPintaEjeHorizontalActograma(clsError, gGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho)

            Case Is = enuTipo.gHorizontalDoublePlot
                subPintaEjeHorizontalDoublePlot(clsError, gGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho)

            Case Is = enuTipo.gVertical
                subPintaEjeVertical(clsError, gGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho)

            Case Is = enuTipo.gVerticalActograma
                subPintaEjeVerticalActograma(clsError, gGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho)

            Case Is = enuTipo.gVerticalNeutro
                subPintaEjeVerticalNeutro(clsError, gGrafico, sngPosicionX, sngPosicionY, sngLargo, sngAncho)


        End Select

    End Sub
    ''' <summary>
    ''' Paints grid lines parallel to the X axis, one for each major and minor division of this
    ''' axis, using the tick spacings from this axis's last paint along Y, so it belongs with an
    ''' axis whose ticks are spread vertically. The four Vertical parameters give the other axis's
    ''' major count, major spacing, minor count and minor spacing, used to place cross marks along
    ''' dashed lines.
    ''' </summary>
    Public Sub subPintaGridHorizontal(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                         ByVal sngPintadoZonaTrazosPosicionX As Single, ByVal sngPintadoZonaTrazosPosicionY As Single,
                         ByVal sngPintadoZonaTrazosLargo As Single, ByVal sngPintadoZonaTrazosAncho As Single,
                         ByVal shtEscalaNumeroUnidadesVertical As Short, ByVal sngEscalaDistanciaEntreMuescasVertical As Single,
                         ByVal shtEscalaNumeroEntreUnidadesVertical As Short, ByVal sngEscalaDistanciaEntreMuescasPequenasVertical As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pintar el grid entre los límites proporcionados(horizonatal)
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_GRID As String = "subPintaGridHorizontal:"
        '       gGrafico: grafico a pintar
        '       sngPintadoZonaTrazosPosicionX: Posición X del area actografica
        '       sngPintadoZonaTrazosPosicionY: Posición Y del area actografica
        '       sngPintadoZonaTrazosLargo: Tamaño en X del area actografica
        '       sngPintadoZonaTrazosAncho: Tamaño en Y
        '      Configuramos la escala horizontal
        '       shtEscalaNumeroUnidadesVertical As Short: Número de unidades
        '       sngEscalaDistanciaEntreMuescasVertical As Single: Distancia entre unidades (no en pixles)
        '       shtEscalaNumeroEntreUnidadesVertical As Short: Número de subdivisiones (no en pixels)
        'SALIDAS:
        '_____________________________________________________________________

        Dim intUnidadesNumero As Integer

        Dim sngPintadoZonaTrazosAltoBajo As Single
        Dim sngPintadoZonaTrazosAltoArriba As Single
        Dim sngPintadoZonaTrazosAltoIzquierda As Single

        Dim fltLineaDiscontinua() As Single
        Dim fltLineaDiscontinuaPequena() As Single

        Dim intTipoLineaUnidades As Integer
        Dim intTipoLineaEntreUnidades As Integer

        Dim intNumeroUnidad As Integer
        Dim intNumeroUnidadPequena As Integer
        Dim intNumeroUnidadPequenaVertical As Integer

        Try

            'Grid
            sngPintadoZonaTrazosAltoBajo = sngPintadoZonaTrazosPosicionY
            sngPintadoZonaTrazosAltoArriba = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosLargo
            sngPintadoZonaTrazosAltoIzquierda = sngPintadoZonaTrazosPosicionX

            ' Only units 0 to count - 1 get lines, so none is drawn at the last major tick; on a
            ' vertical axis painted top-down, unit 0 is the top edge of the plot.
            For intUnidadesNumero = 0 To Me._shtUnidadesNumero - 1
                'Se pinta el grid de unidades
                If Me._blnGridUnidades Then
                    intTipoLineaUnidades = Me._enuGridUnidadesTipo
                    Select Case intTipoLineaUnidades
                        Case Is = enuGridTipo.gLineaContinua
                            ' The pen is shared between calls, so each branch sets the dash style
                            ' it needs before drawing.
                            Me._pGridUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                            gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                sngPintadoZonaTrazosAltoIzquierda, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, _
                                sngPintadoZonaTrazosAltoIzquierda + sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas)
                        Case Is = enuGridTipo.gLineaDiscontinua
                            'Control de la línea discontinua grande
                            ReDim fltLineaDiscontinua(0 To 1)
                            ' A 5 on, 5 off dash; with a pen width of 1 the pattern values are in
                            ' pixels, since GDI+ scales them by the pen width.
                            fltLineaDiscontinua(0) = CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE
                            fltLineaDiscontinua(1) = CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE
                            Me._pGridUnidadesColor.DashPattern = fltLineaDiscontinua
                            Me._pGridUnidadesColor.DashStyle = Drawing2D.DashStyle.Custom
                            gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                sngPintadoZonaTrazosAltoIzquierda, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, _
                                sngPintadoZonaTrazosAltoIzquierda + sngPintadoZonaTrazosLargo, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas)
                            'Se pinta el grid de ENTRE unidades mediante líneas discontinuas
                            Me._pGridUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                            ' After the dashed line the pen goes back to solid to draw a 5-pixel
                            ' solid start at the left end and cross marks at the other axis's
                            ' interior major ticks.
                            gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                sngPintadoZonaTrazosAltoIzquierda, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, _
                                sngPintadoZonaTrazosAltoIzquierda + CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas)
                            ' Interior ticks only: with 6 units on the other axis, positions 1 to
                            ' 5 get a mark, a 10-pixel horizontal stroke centred on the crossing
                            ' plus a vertical stroke through it.
                            For intNumeroUnidad = 1 To shtEscalaNumeroUnidadesVertical - 1
                                gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                    sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical - CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, _
                                    sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical + CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas)
                                If intUnidadesNumero <> Me._shtUnidadesNumero Then
                                    gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                        sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas - CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, _
                                        sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE)
                                Else
                                    gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                         sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas - CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, _
                                         sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical, sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas)
                                End If
                            Next intNumeroUnidad
                    End Select
                End If
                'Se pinta el grid de ENTRE unidades
                If Me._blnGridEntreUnidades Then
                    For intNumeroUnidadPequena = 1 To Me._shtUnidadesNumeroMarcasEntreUnidades - 1
                        intTipoLineaEntreUnidades = Me._enuGridEntreUnidadesTipo
                        Select Case intTipoLineaEntreUnidades
                            Case Is = enuGridTipo.gLineaContinua
                                Me._pGridEntreUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                                gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                    sngPintadoZonaTrazosAltoIzquierda, _
                                        sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, _
                                    sngPintadoZonaTrazosAltoIzquierda + sngPintadoZonaTrazosLargo, _
                                        sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas)
                            Case Is = enuGridTipo.gLineaDiscontinua
                                If Not intNumeroUnidadPequena = Me._shtUnidadesNumeroMarcasEntreUnidades Then
                                    'Control de la línea discontinua pequeña
                                    ReDim fltLineaDiscontinuaPequena(0 To 1)
                                    ' Minor dashes use 3 on, 3 off, taken from the minor tick
                                    ' size; the pen returns to solid right after the line so the
                                    ' cross marks that follow are solid.
                                    fltLineaDiscontinuaPequena(0) = CONST_ESCALA_TAMANO_MARCA_PEQUENA
                                    fltLineaDiscontinuaPequena(1) = CONST_ESCALA_TAMANO_MARCA_PEQUENA
                                    Me._pGridEntreUnidadesColor.DashPattern = fltLineaDiscontinuaPequena
                                    Me._pGridEntreUnidadesColor.DashStyle = Drawing2D.DashStyle.Custom
                                    gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                        sngPintadoZonaTrazosAltoIzquierda, _
                                            sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, _
                                        sngPintadoZonaTrazosAltoIzquierda + sngPintadoZonaTrazosLargo, _
                                            sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas)
                                    Me._pGridEntreUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                                End If
                                'Se pinta el grid de ENTRE unidades mediante líneas discontinuas
                                For intNumeroUnidad = 0 To shtEscalaNumeroUnidadesVertical - 1
                                    ' Along each dashed minor line, a small plus sign marks every
                                    ' minor division of the other axis: with 6 units and 4 marks
                                    ' per unit that is 6 x 3 = 18 crosses per line, each 6 pixels
                                    ' across.
                                    For intNumeroUnidadPequenaVertical = 1 To shtEscalaNumeroEntreUnidadesVertical - 1
                                        If intNumeroUnidadPequenaVertical = shtEscalaNumeroEntreUnidadesVertical And intNumeroUnidad = shtEscalaNumeroUnidadesVertical - 1 Then
                                            Exit For
                                        End If
                                        If Not intNumeroUnidadPequena = Me._shtUnidadesNumeroMarcasEntreUnidades Then
                                            gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                            sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical + intNumeroUnidadPequenaVertical * sngEscalaDistanciaEntreMuescasPequenasVertical - CONST_ESCALA_TAMANO_MARCA_PEQUENA, _
                                                sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, _
                                            sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical + intNumeroUnidadPequenaVertical * sngEscalaDistanciaEntreMuescasPequenasVertical + CONST_ESCALA_TAMANO_MARCA_PEQUENA, _
                                                sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas)
                                        End If
                                        gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                            sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical + intNumeroUnidadPequenaVertical * sngEscalaDistanciaEntreMuescasPequenasVertical, _
                                                sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas - CONST_ESCALA_TAMANO_MARCA_PEQUENA, _
                                            sngPintadoZonaTrazosPosicionX + intNumeroUnidad * sngEscalaDistanciaEntreMuescasVertical + intNumeroUnidadPequenaVertical * sngEscalaDistanciaEntreMuescasPequenasVertical, _
                                                sngPintadoZonaTrazosPosicionY + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas + CONST_ESCALA_TAMANO_MARCA_PEQUENA)
                                    Next intNumeroUnidadPequenaVertical
                                Next intNumeroUnidad
                        End Select
                    Next intNumeroUnidadPequena
                End If
            Next intUnidadesNumero

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_GRID & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Mirror of subPintaGridHorizontal: lines run parallel to the Y axis, are placed along X by
    ''' this axis's spacings, and span the plot height sngPintadoZonaTrazosAncho down from
    ''' sngPintadoZonaTrazosPosicionY. The Horizontal parameters describe the other axis's
    ''' divisions, used for the cross marks on dashed lines.
    ''' </summary>
    Public Sub subPintaGridVertical(ByRef clsError As clsError, ByRef gGrafico As System.Drawing.Graphics,
                                    ByVal sngPintadoZonaTrazosPosicionX As Single, ByVal sngPintadoZonaTrazosPosicionY As Single,
                                    ByVal sngPintadoZonaTrazosLargo As Single, ByVal sngPintadoZonaTrazosAncho As Single,
                                    ByVal shtEscalaNumeroUnidadesHorizontal As Short, ByVal sngEscalaDistanciaEntreMuescasHorizontal As Single,
                                    ByVal shtEscalaNumeroEntreUnidadesHorizontal As Short, ByVal sngEscalaDistanciaEntreMuescasPequenasHorizontal As Single)
        '_____________________________________________________________________
        'PROPOSITO: Pintar el grid entre los límites proporcionados (Vertical)
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_GRID As String = "subPintaGridVertical:"
        '       gGrafico: grafico a pintar
        '       sngPintadoZonaTrazosPosicionX: Posición X del area actografica
        '       sngPintadoZonaTrazosPosicionY: Posición Y del area actografica
        '       sngPintadoZonaTrazosLargo: Tamaño en X del area actografica
        '       sngPintadoZonaTrazosAncho: Tamaño en Y
        '      Configuramos la escala vertical
        '       shtEscalaNumeroUnidadesHorizontal As Short: Número de unidades
        '       sngEscalaDistanciaEntreMuescasHorizontal As Single: Distancia entre unidades (no en pixles)
        '       shtEscalaNumeroEntreUnidadesHorizontal As Short: Número de subdivisiones (no en pixels)
        'SALIDAS:
        '_____________________________________________________________________

        Dim intUnidadesNumero As Integer

        Dim sngPintadoZonaTrazosAltoBajo As Single
        Dim sngPintadoZonaTrazosAltoArriba As Single
        Dim sngPintadoZonaTrazosAltoIzquierda As Single

        Dim fltLineaDiscontinua() As Single
        Dim fltLineaDiscontinuaPequena() As Single

        Dim intTipoLineaUnidades As Integer
        Dim intTipoLineaEntreUnidades As Integer

        Dim intNumeroUnidad As Integer
        Dim intNumeroUnidadPequena As Integer
        Dim intNumeroUnidadPequenaHorizontal As Integer

        Try

            'Grid
            sngPintadoZonaTrazosAltoIzquierda = sngPintadoZonaTrazosPosicionX
            sngPintadoZonaTrazosAltoArriba = sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo
            sngPintadoZonaTrazosAltoBajo = sngPintadoZonaTrazosPosicionY

            ' Units run from 0 to count - 1; the major line for unit 0, on the left edge, is
            ' skipped by the condition below, while the minor lines of that unit are still drawn.
            For intUnidadesNumero = 0 To Me._shtUnidadesNumero - 1
                'Se pinta el grid de unidades
                If Me._blnGridUnidades And (intUnidadesNumero > 0) Then
                    intTipoLineaUnidades = Me._enuGridUnidadesTipo
                    Select Case intTipoLineaUnidades
                        Case Is = enuGridTipo.gLineaContinua
                            Me._pGridUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                            ' The pen's previous dash style may still be set from an earlier call,
                            ' so solid is restored first.
                            gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo, _
                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo + sngPintadoZonaTrazosAncho)
                        Case Is = enuGridTipo.gLineaDiscontinua
                            'Control de la línea discontinua grande
                            ReDim fltLineaDiscontinua(0 To 1)
                            fltLineaDiscontinua(0) = CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE
                            fltLineaDiscontinua(1) = CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE
                            Me._pGridUnidadesColor.DashPattern = fltLineaDiscontinua
                            Me._pGridUnidadesColor.DashStyle = Drawing2D.DashStyle.Custom
                            gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo, _
                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo + sngPintadoZonaTrazosAncho)
                            'Se pinta el grid de ENTRE unidades mediante líneas discontinuas
                            Me._pGridUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                            ' Solid 5-pixel stub from the top of the line, then cross marks at the
                            ' other axis's interior major divisions, as in the horizontal grid
                            ' with X and Y swapped.
                            gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo, _
                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo + CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE)
                            For intNumeroUnidad = 1 To shtEscalaNumeroUnidadesHorizontal - 1
                                gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                    sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal - CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, _
                                    sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal + CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE)
                                If Not intUnidadesNumero = Me._shtUnidadesNumero Then
                                    gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                        sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas - CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal, _
                                        sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal)
                                Else
                                    gGrafico.DrawLine(Me._pGridUnidadesColor, _
                                        sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas - CONST_GRID_LINEA_DISCONTINUA_DIVISION_GRANDE, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal, _
                                        sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal)
                                End If
                            Next intNumeroUnidad
                    End Select
                End If
                'Se pinta el grid de ENTRE unidades
                If Me._blnGridEntreUnidades Then
                    For intNumeroUnidadPequena = 1 To Me._shtUnidadesNumeroMarcasEntreUnidades - 1
                        intTipoLineaEntreUnidades = Me._enuGridEntreUnidadesTipo
                        Select Case intTipoLineaEntreUnidades
                            Case Is = enuGridTipo.gLineaContinua
                                Me._pGridEntreUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                                ' Continuous minor lines span the full plot height at every minor
                                ' division of each unit.
                                gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                    sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPintadoZonaTrazosAltoBajo, _
                                    sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPintadoZonaTrazosAltoBajo + sngPintadoZonaTrazosAncho)
                            Case Is = enuGridTipo.gLineaDiscontinua
                                If Not intNumeroUnidadPequena = Me._shtUnidadesNumeroMarcasEntreUnidades Then
                                    'Control de la línea discontinua pequeña
                                    ReDim fltLineaDiscontinuaPequena(0 To 1)
                                    fltLineaDiscontinuaPequena(0) = CONST_ESCALA_TAMANO_MARCA_PEQUENA
                                    fltLineaDiscontinuaPequena(1) = CONST_ESCALA_TAMANO_MARCA_PEQUENA
                                    Me._pGridEntreUnidadesColor.DashPattern = fltLineaDiscontinuaPequena
                                    Me._pGridEntreUnidadesColor.DashStyle = Drawing2D.DashStyle.Custom
                                    ' Dashed minor line with the same 3 on, 3 off pattern as the
                                    ' horizontal grid; the pen goes back to solid right after.
                                    gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                        sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPintadoZonaTrazosAltoBajo, _
                                        sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPintadoZonaTrazosAltoBajo + sngPintadoZonaTrazosAncho)
                                    Me._pGridEntreUnidadesColor.DashStyle = Drawing2D.DashStyle.Solid
                                End If
                                'Se pinta el grid de ENTRE unidades mediante líneas discontinuas
                                For intNumeroUnidad = 0 To shtEscalaNumeroUnidadesHorizontal - 1
                                    ' Plus-shaped marks at every minor division of the other axis
                                    ' along each dashed minor line, 3 pixels each way.
                                    For intNumeroUnidadPequenaHorizontal = 1 To shtEscalaNumeroEntreUnidadesHorizontal - 1
                                        If intNumeroUnidadPequenaHorizontal = shtEscalaNumeroEntreUnidadesHorizontal And intNumeroUnidad = shtEscalaNumeroUnidadesHorizontal - 1 Then
                                            Exit For
                                        End If
                                        If Not intNumeroUnidadPequena = Me._shtUnidadesNumeroMarcasEntreUnidades Then
                                            gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal + intNumeroUnidadPequenaHorizontal * sngEscalaDistanciaEntreMuescasPequenasHorizontal - CONST_ESCALA_TAMANO_MARCA_PEQUENA, _
                                                sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal + intNumeroUnidadPequenaHorizontal * sngEscalaDistanciaEntreMuescasPequenasHorizontal + CONST_ESCALA_TAMANO_MARCA_PEQUENA)
                                        End If
                                        gGrafico.DrawLine(Me._pGridEntreUnidadesColor, _
                                            sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas - CONST_ESCALA_TAMANO_MARCA_PEQUENA, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal + intNumeroUnidadPequenaHorizontal * sngEscalaDistanciaEntreMuescasPequenasHorizontal, _
                                            sngPintadoZonaTrazosAltoIzquierda + intUnidadesNumero * Me._sngEscalaDistanciaEntreMuescas + intNumeroUnidadPequena * Me._sngEscalaDistanciaEntreMuescasPequenas + CONST_ESCALA_TAMANO_MARCA_PEQUENA, sngPintadoZonaTrazosAltoBajo + intNumeroUnidad * sngEscalaDistanciaEntreMuescasHorizontal + intNumeroUnidadPequenaHorizontal * sngEscalaDistanciaEntreMuescasPequenasHorizontal)
                                    Next intNumeroUnidadPequenaHorizontal
                                Next intNumeroUnidad
                        End Select
                    Next intNumeroUnidadPequena
                End If
            Next intUnidadesNumero

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_GRID & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Converts a value on this axis into a pixel coordinate, X for horizontal kinds and Y for
    ''' vertical ones; vertical kinds also return through sngBarraLargo the distance from the
    ''' baseline up to that pixel. It returns False without touching sngPixel when the value is
    ''' outside the axis range. Date scales map dtmValor, numeric scales sngValor, and the vertical
    ''' actogram uses both.
    ''' </summary>
    Public Function blnValorValorPixel(ByRef clsError As clsError,
                             ByVal sngPintadoZonaTrazosPosicionX As Single, ByVal sngPintadoZonaTrazosPosicionY As Single,
                             ByVal sngPintadoZonaTrazosAncho As Single, ByVal sngPintadoZonaTrazosLargo As Single,
                             ByRef sngPixel As Single, ByVal sngValor As Single, ByVal dtmValor As DateTime,
                             Optional ByRef sngBarraLargo As Single = 1.0) As Boolean
        '_____________________________________________________________________
        'PROPOSITO: devolver la posición en pantalla del valor proporcionado
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_OBTENVALORPIXEL As String = "blnValorValorPixel"
        '           sngValor: Valor a la salida
        '           sngPintadoZonaTrazosPosicionX: Posición X del area actografica
        '           sngPintadoZonaTrazosPosicionY: Posición Y del area actografica
        '           sngPintadoZonaTrazosLargo: Tamaño en X del area actografica
        '           sngPintadoZonaTrazosAncho: Tamaño en Y
        'SALIDAS:
        '           sngPixel: Valor en pixels
        '_____________________________________________________________________

        Dim sngIngremento As Single
        Dim sngDistancia As Single
        Dim sngSegundos As Single
        Dim sngValorInicial As Single
        Dim sngValorFinal As Single

        Try

            ' Date scales: the first Select maps the plain horizontal and vertical axes over the
            ' date bounds; the second maps the actogram X axes from the time of day.
            If ((Me._enuEscalaTipo = enuEscalaTipo.gFechaLarga) Or
                (Me._enuEscalaTipo = enuEscalaTipo.gFechaCorta)) Then

                Select Case Me.proTipo

                    Case Is = clsGraficoEje.enuTipo.gHorizontal

                        ' Range checks against the date bounds kept by the date setters; a date
                        ' outside either end returns False.
                        If dtmValor < Me._dtmUnidadesUnidadInicial Then
                            blnValorValorPixel = False
                            Exit Function
                        End If
                        If dtmValor > Me._dtmUnidadesUnidadFinal Then
                            blnValorValorPixel = False
                            Exit Function
                        End If

                        'Ahora ya puedo continuar
                        sngSegundos = DateDiff(DateInterval.Second, Me._dtmUnidadesUnidadInicial, Me._dtmUnidadesUnidadFinal, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                        ' Both spans come from DateDiff in seconds: over a 2-day range (172800 s)
                        ' with a length of 400, a date one day in gives 86400 x 400 / 172800 =
                        ' 200, so the pixel is X + 200.
                        sngDistancia = DateDiff(DateInterval.Second, Me._dtmUnidadesUnidadInicial, dtmValor, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                        sngIngremento = sngPintadoZonaTrazosLargo / sngSegundos
                        sngPixel = sngPintadoZonaTrazosPosicionX + sngIngremento * sngDistancia

                    Case Is = clsGraficoEje.enuTipo.gVertical

                        If dtmValor < Me._dtmUnidadesUnidadInicial Then
                            dtmValor = Me._dtmUnidadesUnidadInicial
                            blnValorValorPixel = False
                            Exit Function
                        End If
                        If dtmValor > Me._dtmUnidadesUnidadFinal Then
                            dtmValor = Me._dtmUnidadesUnidadFinal
                            blnValorValorPixel = False
                            Exit Function
                        End If

                        'Ahora ya puedo continuar
                        sngSegundos = DateDiff(DateInterval.Second, Me._dtmUnidadesUnidadInicial, Me._dtmUnidadesUnidadFinal, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                        sngDistancia = DateDiff(DateInterval.Second, Me._dtmUnidadesUnidadInicial, dtmValor, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                        ' The vertical date mapping uses the plot height instead of the length,
                        ' over the same span in seconds.
                        sngIngremento = sngPintadoZonaTrazosAncho / sngSegundos
                        ' Vertical axes grow upward from the bottom edge: with a height of 300
                        ' over 3 days, a date one day in lies 100 pixels up, so the pixel is Y +
                        ' 200 and the bar length is 100.
                        sngPixel = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngIngremento * sngDistancia
                        sngBarraLargo = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngPixel

                End Select

                Select Case Me.proTipo

                    Case Is = clsGraficoEje.enuTipo.gHorizontalActograma

                        ' One day spans the whole length: 06:00 is 21600 seconds, so with a length
                        ' of 480 the pixel is X + 120. Only hour, minute and second are used, so
                        ' the date part does not matter.
                        sngIngremento = sngPintadoZonaTrazosLargo / (24 * 60 * 60)
                        sngSegundos = dtmValor.Hour * 60 * 60
                        sngSegundos = sngSegundos + dtmValor.Minute * 60
                        sngSegundos = sngSegundos + dtmValor.Second
                        sngPixel = sngPintadoZonaTrazosPosicionX + sngIngremento * sngSegundos

                    Case Is = clsGraficoEje.enuTipo.gHorizontalDoublePlot

                        ' Two days span the length, halving the scale: 06:00 with a length of 480
                        ' gives X + 60. The seconds come from the time of day alone, so every
                        ' result lies in the first half of the width.
                        sngIngremento = sngPintadoZonaTrazosLargo / (24 * 60 * 60 * 2)
                        sngSegundos = dtmValor.Hour * 60 * 60
                        sngSegundos = sngSegundos + dtmValor.Minute * 60
                        sngSegundos = sngSegundos + dtmValor.Second
                        sngPixel = sngPintadoZonaTrazosPosicionX + sngIngremento * sngSegundos

                End Select

            Else

                ' Numeric scales use start plus step times count as the end; the setters make this
                ' equal to _sngUnidadesUnidadFinal up to Single rounding.
                sngValorInicial = Me._sngUnidadesUnidadInicial
                sngValorFinal = Me._sngUnidadesUnidadInicial + Me._sngUnidadesIncrementoUnidad * Me._shtUnidadesNumero

                Select Case Me.proTipo

                    Case Is = clsGraficoEje.enuTipo.gHorizontal

                        If sngValor < sngValorInicial Then
                            blnValorValorPixel = False
                            Exit Function
                        End If
                        If sngValor > sngValorFinal Then
                            blnValorValorPixel = False
                            Exit Function
                        End If

                        'Ahora ya puedo continuar
                        sngIngremento = sngPintadoZonaTrazosLargo / (sngValorFinal - sngValorInicial)
                        ' For a start at or below zero, adding its absolute value equals
                        ' subtracting it, so both branches measure the distance from the start.
                        ' With a range of -10 to 30 and a length of 400 the scale is 10 pixels per
                        ' unit, and a value of 0 lands at X + 100. Equal start and end give a zero
                        ' divisor, and Single division then yields Infinity or NaN instead of
                        ' raising.
                        If sngValorInicial > 0 Then
                            sngPixel = sngPintadoZonaTrazosPosicionX + sngIngremento * (sngValor - sngValorInicial)
                        Else
                            sngPixel = sngPintadoZonaTrazosPosicionX + sngIngremento * (sngValor + Math.Abs(sngValorInicial))
                        End If

                    Case Is = clsGraficoEje.enuTipo.gVertical

                        If sngValor < sngValorInicial Then
                            sngValor = sngValorInicial
                            blnValorValorPixel = False
                            Exit Function
                        End If
                        If sngValor > sngValorFinal Then
                            sngValor = sngValorFinal
                            blnValorValorPixel = False
                            Exit Function
                        End If

                        'Ahora ya puedo continuar
                        sngIngremento = sngPintadoZonaTrazosAncho / (sngValorFinal - sngValorInicial)
                        ' Same distance as the horizontal case, measured up from the bottom edge;
                        ' the bar length is then the distance from the bottom up to the pixel.
                        If sngValorInicial > 0 Then
                            sngPixel = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngIngremento * (sngValor - sngValorInicial)
                        Else
                            sngPixel = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngIngremento * (sngValor + Math.Abs(sngValorInicial))
                        End If
                        sngBarraLargo = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngPixel
                End Select

            End If

            '____________________________________________________________
            'Esto es para los ACTOGRAMAS
            '____________________________________________________________
            If Me.proTipo = clsGraficoEje.enuTipo.gVerticalActograma Then

                ' Vertical actogram: the value must lie between the start and
                ' _sngUnidadesUnidadFinal, and the date within the date bounds, or the call
                ' returns False.
                sngValorInicial = Me._sngUnidadesUnidadInicial
                sngValorFinal = Me._sngUnidadesUnidadFinal

                If sngValor < sngValorInicial Then
                    sngValor = sngValorInicial
                    blnValorValorPixel = False
                    Exit Function
                End If
                If sngValor > sngValorFinal Then
                    sngValor = sngValorFinal
                    blnValorValorPixel = False
                    Exit Function
                End If

                If dtmValor < Me._dtmUnidadesUnidadInicial Then
                    dtmValor = Me._dtmUnidadesUnidadInicial
                    blnValorValorPixel = False
                    Exit Function
                End If
                If dtmValor > Me._dtmUnidadesUnidadFinal Then
                    dtmValor = Me._dtmUnidadesUnidadFinal
                    blnValorValorPixel = False
                    Exit Function
                End If
                If dtmValor < Me._dtmUnidadesUnidadInicial Then
                    dtmValor = Me._dtmUnidadesUnidadInicial
                    blnValorValorPixel = False
                    Exit Function
                End If
                If dtmValor > Me._dtmUnidadesUnidadFinal Then
                    dtmValor = Me._dtmUnidadesUnidadFinal
                    blnValorValorPixel = False
                    Exit Function
                End If
                'Buscamos la altura del día
                Me._sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias = sngPintadoZonaTrazosAncho / (Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidadFecha)

                ' The day row height is the plot height divided by count times date increment, so
                ' 350 over 7 days gives 50. Inside a row, a value range of 0 to 100 then gives 0.5
                ' pixels per unit.
                sngIngremento = Me._sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias / (sngValorFinal - sngValorInicial)
                ' Reverse order puts the first day in the top row: a row's baseline is Y + 50 x
                ' (days + 1), so day 0 has its baseline at Y + 50, and a value of 40 lands at Y +
                ' 30 with a bar of 20.
                If Me._blnUnidadesOrdenInverso Then
                    sngPixel = sngPintadoZonaTrazosPosicionY + Me._sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias * (DateDiff(DateInterval.Day, Me._dtmUnidadesUnidadInicial, dtmValor, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1)
                    If sngValorInicial > 0 Then
                        sngPixel = sngPixel - sngIngremento * (sngValor - sngValorInicial)
                    Else
                        sngPixel = sngPixel - sngIngremento * (sngValor + Math.Abs(sngValorInicial))
                    End If
                    sngBarraLargo = sngPintadoZonaTrazosPosicionY + Me._sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias * (DateDiff(DateInterval.Day, Me._dtmUnidadesUnidadInicial, dtmValor, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1) - sngPixel
                Else
                    ' Normal order stacks days upward from the bottom: day 2 has its baseline at Y
                    ' + 350 - 100 = Y + 250, and a value of 40 lands at Y + 230 with a bar of 20
                    ' back down to that baseline.
                    sngPixel = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - Me._sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias * DateDiff(DateInterval.Day, Me._dtmUnidadesUnidadInicial, dtmValor, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1)
                    If sngValorInicial > 0 Then
                        sngPixel = sngPixel - sngIngremento * (sngValor - sngValorInicial)
                    Else
                        sngPixel = sngPixel - sngIngremento * (sngValor + Math.Abs(sngValorInicial))
                    End If
                    sngBarraLargo = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - Me._sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias * DateDiff(DateInterval.Day, Me._dtmUnidadesUnidadInicial, dtmValor, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) - sngPixel
                End If

            End If

            ' Also reached by kinds no branch maps, such as the title or neutral axis, which
            ' return True with sngPixel as the caller passed it.
            blnValorValorPixel = True

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_OBTENVALORPIXEL & excepcion.Message)
            ' Any exception is logged and reported as False, the same answer as an out-of-range
            ' value.
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Inverse of blnValorValorPixel: turns a pixel along the axis into a number or a date. With
    ''' blnCursor the pixel is first clamped to the plot area. Outputs the axis kind does not
    ''' produce keep the values the caller passed, and title or neutral axes change neither output.
    ''' </summary>
    Public Sub subValorPixelValor(ByRef clsError As clsError,
                             ByVal sngPintadoZonaTrazosPosicionX As Single, ByVal sngPintadoZonaTrazosPosicionY As Single,
                             ByVal sngPintadoZonaTrazosAncho As Single, ByVal sngPintadoZonaTrazosLargo As Single,
                             ByVal intPixel As Integer, ByRef sngValor As Single, ByRef dtmValor As Date,
                             ByVal blnCursor As Boolean)
        '_____________________________________________________________________
        'PROPOSITO: devolver el valor de la posición en pantalla proporcionada
        '           (inversa de blnValorValorPixel)
        'ENTRADAS:
        Const CONST_DESCRIPTOR_FUNCION_OBTENPIXELVALOR As String = "subValorPixelValor"
        '           intPixel: posición en píxeles (X en ejes horizontales, Y en verticales)
        '           blnCursor: el píxel se limita a la zona de trazos
        'SALIDAS:
        '           sngValor: valor numérico (escalas numéricas y actogramas)
        '           dtmValor: valor fecha (escalas de fecha, hora del día en actogramas
        '                     y día de la fila en el eje vertical del actograma)
        '_____________________________________________________________________

        Dim sngPixel As Single = intPixel
        Dim sngFraccion As Single
        Dim sngValorInicial As Single
        Dim sngValorFinal As Single
        Dim sngDiaAlto As Single
        Dim intDia As Integer
        Dim sngBase As Single

        Try
            If blnCursor Then
                Select Case Me.proTipo
                    Case enuTipo.gVertical, enuTipo.gVerticalActograma
                        ' Vertical kinds clamp to Y through Y + height, all others to X through X
                        ' + length.
                        sngPixel = Math.Min(Math.Max(sngPixel, sngPintadoZonaTrazosPosicionY), sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho)
                    Case Else
                        sngPixel = Math.Min(Math.Max(sngPixel, sngPintadoZonaTrazosPosicionX), sngPintadoZonaTrazosPosicionX + sngPintadoZonaTrazosLargo)
                End Select
            End If

            ' Fracción del recorrido del eje: desde la izquierda en horizontales y desde abajo en
            ' verticales, como en blnValorValorPixel
            Select Case Me.proTipo
                ' Example: X 50, length 400 and pixel 250 give a fraction of 0.5; on a vertical
                ' axis with Y 20 and height 300, pixel 120 gives (320 - 120) / 300 = 2/3, counted
                ' up from the bottom.
                Case enuTipo.gHorizontal, enuTipo.gHorizontalActograma, enuTipo.gHorizontalDoublePlot
                    sngFraccion = (sngPixel - sngPintadoZonaTrazosPosicionX) / sngPintadoZonaTrazosLargo
                Case enuTipo.gVertical
                    sngFraccion = (sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngPixel) / sngPintadoZonaTrazosAncho
            End Select

            Select Case Me.proTipo
                Case enuTipo.gHorizontal, enuTipo.gVertical
                    If (Me._enuEscalaTipo = enuEscalaTipo.gFechaLarga) Or (Me._enuEscalaTipo = enuEscalaTipo.gFechaCorta) Then
                        ' The fraction of the whole span in seconds is rounded to whole seconds
                        ' and added to the start date.
                        dtmValor = DateAdd(DateInterval.Second, Math.Round(sngFraccion * DateDiff(DateInterval.Second, Me._dtmUnidadesUnidadInicial, Me._dtmUnidadesUnidadFinal)), Me._dtmUnidadesUnidadInicial)
                    Else
                        sngValorInicial = Me._sngUnidadesUnidadInicial
                        sngValorFinal = Me._sngUnidadesUnidadInicial + Me._sngUnidadesIncrementoUnidad * Me._shtUnidadesNumero
                        ' Example: a range of -10 to 30 with a fraction of 0.5 gives 10.
                        sngValor = sngValorInicial + sngFraccion * (sngValorFinal - sngValorInicial)
                    End If

                ' A fraction of 0.25 is 21600 seconds, so the result is 06:00 on the start date.
                Case enuTipo.gHorizontalActograma
                    ' Un día completo en todo el largo: se devuelve la hora del día
                    dtmValor = DateAdd(DateInterval.Second, Math.Round(sngFraccion * 24 * 60 * 60), Me._dtmUnidadesUnidadInicial.Date)

                ' Here 0.25 of two days is 43200 seconds, 12:00 on the start date, and fractions
                ' above 0.5 run into the following day.
                Case enuTipo.gHorizontalDoublePlot
                    ' Dos días en todo el largo
                    dtmValor = DateAdd(DateInterval.Second, Math.Round(sngFraccion * 24 * 60 * 60 * 2), Me._dtmUnidadesUnidadInicial.Date)

                Case enuTipo.gVerticalActograma
                    ' Fila del día y valor dentro de ella, con la misma altura de día que
                    ' blnValorValorPixel
                    sngValorInicial = Me._sngUnidadesUnidadInicial
                    sngValorFinal = Me._sngUnidadesUnidadFinal
                    ' Same day row height as the forward mapping: 350 over 7 days gives 50.
                    sngDiaAlto = sngPintadoZonaTrazosAncho / (Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidadFecha)
                    If Me._blnUnidadesOrdenInverso Then
                        ' Reverse order counts rows down from the top, and a row's baseline is its
                        ' lower edge, Y + 50 x (day + 1).
                        intDia = CInt(Math.Floor((sngPixel - sngPintadoZonaTrazosPosicionY) / sngDiaAlto))
                        sngBase = sngPintadoZonaTrazosPosicionY + sngDiaAlto * (intDia + 1)
                    Else
                        ' Normal order counts rows up from the bottom: with Y 0, height 350 and
                        ' pixel 230, (350 - 230) / 50 = 2.4 gives day 2, whose baseline is 350 -
                        ' 100 = 250.
                        intDia = CInt(Math.Floor((sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngPixel) / sngDiaAlto))
                        sngBase = sngPintadoZonaTrazosPosicionY + sngPintadoZonaTrazosAncho - sngDiaAlto * intDia
                    End If
                    dtmValor = DateAdd(DateInterval.Day, intDia, Me._dtmUnidadesUnidadInicial)
                    ' Height above the baseline scaled back to value units: with start 0 and end
                    ' 100, (250 - 230) x 100 / 50 = 40, matching the forward example.
                    sngValor = sngValorInicial + (sngBase - sngPixel) * (sngValorFinal + Math.Abs(sngValorInicial)) / sngDiaAlto

            End Select

        Catch excepcion As Exception
            clsError.subAnadeMensaje(CONST_DESCRIPTOR_FORMULARIO & " " & CONST_DESCRIPTOR_FUNCION_OBTENPIXELVALOR & excepcion.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fits the scale to a data range. Date scales move the start date to the minimum and take
    ''' enough units of the current interval to reach the maximum; numeric scales take the minimum
    ''' and maximum as bounds and then raise the label precision until the step shows. There is no
    ''' Try, so a conversion overflow reaches the caller.
    ''' </summary>
    Public Sub subAjuste(ByRef clsError As clsError,
                         ByVal sngValorMinimo As Single, ByVal sngValorMaximo As Single,
                         ByVal dtmValorMinimo As Date, ByVal dtmValorMaximo As Date)
        '_____________________________________________________________________
        'PROPOSITO: Ajustar el eje a los valores indicados
        'ENTRADAS:
        '           sngValorMinimo: Valor minimo del eje
        '           sngValorMaximo: Valor maximo del eje
        '           dtmValorMinimo: Valor fecha minimo tipo fecha
        '           dtmValorMaximo: Valor fecha maximo tipo fecha
        'SALIDAS:
        '_____________________________________________________________________

        Dim shtNumeroDigitosPrecision As Integer
        Dim sngIncrementoOriginal As Single

        If Me._enuEscalaTipo = enuEscalaTipo.gFechaCorta Or _
           Me._enuEscalaTipo = enuEscalaTipo.gFechaLarga Then
            ' Set before the count: this setter recomputes the end with the old count, and the
            ' count setter below recomputes it with the new one.
            Me.proUnidadesUnidadInicialFecha = dtmValorMinimo
            ' DateDiff plus one counts both ends: a maximum three days after the minimum with a
            ' Day interval gives 4 units, and with a date increment of 1 the end becomes the
            ' minimum plus 4 days. CShort raises OverflowException above 32767.
            Me.proUnidadesNumero = CShort(DateDiff(Me.proUnidadesIncrementoFechaIntervalo, dtmValorMinimo, dtmValorMaximo, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1) + 1)
        Else
            ' Each setter recomputes the step with the current count, so after both calls a range
            ' of 0 to 100 with 5 units gives a step of 20.
            Me.proUnidadesUnidadInicial = sngValorMinimo
            Me.proUnidadesUnidadFinal = sngValorMaximo

            ' The search starts from the current precision, so it can only keep or raise it: at 2
            ' digits with a step of 20, 20 and 40 already differ and the precision stays 2.
            shtNumeroDigitosPrecision = Me.proUnidadesNumeroDigitosPrecision
            sngIncrementoOriginal = Me.proUnidadesIncrementoUnidad
            ' Searches for the smallest number of decimals at which the increment and twice the
            ' increment round to different values, starting at the current precision.
            ' For an increment of 0.001 from precision 0: at 0, 1 and 2 digits both round to 0, at 3
            ' they differ, so the precision becomes 3. An increment of 0 never differs and ends at
            ' the cap.
            Do While True
                ' Math.Round accepts at most 15 digits and throws above that, so the search stops
                ' there.
                If shtNumeroDigitosPrecision > 15 Then
                    shtNumeroDigitosPrecision = 15
                    Exit Do
                End If

                If Math.Round(sngIncrementoOriginal, shtNumeroDigitosPrecision) = Math.Round(sngIncrementoOriginal * 2, shtNumeroDigitosPrecision) Then
                    shtNumeroDigitosPrecision = shtNumeroDigitosPrecision + 1
                Else
                    Exit Do
                End If
            Loop
            Me.proUnidadesNumeroDigitosPrecision = CShort(shtNumeroDigitosPrecision)

        End If


    End Sub

    ''' <summary>
    ''' Checked by subPinta before painting and by subCalculaDimensiones, which shrinks a hidden
    ''' axis to a thickness of 1.
    ''' </summary>
    Public Property proVisible() As Boolean
        Get
            proVisible = Me._blnVisible
        End Get
        Set(value As Boolean)
            Me._blnVisible = value
        End Set
    End Property
    Public Property proColorFondo() As Color
        Get
            proColorFondo = Me._sbColorFondo.Color
        End Get
        Set(ByVal Value As Color)
            Me._sbColorFondo = New SolidBrush(Value)
        End Set
    End Property
    ''' <summary>
    ''' Gets or replaces the background brush object itself; after a set, proColorFondo reports that
    ''' brush's colour, and a caller holding the returned brush holds the object the axis paints
    ''' with.
    ''' </summary>
    Public Property proColorFondoSolidBrush() As SolidBrush
        Get
            proColorFondoSolidBrush = Me._sbColorFondo
        End Get
        Set(ByVal Value As SolidBrush)
            Me._sbColorFondo = Value
        End Set
    End Property
    ''' <summary>
    ''' Choosing gVerticalNeutro also renames the title; the other kinds change nothing besides the
    ''' stored kind.
    ''' </summary>
    Public Property proTipo() As enuTipo
        Get
            proTipo = Me._enuTipo
        End Get
        Set(ByVal value As enuTipo)
            Me._enuTipo = value
            Select Case value

                Case Is = enuTipo.gTitulo

                Case Is = enuTipo.gHorizontal

                Case Is = enuTipo.gVertical

                Case Is = enuTipo.gVerticalNeutro
                    Me.proTitulo = "VerticalNeutro"

            End Select
        End Set
    End Property
    ''' <summary>
    ''' Band height as left by subCalculaDimensiones or by the last paint; vertical kinds hold
    ''' Single.MaxValue until painted.
    ''' </summary>
    Public ReadOnly Property proAncho() As Single
        Get
            proAncho = Me._sngAncho
        End Get
    End Property
    ''' <summary>
    ''' A set has effect only on a gVerticalNeutro axis; for other kinds the value is ignored and
    ''' the measured width stays.
    ''' </summary>
    Public Property proLargo() As Single
        Get
            proLargo = Me._sngLargo
        End Get
        Set(ByVal value As Single)
            If Me._enuTipo = enuTipo.gVerticalNeutro Then Me._sngLargo = value
        End Set
    End Property
    Public ReadOnly Property proEditable() As Boolean
        Get
            Select Case Me.proTipo
                Case Is = enuTipo.gTitulo
                    proEditable = False
                Case Is = enuTipo.gVerticalNeutro
                    proEditable = False
                Case Else
                    proEditable = True
            End Select
        End Get
    End Property
    Public Property proUnidadesOrdenInverso() As Boolean
        Get
            proUnidadesOrdenInverso = Me._blnUnidadesOrdenInverso
        End Get
        Set(value As Boolean)
            Me._blnUnidadesOrdenInverso = value
        End Set
    End Property
    Public Property proUnidadesVisible() As Boolean
        Get
            proUnidadesVisible = Me._blnUnidadesVisible
        End Get
        Set(value As Boolean)
            Me._blnUnidadesVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Each bound setter recomputes the step as (end - start) / count, so while the count is 0 the
    ''' step becomes NaN or Infinity until a count is set.
    ''' </summary>
    Public Property proUnidadesUnidadInicial() As Single
        Get
            proUnidadesUnidadInicial = Me._sngUnidadesUnidadInicial
        End Get
        Set(ByVal value As Single)
            Me._sngUnidadesUnidadInicial = value
            Me._sngUnidadesIncrementoUnidad = (Me._sngUnidadesUnidadFinal - Me._sngUnidadesUnidadInicial) / Me._shtUnidadesNumero
        End Set
    End Property
    Public Property proUnidadesUnidadFinal() As Single
        Get
            proUnidadesUnidadFinal = Me._sngUnidadesUnidadFinal
        End Get
        Set(ByVal value As Single)
            Me._sngUnidadesUnidadFinal = value
            Me._sngUnidadesIncrementoUnidad = (Me._sngUnidadesUnidadFinal - Me._sngUnidadesUnidadInicial) / Me._shtUnidadesNumero
        End Set
    End Property
    ''' <summary>
    ''' Read-only: the step changes only through the bounds or the count.
    ''' </summary>
    Public ReadOnly Property proUnidadesIncrementoUnidad() As Single
        Get
            proUnidadesIncrementoUnidad = Me._sngUnidadesIncrementoUnidad
        End Get
    End Property

    ''' <summary>
    ''' Changing the start date keeps the span: the end becomes the start plus count times increment
    ''' intervals, so 5 units of 1 Day give the start plus 5 days.
    ''' </summary>
    Public Property proUnidadesUnidadInicialFecha() As Date
        Get
            proUnidadesUnidadInicialFecha = Me._dtmUnidadesUnidadInicial
        End Get
        Set(ByVal value As Date)
            Me._dtmUnidadesUnidadInicial = value
            Me._dtmUnidadesUnidadFinal = DateAdd(Me._enuUnidadesIncrementoFechaIntervalo, Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidadFecha, Me._dtmUnidadesUnidadInicial)
        End Set
    End Property
    ''' <summary>
    ''' Read-only; derived by the start-date, count, increment and interval setters.
    ''' </summary>
    Public ReadOnly Property proUnidadesUnidadFinalFecha() As Date
        Get
            proUnidadesUnidadFinalFecha = Me._dtmUnidadesUnidadFinal
        End Get
    End Property
    Public Property proUnidadesIncrementoUnidadFecha() As Single
        Get
            proUnidadesIncrementoUnidadFecha = Me._sngUnidadesIncrementoUnidadFecha
        End Get
        Set(ByVal value As Single)
            Me._sngUnidadesIncrementoUnidadFecha = value
            Me._dtmUnidadesUnidadFinal = DateAdd(Me._enuUnidadesIncrementoFechaIntervalo, Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidadFecha, Me._dtmUnidadesUnidadInicial)
        End Set
    End Property
    ''' <summary>
    ''' Changing the interval re-derives the end with the same count and increment: 5 units of 1
    ''' Month give the start plus 5 months.
    ''' </summary>
    Public Property proUnidadesIncrementoFechaIntervalo() As DateInterval
        Get
            proUnidadesIncrementoFechaIntervalo = Me._enuUnidadesIncrementoFechaIntervalo
        End Get
        Set(ByVal value As DateInterval)
            Me._enuUnidadesIncrementoFechaIntervalo = value
            Me._dtmUnidadesUnidadFinal = DateAdd(Me._enuUnidadesIncrementoFechaIntervalo, Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidadFecha, Me._dtmUnidadesUnidadInicial)
        End Set
    End Property
    Public Property proUnidadesNumeroDigitosPrecision() As Short
        Get
            proUnidadesNumeroDigitosPrecision = Me._shtUnidadesNumeroDigitosPrecision
        End Get
        Set(ByVal Value As Short)
            Me._shtUnidadesNumeroDigitosPrecision = Value
        End Set
    End Property
    ''' <summary>
    ''' Recomputes both the numeric step and the date end from the other stored settings; a count of
    ''' 0 makes the step NaN or Infinity.
    ''' </summary>
    Public Property proUnidadesNumero() As Short
        Get
            proUnidadesNumero = Me._shtUnidadesNumero
        End Get
        Set(ByVal value As Short)
            Me._shtUnidadesNumero = value
            Me._sngUnidadesIncrementoUnidad = (Me._sngUnidadesUnidadFinal - Me._sngUnidadesUnidadInicial) / Me._shtUnidadesNumero
            Me._dtmUnidadesUnidadFinal = DateAdd(Me._enuUnidadesIncrementoFechaIntervalo, Me._shtUnidadesNumero * Me._sngUnidadesIncrementoUnidadFecha, Me._dtmUnidadesUnidadInicial)
        End Set
    End Property
    Public Property proUnidadesNumeroMarcasEntreUnidades() As Short
        Get
            proUnidadesNumeroMarcasEntreUnidades = Me._shtUnidadesNumeroMarcasEntreUnidades
        End Get
        Set(ByVal Value As Short)
            Me._shtUnidadesNumeroMarcasEntreUnidades = Value
        End Set
    End Property
    ''' <summary>
    ''' Value from the last vertical actogram mapping by blnValorValorPixel; 0 before any such call.
    ''' </summary>
    Public ReadOnly Property proUnidadesActogramaDoublePlotEjeYDistanciaEntreDias() As Single
        Get
            proUnidadesActogramaDoublePlotEjeYDistanciaEntreDias = Me._sngUnidadesActogramaDoublePlotEjeYDistanciaEntreDias
        End Get
    End Property
    Public Property proTitulo() As String
        Get
            proTitulo = Me._strTitulo
        End Get
        Set(ByVal Value As String)
            Me._strTitulo = Value
        End Set
    End Property
    Public Property proTituloTipoLetra() As Font
        Get
            proTituloTipoLetra = Me._fTituloTipoLetra
        End Get
        Set(ByVal Value As Font)
            Me._fTituloTipoLetra = Value
        End Set
    End Property
    Public Property proTituloColor() As Color
        Get
            proTituloColor = Me._sbTituloColor.Color
        End Get
        Set(ByVal Value As Color)
            Me._sbTituloColor = New SolidBrush(Value)
        End Set
    End Property
    ''' <summary>
    ''' Changing the scale kind leaves all bounds alone: the numeric and date bounds are kept side
    ''' by side, and the kind only selects which set the labels and mappings use.
    ''' </summary>
    Public Property proEscalaTipo() As enuEscalaTipo
        Get
            proEscalaTipo = Me._enuEscalaTipo
        End Get
        Set(ByVal Value As enuEscalaTipo)
            Me._enuEscalaTipo = Value
        End Set
    End Property
    Public Property proEscalaTipoLetra() As Font
        Get
            proEscalaTipoLetra = Me._fEscalaTipoLetra
        End Get
        Set(ByVal Value As Font)
            Me._fEscalaTipoLetra = Value
        End Set
    End Property
    ''' <summary>
    ''' Rebuilds both the brush and the pen from the colour; the getter reads the brush, while the
    ''' axis line and ticks are drawn with the pen.
    ''' </summary>
    Public Property proEscalaColor() As Color
        Get
            proEscalaColor = Me._sbEscalaColor.Color
        End Get
        Set(ByVal Value As Color)
            Me._sbEscalaColor = New SolidBrush(Value)
            Me._pEscalaColor = New Pen(Value)
        End Set
    End Property
    Public Property proEscalaColorTexto() As Color
        Get
            proEscalaColorTexto = Me._sbEscalaColorTexto.Color
        End Get
        Set(ByVal Value As Color)
            Me._sbEscalaColorTexto = New SolidBrush(Value)
        End Set
    End Property
    ''' <summary>
    ''' Sizes measured by subCalculaDimensiones; zero until it has run.
    ''' </summary>
    Public ReadOnly Property proEscalaTamanoPrimeraUnidad() As SizeF
        Get
            proEscalaTamanoPrimeraUnidad = Me._sfEscalaTamanoPrimeraUnidad
        End Get
    End Property
    Public ReadOnly Property proEscalaTamanoUltimaUnidad() As SizeF
        Get
            proEscalaTamanoUltimaUnidad = Me._sfEscalaTamanoUltimaUnidad
        End Get
    End Property
    ''' <summary>
    ''' Pixel spacings from the last paint of this axis; 0 before the first.
    ''' </summary>
    Public ReadOnly Property proEscalaDistanciaEntreMuescas() As Single
        Get
            proEscalaDistanciaEntreMuescas = Me._sngEscalaDistanciaEntreMuescas
        End Get
    End Property
    Public ReadOnly Property proEscalaDistanciaEntreMuescasPequenas() As Single
        Get
            proEscalaDistanciaEntreMuescasPequenas = Me._sngEscalaDistanciaEntreMuescasPequenas
        End Get
    End Property
    ''' <summary>
    ''' Only subPintaEjeHorizontal applies this value; the actogram and double-plot X axes ignore
    ''' it.
    ''' </summary>
    Public Property proEscalaFraccionDesplazamientoVisualizacion() As Single

        'Devuelve o establece un valor entre 0 y 1, según la cantidad
        'que se quieran visualizar entre las marcas mayores de las
        'unidades del eje.
        ' 0= visualizar sólo las unidades
        '.5= visualizar el punto intermedio entre las marcas mayores
        ' 1= visualizar lo mismo que en .5
        '.25= visualizar la distancia entre las marcas mayores

        Get
            proEscalaFraccionDesplazamientoVisualizacion = _sngEscalaFraccionDesplazamientoVisualizacion
        End Get
        Set(ByVal value As Single)
            _sngEscalaFraccionDesplazamientoVisualizacion = value
        End Set
    End Property
    Public Property proGridUnidadesVisible() As Boolean
        Get
            proGridUnidadesVisible = Me._blnGridUnidades
        End Get
        Set(ByVal Value As Boolean)
            Me._blnGridUnidades = Value
        End Set
    End Property
    Public Property proGridUnidadesTipo() As enuGridTipo
        Get
            proGridUnidadesTipo = Me._enuGridUnidadesTipo
        End Get
        Set(ByVal Value As enuGridTipo)
            Me._enuGridUnidadesTipo = Value
        End Set
    End Property
    ''' <summary>
    ''' Each set builds a new Pen of width 1, so a dash style the grid routines left on the old pen
    ''' is dropped.
    ''' </summary>
    Public Property proGridUnidadesColor() As Color
        Get
            proGridUnidadesColor = Me._pGridUnidadesColor.Color
        End Get
        Set(ByVal Value As Color)
            Me._pGridUnidadesColor = New Pen(Value, CONST_ESCALA_ANCHO_MARCA_GRANDE)
        End Set
    End Property
    'Grid Entre Unidades
    Public Property proGridEntreUnidadesVisible() As Boolean
        Get
            proGridEntreUnidadesVisible = Me._blnGridEntreUnidades
        End Get
        Set(ByVal Value As Boolean)
            Me._blnGridEntreUnidades = Value
        End Set
    End Property
    Public Property proGridEntreUnidadesTipo() As enuGridTipo
        Get
            proGridEntreUnidadesTipo = Me._enuGridEntreUnidadesTipo
        End Get
        Set(ByVal Value As enuGridTipo)
            Me._enuGridEntreUnidadesTipo = Value
        End Set
    End Property
    ''' <summary>
    ''' Same rule as proGridUnidadesColor, for the minor grid pen.
    ''' </summary>
    Public Property proGridEntreUnidadesColor() As Color
        Get
            proGridEntreUnidadesColor = Me._pGridEntreUnidadesColor.Color
        End Get
        Set(ByVal Value As Color)
            Me._pGridEntreUnidadesColor = New Pen(Value, CONST_ESCALA_ANCHO_MARCA_GRANDE)
        End Set
    End Property

End Class
