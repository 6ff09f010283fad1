''' <summary>
''' Shows the sample buffers of a set of chart traces as a spreadsheet in the AxF1Book1 grid, and
''' lets the user save that grid as an Excel 97 or text file. The constructor passes its arguments
''' to subInvocacionDespuesConstructor. That routine sizes the sheet from the trace count and the
''' longest buffer, reads every sample through subBufferLeeMuestra, writes it as text, formats date
''' cells and stripes the rows. The four dynamic chart types share one X column taken from the first
''' trace and add one Y column per trace; every other type gives each trace its own X and Y pair.
''' The menu and toolbar handlers then either close the form or write out the grid the setup routine
''' filled.
''' </summary>
Public Class frmGraficoListadoDatos

    ''' <summary>
    ''' Kept after construction so the toolbar and menu images can be looked up from the same image
    ''' provider.
    ''' </summary>
    Private _clsImagenes As clsImagenes
    ''' <summary>
    ''' InitializeComponent must run before the setup call, because that routine writes into
    ''' AxF1Book1 and into the toolbar and menu controls it creates.
    ''' </summary>
    Public Sub New(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes, ByRef clsTrazo() As clsGraficoTrazo,
                   ByVal strTitulo As String, ByVal enuTipoGrafico As clsGrafico.enuTipo)

        Me.InitializeComponent()
        Call subInvocacionDespuesConstructor(clsError, clsImagenes, clsTrazo, strTitulo, enuTipoGrafico)
    End Sub


    ''' <summary>
    ''' Builds the whole sheet in one pass, and the order of traces in clsTrazo sets the order of
    ''' their columns. An empty array leaves only the index column header, with MaxRow set to 1.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsError As clsError, ByRef clsImagenes As clsImagenes,
                                                ByRef clsTrazo() As clsGraficoTrazo, ByVal strTitulo As String,
                                                ByVal enuTipoGrafico As clsGrafico.enuTipo)

        ' r is the current trace's column offset from column 2; j first holds the longest buffer
        ' length and is later reused as the sample index.
        Dim r As Integer = 0
        Dim i As Integer
        Dim j As Integer
        Dim intNumBuffer As Integer
        Dim cellFormatFecha As TTF160.F1CellFormat
        Dim cellFormatNumerico As TTF160.F1CellFormat
        Dim cellFormatImpar As TTF160.F1CellFormat
        Dim blnImpar As Boolean = False
        Dim dtmTiempo As Date
        Dim dtmValor As Date
        Dim sngTiempo As Single
        Dim sngValor As Single
        Dim blnEsFechaX As Boolean
        Dim blnEsFechaY As Boolean
        Dim strX As String
        Dim strY As String

        ' Date cells receive this format one at a time further down; the other two formats only
        ' set a fill pattern and colour and are used for row striping.
        cellFormatFecha = AxF1Book1.CreateNewCellFormat()
        cellFormatFecha.AlignHorizontal = CType(5, TTF160.F1HAlignConstants)
        cellFormatFecha.NumberFormat(0) = "d/m/yyyy h:mm:ss"

        cellFormatImpar = AxF1Book1.CreateNewCellFormat()
        cellFormatImpar.PatternStyle = 1
        ' PatternFG takes an unsigned value, so the packed colour is converted; white packs to
        ' 16777215.
        cellFormatImpar.PatternFG = Convert.ToUInt32(fntColorEntero(Color.White))

        cellFormatNumerico = AxF1Book1.CreateNewCellFormat()
        cellFormatNumerico.PatternStyle = 2
        cellFormatNumerico.PatternFG = Convert.ToUInt32(fntColorEntero(Color.Yellow))

        Me.Text = Me.Text & ": " & strTitulo


        ' The longest buffer across all traces sets the row count; with no traces, or only empty
        ' buffers, j stays 0.
        j = 0
        For i = 0 To clsTrazo.Length - 1
            intNumBuffer = clsTrazo(i).proBufferNumero
            If j < intNumBuffer Then
                j = intNumBuffer
            End If
        Next

        ' Example with three traces: the dynamic types give 5 columns (index, shared X, three Y)
        ' and the other types give 7 (index plus an X/Y pair per trace).
        If enuTipoGrafico = clsGrafico.enuTipo.gActogramaDinamico Or enuTipoGrafico = clsGrafico.enuTipo.gDinamico Or
                enuTipoGrafico = clsGrafico.enuTipo.gDinamicoRapido Or enuTipoGrafico = clsGrafico.enuTipo.gDoublePlotDinamico Then

            AxF1Book1.MaxCol = clsTrazo.Length + 2

        Else
            AxF1Book1.MaxCol = (clsTrazo.Length * 2) + 1
        End If

        ' MaxRow is never set below 1, even when there are no samples.
        If Not (j = 0) Then
            AxF1Book1.MaxRow = j
        Else
            AxF1Book1.MaxRow = 1
        End If

        ' Column 1 holds the zero-based sample number; the sheet rows start at 1, so row 1 shows
        ' sample 0.
        AxF1Book1.ColText(1) = "Mu.\Tr."

        For i = 0 To j - 1
            AxF1Book1.EntryRC(i + 1, 1) = i
        Next


        r = 0
        For i = 0 To clsTrazo.Length - 1
            If enuTipoGrafico = clsGrafico.enuTipo.gActogramaDinamico Or enuTipoGrafico = clsGrafico.enuTipo.gDinamico Or
                enuTipoGrafico = clsGrafico.enuTipo.gDinamicoRapido Or enuTipoGrafico = clsGrafico.enuTipo.gDoublePlotDinamico Then

                ' In the dynamic layout only the first trace labels column 2; r then goes 1, 2, …
                ' so trace i's Y column is i + 3.
                If r = 0 Then
                    AxF1Book1.ColText(r + 2) = "Valor X"
                    AxF1Book1.ColText(r + 3) = clsTrazo(i).proTitulo
                Else
                    AxF1Book1.ColText(r + 3) = clsTrazo(i).proTitulo
                End If
            Else
                ' Here r goes 0, 2, 4, … so trace i uses columns 2i + 2 and 2i + 3, for example
                ' trace 1 uses columns 4 and 5.
                AxF1Book1.ColText(r + 2) = clsTrazo(i).proTitulo & " X"
                AxF1Book1.ColText(r + 3) = clsTrazo(i).proTitulo & " Y"
            End If

            blnImpar = False
            ' Each trace loops over its own buffer length, so a shorter trace leaves its lower
            ' rows blank.
            For j = 0 To clsTrazo(i).proBufferNumero - 1

                ' Which subBufferLeeMuestra overload is called depends on which axes use a date
                ' scale, with Date or Single variables receiving X and Y. Y is read as a date in
                ' this branch only when the chart is not an actogram or double plot type;
                ' otherwise it is read as Single.
                If clsTrazo(i).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or
                        clsTrazo(i).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then

                    If (clsTrazo(i).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or
                           clsTrazo(i).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga) And Not _
                           (enuTipoGrafico = clsGrafico.enuTipo.gActogramaDinamico Or
                            enuTipoGrafico = clsGrafico.enuTipo.gActogramaEstatico Or
                            enuTipoGrafico = clsGrafico.enuTipo.gDoublePlotDinamico Or
                            enuTipoGrafico = clsGrafico.enuTipo.gDoublePlotEstatico) Then

                        'eje x y eje y son fechas
                        clsTrazo(i).subBufferLeeMuestra(clsError,
                                    j,
                                    dtmTiempo,
                                    dtmValor)

                        blnEsFechaX = True
                        blnEsFechaY = True

                        ' The short scale writes a two-digit year and the long scale a four-digit
                        ' year; Single values are written with ToString in the current culture.
                        If clsTrazo(i).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                            strX = dtmTiempo.ToString("dd/MM/yy HH:mm:ss")
                        Else
                            strX = dtmTiempo.ToString("dd/MM/yyyy HH:mm:ss")
                        End If

                        If clsTrazo(i).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                            strY = dtmValor.ToString("dd/MM/yy HH:mm:ss")
                        Else
                            strY = dtmValor.ToString("dd/MM/yyyy HH:mm:ss")
                        End If
                    Else
                        'eje x es fecha y eje y no es fecha
                        clsTrazo(i).subBufferLeeMuestra(clsError,
                                    j,
                                    dtmTiempo,
                                    sngValor)

                        blnEsFechaX = True
                        blnEsFechaY = False

                        If clsTrazo(i).proEjeXEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                            strX = dtmTiempo.ToString("dd/MM/yy HH:mm:ss")
                        Else
                            strX = dtmTiempo.ToString("dd/MM/yyyy HH:mm:ss")
                        End If

                        strY = sngValor.ToString
                    End If
                Else
                    ' Unlike the date-X branch, this Y-date test does not look at the chart type.
                    If clsTrazo(i).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Or
                           clsTrazo(i).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaLarga Then

                        'eje x no es fecha y eje y es fecha
                        clsTrazo(i).subBufferLeeMuestra(clsError,
                                    j,
                                    sngTiempo,
                                    dtmValor)


                        blnEsFechaX = False
                        blnEsFechaY = True

                        strX = sngTiempo.ToString

                        If clsTrazo(i).proEjeYEscalaTipo = clsGraficoEje.enuEscalaTipo.gFechaCorta Then
                            strY = dtmValor.ToString("dd/MM/yy HH:mm:ss")
                        Else
                            strY = dtmValor.ToString("dd/MM/yyyy HH:mm:ss")
                        End If
                    Else
                        'eje x no es fecha y eje y no es fecha
                        clsTrazo(i).subBufferLeeMuestra(clsError,
                                    j,
                                    sngTiempo,
                                    sngValor)

                        blnEsFechaX = False
                        blnEsFechaY = False

                        strX = sngTiempo.ToString
                        strY = sngValor.ToString
                    End If
                End If

                ' The first trace writes both X and Y in every layout.
                If r = 0 Then
                    If blnEsFechaX Then
                        ' SetCellFormat applies to the current selection, so the single target
                        ' cell is selected before the date format is set.
                        AxF1Book1.SetSelection(j + 1, r + 2, j + 1, r + 2)
                        AxF1Book1.SetCellFormat(cellFormatFecha)
                    End If

                    AxF1Book1.EntryRC(j + 1, r + 2) = strX


                    If blnEsFechaY Then
                        AxF1Book1.SetSelection(j + 1, r + 3, j + 1, r + 3)
                        AxF1Book1.SetCellFormat(cellFormatFecha)
                    End If

                    AxF1Book1.EntryRC(j + 1, r + 3) = strY

                Else
                    ' Later traces in the dynamic layout write only their Y value, because column
                    ' 2 already holds the first trace's X values.
                    If enuTipoGrafico = clsGrafico.enuTipo.gActogramaDinamico Or enuTipoGrafico = clsGrafico.enuTipo.gDinamico Or
                enuTipoGrafico = clsGrafico.enuTipo.gDinamicoRapido Or enuTipoGrafico = clsGrafico.enuTipo.gDoublePlotDinamico Then


                        If blnEsFechaY Then
                            AxF1Book1.SetSelection(j + 1, r + 3, j + 1, r + 3)
                            AxF1Book1.SetCellFormat(cellFormatFecha)
                        End If

                        AxF1Book1.EntryRC(j + 1, r + 3) = strY

                    Else
                        If blnEsFechaX Then
                            AxF1Book1.SetSelection(j + 1, r + 2, j + 1, r + 2)
                            AxF1Book1.SetCellFormat(cellFormatFecha)
                        End If

                        AxF1Book1.EntryRC(j + 1, r + 2) = strX


                        If blnEsFechaY Then
                            AxF1Book1.SetSelection(j + 1, r + 3, j + 1, r + 3)
                            AxF1Book1.SetCellFormat(cellFormatFecha)
                        End If

                        AxF1Book1.EntryRC(j + 1, r + 3) = strY

                    End If
                End If

                ' Striping covers the whole row and is applied once per trace. The last trace that
                ' reaches a row therefore sets its colour. blnImpar is reset at the start of each trace.
                AxF1Book1.SetSelection(j + 1, 1, j + 1, AxF1Book1.MaxCol)

                ' Alternates per sample: each trace's first row gets cellFormatImpar (white,
                ' pattern 1), its second gets cellFormatNumerico (yellow, pattern 2), and so on.
                If blnImpar Then
                    AxF1Book1.SetCellFormat(cellFormatNumerico)
                Else

                    AxF1Book1.SetCellFormat(cellFormatImpar)

                End If

                blnImpar = Not blnImpar

            Next
            ' The offset step matches the header layout: one column per trace when X is shared,
            ' two otherwise.
            If enuTipoGrafico = clsGrafico.enuTipo.gActogramaDinamico Or enuTipoGrafico = clsGrafico.enuTipo.gDinamico Or
                    enuTipoGrafico = clsGrafico.enuTipo.gDinamicoRapido Or enuTipoGrafico = clsGrafico.enuTipo.gDoublePlotDinamico Then
                r = r + 1
            Else
                r = r + 2
            End If
        Next

        ' Column widths are fitted over the full used range once all data is in, then the
        ' selection returns to the top-left cell.
        AxF1Book1.SetColWidthAuto(1, 1, AxF1Book1.MaxRow, AxF1Book1.MaxCol, False)
        AxF1Book1.SetSelection(1, 1, 1, 1)

        ' The toolbar button uses image 0 of the 16-pixel list, and the menu items take their
        ' icons by enumeration.
        _clsImagenes = clsImagenes
        tlbBarraHerramientas.ImageList = _clsImagenes.proListaImagenes16
        cmdSalir.ImageIndex = 0
        mnuSalir.Image = _clsImagenes.proImgIcono16(clsImagenes.enuIconos16.gSalir)
        mnuExcel.Image = _clsImagenes.proImgIcono16(clsImagenes.enuIconos16.gExcel)
        mnuTexto.Image = _clsImagenes.proImgIcono16(clsImagenes.enuIconos16.gNuevo)

    End Sub

    ''' <summary>
    ''' Packs red into the low byte, green into the middle byte and blue into the high byte, and
    ''' drops alpha; yellow (255, 255, 0) gives 255 + 65280 = 65535.
    ''' </summary>
    Private Function fntColorEntero(ByVal color As Color) As Integer
        fntColorEntero = color.R + (color.G * 256) + (color.B * 65536)
    End Function

    Private Sub mnuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog writes nothing; any exception from the dialog or the write is shown
    ''' through frmError instead of being raised.
    ''' </summary>
    Private Sub mnuExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExcel.Click

        Dim SaveFileDialog1 As New SaveFileDialog()
        Dim frmError As frmError
        Try
            SaveFileDialog1.Title = "Guarda Como..."
            SaveFileDialog1.Filter = "Excel 97 (*.xls)|*.xls" 'Solo podemos guardar en formato Excel 97
            SaveFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
            SaveFileDialog1.FileName = "DatosExcel"

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The second argument selects the written file type: 11 here alongside the .xls
                ' filter, and 3 in mnuTexto_Click alongside the .txt filter.
                AxF1Book1.Write(SaveFileDialog1.FileName, 11)
            End If

            SaveFileDialog1.Dispose()

        Catch excepcion As Exception
            frmError = New frmError
            frmError.enuMuestraError("frmGraLisDa-Error al grabar", excepcion)
        End Try
    End Sub

    Private Sub mnuTexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTexto.Click

        ' The dialog is created outside the Try, so the Dispose after it runs whether the write
        ' succeeds or fails, since every Exception is caught.
        Dim SaveFileDialog1 As New SaveFileDialog()

        SaveFileDialog1.Title = "Guarda Como..."
        SaveFileDialog1.Filter = "Texto (*.txt)|*.txt"
        SaveFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
        SaveFileDialog1.FileName = "DatosTexto"

        Try
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                AxF1Book1.Write(SaveFileDialog1.FileName, 3)
            End If
        Catch excepcion As Exception
            Dim frmError As New frmError
            frmError.enuMuestraError("frmGraLisDa-Error al grabar", excepcion)
        End Try

        SaveFileDialog1.Dispose()


    End Sub


    ''' <summary>
    ''' Closes the form for whichever button raised the click; e.Button is not examined.
    ''' </summary>
    Private Sub tlbBarraHerramientas_ButtonClick(ByVal sender As System.Object,
                                                 ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
                                                    Handles tlbBarraHerramientas.ButtonClick
        Me.Close()
    End Sub

End Class
