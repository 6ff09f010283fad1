' Plots live acquisition samples on one or more dynamic charts, either as analog traces computed
' from combined channel expressions or as digital traces drawn from single bits. Setup builds the
' chart page from the shared acquisition object. The new-graph wizard, the channel dialog or a
' file load fills _strCanalesCompuestos with one expression text per chart and trace.
' subAdquisicionAjustaEstado parses those texts into _udtOperacionesGraficoTrazos when acquisition
' enters standby or demand-prepared state, and the base class then passes each sample to
' subVisualizaMuestra, which evaluates the parsed steps or tests bits and draws one value per
' trace. The texts are saved to a .GPD settings file beside the page's .pagina file, and the
' window's toolbar lives in the MDI parent and is shown only while this window is active.
Option Explicit On

Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibreriaDispositivos.clsAdquisicion
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

Public Class frmHijoAdquisicionGraficos
    Inherits frmHijoAdquisicion

    ''' <summary>
    ''' Decides how trace texts are read in subVisualizaMuestra: gAnalogico evaluates channel
    ''' expressions and gDigital reads each text as a bit number. Its numeric value is what
    ''' subGuardaCambios writes as Tipo Gráfico and what subLeeDatosGrafico converts back.
    ''' </summary>
    Public Enum enuTipoAdquisicionGrafico
        gAnalogico = 0
        gDigital = 1
    End Enum
    ''' <summary>
    ''' Operation applied by one step of a parsed expression. gNana loads a channel instead of
    ''' combining with the running value. Because it is 0, it is also the value of every slot that a
    ''' ReDim leaves unfilled, which is how evaluation finds the end of an expression shorter than
    ''' the table's depth.
    ''' </summary>
    Public Enum enuCanalesCompuestosOperaciones
        gNana = 0
        gSuma = 1
        gResta = 2
        gDivide = 3
        gMultica = 4
    End Enum
    ''' <summary>
    ''' One parsed step: the operation and the channel it uses, which is an index into
    ''' udtDatoBuffer.sngValores.
    ''' </summary>
    Public Structure udtOperacion
        Dim enuOperacion As enuCanalesCompuestosOperaciones
        Dim shtCanal As Short
    End Structure
    ''' <summary>
    ''' Extension of the settings file built from proUbicacionFichero and proNombreFichero; the
    ''' chart page itself is kept in a sibling file with the same name and the .pagina extension.
    ''' </summary>
    Public Const CONST_EXTENSION As String = ".GPD"
    ''' <summary>
    ''' Written as the Versión key on every save and compared as exact text on load;
    ''' subLeeDatosGrafico rejects a file holding any other text before reading its type or channel
    ''' texts.
    ''' </summary>
    Private Const CONST_VERSION_FICHERO_DATOS As String = "Gráficos Dinámicos 3.0"
    Private Const CONST_FILTRO_NUEVO As String = "Archivo Gráficos Dinámicos (*.gpd)|*.gpd"
    ''' <summary>
    ''' Only sets the starting trace dimension of _strCanalesCompuestos; every later ReDim takes its
    ''' sizes from the page, the wizard or the dialog instead.
    ''' </summary>
    Private Const CONST_TRAZOS_MAXIMOS As Integer = 10
    ''' <summary>
    ''' Digital traces each get a band one unit high: trace j is drawn at j + 0.05 when its bit is
    ''' clear and at j + 0.95 when set, so traces never overlap. Example: trace 2 with its bit set
    ''' is drawn at 2.95, with it clear at 2.05.
    ''' </summary>
    Private Const CONST_VALOR_0 As Double = 0.05R
    Private Const CONST_VALOR_1 As Double = 0.95R

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHijGraDin"

    Protected Const CONST_POS_TITULO As Integer = 1
    Protected Const CONST_POS_TIPOGRAFICO As Integer = 2
    Protected Const CONST_POS_NUMEROFILAS As Integer = 3
    Protected Const CONST_POS_NUMEROEJES As Integer = 4
    Protected Const CONST_POS_TITULOEJE As Integer = 5
    Protected Const CONST_POS_TIPOEJE As Integer = 6
    Protected Const CONST_POS_TRAZOEJEYESTILO As Integer = 7
    Protected Const CONST_POS_TRAZOEJEYColor As Integer = 8
    Protected Const CONST_POS_TRAZOEJEYMarcador As Integer = 9
    Protected Const CONST_POS_TRAZOEJEYTamanoMarcador As Integer = 10
    Protected Const CONST_POS_TRAZOEJEYEstiloMarcador As Integer = 11
    Protected Const CONST_POS_COLUMNADATOSCARGA As Integer = 12
    Protected Const CONST_POS_INICIO_VOLCADO_DATOS As Integer = 13

    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-No posible abrir el fichero"
    Protected Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-No es posible imprimir"
    Protected Const CONST_ERR_3 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al actualizar el gráfico"
    Protected Const CONST_ERR_4 As String = CONST_DESCRIPTOR_FORMULARIO & "-El fichero de datos"

    ''' <summary>
    ''' Shared acquisition object giving the mode, the current device, the time-scale text and the
    ''' icon set; it is stored once during setup and read for the rest of the window's life.
    ''' </summary>
    Private _clsAdquisicion As clsAdquisicion
    Private _enuGraficoTipo As enuTipoAdquisicionGrafico
    Private _udtColocacionPantalla As enuDistribucionGraficos
    ''' <summary>
    ''' True while a resize repaints the page; subVisualizaMuestra checks it and skips drawing
    ''' samples while it is set, so samples are not drawn into a page being repainted.
    ''' </summary>
    Private _blnActualizandoPagina As Boolean = False
    ''' <summary>
    ''' Expression text per chart (first index) and trace (second index). It starts as 2 charts by
    ''' 10 traces and is replaced, with its contents cleared, by ReDim each time the wizard, the
    ''' channel dialog or a file load supplies new texts.
    ''' </summary>
    Private _strCanalesCompuestos(,) As String = New String(1, CONST_TRAZOS_MAXIMOS - 1) {}

    ''' <summary>
    ''' Parsed form of _strCanalesCompuestos, indexed by chart, trace and step. It starts empty and
    ''' is filled only by subCanalesCompuestosProcesa, so analog samples can be evaluated only after
    ''' an acquisition state change has run that parse.
    ''' </summary>
    Private _udtOperacionesGraficoTrazos(,,) As udtOperacion = New udtOperacion(-1, -1, -1) {}
    ''' <summary>
    ''' Largest step count over all traces; it is the table's third dimension and the step limit
    ''' used when a trace is evaluated.
    ''' </summary>
    Private _intNumeroOperaciones As Integer

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds the designer controls and then configures menus, toolbar and charts. Errors raised
    ''' while the chart page is built are added to the caller's clsError instead of being shown
    ''' here.
    ''' </summary>
    Public Sub New(ByVal strNombreFichero As String,
                   ByVal strUbicacionFichero As String,
                   ByRef clsError As clsError,
                   ByRef clsAdquisicion As clsAdquisicion,
                   ByVal udtTipoGrafico As enuTipoAdquisicionGrafico,
                   Optional ByVal intNumeroGraficos As Integer = 1,
                   Optional ByVal udtPosicion As enuDistribucionGraficos = enuDistribucionGraficos.gAnchura)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        subInvocacionDespuesConstructor(strNombreFichero, strUbicacionFichero, udtTipoGrafico, intNumeroGraficos, udtPosicion, clsAdquisicion, clsError)


    End Sub

#End Region

#Region " Eventos del Formulario "

#Region " Controles Principales "

    ''' <summary>
    ''' Dispatches by the clicked item's position in tsBarraHerramientas.Items, so reordering the
    ''' toolbar changes which action each button runs. Positions 2 and 7, and any past 8, have no
    ''' action.
    ''' </summary>
    Private Sub tlbBarraHerramientas_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsBarraHerramientas.ItemClicked
        Select Case tsBarraHerramientas.Items.IndexOf(e.ClickedItem)
            Case 0
                subImprimir()
            Case 1
                subVistaPreliminar()
            Case 3
                subPropiedades()
            Case 4
                subCanalesCompuestosPropiedades()
            Case 5
                subCursores()
            Case 6
                subZoom()
            Case 8
                subRefresco()
        End Select
    End Sub

#End Region

#Region " Controles de Menú "

#Region " Archivo  "

    Private Sub mnuArcCerrar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes both the page and the .GPD settings under the current name and location.
    ''' </summary>
    Private Sub mnuArcGuardar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcGuardar.Click
        Call subGuardaCambios()
    End Sub

    ''' <summary>
    ''' The page's own Save As runs first and subGuardaCambios then writes the page and settings
    ''' from proUbicacionFichero and proNombreFichero. Errors from the Save As step are shown only
    ''' after both have run; subGuardaCambios shows its own errors separately.
    ''' </summary>
    Private Sub mnuArcGuardarComo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcGuardarComo.Click
        Dim clsError As New clsError
        Call proGraficoPagina.subGuardaComo(clsError)
        Call subGuardaCambios()
        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mmnuArcGuardarComo_Click:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Errors are gathered in a fresh clsError and shown in frmError afterwards, the same pattern
    ''' most handlers in this window follow.
    ''' </summary>
    Private Sub mnuArcGuardarImagenComo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcGuardarImagenComo.Click
        Dim clsError As New clsError
        Call proGraficoPagina.subImagenGrabaComo(clsError)

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuArcGuardarImagenComo_Click:", clsError)
        End If
    End Sub

    Private Sub mnuArcPresentacionPreliminar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcPresentacionPreliminar.Click
        Call subVistaPreliminar()
    End Sub

    Private Sub mnuArcPropiedadesImpresion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcPropiedadesImpresion.Click
        Dim clsError As New clsError

        ' A page with a single chart uses that chart's own print settings, and any other count
        ' uses the page-level ones covering all charts. Print, preview, properties and the data
        ' listing make the same choice.
        If proGraficoPagina.proGraficosNumero = 1 Then
            Call proGraficoPagina.proGrafico(0).subImprimePropiedades(clsError)
        Else
            Call proGraficoPagina.subImprimePropiedades(clsError)
        End If

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuArcPropiedadesImpresion_Click:", clsError)
        End If
    End Sub

    Private Sub mnuArcImprimir1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcImprimir1.Click
        Dim clsError As New clsError

        If proGraficoPagina.proGraficosNumero = 1 Then
            Call proGraficoPagina.proGrafico(0).subImprimeComo(clsError)
        Else
            Call proGraficoPagina.subImprimeComo(clsError)
        End If

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuArcImprimir1_Click:", clsError)
        End If
    End Sub

    Private Sub mnuArcImprimir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuArcImprimir.Click
        Call subImprimir()
    End Sub

#End Region

#Region " Edición "

    Private Sub mnuEdiCopiarImagen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdiCopiarImagen.Click
        Dim clsError As New clsError
        Call proGraficoPagina.subImagenCopiaPortaPapeles(clsError)
        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuEdiCopiarImagen_Click:", clsError)
        End If
    End Sub

    Private Sub mnuEdiPropiedades_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdiPropiedades.Click
        Dim clsError As New clsError

        If proGraficoPagina.proGraficosNumero = 1 Then
            Call proGraficoPagina.proGrafico(0).subPropiedades(clsError)
        Else
            Call proGraficoPagina.subPropiedades(clsError)
        End If

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuEdiPropiedades_Click:", clsError)
        End If
    End Sub

    Private Sub mnuEdiPropiedadesCanales_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdiPropiedadesCanales.Click
        Call subCanalesCompuestosPropiedades()
    End Sub

    ''' <summary>
    ''' For a single chart the listing reports into clsError; the page-level listing takes no error
    ''' object, so only a single-chart listing can bring an error to frmError here.
    ''' </summary>
    Private Sub mnuEdiListadoDatos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEdiListadoDatos.Click
        Dim clsError As New clsError

        If proGraficoPagina.proGraficosNumero = 1 Then
            Call proGraficoPagina.proGrafico(0).subListadoValoresGrafico(clsError)
        Else
            Call proGraficoPagina.subListadoValoresGrafico()
        End If

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuEdiListadoDatos_Click:", clsError)
        End If
    End Sub

#End Region

#Region " Herramientas "

    Private Sub mnuHerRefresco_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHerRefresco.Click
        Call subRefresco()
    End Sub

#End Region

#Region " Ventana "

    Private Sub mnuVenContenidoHorizontal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVenContenidoHorizontal.Click
        Dim clsERROR As New clsError

        ' A new distribution takes effect only when subPintadoActualiza repaints the page, so both
        ' steps are needed; the other two layout handlers follow the same order.
        proGraficoPagina.proGraficosDistribucion = clsGraficoPagina.enuDistribucionGraficos.gAnchura

        Call proGraficoPagina.subPintadoActualiza(clsERROR)

        If clsERROR.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuVenContenidoHorizontal_Click:", clsERROR)
        End If
    End Sub

    Private Sub mnuVenContenidoMixto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVenContenidoMixto.Click
        Dim clsError As New clsError

        proGraficoPagina.proGraficosDistribucion = clsGraficoPagina.enuDistribucionGraficos.gMixta

        Call proGraficoPagina.subPintadoActualiza(clsError)

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuVenContenidoMixto_Click:", clsError)
        End If
    End Sub

    Private Sub mnuVenContenidoVertical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVenContenidoVertical.Click
        Dim clsError As New clsError

        proGraficoPagina.proGraficosDistribucion = clsGraficoPagina.enuDistribucionGraficos.gLongitud

        Call proGraficoPagina.subPintadoActualiza(clsError)

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  mnuVenContenidoVertical_Click:", clsError)
        End If
    End Sub

#End Region

#End Region

#Region " Controles redefinibles "

    ''' <summary>
    ''' Repaints the page after every size change except while minimized. _blnActualizandoPagina is
    ''' raised around the repaint so subVisualizaMuestra drops samples that arrive during it.
    ''' </summary>
    Private Sub frmHijoGraficosDatos_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        Dim clsError As New clsError

        _blnActualizandoPagina = True

        If Not IsNothing(proGraficoPagina) Then
            If Me.WindowState = FormWindowState.Minimized Then Exit Sub
            proGraficoPagina.subPintadoActualiza(clsError)
        End If

        _blnActualizandoPagina = False

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  frmHijoGraficosDatos_SizeChanged:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' The cleanup here runs only when gblnSalidaAplicacion is True; otherwise the close goes ahead
    ''' at once and the Closed handler does the same cleanup. proCierraVentana is set first so Enter
    ''' and Activated events raised during closing do not add the toolbar back.
    ''' </summary>
    Private Sub frmHijoGraficosDatos_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim clsError As New clsError
        Dim intI As Integer

        If gblnSalidaAplicacion = False Then
            e.Cancel = False
            Exit Sub
        End If

        proCierraVentana = True
        ' Calls subLiberaMemoria on every chart of the page.
        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            proGraficoPagina.proGrafico(intI).subLiberaMemoria(clsError)
        Next
        ' The toolbar was moved into the parent's content panel, so it is found and disposed
        ' there. Dispose also takes it out of that panel, so when both Closing and Closed run, the
        ' Closed handler finds it missing and skips the second dispose.
        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) <> -1 Then
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Repeats the Closing cleanup for closes in which that handler returned early; errors from
    ''' releasing the charts are shown only from here.
    ''' </summary>
    Private Sub frmHijoGraficosDinamicos_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Dim clsError As New clsError
        Dim intI As Integer

        proCierraVentana = True
        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            proGraficoPagina.proGrafico(intI).subLiberaMemoria(clsError)
        Next
        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) <> -1 Then
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Dispose()
        End If

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  frmHijoGraficosDinamicos_Closed:", clsError)
        End If

    End Sub

    ''' <summary>
    ''' The toolbar is hosted in the MDI parent's content panel rather than in this window. On the
    ''' first Enter or Activated it is added and placed just right of the panel's first control, at
    ''' x equal to that control's width and y = 0; later activations only make it visible again.
    ''' </summary>
    Private Sub frmHijoTexto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        ' No toolbar work once closing has begun, so the disposed toolbar is never added back.
        If proCierraVentana = True Then Exit Sub

        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.Add(tsBarraHerramientas)
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Location = New System.Drawing.Point(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(0).Width, 0)
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Visible = True
        Else
            CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Hides the toolbar without removing it when another window takes focus, so the next
    ''' activation only shows it again; nothing is done if it is no longer in the panel.
    ''' </summary>
    Private Sub frmHijoTexto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave, MyBase.Deactivate
        If CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas) = -1 Then Exit Sub
        CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls(CType(Me.MdiParent, frmMDIPrincipal).tscPrincipal.ContentPanel.Controls.IndexOf(tsBarraHerramientas)).Visible = False
    End Sub

#End Region

#End Region

#Region " Inicializaciones "

    ''' <summary>
    ''' Stores the file and acquisition settings, assigns icons, sets the title and builds the chart
    ''' page with one trace per chart. It must run after InitializeComponent because it uses the
    ''' menu items, the toolbar and pnlGraficos created there.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal strNombreFichero As String,
                                                ByVal strUbicacionFichero As String,
                                                ByVal enuGraficoTipo As enuTipoAdquisicionGrafico,
                                                ByVal intNumeroGraficos As Integer,
                                                ByVal enuPosicion As enuDistribucionGraficos,
                                                ByRef clsAdquisicion As clsAdquisicion,
                                                ByRef clsError As clsError)
        Dim intI As Integer

        _clsAdquisicion = clsAdquisicion
        proNombreFichero = strNombreFichero
        proUbicacionFichero = strUbicacionFichero
        _udtColocacionPantalla = enuPosicion
        _enuGraficoTipo = enuGraficoTipo

        ' Menu icons come from the acquisition object's image set, while the toolbar buttons use
        ' gclsImagenes.proListaImagenes16; the same action uses the same index number in both, for
        ' example print 4, preview 27 and refresh 8.
        mnuArcCerrar.Image = _clsAdquisicion.proImagenes.proImgIcono16(17)
        mnuArcGuardar.Image = _clsAdquisicion.proImagenes.proImgIcono16(18)
        mnuArcGuardarComo.Image = _clsAdquisicion.proImagenes.proImgIcono16(19)
        mnuArcPresentacionPreliminar.Image = _clsAdquisicion.proImagenes.proImgIcono16(27)
        mnuArcPropiedadesImpresion.Image = _clsAdquisicion.proImagenes.proImgIcono16(31)
        mnuArcImprimir.Image = _clsAdquisicion.proImagenes.proImgIcono16(4)
        mnuEdiCopiarImagen.Image = _clsAdquisicion.proImagenes.proImgIcono16(20)
        mnuEdiPropiedades.Image = _clsAdquisicion.proImagenes.proImgIcono16(3)
        mnuEdiPropiedadesCanales.Image = _clsAdquisicion.proImagenes.proImgIcono16(32)
        mnuHerRefresco.Image = _clsAdquisicion.proImagenes.proImgIcono16(8)
        mnuVenContenidoHorizontal.Image = _clsAdquisicion.proImagenes.proImgIcono16(25)
        mnuVenContenidoVertical.Image = _clsAdquisicion.proImagenes.proImgIcono16(26)

        tsBarraHerramientas.ImageList = gclsImagenes.proListaImagenes16

        ' Imágenes de los controles
        cmdtsbImprimir.ImageIndex = 4
        cmdtsbVistaPreliminar.ImageIndex = 27
        cmdtsbPropiedades.ImageIndex = 3
        cmdtsbPropiedadesCanales.ImageIndex = 32
        cmdtsbCursores.ImageIndex = 30
        cmdtsbZoom.ImageIndex = 37
        cmdtsbRefresco.ImageIndex = 8

        With _clsAdquisicion
            ' Título en base al dispositivo
            If .proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
                Me.Text = proNombreFichero & " (" & .proDispositivoActual.proInstMuestrasMaximas.ToString _
                 & "/" & .proEscalaTemporalTextoActual _
                 & ")"
            Else
                Me.Text = proNombreFichero & " (Demanda)"
            End If

            ' Inicialización del grafico
            proGraficoPagina = New clsGraficoPagina(clsError,
                                                    .proImagenes,
                                                    proNombreFichero,
                                                    proUbicacionFichero,
                                                    pnlGraficos,
                                                    clsGraficoPagina.enuDistribucionGraficos.gMixta)
            ' Adds intNumeroGraficos charts and styles each one just after adding it, using the
            ' loop index as its position; a count of 0 leaves the page with no charts.
            For intI = 0 To intNumeroGraficos - 1
                proGraficoPagina.subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamicoRapido, 0, 0, 1, 0.92)
                proGraficoPagina.proGrafico(CType(intI, Short)).proEjeTitulo(0, 0) = _clsAdquisicion.proEscalaTemporalTextoActual
                If .proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
                    proGraficoPagina.proGrafico(CType(intI, Short)).proEjeEscalaTipo(0, 0) = .proDispositivoActual.proInstEscalaTemporal
                Else
                    proGraficoPagina.proGrafico(CType(intI, Short)).proEjeEscalaTipo(0, 0) = _
                     clsGraficoEje.enuEscalaTipo.gFechaCorta
                End If

                ' Propiedades del grafico
                With proGraficoPagina.proGrafico(CType(intI, Short))
                    ' Titles are Gráfico plus the 1-based number, so index 0 becomes Gráfico1;
                    ' charts are white on black with a white frame, cursors off and cursor
                    ' interrupts on.
                    .proTitulo = "Gráfico" & (intI + 1).ToString
                    .proTituloColor = Color.White
                    .proCursorActivo = False
                    .proCursorInterrupcionesActivo = True
                    .proDatosInstantaneosActivo = False
                    .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos
                    .proFondoColor = Color.Black
                    .proDibujoLibreProfundidad = 2
                    .proDibujoLibreActivo = False
                    .proPintadoZonaTrazosMarco = True
                    .proPintadoZonaTrazosMarcoColor = Color.White

                    ' Propiedades del eje
                    .proEjeTitulo(0, 0) = "Segundos"
                    .proEjeTituloColor(0, 0) = Color.White
                    .proEjeFondoColor(0, 0) = Color.Black
                    .proEjeEscalaColorTexto(0, 0) = Color.White
                    .proEjeEscalaColor(0, 0) = Color.White
                    .proEjeGridUnidadesVisible(0, 0) = True
                    .proEjeGridUnidadesTipo(0, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                    .proEjeGridUnidadesColor(0, 0) = Color.White
                    .proEjeGridEntreUnidadesVisible(0, 0) = False
                    .proEjeGridEntreUnidadesTipo(0, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

                    ' Y axis: five divisions with whole-number labels starting at 0.
                    .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Voltaje"
                    .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                    .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                    .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
                    .proEjeUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
                    .proEjeFondoColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.Black
                    .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                    .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
                    .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
                    .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
                    .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                    .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                    .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
                    .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

                    ' Añadir trazos
                    .subTrazoAnade(clsError, clrNumeroColor(0), clsGraficoTrazo.enuTipo.gLinea, clrNumeroColor(1), True, 5, 1, 1, True, clsGrafico.enuDatosInstantaneosPosicion.gEsquinaSuperiorDerecha)

                    .proTrazoGuardaValores = False

                    ' Propiedades del Buffer
                    .proBufferDimamicoRapidoTotalMuestras = 3000
                    ' The time axis is set again for both modes, and its title becomes the
                    ' time-scale text, replacing Segundos. Disk mode uses the instrument's scale
                    ' with numeric units starting at 0; other modes use a short-date axis starting
                    ' at midnight today, matching the dtmFecha timestamps those samples are drawn
                    ' against.
                    If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
                        .proEjeEscalaTipo(0, 0) = _clsAdquisicion.proDispositivoActual.proInstEscalaTemporal
                        .proEjeTitulo(0, 0) = _clsAdquisicion.proEscalaTemporalTextoActual
                        ' In both modes one buffer unit holds the instrument's maximum sample
                        ' count.
                        .proBufferMuestrasUnidad = _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas
                        .proEjeUnidadesUnidadInicial(0, 0) = 0
                    Else
                        .proEjeEscalaTipo(0, 0) = _
                         clsGraficoEje.enuEscalaTipo.gFechaCorta
                        .proEjeTitulo(0, 0) = _clsAdquisicion.proEscalaTemporalTextoActual
                        .proBufferMuestrasUnidad = _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas
                        .proEjeUnidadesUnidadInicialFecha(0, 0) = New Date(Now.Year, Now.Month, Now.Day)
                    End If
                    ' Initialised only after its sizes are set, so the buffer is built with 3000
                    ' total samples and the unit size chosen above.
                    .subBufferInicializa(clsError)
                End With
            Next
        End With
    End Sub


#End Region

#Region " Subrutinas generales "

    ''' <summary>
    ''' The page is written first by subGuarda, to its own .pagina file. The .GPD is then rewritten
    ''' with the [Datos Generales] section alone, so each save leaves one current section.
    ''' </summary>
    Private Sub subGuardaCambios()
        Dim intI, intJ As Integer
        Dim intArchivoNumero As Integer
        Dim strCadena As String
        Dim clsError As New clsError

        ' The page file is written first; any error it records is shown at the end, after the .GPD
        ' file has been rewritten in any case.
        Call proGraficoPagina.subGuarda(clsError)

        intArchivoNumero = FreeFile()
        ' OpenMode.Output truncates the file, so the file keeps only the keys written below.
        FileOpen(intArchivoNumero, proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION, OpenMode.Output)
        PrintLine(intArchivoNumero, "[Datos Generales]")
        PrintLine(intArchivoNumero, "Versión=" & CONST_VERSION_FICHERO_DATOS)
        ' The type is written as its number, 0 analog or 1 digital, and read back with CType in
        ' subLeeDatosGrafico.
        PrintLine(intArchivoNumero, "Tipo Gráfico=" & _enuGraficoTipo)

        ' One key per chart, with the trace texts joined by ~ and no trailing separator. Example:
        ' chart 0 with traces CA1+CA2 and CA3 writes Canal Compuesto Gráfico0=CA1+CA2~CA3. A ~
        ' inside a text would split it into extra traces when read back.
        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            strCadena = ""
            For intJ = 0 To proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1
                If intJ = proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1 Then
                    strCadena = strCadena & _strCanalesCompuestos(intI, intJ)
                Else
                    strCadena = strCadena & _strCanalesCompuestos(intI, intJ) & "~"
                End If
            Next
            PrintLine(intArchivoNumero, "Canal Compuesto Gráfico" & intI.ToString() & "=" & strCadena)
        Next
        FileClose(intArchivoNumero)

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subGuardaCambios:", clsError)
        End If

    End Sub

    ''' <summary>
    ''' Shared by the toolbar's print button and the Print menu.
    ''' </summary>
    Private Sub subImprimir()
        Dim clsError As New clsError

        If proGraficoPagina.proGraficosNumero = 1 Then
            Call proGraficoPagina.proGrafico(0).subImprime(clsError)
        Else
            Call proGraficoPagina.subImprime(clsError)
        End If
        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subImprimir:", clsError)
        End If
    End Sub

    Private Sub subVistaPreliminar()
        Dim clsError As New clsError

        If proGraficoPagina.proGraficosNumero = 1 Then
            Call proGraficoPagina.proGrafico(0).subImprimeVistaPreliminar(clsError)
        Else
            Call proGraficoPagina.subImprimeVistaPreliminar(clsError)
        End If
        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subVistaPreliminar:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Opens the chart or page properties dialog, then brings the cursor button back in line with
    ''' the charts' own state.
    ''' </summary>
    Private Sub subPropiedades()
        Dim clsError As New clsError
        Dim intI As Integer

        If proGraficoPagina.proGraficosNumero = 1 Then
            Call proGraficoPagina.proGrafico(0).subPropiedades(clsError)
        Else
            Call proGraficoPagina.subPropiedades(clsError)
        End If

        ' After the dialog the cursor button ends checked only if some chart has its cursor
        ' active, and each such chart gets cursor interrupts enabled.
        cmdtsbCursores.Checked = False
        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            If proGraficoPagina.proGrafico(intI).proCursorActivo Or proGraficoPagina.proGrafico(intI).proCursorActivo Then
                proGraficoPagina.proGrafico(CType(intI, Short)).proCursorInterrupcionesActivo = True
                cmdtsbCursores.Checked = True
            End If
        Next

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subPropiedades:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the cursor button and sets every chart's cursor to its new state together. It also
    ''' clears the zoom button's check, so at most one of the two buttons shows as pressed.
    ''' </summary>
    Private Sub subCursores()
        Dim clsError As New clsError
        Dim intI As Integer

        cmdtsbCursores.Checked = Not cmdtsbCursores.Checked

        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            proGraficoPagina.proGrafico(CType(intI, Short)).proCursorActivo = cmdtsbCursores.Checked
        Next
        cmdtsbZoom.Checked = False
        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subCursores:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Zoom counterpart of subCursores: every chart follows the button's new state, and the cursor
    ''' button's check is cleared.
    ''' </summary>
    Private Sub subZoom()
        Dim intI As Integer
        cmdtsbZoom.Checked = Not cmdtsbZoom.Checked

        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            proGraficoPagina.proGrafico(CType(intI, Short)).proZoomActivo = cmdtsbZoom.Checked
        Next
        cmdtsbCursores.Checked = False
    End Sub

    ''' <summary>
    ''' Opens the channel dialog filled with the current texts. On OK it replaces
    ''' _strCanalesCompuestos with the dialog's values and turns cursors off on every chart. The
    ''' parsed table is not rebuilt here; that happens in subAdquisicionAjustaEstado at the next
    ''' standby or demand-prepared state.
    ''' </summary>
    Private Sub subCanalesCompuestosPropiedades()
        Dim intI, intJ As Integer
        Try
            Dim dlgCanalesCompuestosPropiedades As frmCanalesCompuestosPropiedades = Nothing
            ' Analog graphs open the dialog in A/D mode (True) and digital ones in I/O mode
            ' (False); the flag and the title are the only difference between the two.
            Select Case _enuGraficoTipo
                Case enuTipoAdquisicionGrafico.gAnalogico
                    dlgCanalesCompuestosPropiedades = New frmCanalesCompuestosPropiedades(proGraficoPagina, True, _clsAdquisicion)
                    dlgCanalesCompuestosPropiedades.proTituloCanales = "Canales A/D"
                Case enuTipoAdquisicionGrafico.gDigital
                    dlgCanalesCompuestosPropiedades = New frmCanalesCompuestosPropiedades(proGraficoPagina, False, _clsAdquisicion)
                    dlgCanalesCompuestosPropiedades.proTituloCanales = "Canales I/O"
            End Select

            For intI = 0 To proGraficoPagina.proGraficosNumero - 1
                For intJ = 0 To proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1
                    ' Fills the dialog through its default indexed property, one text per chart
                    ' and trace.
                    dlgCanalesCompuestosPropiedades(intI, intJ) = _strCanalesCompuestos(intI, intJ)
                Next
            Next

            If dlgCanalesCompuestosPropiedades.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Sized by the dialog's largest trace count, so charts with fewer traces leave
                ' their unused slots as Nothing.
                ReDim _strCanalesCompuestos(proGraficoPagina.proGraficosNumero - 1,
                                            dlgCanalesCompuestosPropiedades.proNumeroMaximoTrazos - 1)

                ' Carga de los datos
                For intI = 0 To proGraficoPagina.proGraficosNumero - 1
                    For intJ = 0 To proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1
                        _strCanalesCompuestos(intI, intJ) = dlgCanalesCompuestosPropiedades(intI, intJ)
                    Next
                Next

                For intI = 0 To proGraficoPagina.proGraficosNumero - 1
                    proGraficoPagina.proGrafico(CType(intI, Short)).proCursorActivo = False
                    proGraficoPagina.proGrafico(CType(intI, Short)).proCursorActivo = False
                Next

            End If
        Catch ex As Exception
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subCanalesCompuestosPropiedades:", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Parses every trace text into the step table. A first pass finds the largest step count and
    ''' trace count to size the table; a second pass scans each text left to right and closes a
    ''' channel token at each operator and at a ~ appended as an end marker. Tokens have CA removed
    ''' and are converted to Short, so a token that is not CA followed by a number, or an empty
    ''' text, makes CType throw.
    ''' </summary>
    Private Sub subCanalesCompuestosProcesa(ByRef udtOperacionesGraficoTrazos(,,) As udtOperacion,
                                            ByRef intNumeroMaximoOperaciones As Integer)

        Dim intI As Integer
        Dim intJ As Integer
        Dim intK As Integer
        Dim intL As Integer
        Dim intInicio As Integer
        Dim intNumero As Integer
        Dim intNumeroMaximoTrazos As Integer = Integer.MinValue

        ' Both maxima start at Integer.MinValue so the first trace and the first chart always set
        ' them.
        intNumeroMaximoOperaciones = Integer.MinValue
        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            For intJ = 0 To proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1
                intNumero = intCanalesCompuestosNumeroOperacionesTrazo(_strCanalesCompuestos(intI, intJ))
                If intNumero > intNumeroMaximoOperaciones Then intNumeroMaximoOperaciones = intNumero

            Next

            If proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero > intNumeroMaximoTrazos Then _
             intNumeroMaximoTrazos = proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero
        Next

        ReDim udtOperacionesGraficoTrazos(proGraficoPagina.proGraficosNumero - 1,
                                          intNumeroMaximoTrazos - 1,
                                          intNumeroMaximoOperaciones - 1)
        For intI = 0 To proGraficoPagina.proGraficosNumero - 1
            For intJ = 0 To proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1
                intL = 0
                intInicio = 0
                intNumero = 0
                Dim strCanal As String
                strCanal = _strCanalesCompuestos(intI, intJ) & "~"
                ' Step 0 always loads a channel. Each later step receives its operation when its
                ' operator is met and its channel when the following token closes.
                udtOperacionesGraficoTrazos(intI, intJ, intL).enuOperacion = enuCanalesCompuestosOperaciones.gNana

                ' Example: CA1+CA3-CA2 becomes CA1+CA3-CA2~. The + at index 3 stores channel 1 in
                ' step 0 and opens step 1 as gSuma; the - at index 7 stores 3 in step 1 and opens
                ' step 2 as gResta; the ~ at index 11 stores 2 in step 2.
                For intK = 0 To strCanal.Length - 1
                    Dim ch2 As String
                    ch2 = strCanal.Substring(intK, 1)
                    If ch2 = "+" Then
                        intNumero = intK - intInicio
                        udtOperacionesGraficoTrazos(intI, intJ, intL).shtCanal = CType(strCanal.Substring(intInicio, intNumero).Replace("CA", ""), Short)
                        intL += 1
                        udtOperacionesGraficoTrazos(intI, intJ, intL).enuOperacion = enuCanalesCompuestosOperaciones.gSuma
                        intInicio = intK + 1
                    ElseIf ch2 = "-" Then
                        intNumero = intK - intInicio
                        udtOperacionesGraficoTrazos(intI, intJ, intL).shtCanal = CType(strCanal.Substring(intInicio, intNumero).Replace("CA", ""), Short)
                        intL += 1
                        udtOperacionesGraficoTrazos(intI, intJ, intL).enuOperacion = enuCanalesCompuestosOperaciones.gResta
                        intInicio = intK + 1
                    ElseIf ch2 = "/" Then
                        intNumero = intK - intInicio
                        udtOperacionesGraficoTrazos(intI, intJ, intL).shtCanal = CType(strCanal.Substring(intInicio, intNumero).Replace("CA", ""), Short)
                        intL += 1
                        udtOperacionesGraficoTrazos(intI, intJ, intL).enuOperacion = enuCanalesCompuestosOperaciones.gDivide
                        intInicio = intK + 1
                    ElseIf ch2 = "*" Then
                        intNumero = intK - intInicio
                        udtOperacionesGraficoTrazos(intI, intJ, intL).shtCanal = CType(strCanal.Substring(intInicio, intNumero).Replace("CA", ""), Short)
                        intL += 1
                        udtOperacionesGraficoTrazos(intI, intJ, intL).enuOperacion = enuCanalesCompuestosOperaciones.gMultica
                        intInicio = intK + 1
                    ElseIf ch2 = "~" Then
                        intNumero = intK - intInicio
                        udtOperacionesGraficoTrazos(intI, intJ, intL).shtCanal = CType(strCanal.Substring(intInicio, intNumero).Replace("CA", ""), Short)
                    End If
                Next
            Next
        Next

    End Sub
    ''' <summary>
    ''' Counts steps as one plus the number of +, -, / and * characters. Example: CA1+CA3-CA2 gives
    ''' 3; a text with no operator, including an empty one, gives 1.
    ''' </summary>
    Private Function intCanalesCompuestosNumeroOperacionesTrazo(ByVal strCanalCompuesto As String) As Integer
        Dim intNumero As Integer

        intNumero = 1
        For intI As Integer = 0 To strCanalCompuesto.Length - 1
            Dim ch As String
            ch = strCanalCompuesto.Substring(intI, 1)
            If ch = "+" Then
                intNumero += 1
            ElseIf ch = "-" Then
                intNumero += 1
            ElseIf ch = "/" Then
                intNumero += 1
            ElseIf ch = "*" Then
                intNumero += 1
            End If
        Next

        Return intNumero
    End Function


    ''' <summary>
    ''' Evaluates one trace's steps strictly left to right with no operator precedence, so
    ''' CA1+CA2*CA3 gives (v1 + v2) * v3. Example with the table CA1+CA3-CA2 and values v1 = 2, v3 =
    ''' 5, v2 = 1: 2, then 7, then 6. A zero divisor yields an infinite or NaN Single, not an
    ''' exception.
    ''' </summary>
    Private Function sngCanalesCompuestosProcesaValorCanal(ByRef udtDatoBuffer As udtDatoBuffer,
                                                           ByRef udtOperacionesGraficoTrazos(,,) As udtOperacion,
                                                           ByVal intNumeroGrafico As Integer,
                                                           ByVal intNumeroTrazo As Integer,
                                                           ByVal intNumeroOperaciones As Integer) As Single
        Dim intK As Integer = 0, blnSaleFuera As Boolean = False
        Dim valor As Single = 0

        Do
            Select Case udtOperacionesGraficoTrazos(intNumeroGrafico, intNumeroTrazo, intK).enuOperacion
                Case enuCanalesCompuestosOperaciones.gNana
                    valor = udtDatoBuffer.sngValores(udtOperacionesGraficoTrazos(intNumeroGrafico, intNumeroTrazo, intK).shtCanal)
                Case enuCanalesCompuestosOperaciones.gSuma
                    valor += udtDatoBuffer.sngValores(udtOperacionesGraficoTrazos(intNumeroGrafico, intNumeroTrazo, intK).shtCanal)
                Case enuCanalesCompuestosOperaciones.gResta
                    valor -= udtDatoBuffer.sngValores(udtOperacionesGraficoTrazos(intNumeroGrafico, intNumeroTrazo, intK).shtCanal)
                Case enuCanalesCompuestosOperaciones.gDivide
                    valor /= udtDatoBuffer.sngValores(udtOperacionesGraficoTrazos(intNumeroGrafico, intNumeroTrazo, intK).shtCanal)
                Case enuCanalesCompuestosOperaciones.gMultica
                    valor *= udtDatoBuffer.sngValores(udtOperacionesGraficoTrazos(intNumeroGrafico, intNumeroTrazo, intK).shtCanal)
            End Select

            intK += 1

            ' Stops after intNumeroOperaciones steps, the table's depth, or sooner at the next
            ' gNana slot, which for a shorter expression is its first unfilled slot. Example: with
            ' depth 3, a trace holding only CA4 stops after step 0 because step 1 is still gNana.
            If intK = intNumeroOperaciones Then
                blnSaleFuera = True
            ElseIf intK <> 0 And udtOperacionesGraficoTrazos(intNumeroGrafico, intNumeroTrazo, intK).enuOperacion = enuCanalesCompuestosOperaciones.gNana Then
                blnSaleFuera = True
            End If

        Loop While blnSaleFuera = False

        Return valor

    End Function

    ''' <summary>
    ''' Runs the new-graph wizard on the existing page. On OK it takes the graph type and trace
    ''' texts from the wizard, restyles every chart and reinitialises its buffer, then returns OK;
    ''' on Cancel nothing changes. Any exception is recorded in clsError and reported as Cancel.
    ''' </summary>
    Public Function enuGraficoNuevo(ByRef clsError As clsError) As DialogResult
        Dim intI As Integer
        Dim intJ As Integer

        Try
            Dim dlgGraficoNuevoAsistente As frmAsistenteHijoAdquisicionGraficos = New frmAsistenteHijoAdquisicionGraficos(proGraficoPagina, _clsAdquisicion)
            If dlgGraficoNuevoAsistente.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The wizard's type decides how subVisualizaMuestra reads the texts loaded below.
                _enuGraficoTipo = dlgGraficoNuevoAsistente.proTipoGraficoDinamico
                ' Sized by the wizard's largest trace count; the ReDim also clears every earlier
                ' text.
                ReDim _strCanalesCompuestos(proGraficoPagina.proGraficosNumero - 1,
                                            dlgGraficoNuevoAsistente.proNumeroMaximoTrazos - 1)

                ' Carga de los datos
                For intI = 0 To proGraficoPagina.proGraficosNumero - 1
                    For intJ = 0 To proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1
                        _strCanalesCompuestos(intI, intJ) = dlgGraficoNuevoAsistente(intI, intJ)
                    Next
                Next
                ' Restyles every chart on the page with the settings used during setup, including
                ' the mode-dependent time axis.
                For intI = 0 To proGraficoPagina.proGraficosNumero - 1
                    With proGraficoPagina.proGrafico(CType(intI, Short))
                        .proTitulo = "Gráfico" & (intI + 1).ToString
                        .proTituloColor = Color.White
                        .proCursorActivo = False
                        .proCursorInterrupcionesActivo = True
                        .proDatosInstantaneosActivo = False
                        .proDinamicoScrollTipo = clsGrafico.enuScrollTipo.gSaltos
                        .proFondoColor = Color.Black
                        .proDibujoLibreProfundidad = 2
                        .proDibujoLibreActivo = False
                        .proPintadoZonaTrazosMarco = True
                        .proPintadoZonaTrazosMarcoColor = Color.White

                        ' Propiedades del eje
                        .proEjeTitulo(0, 0) = "Segundos"
                        .proEjeTituloColor(0, 0) = Color.White
                        .proEjeFondoColor(0, 0) = Color.Black
                        .proEjeEscalaColorTexto(0, 0) = Color.White
                        .proEjeEscalaColor(0, 0) = Color.White
                        .proEjeGridUnidadesVisible(0, 0) = True
                        .proEjeGridUnidadesTipo(0, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                        .proEjeGridUnidadesColor(0, 0) = Color.White
                        .proEjeGridEntreUnidadesVisible(0, 0) = False
                        .proEjeGridEntreUnidadesTipo(0, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
                            .proEjeEscalaTipo(0, 0) = _clsAdquisicion.proDispositivoActual.proInstEscalaTemporal
                            .proEjeTitulo(0, 0) = _clsAdquisicion.proEscalaTemporalTextoActual
                            .proBufferMuestrasUnidad = _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas
                            .proEjeUnidadesUnidadInicial(0, 0) = 0
                        Else
                            .proEjeEscalaTipo(0, 0) = _
                             clsGraficoEje.enuEscalaTipo.gFechaCorta
                            .proEjeTitulo(0, 0) = _clsAdquisicion.proEscalaTemporalTextoActual
                            .proBufferMuestrasUnidad = _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas
                            .proEjeUnidadesUnidadInicialFecha(0, 0) = New Date(Now.Year, Now.Month, Now.Day)
                        End If

                        ' Propiedades del eje
                        .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Voltaje"
                        .proEjeEscalaColorTexto(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                        .proEjeEscalaColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                        .proEjeUnidadesUnidadInicial(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
                        .proEjeUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
                        .proEjeFondoColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.Black
                        .proEjeTituloColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                        .proEjeUnidadesNumeroDigitosPrecision(clsGrafico.enuGrupoEjes.gEjesY, 0) = 0
                        .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = 5
                        .proEjeGridUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = True
                        .proEjeGridUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua
                        .proEjeGridUnidadesColor(clsGrafico.enuGrupoEjes.gEjesY, 0) = Color.White
                        .proEjeGridEntreUnidadesVisible(clsGrafico.enuGrupoEjes.gEjesY, 0) = False
                        .proEjeGridEntreUnidadesTipo(clsGrafico.enuGrupoEjes.gEjesY, 0) = clsGraficoEje.enuGridTipo.gLineaDiscontinua

                        ' Digital charts get one Y division per trace and the title Canales, so
                        ' each trace's 0.05 to 0.95 band fills exactly one division.
                        Select Case _enuGraficoTipo
                            Case enuTipoAdquisicionGrafico.gDigital
                                ' Propiedades del eje
                                .proEjeUnidadesNumero(clsGrafico.enuGrupoEjes.gEjesY, 0) = .proTrazoNumero
                                .proEjeTitulo(clsGrafico.enuGrupoEjes.gEjesY, 0) = "Canales"
                        End Select

                        .proTrazoGuardaValores = False

                        ' Propiedades del buffer
                        .proBufferMuestrasUnidad = 1000
                        .proBufferDimamicoRapidoTotalMuestras = 3000
                        .subBufferInicializa(clsError)
                    End With
                Next
                Return DialogResult.OK
            Else
                Return DialogResult.Cancel
            End If

        Catch ex As Exception
            clsError.subAnadeMensaje(ex)
            Return DialogResult.Cancel

        End Try
    End Function

    ''' <summary>
    ''' Loads a saved graph: the chart page from the .pagina file first, then the .GPD settings. The
    ''' version check comes after the page is loaded, so a wrong version leaves the page loaded but
    ''' the type and texts unchanged. Any exception, including a chart with more traces than its
    ''' saved key has ~-separated pieces, becomes one generic message in clsError.
    ''' </summary>
    Public Sub subLeeDatosGrafico(ByRef clsError As clsError)
        Dim intI As Integer
        Dim intJ As Integer
        Dim strArchivoCompleto As String

        strArchivoCompleto = proUbicacionFichero & "\" & proNombreFichero & CONST_EXTENSION
        Try
            ' La página está donde la escribe subGuardaCambios; antes se añaden los gráficos que tiene
            For intI = proGraficoPagina.proGraficosNumero To CInt(fntLeeParametroFicheroINI("Datos Página", "General-Número Gráficos", proUbicacionFichero & "\" & proNombreFichero & ".pagina")) - 1
                proGraficoPagina.subGraficoAnade(clsError, clsGrafico.enuTipo.gDinamicoRapido, 0, 0, 1, 0.92)
            Next
            proGraficoPagina.subLee(clsError, proUbicacionFichero & "\" & proNombreFichero & ".pagina", -1)
            If fntLeeParametroFicheroINI("Datos Generales", "versión", strArchivoCompleto) <> CONST_VERSION_FICHERO_DATOS Then
                clsError.subAnadeMensaje("La versión del archivo no es válida")
                Exit Sub
            End If
            ' CType turns the stored number back into the enum; text that is not a number throws
            ' and ends in the generic message.
            _enuGraficoTipo = CType(fntLeeParametroFicheroINI("Datos Generales", "Tipo Gráfico", strArchivoCompleto), enuTipoAdquisicionGrafico)
            ' Sized from the loaded page, using the largest trace count over its charts.
            ReDim _strCanalesCompuestos(proGraficoPagina.proGraficosNumero - 1, proGraficoPagina.proTrazosNumeroMaximo - 1)
            For intI = 0 To proGraficoPagina.proGraficosNumero - 1
                Dim strValores() As String
                ' Splitting on ~ undoes the join written by subGuardaCambios; piece j goes to
                ' trace j.
                strValores = fntLeeParametroFicheroINI("Datos Generales", "Canal Compuesto Gráfico" & intI.ToString(), strArchivoCompleto).Split(CChar("~"))
                For intJ = 0 To proGraficoPagina.proGrafico(CType(intI, Short)).proTrazoNumero - 1
                    _strCanalesCompuestos(intI, intJ) = strValores(intJ)
                Next
            Next

        Catch ex As Exception
            clsError.subAnadeMensaje("Error al abrir el fichero")
        End Try


    End Sub

    ''' <summary>
    ''' Brings every chart's time axis and buffer unit in line with the current acquisition mode and
    ''' device, reinitialises the buffers, updates the title and repaints the page.
    ''' </summary>
    Public Sub subRefresco()
        Dim clsError As New clsError
        Dim shtI As Short

        For shtI = 0 To proGraficoPagina.proGraficosNumero - 1
            If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
                proGraficoPagina.proGrafico(shtI).proEjeEscalaTipo(0, 0) = _clsAdquisicion.proDispositivoActual.proInstEscalaTemporal
                proGraficoPagina.proGrafico(shtI).proEjeTitulo(0, 0) = _clsAdquisicion.proEscalaTemporalTextoActual
                proGraficoPagina.proGrafico(shtI).proBufferMuestrasUnidad = _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas
            Else
                proGraficoPagina.proGrafico(shtI).proEjeEscalaTipo(0, 0) = _
                 clsGraficoEje.enuEscalaTipo.gFechaCorta
                proGraficoPagina.proGrafico(shtI).proEjeTitulo(0, 0) = _clsAdquisicion.proEscalaTemporalTextoActual
                proGraficoPagina.proGrafico(shtI).proBufferMuestrasUnidad = _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas
                ' Only recording devices supply a start date, and only its date part is used, so
                ' their axis starts at midnight of the recording's first day; other devices start
                ' at midnight today.
                If _clsAdquisicion.proDispositivoActual.proTipo = clsDispositivo.enuTipo.gGrabacion Then
                    proGraficoPagina.proGrafico(shtI).proEjeUnidadesUnidadInicialFecha(0, 0) = _
                     New Date(_clsAdquisicion.proDispositivoGrabacion.proFechaInicio.Year,
                              _clsAdquisicion.proDispositivoGrabacion.proFechaInicio.Month,
                              _clsAdquisicion.proDispositivoGrabacion.proFechaInicio.Day)
                Else
                    proGraficoPagina.proGrafico(shtI).proEjeUnidadesUnidadInicialFecha(0, 0) = _
                     New Date(Now.Year, Now.Month, Now.Day)
                End If
            End If

            proGraficoPagina.proGrafico(shtI).subBufferInicializa(clsError)
        Next

        If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
            ' Same title rule as setup, so a changed instrument sample count or time scale shows
            ' after a refresh.
            Me.Text = proNombreFichero & " (" & _clsAdquisicion.proDispositivoActual.proInstMuestrasMaximas.ToString _
             & "/" & _clsAdquisicion.proEscalaTemporalTextoActual _
             & ")"
        Else
            Me.Text = proNombreFichero & " (Demanda)"
        End If

        Call proGraficoPagina.subPintadoActualiza(clsError)

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subRefresco:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Runs on acquisition state changes. Standby and demand-prepared states disable saving,
    ''' printing, layout and channel editing but keep cursors, zoom and refresh, and they refresh
    ''' the charts and reparse the texts, so texts edited during sampling take effect at the next
    ''' such state. Any state not listed leaves the controls as they are.
    ''' </summary>
    Public Overrides Sub subAdquisicionAjustaEstado()
        Select Case _clsAdquisicion.proEstado
            Case clsAdquisicion.enuEstado.gStandBy
                mnuArcGuardar.Enabled = False
                mnuArcGuardarComo.Enabled = False
                mnuArcImprimir.Enabled = False
                mnuArcImprimir1.Enabled = False
                mnuArcPresentacionPreliminar.Enabled = False
                mnuArcPropiedadesImpresion.Enabled = False
                mnuEdiPropiedadesCanales.Enabled = False
                mnuEdiListadoDatos.Enabled = False
                mnuHerRefresco.Enabled = False
                mnuVenContenidoHorizontal.Enabled = False
                mnuVenContenidoMixto.Enabled = False
                mnuVenContenidoVertical.Enabled = False
                cmdtsbImprimir.Enabled = False
                cmdtsbVistaPreliminar.Enabled = False
                cmdtsbPropiedades.Enabled = False
                cmdtsbPropiedadesCanales.Enabled = False
                cmdtsbCursores.Enabled = True
                cmdtsbZoom.Enabled = True
                cmdtsbRefresco.Enabled = True
                cmdtsbPropiedades.Enabled = False
                cmdtsbPropiedadesCanales.Enabled = False
                subRefresco()
                ' The reparse has to happen before analog samples arrive, because
                ' subVisualizaMuestra reads _udtOperacionesGraficoTrazos for every analog trace.
                subCanalesCompuestosProcesa(_udtOperacionesGraficoTrazos,
                                            _intNumeroOperaciones)

            ' Same control set as standby, and the charts are likewise refreshed and the texts
            ' reparsed.
            Case clsAdquisicion.enuEstado.gDemandaPreparada
                mnuArcGuardar.Enabled = False
                mnuArcGuardarComo.Enabled = False
                mnuArcImprimir.Enabled = False
                mnuArcImprimir1.Enabled = False
                mnuArcPresentacionPreliminar.Enabled = False
                mnuArcPropiedadesImpresion.Enabled = False
                mnuEdiPropiedadesCanales.Enabled = False
                mnuEdiListadoDatos.Enabled = False
                mnuHerRefresco.Enabled = False
                mnuVenContenidoHorizontal.Enabled = False
                mnuVenContenidoMixto.Enabled = False
                mnuVenContenidoVertical.Enabled = False
                cmdtsbImprimir.Enabled = False
                cmdtsbVistaPreliminar.Enabled = False
                cmdtsbPropiedades.Enabled = False
                cmdtsbPropiedadesCanales.Enabled = False
                cmdtsbCursores.Enabled = True
                cmdtsbZoom.Enabled = True
                cmdtsbRefresco.Enabled = True
                subRefresco()

                subCanalesCompuestosProcesa(_udtOperacionesGraficoTrazos,
                                            _intNumeroOperaciones)

            ' While sampling, every menu item and button is enabled; the parsed table stays as it
            ' was built at the last standby or demand-prepared state.
            Case clsAdquisicion.enuEstado.gMuestreoActivo
                mnuArcGuardar.Enabled = True
                mnuArcGuardarComo.Enabled = True
                mnuArcImprimir.Enabled = True
                mnuArcImprimir1.Enabled = True
                mnuArcPresentacionPreliminar.Enabled = True
                mnuArcPropiedadesImpresion.Enabled = True
                mnuEdiPropiedadesCanales.Enabled = True
                mnuEdiListadoDatos.Enabled = True
                mnuHerRefresco.Enabled = True
                mnuVenContenidoHorizontal.Enabled = True
                mnuVenContenidoMixto.Enabled = True
                mnuVenContenidoVertical.Enabled = True
                cmdtsbImprimir.Enabled = True
                cmdtsbVistaPreliminar.Enabled = True
                cmdtsbPropiedades.Enabled = True
                cmdtsbPropiedadesCanales.Enabled = True
                cmdtsbCursores.Enabled = True
                cmdtsbZoom.Enabled = True
                cmdtsbRefresco.Enabled = True

        End Select
    End Sub

    ''' <summary>
    ''' Rewinds each chart's time axis to 0, reinitialises its buffer and repaints it, one chart at
    ''' a time.
    ''' </summary>
    Public Overrides Sub subVisualizaIniciaGraficos()
        Dim clsError As New clsError
        Dim shtI As Short

        For shtI = 0 To proGraficoPagina.proGraficosNumero - 1
            proGraficoPagina.proGrafico(shtI).proEjeUnidadesUnidadInicial(0, 0) = 0
            proGraficoPagina.proGrafico(shtI).subBufferInicializa(clsError)

            proGraficoPagina.proGrafico(shtI).subPintaActualiza(clsError)
        Next
        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subVisualizaIniciaGraficos:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Draws one sample on every trace of every chart. Disk mode plots against dblTiempo cast to
    ''' Single and other modes against the sample's dtmFecha, matching the axis chosen during setup.
    ''' An exception while drawing a chart ends that chart's traces for this sample and drawing
    ''' continues with the next chart.
    ''' </summary>
    Public Overrides Sub subVisualizaMuestra(ByRef clsError As clsError,
                                             ByRef dblTiempo As Double,
                                             ByRef udtDatoBuffer As udtDatoBuffer)
        Dim shtI As Short
        Dim shtJ As Short
        Dim shtCanalActivoNumero As Short
        Dim shtValoresBits As Short
        ' The array has one element per trace of the chart with the most traces and is indexed
        ' by trace number in the digital branch.
        Dim sngValores(proGraficoPagina.proTrazosNumeroMaximo - 1) As Single

        Select Case _enuGraficoTipo
            Case enuTipoAdquisicionGrafico.gAnalogico
                For shtI = 0 To proGraficoPagina.proGraficosNumero - 1
                    Try
                        ' Samples that arrive during a resize repaint are dropped, not queued.
                        If _blnActualizandoPagina = False Then
                            For shtJ = 0 To proGraficoPagina.proGrafico(shtI).proTrazoNumero - 1
                                If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
                                    proGraficoPagina.proGrafico(shtI).subTrazoPintaValorDinamico(clsError,
                                                                                                 shtJ,
                                                                                                 CType(dblTiempo, Single),
                                                                                                 sngCanalesCompuestosProcesaValorCanal(udtDatoBuffer,
                                                                                                                                       _udtOperacionesGraficoTrazos,
                                                                                                                                       shtI,
                                                                                                                                       shtJ,
                                                                                                                                       _intNumeroOperaciones))

                                Else
                                    proGraficoPagina.proGrafico(shtI).subTrazoPintaValorDinamico(clsError,
                                                                                                 shtJ,
                                                                                                 udtDatoBuffer.dtmFecha,
                                                                                                 sngCanalesCompuestosProcesaValorCanal(udtDatoBuffer,
                                                                                                                                       _udtOperacionesGraficoTrazos,
                                                                                                                                       shtI,
                                                                                                                                       shtJ,
                                                                                                                                       _intNumeroOperaciones))

                                End If
                            Next
                        End If
                    Catch

                    End Try
                Next

            ' Each trace text is read as a bit number. Numbers 0 to 7 test the first word of
            ' shtValores; any other number tests bit n - 8 of the second word, and a missing word
            ' counts as all bits clear. Example: text 10 with shtValores(1) = 4 tests 2^2 = 4,
            ' finds it set and draws trace j at j + 0.95.
            Case enuTipoAdquisicionGrafico.gDigital
                For shtI = 0 To proGraficoPagina.proGraficosNumero - 1
                    Try
                        If _blnActualizandoPagina = False Then
                            For shtJ = 0 To proGraficoPagina.proGrafico(shtI).proTrazoNumero - 1
                                ' CInt reads the whole text as a number; text that is not numeric
                                ' throws and is absorbed by the chart's Catch.
                                shtCanalActivoNumero = CInt(_strCanalesCompuestos(shtI, shtJ))
                                If shtCanalActivoNumero > -1 And shtCanalActivoNumero < 8 Then
                                    If udtDatoBuffer.shtValores.Length > 0 Then
                                        shtValoresBits = udtDatoBuffer.shtValores(0)
                                    Else
                                        shtValoresBits = 0
                                    End If
                                    ' 2 ^ n is a Double, and And converts both sides to whole
                                    ' numbers, giving a bit test. Example: n = 3 with word 8 gives
                                    ' 8 And 8 = 8, so the bit is set.
                                    If ((2 ^ shtCanalActivoNumero) And shtValoresBits) = 0 Then
                                        sngValores(shtJ) = shtJ + CONST_VALOR_0
                                    Else
                                        sngValores(shtJ) = shtJ + CONST_VALOR_1
                                    End If
                                Else
                                    If udtDatoBuffer.shtValores.Length > 1 Then
                                        shtValoresBits = udtDatoBuffer.shtValores(1)
                                    Else
                                        shtValoresBits = 0
                                    End If
                                    If ((2 ^ (shtCanalActivoNumero - 8)) And shtValoresBits) = 0 Then
                                        sngValores(shtJ) = shtJ + CONST_VALOR_0
                                    Else
                                        sngValores(shtJ) = shtJ + CONST_VALOR_1
                                    End If

                                End If
                                If _clsAdquisicion.proModo = clsAdquisicion.enuModo.gMuestreoDisco Then
                                    proGraficoPagina.proGrafico(shtI).subTrazoPintaValorDinamico(clsError,
                                                                                                 shtJ,
                                                                                                 CType(dblTiempo, Single),
                                                                                                 sngValores(shtJ))
                                Else
                                    proGraficoPagina.proGrafico(shtI).subTrazoPintaValorDinamico(clsError,
                                                                                                 shtJ,
                                                                                                 udtDatoBuffer.dtmFecha,
                                                                                                 sngValores(shtJ))
                                End If
                            Next
                        End If
                    Catch
                    End Try

                Next

        End Select
    End Sub

    ''' <summary>
    ''' Shifts each chart's time-axis start by shtUnidades, clearing the buffer first and repainting
    ''' after. Example: start 10 and shtUnidades 5 give 15 when advancing and 5 when going back.
    ''' </summary>
    Public Overrides Sub subVisualizaAvanzaGraficos(ByVal blnAvanza As Boolean, ByVal shtUnidades As Short)
        Dim clsError As New clsError
        Dim shtI As Short

        For shtI = 0 To proGraficoPagina.proGraficosNumero - 1
            proGraficoPagina.proGrafico(shtI).subBufferInicializa(clsError)

            If blnAvanza = True Then
                proGraficoPagina.proGrafico(shtI).proEjeUnidadesUnidadInicial(0, 0) = proGraficoPagina.proGrafico(shtI).proEjeUnidadesUnidadInicial(0, 0) + shtUnidades
            Else
                proGraficoPagina.proGrafico(shtI).proEjeUnidadesUnidadInicial(0, 0) = proGraficoPagina.proGrafico(shtI).proEjeUnidadesUnidadInicial(0, 0) - shtUnidades
            End If

            proGraficoPagina.proGrafico(shtI).subPintaActualiza(clsError)
        Next

        If clsError.proHayErrores Then
            Dim frm As New frmError
            frm.enuMuestraError("frmHijGraDin  subVisualizaAvanzaGraficos:", clsError)
        End If
    End Sub

    ''' <summary>
    ''' Largest time-axis division count over all charts, or 0 when the page has no charts.
    ''' </summary>
    Public Overrides ReadOnly Property proVisualizaMaximoNumeroUnidades() As Short
        Get
            Dim shtI As Short
            Dim shtNumeroUnidades As Short = 0

            For shtI = 0 To proGraficoPagina.proGraficosNumero - 1
                If proGraficoPagina.proGrafico(shtI).proEjeUnidadesNumero(0, 0) > shtNumeroUnidades Then
                    shtNumeroUnidades = proGraficoPagina.proGrafico(shtI).proEjeUnidadesNumero(0, 0)
                End If
            Next
            Return shtNumeroUnidades
        End Get
    End Property

#End Region

End Class
