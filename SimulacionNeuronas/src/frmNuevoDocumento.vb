' Dialog that collects a new document's file name, destination folder and template type. The user
' picks a template in the list view and types or browses for a folder. Accept checks name, folder
' and template in that order, offers to create a missing folder, then stores the values for the
' read-only properties, increments the global document counter and returns OK. A name of the form
' "Documento" plus the counter is proposed on the first activation of each showing and rearmed
' when the form is hidden.
Imports V15_LibClasesVB

Public Class frmNuevoDocumento

    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmNueDoc"

    Private Const CONST_ERROR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Faltan datos"
    Private Const CONST_MENSAJE_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Funcionalidad no activada"

    'Variables de funcionamiento del formulario
    Private _strExtensionFichero As String
    Private _strNombreFichero As String
    Private _strUbicacion As String
    Private _enuTipoDocumento As enuTipoDocumentoPlantilla
    ''' <summary>
    ''' Shared by the Activated and VisibleChanged handlers to limit the name proposal to once per
    ''' showing.
    ''' </summary>
    Private _blnNombrePropuesto As Boolean

    ''' <summary>
    ''' Removes the first template whose state image index is 3 when the global flag is False, and
    ''' presets the location to the global data directory.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor()
        Dim i As Int16
        If gblnLicenciaAdquisicionDisponible = False Then
            For i = 0 To lvwListadoPlantillas.Items.Count - 1
                If lvwListadoPlantillas.Items.Item(i).StateImageIndex = 3 Then
                    lvwListadoPlantillas.Items.Item(i).Remove()
                    ' The loop bound is fixed at entry, so stopping after the removal keeps later
                    ' indexes from running past the shortened list.
                    Exit For
                End If
            Next
        End If
        cboUbicacion.Text = gstrDirectorioDatos

    End Sub

    Private Sub cmdIconosGrandes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIconosGrandes.Click
        ' Each view button is disabled while its view is active, so only the other view can be
        ' chosen.
        lvwListadoPlantillas.View = View.LargeIcon
        cmdIconosGrandes.Enabled = False
        cmdIconosLista.Enabled = True
    End Sub

    Private Sub cmdIconosLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIconosLista.Click
        lvwListadoPlantillas.View = View.List
        cmdIconosGrandes.Enabled = True
        cmdIconosLista.Enabled = False
    End Sub

    Private Sub cmdExaminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExaminar.Click
        Dim strFichero As String

        ' The folder picker is created once and kept in a global, so later browses reuse the same
        ' instance.
        If gfrmDirectorios Is Nothing Then
            gfrmDirectorios = New frmDirectorioFija
        End If

        strFichero = gfrmDirectorios.strIniciaVentanaDirectorios(System.IO.Directory.GetCurrentDirectory())

        ' An empty result means no folder was chosen, so the current location text is kept.
        If strFichero <> "" Then
            cboUbicacion.Text = strFichero
        End If

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        Dim objError As New clsError
        Try
            ' Each failed check shows the error form and returns with the dialog still open and no
            ' field stored.
            If txtNombreFichero.Text = "" Then
                objError.subAnadeMensaje("Es necesario rellenar el nombre del fichero")
                Dim objMuestraError As New frmError
                objMuestraError.enuMuestraError(CONST_ERROR_1, objError)
                Exit Sub
            End If

            If cboUbicacion.Text = "" Then
                objError.subAnadeMensaje("Es necesario rellenar el nombre del fichero")
                Dim objMuestraError As New frmError
                objMuestraError.enuMuestraError(CONST_ERROR_1, objError)
                Exit Sub
            End If

            If lvwListadoPlantillas.SelectedItems.Count = 1 Then
                ' The template type is read from the selected item's IndentCount.
                _enuTipoDocumento = lvwListadoPlantillas.SelectedItems.Item(0).IndentCount
            Else
                objError.subAnadeMensaje("Es necesario seleccionar una plantilla")
                Dim objMuestraError As New frmError
                objMuestraError.enuMuestraError(CONST_ERROR_1, objError)
                Exit Sub
            End If

            If Not System.IO.Directory.Exists(cboUbicacion.Text) Then
                Dim objMensaje As New frmMensaje("Directorio nuevo", "El directorio no existe, ¿Desea crearlo?", frmMensaje.enuTiposMensajes.gAceptarCancelar)
                ' Declining leaves the dialog open without storing anything.
                If objMensaje.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.IO.Directory.CreateDirectory(cboUbicacion.Text)
                Else
                    Exit Sub
                End If
            End If

            ' These are stored only after every check has passed, so the properties hold the
            ' accepted values once the result is OK.
            _strNombreFichero = txtNombreFichero.Text
            _strUbicacion = cboUbicacion.Text

            'Actualiza el Combo de Ubicaciones de Datos
            Call subAnadeValorCombo(cboUbicacion)
            Me.Close()

            ' With the counter at 1, this showing proposed "Documento1". After the increment, the
            ' next showing proposes "Documento2".
            gintContadorDocumento = gintContadorDocumento + 1

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Dim objMuestraError As New frmError
            objError.subAnadeMensaje("Es necesario rellenar el nombre del fichero:" & ex.Message)
            objMuestraError.enuMuestraError(CONST_ERROR_1, objError)
        End Try

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdAyuda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAyuda.Click

        Dim objMuestraError As New frmMensaje(CONST_MENSAJE_1, "", frmMensaje.enuTiposMensajes.gAceptar)
        objMuestraError.ShowDialog()

    End Sub

    Private Sub lvwListadoPlantillas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwListadoPlantillas.SelectedIndexChanged

        ' The help text changes only when exactly one item is selected, so clearing the selection
        ' leaves the previous text in place.
        If lvwListadoPlantillas.SelectedItems.Count = 1 Then
            lblTextoAyuda.Text = lvwListadoPlantillas.SelectedItems.Item(0).Text
        End If

    End Sub

    Private Sub frmNuevoDocumento_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs on every activation, but proposes the name only on the first activation
        ' of each showing, so later activations keep what the name field holds.
        If Not _blnNombrePropuesto Then
            txtNombreFichero.Text = "Documento" & gintContadorDocumento.ToString
            _blnNombrePropuesto = True
        End If
    End Sub

    Private Sub frmNuevoDocumento_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Hiding the form rearms the proposal, so the next showing writes a fresh name from the
        ' current counter.
        If Not Me.Visible Then _blnNombrePropuesto = False
    End Sub

    Public ReadOnly Property proNombreArchivo() As String
        Get
            Return _strNombreFichero
        End Get
    End Property

    Public ReadOnly Property proUbicacion() As String
        Get
            Return _strUbicacion
        End Get
    End Property

    Public ReadOnly Property proTipoDocumento() As enuTipoDocumentoPlantilla
        Get
            Return _enuTipoDocumento
        End Get
    End Property

    Public ReadOnly Property proExtensionFichero() As String
        Get
            Return _strExtensionFichero
        End Get
    End Property

End Class
