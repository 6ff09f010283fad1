'-----------------------------------------------------------------
' SUSTITUTO del control ActiveX "Formula One" (TTF16.ocx, envoltorio
' AxTTF160.AxF1Book): hoja de cálculo de las ventanas de datos.
'-----------------------------------------------------------------
' Descripcion:  el control original (COM, Windows) no se puede tener
'               aquí. Esta versión guarda las celdas (valor y formato) de
'               una o varias hojas, las muestra en un DataGridView en modo
'               virtual (la rejilla sólo tiene las filas que caben; una barra
'               propia elige la primera fila mostrada), aplica los formatos recibidos y escribe/lee las
'               celdas en texto separado por tabuladores (tipo 3) y en
'               Excel 97 (tipos 11 y 12, ver AxF1Book.Excel.vb).
'               Sólo tiene los miembros que usan 004 frmGraficoListadoDatos,
'               005 frmHerramientasAnalisisDatosSecuenciaBusquedaModificacion
'               y 002 frmResultadosEstadisticos / frmHijoDatos.
'               Filas y columnas empiezan en 1.
'               Protección: las celdas están bloqueadas por defecto, pero el
'               bloqueo sólo actúa en una hoja a la que se ha dado algún
'               formato con ProtectionLocked (en el original la protección
'               de la hoja venía del estado del diseñador, OcxState, que
'               aquí no se puede leer); en las demás hojas todo se edita.
' Dependencias: TTF160.F1CellFormat
'-----------------------------------------------------------------
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports TTF160

Namespace AxTTF160

    ''' <summary>
    ''' Derives from Control, not AxHost, so no ActiveX control is created or hosted. Everything the
    ''' wrapper would pass on to the control is done by this class itself.
    ''' </summary>
    Public Class AxF1Book
        Inherits Control
        Implements ISupportInitialize

        ' Una celda: valor (Nothing, Double, Date o String) y formato
        Friend Class clsCelda
            Public objValor As Object
            Public fmtFormato As F1CellFormat
        End Class

        ' Una hoja del libro
        Friend Class clsHoja
            Public colCeldas As New Dictionary(Of Long, clsCelda)
            Public colTituloColumnas As New Dictionary(Of Integer, String)
            Public intMaxFila As Integer = 16384
            Public intMaxColumna As Integer = 256
            Public intSelFila1 As Integer = 1
            Public intSelColumna1 As Integer = 1
            Public intSelFila2 As Integer = 1
            Public intSelColumna2 As Integer = 1
            Public blnProteccion As Boolean = False
            Public blnCabeceraFilas As Boolean = True
            Public blnCabeceraColumnas As Boolean = True
            Public blnLineas As Boolean = True
            Public enuBarraH As F1ShowOffOnAutoConstants = F1ShowOffOnAutoConstants.F1ShowOn
            Public enuBarraV As F1ShowOffOnAutoConstants = F1ShowOffOnAutoConstants.F1ShowOn
            Public colAnchos As New Dictionary(Of Integer, Integer)
        End Class

        Friend _colHojas As New List(Of clsHoja)
        Private _intHoja As Integer = 1
        Private _stOcxState As AxHost.State
        ' Formatos iguales comparten un único objeto
        Private _colFormatos As New Dictionary(Of String, F1CellFormat)
        Private WithEvents dgvHoja As New DataGridView
        Private WithEvents vsbFilas As New VScrollBar
        ' Fila de la hoja (desde 0) que se ve en la primera fila de la rejilla
        Private _intPrimeraFila As Integer = 0
        Private _fntNegrita As Font

        ' El usuario ha cambiado una celda
        Public Event EndEdit As EventHandler

        Public Sub New()
            _colHojas.Add(New clsHoja)
            dgvHoja.Dock = DockStyle.Fill
            dgvHoja.VirtualMode = True
            dgvHoja.AllowUserToAddRows = False
            dgvHoja.AllowUserToDeleteRows = False
            dgvHoja.AllowUserToResizeRows = False
            dgvHoja.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgvHoja.RowHeadersWidth = 56
            Me.Controls.Add(dgvHoja)
            vsbFilas.Dock = DockStyle.Right
            Me.Controls.Add(vsbFilas)
            subAjustaRejilla()
        End Sub

        '-------------------------------------------------------------
        ' Diseñador
        '-------------------------------------------------------------
        ' El estado guardado por el diseñador del original: se acepta y no se usa
        Public Property OcxState() As AxHost.State
            Get
                Return _stOcxState
            End Get
            Set(ByVal value As AxHost.State)
                ' The state is only stored and never applied. In AxHost, by contrast, setting
                ' OcxState loads the saved properties into the control.
                _stOcxState = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        '-------------------------------------------------------------
        ' Hoja y tamaño
        '-------------------------------------------------------------
        Private ReadOnly Property hojActual() As clsHoja
            Get
                Return _colHojas(_intHoja - 1)
            End Get
        End Property

        ' Hoja activa (1 = primera); las que faltan se crean
        Public Property Sheet() As Integer
            Get
                Return _intHoja
            End Get
            Set(ByVal value As Integer)
                Do While _colHojas.Count < value
                    _colHojas.Add(New clsHoja)
                Loop
                _intHoja = value
                subAjustaRejilla()
            End Set
        End Property

        Public Property MaxRow() As Integer
            Get
                Return hojActual.intMaxFila
            End Get
            Set(ByVal value As Integer)
                hojActual.intMaxFila = value
                subAjustaRejilla()
            End Set
        End Property

        Public Property MaxCol() As Integer
            Get
                Return hojActual.intMaxColumna
            End Get
            Set(ByVal value As Integer)
                hojActual.intMaxColumna = value
                subAjustaRejilla()
            End Set
        End Property

        ' Título de la cabecera de una columna (por defecto la letra: A, B, ...)
        Public Property ColText(ByVal intColumna As Integer) As String
            Get
                Dim strTitulo As String = Nothing
                If hojActual.colTituloColumnas.TryGetValue(intColumna, strTitulo) Then Return strTitulo
                Return strLetraColumna(intColumna)
            End Get
            Set(ByVal value As String)
                hojActual.colTituloColumnas(intColumna) = value
                If intColumna >= 1 AndAlso intColumna <= dgvHoja.ColumnCount Then
                    dgvHoja.Columns(intColumna - 1).HeaderText = value
                End If
                subRepinta()
            End Set
        End Property

        Public Property ShowRowHeading() As Boolean
            Get
                Return hojActual.blnCabeceraFilas
            End Get
            Set(ByVal value As Boolean)
                hojActual.blnCabeceraFilas = value
                subAjustaRejilla()
            End Set
        End Property

        Public Property ShowColHeading() As Boolean
            Get
                Return hojActual.blnCabeceraColumnas
            End Get
            Set(ByVal value As Boolean)
                hojActual.blnCabeceraColumnas = value
                subAjustaRejilla()
            End Set
        End Property

        Public Property ShowGridLines() As Boolean
            Get
                Return hojActual.blnLineas
            End Get
            Set(ByVal value As Boolean)
                hojActual.blnLineas = value
                subAjustaRejilla()
            End Set
        End Property

        Public Property ShowHScrollBar() As F1ShowOffOnAutoConstants
            Get
                Return hojActual.enuBarraH
            End Get
            Set(ByVal value As F1ShowOffOnAutoConstants)
                hojActual.enuBarraH = value
                subAjustaRejilla()
            End Set
        End Property

        Public Property ShowVScrollBar() As F1ShowOffOnAutoConstants
            Get
                Return hojActual.enuBarraV
            End Get
            Set(ByVal value As F1ShowOffOnAutoConstants)
                hojActual.enuBarraV = value
                subAjustaRejilla()
            End Set
        End Property

        '-------------------------------------------------------------
        ' Celdas
        '-------------------------------------------------------------
        ' Valor tal como se escribiría: los textos numéricos pasan a número y
        ' los de fecha a fecha (cultura actual); lo demás queda como texto
        Public Property EntryRC(ByVal intFila As Integer, ByVal intColumna As Integer) As String
            Get
                Dim objValor As Object = objValorCelda(hojActual, intFila, intColumna)
                If objValor Is Nothing Then Return ""
                If TypeOf objValor Is Date Then Return DirectCast(objValor, Date).ToString(CultureInfo.CurrentCulture)
                Return Convert.ToString(objValor, CultureInfo.CurrentCulture)
            End Get
            Set(ByVal value As String)
                subPonValor(hojActual, intFila, intColumna, objInterpretaEntrada(value))
            End Set
        End Property

        ' Texto de la celda tal como se ve; al escribir se guarda como texto
        Public Property TextRC(ByVal intFila As Integer, ByVal intColumna As Integer) As String
            Get
                Return strTextoCelda(hojActual, intFila, intColumna)
            End Get
            Set(ByVal value As String)
                subPonValor(hojActual, intFila, intColumna, If(String.IsNullOrEmpty(value), Nothing, value))
            End Set
        End Property

        Public Property NumberRC(ByVal intFila As Integer, ByVal intColumna As Integer) As Double
            Get
                Dim objValor As Object = objValorCelda(hojActual, intFila, intColumna)
                If TypeOf objValor Is Double Then Return CDbl(objValor)
                If TypeOf objValor Is Date Then Return DirectCast(objValor, Date).ToOADate()
                Return 0
            End Get
            Set(ByVal value As Double)
                subPonValor(hojActual, intFila, intColumna, value)
            End Set
        End Property

        Public Function CreateNewCellFormat() As F1CellFormat
            Return New F1CellFormat
        End Function

        Public Sub SetSelection(ByVal intFila1 As Integer, ByVal intColumna1 As Integer,
                                ByVal intFila2 As Integer, ByVal intColumna2 As Integer)
            With hojActual
                .intSelFila1 = Math.Min(intFila1, intFila2)
                .intSelFila2 = Math.Max(intFila1, intFila2)
                .intSelColumna1 = Math.Min(intColumna1, intColumna2)
                .intSelColumna2 = Math.Max(intColumna1, intColumna2)
            End With
        End Sub

        ' Aplica a las celdas seleccionadas los atributos dados en el formato
        Public Sub SetCellFormat(ByVal fmtFormato As F1CellFormat)
            Dim hoja As clsHoja = hojActual
            Dim colMezclas As New Dictionary(Of F1CellFormat, F1CellFormat)
            Dim fmtVacio As New F1CellFormat
            Dim fmtNuevo As F1CellFormat
            Dim celda As clsCelda
            Dim intFila As Integer
            Dim intColumna As Integer

            If fmtFormato.blnBloqueoDado Then hoja.blnProteccion = True
            For intFila = hoja.intSelFila1 To hoja.intSelFila2
                For intColumna = hoja.intSelColumna1 To hoja.intSelColumna2
                    celda = celCelda(hoja, intFila, intColumna, True)
                    Dim fmtAnterior As F1CellFormat = If(celda.fmtFormato, fmtVacio)
                    If Not colMezclas.TryGetValue(fmtAnterior, fmtNuevo) Then
                        fmtNuevo = fmtComparte(fmtAnterior.fmtMezcla(fmtFormato))
                        colMezclas(fmtAnterior) = fmtNuevo
                    End If
                    celda.fmtFormato = fmtNuevo
                Next
            Next
            subRepinta()
        End Sub

        ' Ajusta el ancho de las columnas al texto más largo del rango.
        ' blnDefecto (poner anchos por defecto) no cambia nada aquí.
        Public Sub SetColWidthAuto(ByVal intFila1 As Integer, ByVal intColumna1 As Integer,
                                   ByVal intFila2 As Integer, ByVal intColumna2 As Integer, ByVal blnDefecto As Boolean)
            Dim hoja As clsHoja = hojActual
            Dim colLargo As New Dictionary(Of Integer, String)
            Dim strTexto As String = Nothing
            Dim strActual As String = Nothing
            Dim intFila As Integer
            Dim intColumna As Integer

            For Each par As KeyValuePair(Of Long, clsCelda) In hoja.colCeldas
                intFila = CInt(par.Key >> 16)
                intColumna = CInt(par.Key And &HFFFFL)
                If intFila >= intFila1 AndAlso intFila <= intFila2 AndAlso intColumna >= intColumna1 AndAlso intColumna <= intColumna2 Then
                    strTexto = strTextoCelda(hoja, intFila, intColumna)
                    If Not colLargo.TryGetValue(intColumna, strActual) OrElse strActual.Length < strTexto.Length Then
                        colLargo(intColumna) = strTexto
                    End If
                End If
            Next
            For intColumna = intColumna1 To intColumna2
                strTexto = If(colLargo.ContainsKey(intColumna), colLargo(intColumna), "")
                If hoja.blnCabeceraColumnas Then
                    strActual = ColText(intColumna)
                    If strActual.Length > strTexto.Length Then strTexto = strActual
                End If
                hoja.colAnchos(intColumna) = Math.Max(24, TextRenderer.MeasureText(strTexto & "W", fntNegrita).Width + 8)
            Next
            subAjustaRejilla()
        End Sub

        Public Sub SetActiveCell(ByVal intFila As Integer, ByVal intColumna As Integer)
            SetSelection(intFila, intColumna, intFila, intColumna)
            If intFila < 1 OrElse intFila > MaxRow OrElse intColumna < 1 OrElse intColumna > dgvHoja.ColumnCount Then Return
            If intFila - 1 < _intPrimeraFila OrElse intFila > _intPrimeraFila + dgvHoja.RowCount Then subDesplaza(intFila - 1)
            If intFila - 1 - _intPrimeraFila < dgvHoja.RowCount Then dgvHoja.CurrentCell = dgvHoja(intColumna - 1, intFila - 1 - _intPrimeraFila)
        End Sub

        '-------------------------------------------------------------
        ' Ficheros: 3 = texto separado por tabuladores (hoja activa),
        ' 11 = Excel 97, 12 = libro propio (.vts, el mismo Excel 97)
        '-------------------------------------------------------------
        Public Sub Write(ByVal strRuta As String, ByVal shtTipo As Short)
            Select Case shtTipo
                Case 3
                    File.WriteAllText(strRuta, strTextoHoja(hojActual), New UTF8Encoding(False))
                Case 11, 12
                    subEscribeExcel(strRuta)
                Case Else
                    Throw New NotSupportedException("Tipo de fichero no soportado: " & shtTipo)
            End Select
        End Sub

        ' Abre lo que escribe Write con el mismo tipo
        Public Sub Read(ByVal strRuta As String, ByVal shtTipo As Short)
            Select Case shtTipo
                Case 3
                    subLeeTexto(File.ReadAllText(strRuta, Encoding.UTF8))
                Case 11, 12
                    subLeeExcel(strRuta)
                Case Else
                    Throw New NotSupportedException("Tipo de fichero no soportado: " & shtTipo)
            End Select
            subAjustaRejilla()
        End Sub

        ' Escribe las filas y columnas hasta la última celda con valor
        Private Function strTextoHoja(ByVal hoja As clsHoja) As String
            Dim sbTexto As New StringBuilder
            Dim intUltimaFila As Integer = 0
            Dim intUltimaColumna As Integer = 0
            Dim intFila As Integer
            Dim intColumna As Integer

            For Each par As KeyValuePair(Of Long, clsCelda) In hoja.colCeldas
                intFila = CInt(par.Key >> 16)
                intColumna = CInt(par.Key And &HFFFFL)
                If par.Value.objValor IsNot Nothing AndAlso intFila <= hoja.intMaxFila AndAlso intColumna <= hoja.intMaxColumna Then
                    intUltimaFila = Math.Max(intUltimaFila, intFila)
                    intUltimaColumna = Math.Max(intUltimaColumna, intColumna)
                End If
            Next
            Dim strCampos(intUltimaColumna - 1) As String
            For intFila = 1 To intUltimaFila
                For intColumna = 1 To intUltimaColumna
                    strCampos(intColumna - 1) = strTextoCelda(hoja, intFila, intColumna)
                Next
                sbTexto.Append(String.Join(vbTab, strCampos)).Append(vbCrLf)
            Next
            Return sbTexto.ToString
        End Function

        ' La hoja activa pasa a tener las celdas del texto; crece si no caben
        Private Sub subLeeTexto(ByVal strTexto As String)
            Dim hoja As New clsHoja
            Dim strLineas() As String = strTexto.Replace(vbCrLf, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            Dim strCampos() As String
            hoja.intMaxFila = Math.Max(MaxRow, strLineas.Length)
            hoja.intMaxColumna = MaxCol
            For intFila As Integer = 1 To strLineas.Length
                strCampos = strLineas(intFila - 1).Split(ChrW(9))
                hoja.intMaxColumna = Math.Max(hoja.intMaxColumna, strCampos.Length)
                For intColumna As Integer = 1 To strCampos.Length
                    subPonValor(hoja, intFila, intColumna, objInterpretaEntrada(strCampos(intColumna - 1)))
                Next
            Next
            _colHojas(_intHoja - 1) = hoja
        End Sub

        '-------------------------------------------------------------
        ' Almacén de celdas
        '-------------------------------------------------------------
        Private Shared Function lngClave(ByVal intFila As Integer, ByVal intColumna As Integer) As Long
            Return (CLng(intFila) << 16) Or CLng(intColumna)
        End Function

        Friend Shared Function celCelda(ByVal hoja As clsHoja, ByVal intFila As Integer, ByVal intColumna As Integer,
                                        ByVal blnCrea As Boolean) As clsCelda
            Dim celda As clsCelda = Nothing
            If Not hoja.colCeldas.TryGetValue(lngClave(intFila, intColumna), celda) AndAlso blnCrea Then
                celda = New clsCelda
                hoja.colCeldas(lngClave(intFila, intColumna)) = celda
            End If
            Return celda
        End Function

        Friend Shared Function objValorCelda(ByVal hoja As clsHoja, ByVal intFila As Integer, ByVal intColumna As Integer) As Object
            Dim celda As clsCelda = celCelda(hoja, intFila, intColumna, False)
            Return If(celda Is Nothing, Nothing, celda.objValor)
        End Function

        Friend Sub subPonValor(ByVal hoja As clsHoja, ByVal intFila As Integer, ByVal intColumna As Integer, ByVal objValor As Object)
            celCelda(hoja, intFila, intColumna, True).objValor = objValor
            subRepinta()
        End Sub

        Friend Function fmtComparte(ByVal fmtFormato As F1CellFormat) As F1CellFormat
            Dim fmtExistente As F1CellFormat = Nothing
            If _colFormatos.TryGetValue(fmtFormato.strClave, fmtExistente) Then Return fmtExistente
            _colFormatos(fmtFormato.strClave) = fmtFormato
            Return fmtFormato
        End Function

        ' Número, fecha o texto, según se pueda leer el texto escrito
        Private Shared Function objInterpretaEntrada(ByVal strEntrada As String) As Object
            Dim dblNumero As Double
            Dim dtmFecha As Date
            If String.IsNullOrEmpty(strEntrada) Then Return Nothing
            If Double.TryParse(strEntrada, NumberStyles.Float, CultureInfo.CurrentCulture, dblNumero) Then Return dblNumero
            If Date.TryParse(strEntrada, CultureInfo.CurrentCulture, DateTimeStyles.None, dtmFecha) Then Return dtmFecha
            Return strEntrada
        End Function

        ' Texto visible de una celda según su formato numérico
        Friend Shared Function strTextoCelda(ByVal hoja As clsHoja, ByVal intFila As Integer, ByVal intColumna As Integer) As String
            Dim celda As clsCelda = celCelda(hoja, intFila, intColumna, False)
            Dim strFormato As String = ""
            If celda Is Nothing OrElse celda.objValor Is Nothing Then Return ""
            If celda.fmtFormato IsNot Nothing Then strFormato = celda.fmtFormato.NumberFormat(0)
            If TypeOf celda.objValor Is String Then Return DirectCast(celda.objValor, String)
            If TypeOf celda.objValor Is Date Then
                If strFormato = "" Then Return DirectCast(celda.objValor, Date).ToString(CultureInfo.CurrentCulture)
                Return DirectCast(celda.objValor, Date).ToString(strFormatoFechaNet(strFormato), CultureInfo.CurrentCulture)
            End If
            If strFormato = "" OrElse strFormato.Equals("General", StringComparison.OrdinalIgnoreCase) Then
                Return CDbl(celda.objValor).ToString(CultureInfo.CurrentCulture)
            End If
            If blnFormatoFecha(strFormato) Then
                Return Date.FromOADate(CDbl(celda.objValor)).ToString(strFormatoFechaNet(strFormato), CultureInfo.CurrentCulture)
            End If
            Return CDbl(celda.objValor).ToString(strFormato, CultureInfo.CurrentCulture)
        End Function

        Friend Shared Function blnFormatoFecha(ByVal strFormato As String) As Boolean
            Return strFormato.IndexOfAny("dmyhsDMYHS".ToCharArray) >= 0
        End Function

        ' Pasa un formato de fecha de hoja de cálculo (d, m, yyyy, h, mm, ss) al de .NET:
        ' "m" son minutos tras la hora o antes de los segundos, y mes en lo demás
        Friend Shared Function strFormatoFechaNet(ByVal strFormato As String) As String
            Dim sbFormato As New StringBuilder
            Dim chrAnterior As Char = " "c
            Dim i As Integer = 0
            Dim j As Integer
            Dim chrLetra As Char
            Dim strTrozo As String
            Dim intSiguiente As Integer

            Do While i < strFormato.Length
                chrLetra = Char.ToLowerInvariant(strFormato(i))
                If "dmyhs".IndexOf(chrLetra) >= 0 Then
                    j = i
                    Do While j < strFormato.Length AndAlso Char.ToLowerInvariant(strFormato(j)) = chrLetra
                        j += 1
                    Loop
                    strTrozo = New String(chrLetra, j - i)
                    If chrLetra = "h"c Then strTrozo = strTrozo.ToUpperInvariant
                    If chrLetra = "m"c Then
                        intSiguiente = strFormato.ToLowerInvariant.IndexOfAny("dmyhs".ToCharArray, j)
                        If Not (chrAnterior = "h"c OrElse (intSiguiente >= 0 AndAlso Char.ToLowerInvariant(strFormato(intSiguiente)) = "s"c)) Then
                            strTrozo = strTrozo.ToUpperInvariant
                        End If
                    End If
                    sbFormato.Append(strTrozo)
                    chrAnterior = chrLetra
                    i = j
                Else
                    sbFormato.Append("\"c).Append(strFormato(i))
                    i += 1
                End If
            Loop
            Return sbFormato.ToString
        End Function

        Private Shared Function strLetraColumna(ByVal intColumna As Integer) As String
            Dim strLetras As String = ""
            Do While intColumna > 0
                strLetras = ChrW(AscW("A"c) + (intColumna - 1) Mod 26) & strLetras
                intColumna = (intColumna - 1) \ 26
            Loop
            Return strLetras
        End Function

        '-------------------------------------------------------------
        ' Presentación en la rejilla
        '-------------------------------------------------------------
        Private ReadOnly Property fntNegrita() As Font
            Get
                If _fntNegrita Is Nothing Then _fntNegrita = New Font(dgvHoja.Font, FontStyle.Bold)
                Return _fntNegrita
            End Get
        End Property

        Private Sub subRepinta()
            If dgvHoja.IsHandleCreated Then dgvHoja.Invalidate()
        End Sub

        ' Lleva a la rejilla el tamaño y las opciones de la hoja activa
        Private Sub subAjustaRejilla()
            Dim hoja As clsHoja = hojActual
            Dim intAncho As Integer
            Dim colColumna As DataGridViewTextBoxColumn

            Do While dgvHoja.ColumnCount > hoja.intMaxColumna
                dgvHoja.Columns.RemoveAt(dgvHoja.ColumnCount - 1)
            Loop
            Do While dgvHoja.ColumnCount < hoja.intMaxColumna
                colColumna = New DataGridViewTextBoxColumn
                colColumna.SortMode = DataGridViewColumnSortMode.NotSortable
                dgvHoja.Columns.Add(colColumna)
            Loop
            For intColumna As Integer = 1 To hoja.intMaxColumna
                colColumna = DirectCast(dgvHoja.Columns(intColumna - 1), DataGridViewTextBoxColumn)
                If colColumna.HeaderText <> ColText(intColumna) Then colColumna.HeaderText = ColText(intColumna)
                If Not hoja.colAnchos.TryGetValue(intColumna, intAncho) Then intAncho = 80
                If colColumna.Width <> intAncho Then colColumna.Width = intAncho
            Next

            dgvHoja.RowHeadersVisible = hoja.blnCabeceraFilas
            dgvHoja.ColumnHeadersVisible = hoja.blnCabeceraColumnas
            dgvHoja.CellBorderStyle = If(hoja.blnLineas, DataGridViewCellBorderStyle.Single, DataGridViewCellBorderStyle.None)
            dgvHoja.ScrollBars = If(hoja.enuBarraH = F1ShowOffOnAutoConstants.F1ShowOff, ScrollBars.None, ScrollBars.Horizontal)
            vsbFilas.Visible = hoja.enuBarraV <> F1ShowOffOnAutoConstants.F1ShowOff
            subAjustaFilas()
        End Sub

        ' La rejilla tiene sólo las filas enteras que caben
        Private Sub subAjustaFilas()
            Dim intAlto As Integer = dgvHoja.ClientSize.Height - SystemInformation.HorizontalScrollBarHeight
            Dim intFilas As Integer
            If dgvHoja.ColumnCount = 0 Then Return
            If dgvHoja.ColumnHeadersVisible Then intAlto -= dgvHoja.ColumnHeadersHeight
            intFilas = Math.Max(1, Math.Min(intAlto \ dgvHoja.RowTemplate.Height, MaxRow))
            If dgvHoja.RowCount <> intFilas Then dgvHoja.RowCount = intFilas
            vsbFilas.Maximum = Math.Max(0, MaxRow - 1)
            vsbFilas.LargeChange = intFilas
            vsbFilas.Enabled = MaxRow > intFilas
            subDesplaza(_intPrimeraFila)
        End Sub

        ' Muestra la hoja desde la fila intPrimera (desde 0)
        Private Sub subDesplaza(ByVal intPrimera As Integer)
            intPrimera = Math.Max(0, Math.Min(intPrimera, MaxRow - dgvHoja.RowCount))
            If dgvHoja.IsCurrentCellInEditMode AndAlso intPrimera <> _intPrimeraFila Then dgvHoja.EndEdit()
            _intPrimeraFila = intPrimera
            If vsbFilas.Value <> intPrimera Then vsbFilas.Value = intPrimera
            subRepinta()
        End Sub

        Private Sub vsbFilas_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles vsbFilas.ValueChanged
            subDesplaza(vsbFilas.Value)
        End Sub

        Private Sub dgvHoja_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles dgvHoja.Resize
            subAjustaFilas()
        End Sub

        Private Sub dgvHoja_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgvHoja.MouseWheel
            subDesplaza(_intPrimeraFila - (e.Delta \ 120) * 3)
        End Sub

        ' Las flechas y las páginas en el borde de la rejilla desplazan la hoja
        Private Sub dgvHoja_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvHoja.KeyDown
            Dim intFila As Integer = If(dgvHoja.CurrentCell Is Nothing, 0, dgvHoja.CurrentCell.RowIndex)
            Select Case e.KeyCode
                Case Keys.Down
                    If intFila < dgvHoja.RowCount - 1 Then Return
                    subDesplaza(_intPrimeraFila + 1)
                Case Keys.Up
                    If intFila > 0 Then Return
                    subDesplaza(_intPrimeraFila - 1)
                Case Keys.PageDown
                    subDesplaza(_intPrimeraFila + dgvHoja.RowCount)
                Case Keys.PageUp
                    subDesplaza(_intPrimeraFila - dgvHoja.RowCount)
                Case Else
                    Return
            End Select
            e.Handled = True
        End Sub

        Private Sub dgvHoja_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgvHoja.CellValueNeeded
            e.Value = strTextoCelda(hojActual, e.RowIndex + 1 + _intPrimeraFila, e.ColumnIndex + 1)
        End Sub

        Private Sub dgvHoja_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgvHoja.CellValuePushed
            EntryRC(e.RowIndex + 1 + _intPrimeraFila, e.ColumnIndex + 1) = Convert.ToString(e.Value)
            RaiseEvent EndEdit(Me, EventArgs.Empty)
        End Sub

        ' Las celdas bloqueadas de una hoja protegida no se editan
        Private Sub dgvHoja_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvHoja.CellBeginEdit
            Dim celda As clsCelda = celCelda(hojActual, e.RowIndex + 1 + _intPrimeraFila, e.ColumnIndex + 1, False)
            If hojActual.blnProteccion AndAlso (celda Is Nothing OrElse celda.fmtFormato Is Nothing OrElse celda.fmtFormato.ProtectionLocked) Then
                e.Cancel = True
            End If
        End Sub

        Private Sub dgvHoja_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvHoja.CellFormatting
            Dim celda As clsCelda = celCelda(hojActual, e.RowIndex + 1 + _intPrimeraFila, e.ColumnIndex + 1, False)
            Dim fmt As F1CellFormat
            If celda Is Nothing OrElse celda.fmtFormato Is Nothing Then
                If celda IsNot Nothing AndAlso (TypeOf celda.objValor Is Double OrElse TypeOf celda.objValor Is Date) Then
                    e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                Return
            End If
            fmt = celda.fmtFormato
            If fmt.blnAlineacionDada Then
                Select Case fmt.AlignHorizontal
                    Case F1HAlignConstants.F1HAlignCenter
                        e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case F1HAlignConstants.F1HAlignRight
                        e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case Else
                        e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End Select
            ElseIf TypeOf celda.objValor Is Double OrElse TypeOf celda.objValor Is Date Then
                e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            If fmt.blnTramaDada Then e.CellStyle.BackColor = colColorTrama(fmt)
            If fmt.blnColorFuenteDado Then e.CellStyle.ForeColor = colColor(fmt.FontColor)
            If fmt.FontBold Then e.CellStyle.Font = fntNegrita
        End Sub

        ' Números de fila en la cabecera
        Private Sub dgvHoja_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs) Handles dgvHoja.RowPostPaint
            If Not dgvHoja.RowHeadersVisible Then Return
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1 + _intPrimeraFila).ToString,
                                  dgvHoja.RowHeadersDefaultCellStyle.Font,
                                  New Rectangle(e.RowBounds.Left, e.RowBounds.Top, dgvHoja.RowHeadersWidth, e.RowBounds.Height),
                                  dgvHoja.RowHeadersDefaultCellStyle.ForeColor,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        End Sub

        ' Color 0x00BBGGRR del control original
        Friend Shared Function colColor(ByVal uintColor As UInteger) As Color
            Return Color.FromArgb(CInt(uintColor And &HFFUI), CInt((uintColor >> 8) And &HFFUI), CInt((uintColor >> 16) And &HFFUI))
        End Function

        ' Trama 1 = color sólido; 2 = color al 50 % sobre blanco
        Friend Shared Function colColorTrama(ByVal fmt As F1CellFormat) As Color
            Dim col As Color = colColor(fmt.PatternFG)
            If fmt.PatternStyle = 1 Then Return col
            Return Color.FromArgb((col.R + 255) \ 2, (col.G + 255) \ 2, (col.B + 255) \ 2)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _fntNegrita IsNot Nothing Then _fntNegrita.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
