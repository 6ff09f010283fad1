Imports System.Windows.Forms
Imports System.Drawing.Printing

''' <summary>
''' Dialog for one page group: picks charts per page (1 to 4) and opens the settings of any chart in
''' the group.
''' </summary>
Public Class frmPaginaGrupoPropiedades

    ''' <summary>
    ''' The group is needed at once because building the combos reads its charts and title.
    ''' </summary>
    Public Sub New(ByRef clsPaginaGrupo As clsGraficoPaginaGrupo, ByVal shtNumeroGraficosPagina As Short)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        subInvocacionDespuesConstructor(clsPaginaGrupo, shtNumeroGraficosPagina)
    End Sub

#Region "Descripción"
    '*******************************************************************************
    '* Descripción
    '* -----------
    '* Componente que proporciona un formulario para cambiar la configuración de un 
    '* grupo gráficos en una página (disposición del grupo en la página y propiedades 
    '* de los gráficos que contiene.
    '*******************************************************************************
#End Region

#Region "Constantes"
    '-------------------------------------------------------------------------------
    '   Constantes
    '-------------------------------------------------------------------------------
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmProPag"
#End Region
#Region "Variables a nivel de formulario"
    '-------------------------------------------------------------------------------
    '   Variables a nivel de formulario
    '-------------------------------------------------------------------------------
    Private _clsPaginaGrupo As clsGraficoPaginaGrupo
    Private _shtNumeroGraficosPagina As Short

#End Region
#Region "Invocación Después del Constructor"
    '-------------------------------------------------------------------------------
    '   Subrutina de inicialización del componente (llamada desde el constructor)
    '-------------------------------------------------------------------------------
    Private Sub subInvocacionDespuesConstructor(ByRef clsPaginaGrupo As clsGraficoPaginaGrupo, _
                                                ByVal shtNumeroGraficosPagina As Short)

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        '- Cargar valores combos
        '- Ajusta valores por defecto 
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        _clsPaginaGrupo = clsPaginaGrupo
        ' Both fields must be set before the combos load, which reads the group.
        _shtNumeroGraficosPagina = shtNumeroGraficosPagina
        subCargaValoresCombos()
        ' Runs after the combos are filled, since setting SelectedIndex needs the items to exist.
        subAjustaValoresDefecto()

    End Sub
#End Region
#Region "Subrutina de Carga Combos"
    '---------------------------------------------
    '   Subrutina de carga combos
    '---------------------------------------------
    Private Sub subCargaValoresCombos()

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        '- Cargar combos del formulario
        ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        Dim objImpresora As New PrinterSettings
        Dim i As Integer

        cboGraficosPagina.Items.Clear()

        For i = 0 To 3
            ' Items are "1" to "4", so the selected index plus one is the number of charts per
            ' page.
            cboGraficosPagina.Items.Add((i + 1).ToString)
        Next

        cboGrafico.Items.Clear()

        For i = 0 To _clsPaginaGrupo.proPaginasNumero - 1
            ' Each entry starts with the chart index as two digits in brackets, as in "[03]
            ' Title". The Pagina button reads characters 1-2 back as the index, so this format and
            ' that parsing must change together.
            cboGrafico.Items.Add("[" & i.ToString("00") & "] " & _clsPaginaGrupo(i).proTitulo)
        Next

    End Sub
#End Region
#Region "Ajusta Valores Defecto"
    '---------------------------------------------
    '   Ajusta valores por defecto
    '---------------------------------------------
    Private Sub subAjustaValoresDefecto()

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        '- Ajustar valores por defecto de los controles
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        cboGraficosPagina.SelectedIndex = _shtNumeroGraficosPagina - 1
        ' Needs at least one chart in the group and a charts-per-page value of 1 to 4; otherwise
        ' setting SelectedIndex throws.
        cboGrafico.SelectedIndex = 0

        ' The group title is appended to the caption set in the designer.
        Me.Text = Me.Text & ": " & _clsPaginaGrupo.proTitulo


    End Sub
#End Region
#Region "Click Botón Página"
    '---------------------------------------------
    '   Click botón página
    '---------------------------------------------
    Private Sub cmdPagina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPagina.Click

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        '- Editar propiedades del gráfico seleccionado
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        _clsPaginaGrupo(CShort(CStr(cboGrafico.SelectedItem).Substring(1, 2))).subPropiedades(New clsError)

    End Sub
#End Region
#Region "Click Botón Aceptar"
    '---------------------------------------------
    '   Click botón aceptar
    '---------------------------------------------
    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
        ' OBJETIVOS:
        '- Asignar propiedades del formulario
        '- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -

        _shtNumeroGraficosPagina = cboGraficosPagina.SelectedIndex + 1

    End Sub
#End Region

#Region "Propiedades"
    '-------------------------------------------------------------------------------
    '   Propiedades
    '-------------------------------------------------------------------------------

    ReadOnly Property proNumeroGraficoPagina() As Short
        Get
            ' Changes only when Aceptar is pressed; after Cancelar this is still the value given
            ' to the constructor.
            Return _shtNumeroGraficosPagina
        End Get
    End Property

#End Region

End Class
