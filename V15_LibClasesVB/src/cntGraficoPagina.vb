Imports System.ComponentModel
Imports System.Windows.Forms
Imports V10_LibControlesVB

''' <summary>
''' User control showing one page with a single dynamic chart. The page is built in the
''' constructor; later paints and resizes only redraw it.
''' </summary>
Public Class cntGraficoPagina
'------------
'   Objetos
'------------
Private _clsImagenes As clsImagenes
'----------------
'   Constantes
'----------------
Private Const CONST_FORMATO_GROSOR_TRAZO As Single = 1.0!
'-------------------
'   Declaraciones
'-------------------
Private _clsGraficosPagina As clsGraficoPagina

'=== Método que invoca la creación de gráficos desde el constructor
Private Sub subInvocaDesdeConstructor()
    Dim clsError As New clsError
    subGraficoCrea(clsError)
End Sub
''' <summary>
''' Builds the page only when none exists; otherwise it just redraws. Paths use the process
''' working directory, not the assembly folder, so icons load only when an Iconos folder sits
''' under it.
''' </summary>
Private Sub subGraficoCrea(ByRef clsError As clsError)
    '
    If _clsGraficosPagina Is Nothing Then
        '=== obtención de la ruta
        _clsImagenes = New clsImagenes(System.IO.Directory.GetCurrentDirectory & "\Iconos", clsError)

        '=== Creación del Objeto de página
        _clsGraficosPagina = New clsGraficoPagina(clsError, _clsImagenes, "Página1",
                                                  System.IO.Directory.GetCurrentDirectory, pGrafico, clsGraficoPagina.enuDistribucionGraficos.gAnchura)
        '=== Se añade un gráfico al objeto de gráficos
        _clsGraficosPagina.subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamico, 0, 0, 0.9, 0.9)
        '===Se recupera una instancia al objeto de grafico recién creado para añadirle trazos
        With _clsGraficosPagina(0)
            '=== se le añade un trazo
            .subTrazoAnade(clsError, Color.Red, clsGraficoTrazo.enuTipo.gLinea, Color.Red, True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)
            ' This is the chart at index 0, which is valid only because exactly one chart was
            ' added just above. It is updated before the whole page is painted.
            .subPintaActualiza(clsError)
        End With
        '=== Se procede al pintado de los gráficos en la página
        _clsGraficosPagina.subPintadoActualiza(clsError)
    Else
        _clsGraficosPagina.subPintadoActualiza(clsError)
    End If
End Sub

'     --------------------------------------------
'     DefDBPag_OnSize
'
'     Gestiona el evento de redimensionado
'     --------------------------------------------
Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
    MyBase.OnResize(e)
    '=== Redimensionamiento de la imagen de la página 
    pGrafico.Width = Width
    ' The panel follows the control's size so the page fills it.
    pGrafico.Height = Height
    '=== Redimensionamiento de los gráficos de la página
    If _clsGraficosPagina IsNot Nothing Then
        ' A resize can arrive before the page exists, hence the check. Errors from this redraw
        ' go to a clsError that is not kept.
        _clsGraficosPagina.subPintadoActualiza(New clsError)
    End If
End Sub

'     --------------------------------------------
'     DefDBPag_OnPaint
'
'     Gestiona el evento de pintado
'     --------------------------------------------
Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
    '
    Dim clsError As New clsError
    '=== Evento Paint
    MyBase.OnPaint(e)
    '=== Si no es modo diseño
    If Not DesignMode Then
        '=== Se crea el gráfico
        subGraficoCrea(clsError)
    End If
End Sub
Public Sub New()
    MyBase.New()
    '
    InitializeComponent()
    '
    subInvocaDesdeConstructor()
End Sub

<Description("Objeto de Página"), _
Category("General"), _
 ToolboxItem(True)> _
    Property proGraficoPagina() As clsGraficoPagina
    Get
        proGraficoPagina = _clsGraficosPagina
    End Get
    Set(ByVal value As clsGraficoPagina)
        '
        _clsGraficosPagina = value
        ' Invalidate leads to OnPaint, which draws the new page. Assigning Nothing makes the
        ' next paint outside design mode build a fresh default page.
        Invalidate()

    End Set
End Property

<Description("Objeto de Gráficos"), _
Category("General"), _
ToolboxItem(True)> _
Default Public Property proGrafico(ByVal shtGrafico As Short) As clsGrafico
    Get
        ' Needs a page to exist; after proGraficoPagina is set to Nothing, this throws.
        proGrafico = _clsGraficosPagina(shtGrafico)
    End Get
    Set(ByVal value As clsGrafico)
        _clsGraficosPagina(shtGrafico) = value
        Invalidate()
    End Set
End Property
End Class
