' Shows the data of a grouped chart page in cascading lists: the chosen page fills the chart list,
' and the chosen chart can have its values listed. The constructor keeps the caller's
' clsGraficoPaginaGrupo, fills the page list, then selects the first page to set the window title.
' Each event handler turns the selected string id back into a Short index into that shared object.
' Any error found while listing is collected in a clsError and shown through frmError.
#Region " Option's & Import's "

Option Explicit On
Option Strict On

#End Region

Public Class frmPaginaGrupoDatos

#Region " Constantes de Clase "

    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmDatPag"

#End Region

#Region " Atributos Privados de la Clase "

    ''' <summary>
    ''' Page group passed to the constructor, which every handler reads pages and charts from.
    ''' </summary>
    Dim _clsPaginaGrupo As clsGraficoPaginaGrupo

#End Region

#Region "Procedimientos y Funciones de la clase "

    ' Procedimiento de INICIALIZACIÓN de clase.
    Public Sub New(ByRef clsPaginaGrupo As clsGraficoPaginaGrupo)

        InitializeComponent()

        subInvocacionDespuesConstructor(clsPaginaGrupo)

    End Sub

    ' Procedimientos al cargar el formulario.
    Private Sub subInvocacionDespuesConstructor(ByRef clsPaginaGrupo As clsGraficoPaginaGrupo)

        ' Must be stored before the list is filled, because each later step reads from it.
        _clsPaginaGrupo = clsPaginaGrupo

        subCargaValoresCombos()

        subAjustaValoresDefecto()

    End Sub

    ' Método que carga los valores del desplegable de páginas.
    Private Sub subCargaValoresCombos()

        Dim objImpresorTemporal As New System.Drawing.Printing.PrinterSettings
        Dim intRecorrerPagina As Integer   ' Índice para recorrer las páginas.

        Me.cntPagina.Items.Clear()

        ' Each item's id is the page's zero-based index as text, and the handlers convert it back.
        ' With zero pages the loop does not run.
        For intRecorrerPagina = 0 To _clsPaginaGrupo.proPaginasNumero - 1

            cntPagina.subAddItem(intRecorrerPagina.ToString(), _clsPaginaGrupo.proPagina(CShort(intRecorrerPagina)).proTitulo)

        Next

        ' The chart button stays off until a page selection fills the chart list.
        cntGrafico.proBotonActivo = False

    End Sub

    ' Método que ajusta valores por defecto.
    Private Sub subAjustaValoresDefecto()

        ' Choosing the first page goes through the page selection handler, which fills the chart
        ' list.
        Me.cntPagina.SelectedIndex = 0

        Me.Text = "Datos Página Grupo: " & _clsPaginaGrupo.proTitulo

    End Sub


    ' Procedimiento que actualiza los datos del desplegable de los graficos.
    Private Sub cntPagina_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntPagina.SelectedIndexChanged

        Dim objImpresorTemporal As New System.Drawing.Printing.PrinterSettings
        Dim intRecorrerGrafico As Integer   ' Índice para recorrer los gráficos.

        Me.cntGrafico.Items.Clear()

        ' The id text goes through CInt and then CShort to index the page, so id "2" reads
        ' proPagina(2).
        For intRecorrerGrafico = 0 To _clsPaginaGrupo.proPagina(CShort(CInt(cntPagina.strIdSelecionado))).proGraficosNumero - 1

            cntGrafico.subAddItem(intRecorrerGrafico.ToString(), _
                _clsPaginaGrupo.proPagina(CShort(CInt(cntPagina.strIdSelecionado))).proGrafico(CShort(intRecorrerGrafico)).proTitulo)

        Next

        ' Selects the first chart, so a click without a new choice lists chart 0.
        cntGrafico.SelectedIndex = 0

        cntGrafico.proBotonActivo = True

    End Sub


    ' Procedimiento que muestra el listado de valores del gráfico seleccionado.
    Private Sub cntGrafico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntGrafico.Click

        Dim objError As New clsError
        Dim objfrmError As frmError

        ' The errors of the listing go into objError and are not thrown.
        _clsPaginaGrupo.proPagina(CShort(CInt(cntPagina.strIdSelecionado))). _
            proGrafico(CShort(CInt(cntGrafico.strIdSelecionado))).subListadoValoresGrafico(objError)

        If objError.proHayErrores Then
            objfrmError = New frmError
            objfrmError.enuMuestraError("frmDatPag cntGrafico_Click", objError)
        End If

    End Sub

#End Region

End Class
