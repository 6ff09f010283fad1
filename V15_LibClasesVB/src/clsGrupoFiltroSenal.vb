' Holds an ordered chain of clsFiltroSenal objects and runs each input value through them in turn,
' so the output of one filter becomes the input of the next. The group keeps shared settings
' (motor mode, time scale, maximum samples and help directory) that it passes to each filter when
' the filter is created. Changing one of those settings through a property also pushes it to every
' existing filter. Filters are added either directly by type or through a selection dialog,
' removed by index with later filters shifting down, and reset together with subInicia. Every loop
' is bounded by the filter count, not by the array length.
Imports System.Drawing

Public Class clsGrupoFiltroSenal

#Region "Descripción"
    '*******************************************************************************
    '* Descripción
    '* -----------
    '* Componente que proporciona la funcionalidad para crear un array de filtros 
    '* de señal digitales.
    '*******************************************************************************
#End Region

#Region "Constantes"

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "clsGruFilSen"

    ''' <summary>
    ''' Kept only to be handed to each filter created by subNuevoFiltro.
    ''' </summary>
    Private _strDirectorioAyuda As String

    ''' <summary>
    ''' These three settings are the values each new filter is built with, and the matching property
    ''' setters copy them to all current filters.
    ''' </summary>
    Private _enuMotorModo As clsFiltroSenal.enuModo
    Private _enuEscalaTemporal As enuEscalaTemporal
    Private _shtMuestrasMaximas As Int16

#End Region
#Region "Variables a nivel de formulario"
    ''' <summary>
    ''' Number of filters in use. The array's upper bound is kept equal to this count, so the array
    ''' has one slot more than the filters it holds.
    ''' </summary>
    Private _shtNumeroFiltros As Short
    Private _clsFiltrosSenal() As clsFiltroSenal

#End Region
#Region "Constructor"
    '-------------------------------------------------------------------------------
    '   Constructor
    '-------------------------------------------------------------------------------
    Public Sub New(ByVal enuMotorModo As clsFiltroSenal.enuModo, _
                   ByVal enuEscalaTemporal As enuEscalaTemporal, _
                   ByVal shtMuestrasMaximas As Int16, _
                   ByVal strDirectorioAyuda As String)

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        ' - Inicializa el componente
        ' - Salvar la ruta dado que se necesita para volver a llamarla
        '   en la propiedad Ayuda
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        _strDirectorioAyuda = strDirectorioAyuda

        _enuMotorModo = enuMotorModo
        _enuEscalaTemporal = enuEscalaTemporal
        _shtMuestrasMaximas = shtMuestrasMaximas

        ' Starts at zero while the array is still Nothing. Loops running from 0 To count - 1 then
        ' do nothing, so subInicia and dblNuevoValor can be called before any filter is added.
        _shtNumeroFiltros = 0

    End Sub

#End Region

#Region "Métodos Públicos"
#Region "Método público Inicia"
    Public Sub subInicia()

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        ' - Inicia estado filtros
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        Dim Indice As Short

        ' Resets the filters in the order they were added.
        For Indice = 0 To _shtNumeroFiltros - 1
            _clsFiltrosSenal(Indice).subInicia()
        Next

    End Sub
#End Region
#Region "Método público Nuevo Filtro"
    '---------------------------------------------
    '   Despacho del método sNuevo con selección filtro
    '---------------------------------------------
    Public Sub subNuevoFiltro(ByVal enuFiltro As clsFiltroSenal.enuFiltros)

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        ' Añade un filtro
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        _shtNumeroFiltros += 1

        ' ReDim Preserve keeps the existing filters. For example, going from one filter to two
        ' sets the count to 2 and the upper bound to 2, and the new filter is stored at index 1.
        ReDim Preserve _clsFiltrosSenal(_shtNumeroFiltros)

        _clsFiltrosSenal(_shtNumeroFiltros - 1) = New clsFiltroSenal(enuFiltro, _
                                                _enuMotorModo, _
                                                _enuEscalaTemporal, _
                                                _strDirectorioAyuda, _
                                                _shtMuestrasMaximas)

    End Sub
    '---------------------------------------------
    '   Método público Nuevo Filtro
    '---------------------------------------------
    Public Sub subNuevoFiltro()

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        '- Mostrar formulario de selección del tipo de filtro y crear una nueva filtro 
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        Dim objFormularioNuevoFiltroSenal As New frmGrupoFiltroSenalNuevo()

        ' The count and array change only when the user confirms. Cancelling leaves the group as
        ' it was. The filter type is read from the form's proFiltro.
        If objFormularioNuevoFiltroSenal.ShowDialog = Windows.Forms.DialogResult.OK Then
            _shtNumeroFiltros += 1

            ReDim Preserve _clsFiltrosSenal(_shtNumeroFiltros)

            _clsFiltrosSenal(_shtNumeroFiltros - 1) = New clsFiltroSenal(objFormularioNuevoFiltroSenal.proFiltro, _
                                                                         _enuMotorModo, _
                                                                         _enuEscalaTemporal, _
                                                                         _strDirectorioAyuda, _
                                                                         _shtMuestrasMaximas)

        End If

    End Sub
#End Region
#Region "Método público Borra Filtro"
    '---------------------------------------------
    '   Método público Borra Filtro
    '---------------------------------------------
    Public Sub subBorraFiltro(ByVal shtNumeroFiltro As Short)

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS;
        ' Borrar un filtro
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        Dim Indice As Short

        ' With no filters there is nothing to remove, so the count cannot drop below zero.
        If _shtNumeroFiltros <= 0 Then Return

        ' Shifts every later filter one place down, overwriting the removed one. With A, B and C
        ' at indexes 0 to 2, removing index 1 copies C into 1, leaving A and C with a count of 2.
        For Indice = shtNumeroFiltro To _shtNumeroFiltros - 2
            _clsFiltrosSenal(Indice) = _clsFiltrosSenal(Indice + 1)
        Next

        _shtNumeroFiltros -= 1

        ' Shrinks the upper bound to the new count while keeping the surviving filters.
        ReDim Preserve _clsFiltrosSenal(_shtNumeroFiltros)

    End Sub
#End Region
#Region "Método Nuevo Valor"
    '---------------------------------------------
    '   Método Nuevo Valor
    '---------------------------------------------
    Public Function dblNuevoValor(ByVal dblValor As Double) As Double

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS;
        ' Devuelve nuevo valor después de pasar el valor por los filtros
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        Dim dblResultado As Double
        Dim Indice As Short

        dblResultado = dblValor

        ' Feeds each filter's result into the next, so the order of addition is the order of
        ' application. With no filters the input value is returned unchanged.
        For Indice = 0 To _shtNumeroFiltros - 1
            dblResultado = _clsFiltrosSenal(Indice).dblNuevoValor(dblResultado)
        Next

        Return dblResultado

    End Function

#End Region
#Region "Método público propiedades"
    '-------------------------------------------------------------------------------
    '   Despacho del método sPropiedades
    '-------------------------------------------------------------------------------
    Public Function enuPropiedades() As DialogResult

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        ' * Despacha el evento al nuevo formularios grupo filtros
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        Dim objFormularioMensaje As frmMensaje
        Dim objFormularioGrupoFiltro As frmGrupoFiltroSenalPropiedades

        '- Caja de diálogo con el mensaje de aviso en gráficos de 
        '  propiedades estática.
        objFormularioMensaje = New frmMensaje("Atención", _
                                              "Los cambios realizados serán permanetes", _
                                              frmMensaje.enuTiposMensajes.gAceptar)
        ' The modal warning is shown before the properties form, whatever the user answers.
        objFormularioMensaje.ShowDialog()

        ' The form receives this group itself, so edits made there act directly on these filters.
        objFormularioGrupoFiltro = New frmGrupoFiltroSenalPropiedades(Me)
        objFormularioGrupoFiltro.ShowDialog()

        ' Returns OK whatever the two dialogs returned.
        enuPropiedades = Windows.Forms.DialogResult.OK

    End Function

#End Region
#End Region

#Region "Métodos Propiedades"

    ''' <summary>
    ''' Default property, so group(i) reaches filter i. Indexes 0 to proNumeroFiltros - 1 hold
    ''' filters.
    ''' </summary>
    Default Public Property proFiltro(ByVal shtNumeroFiltro As Short) As clsFiltroSenal
        Get
            proFiltro = _clsFiltrosSenal(shtNumeroFiltro)
        End Get
        Set(ByVal Value As clsFiltroSenal)
            _clsFiltrosSenal(shtNumeroFiltro) = Value
        End Set
    End Property

    ReadOnly Property proNumeroFiltros() As Short
        Get
            Return _shtNumeroFiltros
        End Get
    End Property

    Property proMotorModo() As clsFiltroSenal.enuModo
        Get
            Return _enuMotorModo
        End Get

        Set(ByVal Value As clsFiltroSenal.enuModo)
            Dim Indice As Short

            ' Pushes the new mode to each current filter before storing it in the field. Filters
            ' added later then get the same mode through the constructor call in subNuevoFiltro.
            For Indice = 0 To _shtNumeroFiltros - 1
                _clsFiltrosSenal(Indice).proMotorModo = Value
            Next

            _enuMotorModo = Value
        End Set
    End Property
    Property proEscalaTemporal() As enuEscalaTemporal
        Get
            Return _enuEscalaTemporal
        End Get

        Set(ByVal Value As enuEscalaTemporal)
            Dim Indice As Short

            ' Applies the new time scale to each existing filter first, then keeps it for filters
            ' created afterwards.
            For Indice = 0 To _shtNumeroFiltros - 1
                _clsFiltrosSenal(Indice).proEscalaTemporal = Value
            Next

            _enuEscalaTemporal = Value
        End Set
    End Property
    Property proMuestrasMaximas() As Short
        Get
            Return _shtMuestrasMaximas
        End Get

        Set(ByVal Value As Short)
            Dim Indice As Short

            ' Applies the new sample limit to each existing filter first, then keeps it for
            ' filters created afterwards.
            For Indice = 0 To _shtNumeroFiltros - 1
                _clsFiltrosSenal(Indice).proMuestrasMaximas = Value
            Next

            _shtMuestrasMaximas = Value
        End Set
    End Property

#End Region
End Class
