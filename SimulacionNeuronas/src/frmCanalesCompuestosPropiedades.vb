' Lets the user assign a channel to each trace of each graph on a chart page: either a channel
' index picked from a combo box or a compound channel text edited in a separate dialog. The
' constructor flag chooses which editor is shown. Assignments live in a string grid indexed by
' graph and trace. The caller reads and writes it through the default indexed property. The
' navigation handlers share one pattern: save the visible editor into the active cell, move the
' active graph or trace, load the new cell into the editor, then refresh the trace buttons.
Option Explicit On 

Imports V15_LibreriaDispositivos.TTF160.modTTF160

Imports V15_LibreriaNeuronas.neuGrafoIntegraFuego2D
Imports V15_LibreriaNeuronas.neuConstantes
Imports V15_LibreriaNeuronas.neuGrafoIntegraFuegoConstantes


Partial Public Class frmCanalesCompuestosPropiedades


#Region "Declaraciones API"

    Private Const CONST_VERSION_COMPONENTE As String = "1.0"

    '=========================================
    'Formulario que se va a asociar al MDI:
    'Hay que actualizar el código de cada formulario:
    '=========================================
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmProCan"

    Const CONST_GRAFICOS_MAXIMOS As Integer = 6
    Const CONST_TRAZOS_MAXIMOS As Integer = 16

    ''' <summary>
    ''' Stays False while the constructor sets up controls so that setting
    ''' cboNumeroGrafos.SelectedIndex there does not run the handler's save and load logic.
    ''' </summary>
    <CLSCompliant(False)> Protected _blnIniciaClase As Boolean

    <CLSCompliant(False)> Protected _clsPagina As V15_LibClasesVB.clsGraficoPagina

    <CLSCompliant(False)> Protected _shtNumeroGraficos As Short
    <CLSCompliant(False)> Protected _shtNumeroTrazosGrafico As Short
    <CLSCompliant(False)> Protected _shtGraficoActivo As Short
    <CLSCompliant(False)> Protected _shtTrazoActivo As Short

    <CLSCompliant(False)> Protected _clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion

    <CLSCompliant(False)> Protected _blnCanalesCompuestosTrazos As Boolean

    ''' <summary>
    ''' Holds one assignment per graph and trace, limited to 6 graphs by 16 traces. In combo mode a
    ''' cell holds the selected index as text, for example "3", and "-1" when nothing is selected.
    ''' </summary>
    <CLSCompliant(False)> Protected _strConfiguracionCanales(CONST_GRAFICOS_MAXIMOS - 1, CONST_TRAZOS_MAXIMOS - 1) As String

#End Region

    Public Sub New(ByRef clsPagina As V15_LibClasesVB.clsGraficoPagina, ByVal blnCanalesCompuestosTrazos As Boolean, ByVal clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)
        MyBase.New()

        'Llamada requerida por el Diseñador de Windows Forms.
        InitializeComponent()

        subInvocacionDespuesConstructor(clsPagina, blnCanalesCompuestosTrazos, clsAdquisicion)
    End Sub

    Private Sub subInvocacionDespuesConstructor(ByRef clsPagina As V15_LibClasesVB.clsGraficoPagina, ByVal blnCanalesCompuestosTrazos As Boolean, ByVal clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)

        Dim wrkTrazo As Integer

        ' Handlers check this flag, so it must be False before any control below is changed and
        ' True only after the active graph and trace are set.
        _blnIniciaClase = False

        _clsPagina = clsPagina
        _blnCanalesCompuestosTrazos = blnCanalesCompuestosTrazos
        _clsAdquisicion = clsAdquisicion

        '----------------------------------------
        'Inicialización de los controles:

        cboNumeroGrafos.Items.Clear()
        ' The combo lists graphs 1-based ("1", "2", ...) while its SelectedIndex is the 0-based
        ' graph number used everywhere else.
        For wrkTrazo = 0 To _clsPagina.proGraficosNumero - 1
            cboNumeroGrafos.Items.Add(wrkTrazo + 1)
        Next

        If blnCanalesCompuestosTrazos = True Then
            cboCanal.Visible = False
            txtCanalCompuesto.Visible = True
            cmdCambioCanalCompuesto.Visible = True

        Else
            cboCanal.Visible = True
            txtCanalCompuesto.Visible = False
            cmdCambioCanalCompuesto.Visible = False

            cboCanal.Items.Clear()
        End If

        '----------------------------------------
        'Número de trazos en los distintos gráficos:

        _shtNumeroGraficos = _clsPagina.proGraficosNumero
        ' Graph 0 is the first active graph, so the trace count starts from it. The page needs at
        ' least one graph.
        _shtNumeroTrazosGrafico = _clsPagina.proGrafico(0).proTrazoNumero

        cboNumeroGrafos.SelectedIndex = 0

        _shtGraficoActivo = 0
        _shtTrazoActivo = 0

        subAjustaBotones()

        _blnIniciaClase = True
    End Sub

    Private Sub subAjustaBotones()

        ' For example, active trace 2 of 4 displays "Trazo: 3/4".
        fraTrazos.Text = "Trazo: " & (_shtTrazoActivo + 1).ToString & "/" & _shtNumeroTrazosGrafico.ToString

        '------------------------------------
        'Estado del botón anterior:
        If _shtTrazoActivo = _shtNumeroTrazosGrafico - 1 Then
            cmdTrazoAnterior.Visible = True
            cmdTrazoSiguiente.Visible = False

        ElseIf _shtTrazoActivo = 0 Then
            cmdTrazoAnterior.Visible = False
            cmdTrazoSiguiente.Visible = True

        Else
            cmdTrazoAnterior.Visible = True
            cmdTrazoSiguiente.Visible = True

        End If

        ' With a single trace the first branch has already shown the previous button, because 0
        ' equals count - 1. This check hides both buttons afterward.
        If _shtNumeroTrazosGrafico = 1 Then
            cmdTrazoAnterior.Visible = False
            cmdTrazoSiguiente.Visible = False

        End If

    End Sub

    Private Sub cboNumeroGrafos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNumeroGrafos.SelectedIndexChanged

        ' Changes raised during construction are ignored because the flag is still False then.
        If _blnIniciaClase = True Then

            ' Only combo mode saves the outgoing cell here. In compound mode the text box is not
            ' written back before switching graphs.
            If _blnCanalesCompuestosTrazos = False Then
                _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = cboCanal.SelectedIndex.ToString
            End If

            _shtGraficoActivo = cboNumeroGrafos.SelectedIndex
            _shtNumeroTrazosGrafico = _clsPagina.proGrafico(_shtGraficoActivo).proTrazoNumero
            ' Switching graphs always starts at that graph's first trace.
            _shtTrazoActivo = 0

            If _blnCanalesCompuestosTrazos = True Then
                txtCanalCompuesto.Text = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
            Else
                ' The stored string is converted implicitly to the combo's integer index.
                cboCanal.SelectedIndex = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
            End If

            subAjustaBotones()

        End If

    End Sub

    Private Sub cmdTrazoAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrazoAnterior.Click

        ' At the first trace nothing is saved or moved. The editor is just reloaded from the
        ' active cell.
        If _shtTrazoActivo <> 0 Then
            If _blnCanalesCompuestosTrazos = True Then
                _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = txtCanalCompuesto.Text
            Else
                _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = cboCanal.SelectedIndex.ToString
            End If

            _shtTrazoActivo = _shtTrazoActivo - 1

        End If

        If _blnCanalesCompuestosTrazos = True Then
            txtCanalCompuesto.Text = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
        Else
            cboCanal.SelectedIndex = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
        End If

        subAjustaBotones()

    End Sub

    Private Sub cmdTrazoSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrazoSiguiente.Click

        ' The guard compares against the trace count, not count - 1. The button's visibility from
        ' subAjustaBotones is what keeps the user from stepping past the last trace.
        If _shtTrazoActivo < _shtNumeroTrazosGrafico Then
            If _blnCanalesCompuestosTrazos = True Then
                _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = txtCanalCompuesto.Text
            Else
                _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = cboCanal.SelectedIndex.ToString
            End If

            _shtTrazoActivo = _shtTrazoActivo + 1

        End If

        If _blnCanalesCompuestosTrazos = True Then
            txtCanalCompuesto.Text = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
        Else
            cboCanal.SelectedIndex = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
        End If

        subAjustaBotones()

    End Sub

    Private Sub cmdCambioCanalCompuesto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCambioCanalCompuesto.Click

        Dim frmCanalCompuesto As New frmCanalesCompuestosEditorCanal(_clsAdquisicion)
        ' The editor dialog is seeded with the active cell. The cell and text box change only when
        ' the dialog returns OK, and the dialog is disposed in either case.
        frmCanalCompuesto.proValorCompuestoCanal = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)

        If frmCanalCompuesto.ShowDialog() = Windows.Forms.DialogResult.OK Then

            _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = frmCanalCompuesto.proValorCompuestoCanal
            txtCanalCompuesto.Text = frmCanalCompuesto.proValorCompuestoCanal

        End If

        frmCanalCompuesto.Dispose()

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Saves the editor into the active cell before closing, because navigation saves only on
        ' leaving a trace.
        If _blnCanalesCompuestosTrazos = True Then
            _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = txtCanalCompuesto.Text
        Else
            _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo) = cboCanal.SelectedIndex.ToString
        End If

        Me.Close()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Public Property proTituloCanales() As String
        Get
            Return fraCanal.Text
        End Get
        Set(ByVal value As String)
            fraCanal.Text = value
        End Set
    End Property


    ''' <summary>
    ''' Out-of-range indices do not raise: Get returns an empty string and Set discards the value.
    ''' After any Set the visible editor reloads from the active cell, so writing a cell other than
    ''' the active one leaves the display unchanged.
    ''' </summary>
    Default Public Property proValorCanalCompuesto(ByVal intGrafico As Integer, ByVal intTrazo As Integer) As String
        Get
            Try
                Return _strConfiguracionCanales(intGrafico, intTrazo)
            Catch
                Return ""
            End Try

        End Get
        Set(ByVal value As String)
            Try
                _strConfiguracionCanales(intGrafico, intTrazo) = value
            Catch
            End Try

            If _blnCanalesCompuestosTrazos = True Then
                txtCanalCompuesto.Text = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
            Else
                cboCanal.SelectedIndex = _strConfiguracionCanales(_shtGraficoActivo, _shtTrazoActivo)
            End If
        End Set
    End Property

    Public ReadOnly Property proNumeroMaximoTrazos() As Integer
        Get
            Dim wrkTrazo As Integer
            ' Returns the largest trace count across the page's graphs. For counts 3, 5 and 2 it
            ' returns 5. With no graphs the loop does not run and Integer.MinValue is returned.
            Dim MaximoTrazos As Integer = Integer.MinValue
            For wrkTrazo = 0 To _clsPagina.proGraficosNumero - 1
                If MaximoTrazos < _clsPagina.proGrafico(wrkTrazo).proTrazoNumero Then
                    MaximoTrazos = _clsPagina.proGrafico(wrkTrazo).proTrazoNumero
                End If
            Next

            Return MaximoTrazos

        End Get
    End Property

End Class
