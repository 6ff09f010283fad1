''' <summary>
''' Dialog to choose how many charts (1 to 4) the page shows and to open the properties of one
''' chart; the caller reads proNumeroGraficoPagina after it closes.
''' </summary>
Public Class frmPropiedadesPagina

#Region " Declaraciones "
    '------------------------------------------------------------------------------
    '                           frmPropiedadesPagina
    '                          ***********************
    '
    '   Descripción Breve: 
    '   Fichero que contiene formulario frmPropiedadesPagina
    '
    '   Versión:    1.0
    '------------------------------------------------------------------------------

    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'Declaraciones
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmProPag"

    '************************************************************
    '***********************************
    'Declaración de variables

    Private _clsPagina As clsGraficoPagina
    ''' <summary>
    ''' Holds the count received in the constructor until Aceptar replaces it with the chosen one.
    ''' </summary>
    Private _shtNumeroGraficosPagina As Short

    '************************************************************
    '***********************************
#End Region

    '------------------------------------------------------------------------------
    '                           frmPropiedadesPagina.New()
    '                          *****************
    '
    ' Objetivo: constructor del formulario para utilizarlo como clase
    '
    ' Parámetros: clsPagina --> objeto enviado desde la libería de clases
    '             shtNumeroGraficosPagina --> número de gráficos de la página
    '           
    ' Devuelve:   
    '------------------------------------------------------------------------------

    Public Sub New(ByRef clsPagina As clsGraficoPagina, ByVal shtNumeroGraficosPagina As Int16)

        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada

        InitializeComponent()

        'Añadir cualquier inicialización después de la llamada a InitializeComponent()
        subInvocacionDespuesConstructor(clsPagina, shtNumeroGraficosPagina)
    End Sub

    ''' <summary>
    ''' The page and count must be stored before the combos are loaded and the defaults are set,
    ''' since both steps read them.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByRef clsPagina As clsGraficoPagina, ByVal shtNumeroGraficosPagina As Int16)
        _clsPagina = clsPagina 'el objeto es guardado como variable de la clase para poder hacer operaciones 
        _shtNumeroGraficosPagina = shtNumeroGraficosPagina  'en las diferentes funciones de la misma

        subCargaValoresCombos()
        ' The count must be between 1 and 4 and the page must have at least one chart, or setting
        ' SelectedIndex throws ArgumentOutOfRangeException.
        subAjustaValoresDefecto()

    End Sub

    '------------------------------------------------------------------------------
    '                           frmPropiedadesPagina.subCargaValoresCombos()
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
        cboGraficosPagina.Items.Clear()

        'llenamos el combo de gráficos de página, que es fijo (de 1 a 4 por ahora)
        For shtIndice = 0 To 3 'el primer elemento del array es 0 (igual que en VB6)
            ' The item at index i stands for i+1 charts, so the count and SelectedIndex always
            ' differ by one.
            cboGraficosPagina.Items.Add(CType(shtIndice + 1, String)) 'Añadimos los números de los gráficos: 1 2 3 4 
        Next

        'llenamos el combo con los gráficos de la página
        cboGrafico.Items.Clear()
        For shtIndice = 0 To _clsPagina.proGraficosNumero - 1 'el primer elemento del array es 0 (igual que en VB6)
            ' The index is padded to two digits, for example "[07] Ventas", so that
            ' cmdGrafico_Click can read it back from characters 1 and 2; only indices 0 to 99 read
            ' back whole.
            cboGrafico.Items.Add("[" & shtIndice.ToString("00") & "] " & _clsPagina(CType(shtIndice, Short)).proTitulo)
        Next

    End Sub

    '------------------------------------------------------------------------------
    '                           frmPropiedadesPagina.subAjustaValoresDefecto()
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
        Me.cboGraficosPagina.SelectedIndex = _shtNumeroGraficosPagina - 1
        Me.cboGrafico.SelectedIndex = 0

        ' Appends the page title to the designer caption, for example "Propiedades Página:
        ' Ventas".
        Me.Text = Me.Text & ": " & _clsPagina.proTitulo

    End Sub

    '------------------------------------------------------------------------------
    '                             frmPropiedadesPagina.cmdGrafico_Click()
    '                          ***************************************
    '
    ' Descripción:       Acciones a realizar si se pulsa el botón Gráfico del formulario.
    '
    '------------------------------------------------------------------------------

    Private Sub cmdGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrafico.Click
        Dim clsGráfico As clsGrafico
        Dim clsError As clsError = Nothing
        ' "[07] Ventas" yields "07", which becomes chart index 7.
        clsGráfico = Me._clsPagina(CType(CStr(cboGrafico.SelectedItem).Substring(1, 2), Short))
        clsGráfico.subPropiedades(clsError) 'Enviamos el error cuando el método lo acepte 
    End Sub

    '------------------------------------------------------------------------------
    '                             frmPropiedadesPagina.cmdAceptar_Click()
    '                          ***************************************
    '
    ' Descripción:       Acciones a realizar si se pulsa el botón aceptar del formulario.
    '
    '------------------------------------------------------------------------------
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Index 2 becomes 3 charts; Cancelar does not pass through here, so the constructor's
        ' count is kept.
        _shtNumeroGraficosPagina = CType(Me.cboGraficosPagina.SelectedIndex + 1, Int16)
    End Sub

    ''' <summary>
    ''' Returns the chosen count after Aceptar, otherwise the count passed to the constructor.
    ''' </summary>
    Public ReadOnly Property proNumeroGraficoPagina() As Short
        Get
            Return _shtNumeroGraficosPagina
        End Get
    End Property

End Class
