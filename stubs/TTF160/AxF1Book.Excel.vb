'-----------------------------------------------------------------
' SUSTITUTO del control ActiveX "Formula One": escritura y lectura
' de libros Excel 97 (.xls) de AxF1Book con NPOI (HSSF).
'-----------------------------------------------------------------
' Descripcion:  se escriben todas las hojas, cada celda con su valor
'               (número, fecha como número con formato de fecha, o texto)
'               y su formato (alineación, formato numérico, trama,
'               negrita, color de fuente, bloqueo). Al leer se recuperan
'               los valores y el formato numérico.
'-----------------------------------------------------------------
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports TTF160

Namespace AxTTF160

    Partial Class AxF1Book

        ' Formato de las fechas sin formato propio
        Private Const CONST_FORMATO_FECHA As String = "dd/mm/yyyy hh:mm:ss"

        Private Sub subEscribeExcel(ByVal strRuta As String)
            Dim wbLibro As New HSSFWorkbook
            Dim colEstilos As New Dictionary(Of String, ICellStyle)
            Dim shHoja As ISheet
            Dim rowFila As IRow
            Dim celExcel As ICell
            Dim hoja As clsHoja
            Dim intFila As Integer
            Dim intColumna As Integer

            For intHoja As Integer = 1 To _colHojas.Count
                hoja = _colHojas(intHoja - 1)
                shHoja = wbLibro.CreateSheet("Hoja" & intHoja)
                For Each par As KeyValuePair(Of Long, clsCelda) In hoja.colCeldas
                    intFila = CInt(par.Key >> 16)
                    intColumna = CInt(par.Key And &HFFFFL)
                    If intFila > hoja.intMaxFila OrElse intColumna > hoja.intMaxColumna Then Continue For
                    rowFila = If(shHoja.GetRow(intFila - 1), shHoja.CreateRow(intFila - 1))
                    celExcel = rowFila.CreateCell(intColumna - 1)
                    If TypeOf par.Value.objValor Is Double Then
                        celExcel.SetCellValue(CDbl(par.Value.objValor))
                    ElseIf TypeOf par.Value.objValor Is Date Then
                        celExcel.SetCellValue(DirectCast(par.Value.objValor, Date).ToOADate())
                    ElseIf TypeOf par.Value.objValor Is String Then
                        celExcel.SetCellValue(DirectCast(par.Value.objValor, String))
                    End If
                    If par.Value.fmtFormato IsNot Nothing OrElse TypeOf par.Value.objValor Is Date Then
                        celExcel.CellStyle = stEstilo(wbLibro, colEstilos, par.Value)
                    End If
                Next
                For Each parAncho As KeyValuePair(Of Integer, Integer) In hoja.colAnchos
                    ' Ancho en 1/256 de carácter (unos 7 píxeles por carácter)
                    shHoja.SetColumnWidth(parAncho.Key - 1, Math.Min(255 * 256, parAncho.Value * 256 \ 7))
                Next
            Next
            Using fsFichero As New FileStream(strRuta, FileMode.Create, FileAccess.Write)
                wbLibro.Write(fsFichero)
            End Using
            wbLibro.Close()
        End Sub

        ' Estilo de Excel de una celda; formatos iguales comparten estilo
        Private Function stEstilo(ByVal wbLibro As HSSFWorkbook, ByVal colEstilos As Dictionary(Of String, ICellStyle),
                                  ByVal celda As clsCelda) As ICellStyle
            Dim fmt As F1CellFormat = If(celda.fmtFormato, New F1CellFormat)
            Dim strFormato As String = fmt.NumberFormat(0)
            Dim strClave As String
            Dim stNuevo As ICellStyle
            Dim fntFuente As IFont
            Dim colTrama As Color

            If strFormato = "" AndAlso TypeOf celda.objValor Is Date Then strFormato = CONST_FORMATO_FECHA
            strClave = fmt.strClave & "|" & strFormato
            If colEstilos.TryGetValue(strClave, stNuevo) Then Return stNuevo

            stNuevo = wbLibro.CreateCellStyle()
            If strFormato <> "" Then stNuevo.DataFormat = wbLibro.CreateDataFormat().GetFormat(strFormato)
            ' Las constantes de alineación del control valen una más que las de Excel
            If fmt.blnAlineacionDada Then stNuevo.Alignment = CType(CInt(fmt.AlignHorizontal) - 1, HorizontalAlignment)
            If fmt.blnTramaDada Then
                colTrama = colColor(fmt.PatternFG)
                stNuevo.FillForegroundColor = wbLibro.GetCustomPalette().FindSimilarColor(colTrama.R, colTrama.G, colTrama.B).Indexed
                stNuevo.FillPattern = CType(fmt.PatternStyle, FillPattern)
            End If
            If fmt.FontBold OrElse fmt.blnColorFuenteDado Then
                fntFuente = wbLibro.CreateFont()
                fntFuente.IsBold = fmt.FontBold
                If fmt.blnColorFuenteDado Then
                    colTrama = colColor(fmt.FontColor)
                    fntFuente.Color = wbLibro.GetCustomPalette().FindSimilarColor(colTrama.R, colTrama.G, colTrama.B).Indexed
                End If
                stNuevo.SetFont(fntFuente)
            End If
            stNuevo.IsLocked = fmt.ProtectionLocked
            colEstilos(strClave) = stNuevo
            Return stNuevo
        End Function

        Private Sub subLeeExcel(ByVal strRuta As String)
            Dim wbLibro As HSSFWorkbook
            Dim shHoja As ISheet
            Dim hoja As clsHoja
            Dim fmtFecha As F1CellFormat
            Dim celda As clsCelda

            Using fsFichero As New FileStream(strRuta, FileMode.Open, FileAccess.Read)
                wbLibro = New HSSFWorkbook(fsFichero)
            End Using
            _colHojas.Clear()
            For intHoja As Integer = 0 To wbLibro.NumberOfSheets - 1
                shHoja = wbLibro.GetSheetAt(intHoja)
                hoja = New clsHoja
                ' Las hojas tienen el tamaño por defecto, o más si las celdas no caben
                hoja.intMaxFila = Math.Max(hoja.intMaxFila, shHoja.LastRowNum + 1)
                For Each rowFila As IRow In shHoja
                    hoja.intMaxColumna = Math.Max(hoja.intMaxColumna, rowFila.LastCellNum)
                    For Each celExcel As ICell In rowFila.Cells
                        celda = celCelda(hoja, rowFila.RowNum + 1, celExcel.ColumnIndex + 1, True)
                        ' A formula cell keeps only its cached result here, stored as a plain
                        ' number, date or text, so the formula itself is lost on reading, unlike
                        ' the real control, which keeps the cell's formula.
                        Select Case If(celExcel.CellType = CellType.Formula, celExcel.CachedFormulaResultType, celExcel.CellType)
                            Case CellType.Numeric
                                If DateUtil.IsCellDateFormatted(celExcel) Then
                                    celda.objValor = Date.FromOADate(celExcel.NumericCellValue)
                                Else
                                    celda.objValor = celExcel.NumericCellValue
                                End If
                            Case CellType.String
                                celda.objValor = celExcel.StringCellValue
                        End Select
                        If celExcel.CellStyle.GetDataFormatString() <> "General" AndAlso
                                Not (TypeOf celda.objValor Is Date AndAlso celExcel.CellStyle.GetDataFormatString() = CONST_FORMATO_FECHA) Then
                            fmtFecha = New F1CellFormat
                            fmtFecha.NumberFormat(0) = celExcel.CellStyle.GetDataFormatString()
                            celda.fmtFormato = fmtComparte(fmtFecha)
                        End If
                    Next
                Next
                _colHojas.Add(hoja)
            Next
            If _colHojas.Count = 0 Then _colHojas.Add(New clsHoja)
            _intHoja = 1
            wbLibro.Close()
        End Sub

    End Class

End Namespace
