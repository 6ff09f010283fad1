' Menu handlers of the main MDI form: they open the buffer analysis tools and the data access tool
' on the buffer and template folders under the startup directory, arrange the child windows, show
' the about box and delete the licence. The buffer and template paths are built by appending
' module constants to gstrDirectorioInicial. Both the access tool and licence deletion report
' problems through a clsError object, which is checked afterwards and shown with frmError.
Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos
Partial Public Class frmMDIPrincipal
    Inherits System.Windows.Forms.Form

    Private Const CONST_ERR_5 As String = "frmMDI-Error al utilizar las herramientas de análisis de buffers"

    Private Sub mnuHerMotorAnalisis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHerMotorAnalisis.Click
        'Motor de acceso de datos.
        Using frmHerAnalisisDatos As New frmHerramientasAnalisisDatos(gstrDirectorioInicial & CONST_DIRECTORIO_BUFFER, gstrDirectorioInicial & CONST_DIRECTORIO_PLANTILLAS, gclsImagenes)
            ' ShowDialog blocks until the tool window closes. A form shown modally is not disposed
            ' when it closes, so the Using block disposes it.
            frmHerAnalisisDatos.ShowDialog()
        End Using
    End Sub
    Private Sub mnuHerMotorAccess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHerMotorAccess.Click
        '   Creamos el objeto de acceso a datos
        Dim clsDatos As New clsHerramientasFicheroDatos(gstrDirectorioInicial & CONST_DIRECTORIO_BUFFER, "", gstrDirectorioInicial & CONST_DIRECTORIO_PLANTILLAS, gclsImagenes)
        Dim objError As New clsError
        ' The tool gets an empty clsError to fill in, so errors come back through this object
        ' rather than as exceptions. The form itself is passed along.
        Call clsDatos.subAccess(objError, Me)
        ' The error form appears only when the tool recorded an error. On success nothing is
        ' shown.
        If objError.proHayErrores Then
            Dim frmError As New frmError
            Call frmError.enuMuestraError(CONST_ERR_5, objError)
        End If

    End Sub
    ''' <summary>
    ''' LayoutMdi only moves this form's MDI children.
    ''' </summary>
    Private Sub mnuVenTituloHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVenTituloHorizontal.Click
        Call Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
    Private Sub mnuVenTituloVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVenTituloVertical.Click
        Call Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub
    Private Sub mnuVenCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVenCascada.Click
        Call Me.LayoutMdi(MdiLayout.Cascade)
    End Sub
    Private Sub mnuVenArrastre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVenArrastre.Click
        Call Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub
    Private Sub mnuAyuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAyuAcercaDe.Click
        'DESCRIPCION: Selecciona la opcion "AcercaDe" del menu
        '*** Formulario AcercaDe.  Información sobre la aplicación
        Dim frmAyud As New frmAcercaDe
        ' The about box is modal, so the handler waits here until it is closed.
        frmAyud.ShowDialog()
        frmAyud = Nothing
    End Sub
    Private Sub mnuAyuBorrarLicencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAyuBorrarLicencia.Click
        Dim objError As clsError
        objError = New clsError
        ' The licence file name is resolved against the startup directory.
        Call gclsLicencia.subLicenciaBorra(objError, gstrDirectorioInicial, CONST_LICENCIA_FICHERO_REGISTRO)
        ' Whether or not deletion failed, the End below terminates the whole application once this
        ' handler reaches it.
        If objError.proHayErrores Then
            Dim frmError As New frmError
            Call frmError.enuMuestraError("frmMDI bLicenciaBorrar_Click:", objError)
        End If
        End
    End Sub

End Class
