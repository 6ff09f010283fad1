Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Threading
Imports V15_LibClasesVB

' "Listado Datos" de un gráfico: frmGraficoListadoDatos sobre la hoja AxTTF160.AxF1Book (stubs/TTF160)
Public Class ListadoDatosTests

    ''' <summary>
    ''' Searches depth-first: each child is tested, then its own children are searched before the
    ''' next sibling. It returns the first match in that order, or Nothing if there is none.
    ''' </summary>
    Private Shared Function ctlBusca(Of T As Control)(ByVal ctlPadre As Control) As T
        For Each ctl As Control In ctlPadre.Controls
            If TypeOf ctl Is T Then Return DirectCast(ctl, T)
            Dim ctlHijo As T = ctlBusca(Of T)(ctl)
            If ctlHijo IsNot Nothing Then Return ctlHijo
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Listado_GraficoEstaticoDosTrazos_ColumnasPorTrazoYExportacionTexto()
        ' Spanish culture makes the sheet show decimals with a comma, which the expected cells and
        ' exported lines depend on.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Dim clsError As New clsError
        Dim frmContenedor As New Form With {.ClientSize = New Size(600, 400)}
        Dim objGrafico As New clsGrafico(clsError, New clsImagenes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Iconos"), New clsError), frmContenedor, clsGrafico.enuTipo.gEstatico, 0, 0, 1, 1, True)
        Dim strFichero As String = Path.Combine(Path.GetTempPath(), "Listado_" & Guid.NewGuid().ToString("N") & ".txt")
        Dim strCeldas(,) As String = Nothing
        Dim strTitulos() As String = Nothing

        objGrafico.subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gLinea, Color.Red)
        objGrafico.subTrazoAnade(clsError, Color.Blue, clsGraficoTrazo.enuTipo.gPuntos, Color.Blue)
        objGrafico.subPintaActualiza(clsError)
        ' El trazo 0 tiene 3 muestras y el 1 sólo 2: la hoja tiene 3 filas
        objGrafico.subTrazoPintaValorEstatico(clsError, 0, 0.0F, 1.5F)
        objGrafico.subTrazoPintaValorEstatico(clsError, 0, 1.0F, 2.25F)
        objGrafico.subTrazoPintaValorEstatico(clsError, 0, 2.0F, -3.0F)
        objGrafico.subTrazoPintaValorEstatico(clsError, 1, 0.5F, 10.0F)
        objGrafico.subTrazoPintaValorEstatico(clsError, 1, 1.5F, 20.0F)

        ' El listado es modal: un temporizador lee la hoja, exporta a texto por el menú
        ' (rellenando el diálogo Guardar de Mono) y cierra la ventana
        Dim tmrPrueba As New System.Windows.Forms.Timer With {.Interval = 200}
        ' intPaso moves from 0 to 1 once the listing is read and its export queued, and from 1 to
        ' 2 once the Save dialog is answered, so each step runs only once across ticks.
        Dim intPaso As Integer = 0
        AddHandler tmrPrueba.Tick,
            Sub()
                ' ToArray takes a snapshot because forms open and close while the loop runs.
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If intPaso = 0 AndAlso TypeOf frm Is frmGraficoListadoDatos Then
                        intPaso = 1
                        Dim axHoja As AxTTF160.AxF1Book = ctlBusca(Of AxTTF160.AxF1Book)(frm)
                        ' Sheet rows and columns are 1-based and the arrays are 0-based, hence the
                        ' minus one on every index.
                        ReDim strCeldas(axHoja.MaxRow - 1, axHoja.MaxCol - 1)
                        ReDim strTitulos(axHoja.MaxCol - 1)
                        For intColumna As Integer = 1 To axHoja.MaxCol
                            strTitulos(intColumna - 1) = axHoja.ColText(intColumna)
                            For intFila As Integer = 1 To axHoja.MaxRow
                                strCeldas(intFila - 1, intColumna - 1) = axHoja.TextRC(intFila, intColumna)
                            Next
                        Next
                        ' The Text export item sits in the drop-down of one of the top-level
                        ' menus, and First throws if no item is named mnuTexto.
                        Dim mnuTexto As ToolStripItem = frm.MainMenuStrip.Items.OfType(Of ToolStripMenuItem).
                            SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripItem)).First(Function(m) m.Name = "mnuTexto")
                        ' Fuera del temporizador, para que siga avisando mientras el diálogo esté abierto
                        frm.BeginInvoke(Sub()
                                            mnuTexto.PerformClick()
                                            ' Closing the listing after the export returns ends
                                            ' its modal loop, which lets subListadoValoresGrafico
                                            ' return.
                                            frm.Close()
                                        End Sub)
                    ElseIf intPaso = 1 AndAlso frm.AcceptButton IsNot Nothing AndAlso
                            frm.Controls.OfType(Of ComboBox).Any(Function(c) c.Text = "DatosTexto") Then
                        ' Diálogo Guardar: el nombre propuesto por el código está en el combo del nombre
                        Dim cboNombre As ComboBox = frm.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "DatosTexto")
                        ' The Save dialog is recognised by its AcceptButton and a combo showing
                        ' the name the code proposed. The full temporary path replaces that name
                        ' before accepting.
                        intPaso = 2
                        cboNombre.Text = strFichero
                        frm.AcceptButton.PerformClick()
                    End If
                Next
            End Sub
        tmrPrueba.Start()
        ' The listing is modal and this call returns only after the timer closes it, so the timer
        ' has to start first.
        objGrafico.subListadoValoresGrafico(clsError)
        tmrPrueba.Stop()

        ' Gráfico estático: índice de muestra y una pareja X, Y por trazo
        Assert.Equal(New String() {"Mu.\Tr.", "T0 X", "T0 Y", "T1 X", "T1 Y"}, strTitulos)
        ' The row count equals the longest trace, three samples, so trace 1's missing third sample
        ' leaves two empty cells. In the text export these become two trailing tabs, with no title
        ' line.
        Assert.Equal(3, strCeldas.GetLength(0))
        Dim strEsperadas(,) As String = {{"0", "0", "1,5", "0,5", "10"},
                                         {"1", "1", "2,25", "1,5", "20"},
                                         {"2", "2", "-3", "", ""}}
        ' Column 0 is the sample index. Trace 0's X matches it only because its samples were
        ' placed at 0, 1 and 2.
        Assert.Equal(strEsperadas, strCeldas)

        ' La exportación a texto escribe esas celdas separadas por tabuladores
        Assert.Equal(New String() {"0" & vbTab & "0" & vbTab & "1,5" & vbTab & "0,5" & vbTab & "10",
                                   "1" & vbTab & "1" & vbTab & "2,25" & vbTab & "1,5" & vbTab & "20",
                                   "2" & vbTab & "2" & vbTab & "-3" & vbTab & vbTab},
                     File.ReadAllLines(strFichero))
    End Sub

End Class
