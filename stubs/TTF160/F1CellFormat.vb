'-----------------------------------------------------------------
' SUSTITUTO del control ActiveX "Formula One" (TTF16.ocx, ensamblado
' de interoperabilidad TTF160): formato de celda y constantes.
'-----------------------------------------------------------------
' Descripcion:  el control original no se puede tener aquí (COM, Windows).
'               Esta clase guarda sólo los atributos de formato que usan
'               004 frmGraficoListadoDatos, 005 frmHerramientasAnalisis-
'               DatosSecuenciaBusquedaModificacion y 002 frmResultados-
'               Estadisticos. Como en el original, un formato sólo aplica
'               los atributos que se le han dado (los demás no cambian
'               la celda a la que se aplica).
' Dependencias: AxTTF160.AxF1Book (CreateNewCellFormat, SetCellFormat)
'-----------------------------------------------------------------
Namespace TTF160

    ' Alineación horizontal (valores del control original; 5 es el
    ' "relleno", que 004 da a las celdas de fecha con CType(5, ...))
    Public Enum F1HAlignConstants
        F1HAlignCenter = 3
        F1HAlignRight = 4
        F1HAlignFill = 5
    End Enum

    ' Visibilidad de las barras de desplazamiento
    Public Enum F1ShowOffOnAutoConstants
        F1ShowOff = 0
        F1ShowOn = 1
    End Enum

    Public Class F1CellFormat

        ' Nothing = atributo no dado
        Private _enuAlineacion As F1HAlignConstants?
        Private _strFormatoNumero As String
        Private _shtTrama As Short?
        Private _uintColorTrama As UInteger?
        Private _blnNegrita As Boolean?
        Private _uintColorFuente As UInteger?
        Private _blnBloqueada As Boolean?

        Public Property AlignHorizontal() As F1HAlignConstants
            Get
                Return _enuAlineacion.GetValueOrDefault(0)
            End Get
            Set(ByVal value As F1HAlignConstants)
                _enuAlineacion = value
            End Set
        End Property

        ' Formato numérico al estilo de Excel ("d/m/yyyy h:mm:ss", "0.00").
        ' El índice no distingue formatos: sólo se usa el 0.
        Public Property NumberFormat(ByVal intIndice As Integer) As String
            Get
                Return If(_strFormatoNumero, "")
            End Get
            Set(ByVal value As String)
                _strFormatoNumero = value
            End Set
        End Property

        ' Trama del fondo: 1 sólido, 2 gris al 50 % (PatternFG sobre blanco)
        Public Property PatternStyle() As Short
            Get
                Return _shtTrama.GetValueOrDefault(0)
            End Get
            Set(ByVal value As Short)
                _shtTrama = value
            End Set
        End Property

        ' Colores como 0x00BBGGRR (rojo en el byte bajo)
        Public Property PatternFG() As UInteger
            Get
                Return _uintColorTrama.GetValueOrDefault(0)
            End Get
            Set(ByVal value As UInteger)
                _uintColorTrama = value
            End Set
        End Property

        Public Property FontBold() As Boolean
            Get
                Return _blnNegrita.GetValueOrDefault(False)
            End Get
            Set(ByVal value As Boolean)
                _blnNegrita = value
            End Set
        End Property

        Public Property FontColor() As UInteger
            Get
                Return _uintColorFuente.GetValueOrDefault(0)
            End Get
            Set(ByVal value As UInteger)
                _uintColorFuente = value
            End Set
        End Property

        ' Las celdas están bloqueadas si no se dice lo contrario
        Public Property ProtectionLocked() As Boolean
            Get
                Return _blnBloqueada.GetValueOrDefault(True)
            End Get
            Set(ByVal value As Boolean)
                _blnBloqueada = value
            End Set
        End Property

        '-------------------------------------------------------------
        ' Uso interno de AxF1Book
        '-------------------------------------------------------------
        Friend ReadOnly Property blnAlineacionDada() As Boolean
            Get
                Return _enuAlineacion.HasValue
            End Get
        End Property

        Friend ReadOnly Property blnTramaDada() As Boolean
            Get
                Return _shtTrama.HasValue AndAlso _shtTrama.Value > 0
            End Get
        End Property

        Friend ReadOnly Property blnColorFuenteDado() As Boolean
            Get
                Return _uintColorFuente.HasValue
            End Get
        End Property

        Friend ReadOnly Property blnBloqueoDado() As Boolean
            Get
                Return _blnBloqueada.HasValue
            End Get
        End Property

        ' Devuelve un formato nuevo: este con los atributos dados en fmtNuevo encima
        Friend Function fmtMezcla(ByVal fmtNuevo As F1CellFormat) As F1CellFormat
            Dim fmtResultado As F1CellFormat = DirectCast(Me.MemberwiseClone(), F1CellFormat)

            If fmtNuevo._enuAlineacion.HasValue Then fmtResultado._enuAlineacion = fmtNuevo._enuAlineacion
            If fmtNuevo._strFormatoNumero IsNot Nothing Then fmtResultado._strFormatoNumero = fmtNuevo._strFormatoNumero
            If fmtNuevo._shtTrama.HasValue Then fmtResultado._shtTrama = fmtNuevo._shtTrama
            If fmtNuevo._uintColorTrama.HasValue Then fmtResultado._uintColorTrama = fmtNuevo._uintColorTrama
            If fmtNuevo._blnNegrita.HasValue Then fmtResultado._blnNegrita = fmtNuevo._blnNegrita
            If fmtNuevo._uintColorFuente.HasValue Then fmtResultado._uintColorFuente = fmtNuevo._uintColorFuente
            If fmtNuevo._blnBloqueada.HasValue Then fmtResultado._blnBloqueada = fmtNuevo._blnBloqueada
            Return fmtResultado
        End Function

        ' Clave que identifica el contenido del formato (formatos iguales comparten objeto y estilo)
        Friend ReadOnly Property strClave() As String
            Get
                Return String.Join("|", New String() {_enuAlineacion.ToString(), _strFormatoNumero, _shtTrama.ToString(), _uintColorTrama.ToString(),
                                                      _blnNegrita.ToString(), _uintColorFuente.ToString(), _blnBloqueada.ToString()})
            End Get
        End Property

    End Class

End Namespace
