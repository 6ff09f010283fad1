Imports V10_LibreriaControlesVB.clsIdiomaVB
Imports V15_LibClasesC.clsFiltro.enuTipos


''' <summary>
''' Dialog that picks the type of a new filter and returns it through proFiltro.
''' </summary>
Public Class frmGrupoFiltroSenalNuevo


    '*** CONSTANTES DEL FORMULARIO ********************************************************
    '-----------------------------------------------------------------------------
    ' CONSTANTES DEL FORMULARIO
    '-----------------------------------------------------------------------------
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmGruFilSenNue"


    '*** VARIABLES DEL FORMULARIO ********************************************************
    '-----------------------------------------------------------------------------
    'Variables del formulario
    Private _enuFiltro As clsFiltroSenal.enuFiltros

    '*** PROCEDIMIENTOS DEL FORMULARIO ********************************************************
    '-----------------------------------------------------------------------------
    Public Sub New()
        MyBase.New()

        'Llamada necesaria por el Diseñador de Windows Forms.
        InitializeComponent()

        'Añadir cualquier inicialización después de la llamada a InitializeComponent().
        subInvocacionDespuesConstructor()
    End Sub


    '*** PROCEDIMIENTOS+FUNCIONES DEL FORMULARIO ********************************************************
    Private Sub subInvocacionDespuesConstructor()

        'Initialize default in case of erro in functions below
        _enuFiltro = clsFiltroSenal.enuFiltros.gRechazoBanda50Hz

        ' The combo must be filled before the default can be selected in it.
        subColocaValoresCombos()
        subColocaValoresDefecto()
    End Sub


    '******************************************************************************************
    Private Sub subColocaValoresCombos()
        cboFiltro.Items.Clear()
        cboFiltro.Items.Add("[00] Rechazo banda de 50Hz")
        cboFiltro.Items.Add("[01] Paso banda de 0.05Hz a 100Hz")

    End Sub

    '******************************************************************************************
    Private Sub subColocaValoresDefecto()
        For srtIndiceCombo As Integer = 0 To cboFiltro.Items.Count - 1
            cboFiltro.SelectedIndex = srtIndiceCombo
            ' The two characters after "[" are read as the filter number, so item texts must keep
            ' the "[NN]" prefix equal to the enum value; "[01] Paso banda..." gives 1. If no item
            ' matches, the last item stays selected.
            If CInt(cboFiltro.Text.Substring(1, 2)) = _enuFiltro Then Exit For
        Next
    End Sub

    '*** EVENTOS DEL FORMULARIO ********************************************************
    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAceptar.Click
        ' Runs only on Aceptar, so cancelling leaves proFiltro at the default.
        _enuFiltro = CType(CInt(cboFiltro.Text.Substring(1, 2)), clsFiltroSenal.enuFiltros)
    End Sub

    '*** PROPIEDADES PÚBLICAS DEL CONTROL ********************************************************
    Public ReadOnly Property proFiltro() As clsFiltroSenal.enuFiltros
        Get
            proFiltro = _enuFiltro
        End Get
    End Property
End Class
