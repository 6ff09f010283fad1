' Print options dialog that lets the caller choose a page and how many charts to print per page.
' The constructor stores the initial chart count and fills the count list with "1" to "4". The
' caller then adds labelled pages through subAnadePagina and sets proTipo, which picks the caption
' and, for properties or clipboard, turns off the count frame. The properties map between the
' zero-based list positions and the values the caller uses.
#Region " Option's & Import's "

Option Explicit On
Option Strict On

#End Region

Public Class frmPaginaGrupoImpresion

#Region " Constantes de Clase "

    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmPagGruImp"

#End Region

#Region " Atributos Privados de la Clase "

    ''' <summary>
    ''' Charts per page: first from the constructor, then replaced from the list when Accept is
    ''' clicked.
    ''' </summary>
    Private _shtNumeroGraficosPagina As Short

#End Region

#Region " Constructor "

    Public Sub New(ByVal shtNumeroGraficosPagina As Short)


        InitializeComponent()

        subInvocacionDespuesConstructor(shtNumeroGraficosPagina)

    End Sub

    Private Sub subInvocacionDespuesConstructor(ByVal shtNumeroGraficosPagina As Short)

        ' Copiamos el número de gráficos por pagina.
        _shtNumeroGraficosPagina = shtNumeroGraficosPagina

        subCargaValoresCombos()

    End Sub

    ' Método que carga los valores de los desplegables de páginas y gráficos por página.
    Private Sub subCargaValoresCombos()

        Dim objImpresorTemporal As New System.Drawing.Printing.PrinterSettings
        Dim intRecorrerGrafico As Integer   ' Índice para recorrer los gráficos.

        Me.cboPaginas.Items.Clear()
        Me.cboGraficosPagina.Items.Clear()

        ' Four entries, so valid counts are 1 to 4, found at positions 0 to 3.
        For intRecorrerGrafico = 0 To 3

            Me.cboGraficosPagina.Items.Add((intRecorrerGrafico + 1).ToString)

        Next

    End Sub

#End Region

#Region "Funciones de la Clase"

    ' Método para añadir paginas al combo de paginas.
    Public Sub subAnadePagina(ByVal intNumero As Integer, ByVal strTexto As String)

        ' The number is padded to two digits, so page 3 titled "Ventas" shows as "[03] Ventas".
        Me.cboPaginas.Items.Add("[" & intNumero.ToString("00") & "] " & strTexto)
        ' Each added page moves the selection back to the first entry.
        Me.cboPaginas.SelectedIndex = 0

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        ' Cargamos el número de gráficos de la pagina a imprimir.
        _shtNumeroGraficosPagina = CShort(Me.cboGraficosPagina.SelectedIndex + 1)

    End Sub

#End Region

#Region " Enumerados "

    Public Enum enuTipo
        gVistaPreliminar = 0
        gImprimirComo = 1
        gImprimir = 2
        gPropiedades = 3
        gPortaPapeles = 4
    End Enum

#End Region

#Region " Propiedades "

    Public WriteOnly Property proTipo() As enuTipo
        Set(ByVal value As enuTipo)

            ' Values not listed keep the caption set in the designer.
            Select Case value

                Case frmPaginaGrupoImpresion.enuTipo.gVistaPreliminar
                    Me.Text = "Vista Preliminar"

                Case frmPaginaGrupoImpresion.enuTipo.gImprimirComo
                    Me.Text = "Imprime..."

                Case frmPaginaGrupoImpresion.enuTipo.gImprimir
                    Me.Text = "Imprimir"

                Case frmPaginaGrupoImpresion.enuTipo.gPropiedades
                    Me.Text = "Propiedades Impresión"

                    ' Deshabilitamos el marco del número de gráficos.
                    fraMarco00.Enabled = False

                Case frmPaginaGrupoImpresion.enuTipo.gPortaPapeles
                    Me.Text = "Copia Portapapeles"

                    ' Deshabilitamos el marco del número de gráficos.
                    fraMarco00.Enabled = False

            End Select

        End Set

    End Property

    Public Property proNumeroGraficosPaginaImpresa() As Integer
        Get
            ' Adds one to the position, so the result runs from 1 to 4, or 0 when nothing is
            ' selected.
            Return Me.cboGraficosPagina.SelectedIndex + 1
        End Get
        Set(ByVal Value As Integer)
            ' Expects 1 to 4, because the list position is the value minus one.
            Me.cboGraficosPagina.SelectedIndex = Value - 1
        End Set
    End Property

    Public Property proPaginaSeleccionada() As Integer
        Get
            ' Zero-based position of the page in the order the pages were added.
            Return Me.cboPaginas.SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            Me.cboPaginas.SelectedIndex = Value
        End Set
    End Property

#End Region

End Class
