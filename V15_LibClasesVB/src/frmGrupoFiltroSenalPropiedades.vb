' Shows the filters of the signal filter group passed to the constructor and lets the user add
' one, delete the selected one, or open its information. The group is stored in one field that
' every handler reads. Each list entry is a two-digit zero-padded index, a dash and the filter
' text. Delete and properties parse that prefix back into a Short index. After adding or deleting,
' the list is rebuilt from the group and the first entry is reselected.
Option Explicit On

Imports V10_LibreriaControlesVB.clsIdiomaVB
Imports V15_LibClasesC.clsFiltro
Imports V15_LibClasesC.clsFiltro.enuTipos

Public Class frmGrupoFiltroSenalPropiedades

    '*** CONSTANTES DEL FORMULARIO ********************************************************
    '-----------------------------------------------------------------------------
    ' CONSTANTES DEL FORMULARIO
    '-----------------------------------------------------------------------------
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmGruFilSelPro"


    '*** VARIABLES DEL FORMULARIO ********************************************************
    '-----------------------------------------------------------------------------
    'Variables del Formulario
    Private _clsGrupoFiltroSenal As clsGrupoFiltroSenal

    '*** PROCEDIMIENTOS+FUNCIONES DEL FORMULARIO ********************************************************
    '-----------------------------------------------------------------------------
    Public Sub New(ByVal clsGrupoFiltroSenal As clsGrupoFiltroSenal)
        MyBase.new()

        'Llamada requerida por el Diseñador de Windows Forms
        InitializeComponent()

        'Añadir cualquier inicialización después de la llamada a InitializeComponent()
        subInvocacionDespuesConstructor(clsGrupoFiltroSenal)
    End Sub

    '-----------------------------------------------------------------------------
    'PROCEDIMIENTO: subInvocacionDespuesConstructor
    'PROPÓSITO:     Inicializar el formulario
    '-----------------------------------------------------------------------------
    Private Sub subInvocacionDespuesConstructor(ByVal clsGrupoFiltroSenal As clsGrupoFiltroSenal)
        ' The group must be stored before the two calls below, since both read it.
        _clsGrupoFiltroSenal = clsGrupoFiltroSenal

        subColocaValoresCombos()
        subColocaValoresDefecto()
    End Sub


    '******************************************************************************************
    'PROCEDIMIENTO: subColocaValoresCombos
    'PROPÓSITO:     Colocar valores de los controles ComboBox
    '******************************************************************************************
    Private Sub subColocaValoresCombos()
        lsbListadoFiltros.Items.Clear()
        For srtContador As Integer = 0 To _clsGrupoFiltroSenal.proNumeroFiltros - 1
            ' For example, the filter at index 3 is shown as "03-" followed by its text; the
            ' leading two characters are the index the other handlers parse back.
            lsbListadoFiltros.Items.Add(CType(srtContador, Short).ToString("00") _
                                        & "-" & _clsGrupoFiltroSenal.proFiltro(CType(srtContador, Short)).proTextoFiltro())
        Next
    End Sub


    '******************************************************************************************
    'PROCEDIMIENTO: subColocaValoresDefecto
    'PROPÓSITO:     Colocar los valores por defecto en el formulario
    '******************************************************************************************
    Private Sub subColocaValoresDefecto()
        Try
            ' Setting index 0 on an empty list throws, so it is caught and an empty group simply
            ' leaves nothing selected.
            lsbListadoFiltros.SelectedIndex = 0
        Catch
        End Try

    End Sub


    '*** EVENTOS DEL FORMULARIO ********************************************************
    Private Sub cmdAnade_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnade.Click
        _clsGrupoFiltroSenal.subNuevoFiltro()
        ' The list is rebuilt from the group so the added filter appears, and selection then
        ' returns to the first entry.
        subColocaValoresCombos()
        subColocaValoresDefecto()
    End Sub


    Private Sub cmdBorrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBorrar.Click
        Try
            ' With nothing selected, Substring on the empty selection throws and the catch skips
            ' the call; otherwise "03-..." yields index 3.
            _clsGrupoFiltroSenal.subBorraFiltro(CShort(CInt(CStr(lsbListadoFiltros.SelectedItem).Substring(0, 2))))
            subColocaValoresCombos()
            subColocaValoresDefecto()
        Catch
            'When there are no filters
        End Try
    End Sub

    Private Sub cmdPropiedades_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPropiedades.Click
        If lsbListadoFiltros.SelectedItem Is Nothing Then Exit Sub
        ' Uses the group's default indexed member to reach the chosen filter, with the same prefix
        ' parsing as delete.
        _clsGrupoFiltroSenal(CType(CStr(lsbListadoFiltros.SelectedItem).Substring(0, 2), Short)).subInformacionFiltro()
    End Sub
End Class
