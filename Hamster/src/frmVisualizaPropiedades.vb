' Exposes display settings as properties, each read from or written to one of the form's own
' selector, text box or color controls. The constructor fills the list selectors from the first
' graph of a clsGraficoPagina and with the values 1 to 10. Callers then set the properties to show
' current values and read them back after the user edits. The numeric getters convert a selected
' id or box text, so they depend on those controls holding numeric text. The color properties send
' a gJaula1 or gJaula2 value to the matching pair of controls.
Option Strict On
Option Explicit On

Imports V15_LibClasesVB.clsGrafico
Imports V11_LibDispositivos.clsJaula

Public Class frmVisualizaPropiedades

    ''' <summary>
    ''' Set to True while the constructor adds items to the selectors and to False once filling
    ''' ends; it starts as True, so it already holds True before the constructor runs.
    ''' </summary>
    Private _blnProcesoCarga As Boolean = True

#Region " CONSTRUCTOR "

    ''' <summary>
    ''' The page is only read here: items come from its first graph, so it must contain at least one
    ''' graph.
    ''' </summary>
    Public Sub New(ByRef clsPaginaSenales As V15_LibClasesVB.clsGraficoPagina)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        Me.InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a 'InitializeComponent()'.
        subInvocacionDespuesConstructor(clsPaginaSenales)

    End Sub

    ''' <summary>
    ''' Must run after InitializeComponent, because it adds items to selector controls that the
    ''' designer code creates.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsPaginaSenales As V15_LibClasesVB.clsGraficoPagina)
        Dim shtCount As Short

        _blnProcesoCarga = True
        ' Adds one item per Y axis of graph 0, with ids "0" up to count minus one. For example, 3
        ' axes give ids "0", "1" and "2", each shown with its axis title. With zero axes the upper
        ' bound is -1 and nothing is added.
        For shtCount = 0 To CShort(clsPaginaSenales.proGrafico(0).proEjeNumero(V15_LibClasesVB.clsGrafico.enuGrupoEjes.gEjesY) - 1)
            ' The grid and zoom selectors get identical lists, so the same id picks the same axis
            ' in both.
            cntSenalesGridEjeY.subAddItem(shtCount.ToString, clsPaginaSenales.proGrafico(0).proEjeTitulo(V15_LibClasesVB.clsGrafico.enuGrupoEjes.gEjesY, shtCount))
            cntSenalesZoomEjeY.subAddItem(shtCount.ToString, clsPaginaSenales.proGrafico(0).proEjeTitulo(V15_LibClasesVB.clsGrafico.enuGrupoEjes.gEjesY, shtCount))
        Next shtCount

        ' Both unit selectors get ids "1" to "10" with empty captions, so a selected id is the
        ' number the NumeroUnidades properties return.
        For shtCount = 1 To 10
            cntContadoresNumeroUnidades.subAddItem(shtCount.ToString, "")
            cntSenalesNumeroUnidades.subAddItem(shtCount.ToString, "")
        Next shtCount
        _blnProcesoCarga = False

    End Sub

#End Region

#Region " PROPIEDADES "

    '... contadores
    Public Property proContadoresNumeroUnidades() As Short
        Get
            ' Converts the selected id string to Integer and then to Short, so "4" gives 4; text
            ' that is not numeric makes the conversion throw.
            Return CShort(CInt(cntContadoresNumeroUnidades.strIdSelecionado))
        End Get
        Set(ByVal value As Short)
            ' Passes the number to subIdFija, which expects it to match one of the ids "1" to "10"
            ' added in the constructor.
            cntContadoresNumeroUnidades.subIdFija(value)
        End Set
    End Property

    Public Property proContadoresContadorMinimo() As Single
        Get
            ' CDbl parses the box text using the current culture's number format, and the result
            ' is then narrowed to Single; empty or non-numeric text throws.
            Return CSng(CDbl(cntContadoresEjeYMinimo.proCajaTexto))
        End Get
        Set(ByVal value As Single)
            ' ToString also formats with the current culture, so a value written here parses back
            ' through the getter above.
            cntContadoresEjeYMinimo.proCajaTexto = value.ToString
        End Set
    End Property
    Public Property proContadoresContadorMaximo() As Single
        Get
            Return CSng(CDbl(cntContadoresEjeYMaximo.proCajaTexto))
        End Get
        Set(ByVal value As Single)
            cntContadoresEjeYMaximo.proCajaTexto = value.ToString
        End Set
    End Property

    '... Señales
    Public Property proSenalesNumeroUnidades() As Short
        Get
            Return CShort(CInt(cntSenalesNumeroUnidades.strIdSelecionado))
        End Get
        Set(ByVal value As Short)
            cntSenalesNumeroUnidades.subIdFija(value)
        End Set
    End Property
    Public Property proSenalesGridEjeY() As Short
        Get
            ' The id is the axis index added in the constructor, converted directly from its
            ' string to Short.
            Return CShort(cntSenalesGridEjeY.strIdSelecionado)
        End Get
        Set(ByVal value As Short)
            cntSenalesGridEjeY.subIdFija(value)
        End Set
    End Property
    Public Property proSenalesZoomEjeY() As Short
        Get
            Return CShort(cntSenalesZoomEjeY.strIdSelecionado)
        End Get
        Set(ByVal value As Short)
            cntSenalesZoomEjeY.subIdFija(value)
        End Set
    End Property

    '... Jaula 1
    Default Public Property proComidaColor(ByVal enuJaula As frmPrincipal.enuJaula) As Color
        Get
            ' Declared Default, so the form can be indexed by an enuJaula value to reach the
            ' Comida color. Only gJaula1 and gJaula2 are handled. For any other value the getter
            ' reaches End Get and returns the default Color, and the setter changes nothing.
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    Return cntJaula1ComidaColor.proColor
                Case frmPrincipal.enuJaula.gJaula2
                    Return cntJaula2ComidaColor.proColor
            End Select
        End Get
        Set(ByVal Value As Color)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1ComidaColor.proColor = Value
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2ComidaColor.proColor = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Uses the same two-case dispatch as proComidaColor, applied to the Rueda color controls.
    ''' </summary>
    Public Property proRuedaColor(ByVal enuJaula As frmPrincipal.enuJaula) As Color
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    Return cntJaula1RuedaColor.proColor
                Case frmPrincipal.enuJaula.gJaula2
                    Return cntJaula2RuedaColor.proColor
            End Select
        End Get
        Set(ByVal Value As Color)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1RuedaColor.proColor = Value
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2RuedaColor.proColor = Value
            End Select
        End Set
    End Property
    Public Property proBebidaColor(ByVal enuJaula As frmPrincipal.enuJaula) As Color
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    Return cntJaula1BebidaColor.proColor
                Case frmPrincipal.enuJaula.gJaula2
                    Return cntJaula2BebidaColor.proColor
            End Select
        End Get
        Set(ByVal Value As Color)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1BebidaColor.proColor = Value
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2BebidaColor.proColor = Value
            End Select
        End Set
    End Property
    Public Property proTemperaturaColor(ByVal enuJaula As frmPrincipal.enuJaula) As Color
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    Return cntJaula1TemperaturaColor.proColor
                Case frmPrincipal.enuJaula.gJaula2
                    Return cntJaula2TemperaturaColor.proColor
            End Select
        End Get
        Set(ByVal Value As Color)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1TemperaturaColor.proColor = Value
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2TemperaturaColor.proColor = Value
            End Select
        End Set
    End Property
    Public Property proLuzColor(ByVal enuJaula As frmPrincipal.enuJaula) As Color
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    Return cntJaula1LuzColor.proColor
                Case frmPrincipal.enuJaula.gJaula2
                    Return cntJaula2LuzColor.proColor
            End Select
        End Get
        Set(ByVal Value As Color)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1LuzColor.proColor = Value
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2LuzColor.proColor = Value
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Follows the same dispatch as the other five color properties, so supporting another enuJaula
    ''' value means adding a Case to all six getters and setters.
    ''' </summary>
    Public Property proHumedadColor(ByVal enuJaula As frmPrincipal.enuJaula) As Color
        Get
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    Return cntJaula1HumedadColor.proColor
                Case frmPrincipal.enuJaula.gJaula2
                    Return cntJaula2HumedadColor.proColor
            End Select
        End Get
        Set(ByVal Value As Color)
            Select Case enuJaula
                Case frmPrincipal.enuJaula.gJaula1
                    cntJaula1HumedadColor.proColor = Value
                Case frmPrincipal.enuJaula.gJaula2
                    cntJaula2HumedadColor.proColor = Value
            End Select
        End Set
    End Property

#End Region

End Class
