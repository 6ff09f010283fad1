''' <summary>
''' Dialog that fills a chart list from the page and lists the values of whichever chart the user
''' selects; the page object is kept for the whole life of the form.
''' </summary>
Public Class frmPaginaDatos

#Region " Declaraciones "
    '------------------------------------------------------------------------------
    '                           frmPaginaDatos
    '                          ***********************
    '
    '   Descripción Breve: 
    '   Fichero que contiene formulario frmPaginaDatos
    '
    '   Versión:    1.0
    '------------------------------------------------------------------------------

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'Declaraciones
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmDatPag"

    '************************************************************
    '***********************************
    'Declaración de variables

    'Objeto Página
    Private _clsPagina As clsGraficoPagina
    Private _shtNumeroGraficosPagina As Short

    '************************************************************
    '***********************************
#End Region

    '------------------------------------------------------------------------------
    '                           frmPaginaDatos.New()
    '                          *****************
    '
    ' Objetivo: constructor del formulario para utilizarlo como clase
    '
    ' Parámetros: clsPagina --> objeto enviado desde la libería de clases
    '           
    ' Devuelve:   
    '------------------------------------------------------------------------------

    Public Sub New(ByRef clsPagina As clsGraficoPagina)

        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada

        InitializeComponent()

        'Añadir cualquier inicialización después de la llamada a InitializeComponent()
        subInvocacionDespuesConstructor(clsPagina)
    End Sub

    ''' <summary>
    ''' The page must be stored before the combo is loaded and the defaults are set, because both
    ''' steps read _clsPagina.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsPagina As clsGraficoPagina)
        _clsPagina = clsPagina 'el objeto es guardado como variable de la clase para poder hacer operaciones 
        'sobre el en las diferentes funciones de la misma

        subCargaValoresCombos()
        subAjustaValoresDefecto()

    End Sub

    '------------------------------------------------------------------------------
    '                           frmPaginaDatos.subCargaValoresCombos()
    '                          ******************************************
    '
    ' Objetivo: carga los valores de los desplegables para presentarlos al usuario
    '
    ' Parámetros: 
    '             
    ' Devuelve:   
    '------------------------------------------------------------------------------

    Private Sub subCargaValoresCombos()
        Dim shtIndice As Int32
        Dim prtImpresora As New Printing.PrinterSettings

        'se limpian los desplegables
        cntGrafico.subClearItem()

        'llenamos el combo con los gráficos de la página
        For shtIndice = 0 To _clsPagina.proGraficosNumero - 1 'el primer elemento del array es 0 (igual que en VB6) 
            ' The item id is the chart's zero-based index as text, and cntGrafico_Click turns it
            ' back into the index; the title is only the shown text.
            cntGrafico.subAddItem(shtIndice.ToString, _clsPagina(CType(shtIndice, Short)).proTitulo)
        Next
    End Sub

    '------------------------------------------------------------------------------
    '                           frmPaginaDatos.subAjustaValoresDefecto()
    '                          ****************************************
    '
    ' Objetivo: asigna valores por defecto a las diferentes propiedades del formulario
    '
    ' Parámetros: 
    '             
    ' Devuelve:   
    '------------------------------------------------------------------------------

    Private Sub subAjustaValoresDefecto()

        'se asignan los valores de las propiedades a los controles de usuario
        Me.cntGrafico.SelectedIndex = 0

        ' The caption shows the page title, for example "Datos Página: Ventas".
        Me.Text = "Datos Página: " & _clsPagina.proTitulo

    End Sub

    ''' <summary>
    ''' The selected id is converted to Int32 and then to Short to index the page, so it must stay
    ''' the numeric index written in subCargaValoresCombos.
    ''' </summary>
    Private Sub cntGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntGrafico.Click
        Dim clsError As New clsError
        Dim objFormulario As frmError

        'se listan los valores del gráfico seleccionado de la página
        _clsPagina(CShort(CInt(Me.cntGrafico.strIdSelecionado))).subListadoValoresGrafico(clsError)

        ' Errors gathered while listing are only shown when there are any; otherwise nothing is
        ' shown.
        If clsError.proHayErrores Then
            'Presentamos la información recogida en el objeto Error y dejamos RESUMEN
            objFormulario = New frmError
            ' The descriptor prefix names the form and handler in the error window, giving
            ' "frmDatPag cntGrafico_Click".
            objFormulario.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO & " cntGrafico_Click", clsError)
        End If

    End Sub
End Class
