' Runs one of four maintenance utilities on a chosen .BUF data file: an integrity test with
' optional correction, a sequence check, data modification or compaction. All four go through the
' one clsHerramientasFicheroDatos instance built in the constructor. The option buttons pick the
' utility and clear any chosen file. cmdFicheroDatos_Click then writes the folder and file name
' into that shared instance and enables Execute. cmdEjecutar_Click locks the controls, runs the
' checked utility and unlocks them. Each utility gathers failures in its own clsError and shows
' them in frmError under its own message.
Option Strict On
Option Explicit On

Public Class frmHerramientasAnalisisDatos

#Region "CONSTANTES"
    '=================
    'CONSTANTES GLOBALES
    '=================
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    '=================
    'CONSTANTES PUBLICAS
    '=================
    '=================
    'CONSTANTES PROTEGIDAS
    '=================
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmHerAna"

    ''' <summary>
    ''' Each message is prefixed with the form descriptor. CONST_ERR_3 serves both the modification
    ''' and the compaction utilities.
    ''' </summary>
    Protected Const CONST_ERR_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al ejecutar la Integridad Ficheros"
    Protected Const CONST_ERR_2 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al ejecutar la Comprobación de Secuencia"
    Protected Const CONST_ERR_3 As String = CONST_DESCRIPTOR_FORMULARIO & "-Error al ejecutar la Modificación de datos"

#End Region

#Region "VARIABLES"
    '=================
    'VARIABLES GLOBALES
    '=================
    Private _clsHerramientasFicheroDatos As clsHerramientasFicheroDatos
    ''' <summary>
    ''' Default data folder, used as the starting folder for both file choosers and passed to the
    ''' recordings browser.
    ''' </summary>
    Private _strDirectorioDatos As String
    Private _clsImagenes As V15_LibClasesVB.clsImagenes
    '=================
    'Variables PUBLICAS
    '=================
    '=================
    'VARIABLES PROTEGIDAS
    '=================
#End Region

#Region "CONSTRUCCION DEL FORMULARIO"
    ''' <summary>
    ''' InitializeComponent must run before the second step, because that step disables cmdEjecutar,
    ''' which has to exist by then.
    ''' </summary>
    Public Sub New(ByVal strDirectorioDatos As String, _
                    ByVal strDirectorioPlantillas As String, _
                    ByRef clsImagenes As V15_LibClasesVB.clsImagenes)
        Me.InitializeComponent()
        Me.subInvocacionDespuesConstructor(strDirectorioDatos, strDirectorioPlantillas, clsImagenes)
    End Sub
    Private Sub subInvocacionDespuesConstructor(ByVal strDirectorioDatos As String, _
                                ByVal strDirectorioPlantillas As String, _
                                ByVal clsImagenes As V15_LibClasesVB.clsImagenes)

        _strDirectorioDatos = strDirectorioDatos
        _clsImagenes = clsImagenes
        ' The file name is passed empty here; the real name is set later through proFichero, once
        ' the user has chosen a file.
        _clsHerramientasFicheroDatos = New clsHerramientasFicheroDatos(_strDirectorioDatos, "", strDirectorioPlantillas, clsImagenes)

        ' Execute stays off until a file has been chosen.
        Me.cmdEjecutar.Enabled = False

    End Sub
#End Region

#Region "FUNCIONES PRIVADAS"

    ''' <summary>
    ''' A True result from blnIntegridadTest means a problem was found, because the False branch
    ''' reports the files as correct. Correction is offered only when the test itself recorded no
    ''' errors. The correction writes into the same clsError1, so its failures reach the final check
    ''' as well.
    ''' </summary>
    Private Sub subUtilidadIntegridad()

        Dim clsError1 As V15_LibClasesVB.clsError
        Dim frmMsg As V15_LibClasesVB.frmMensaje
        Dim frmError As V15_LibClasesVB.frmError
        '
        clsError1 = New V15_LibClasesVB.clsError
        '
        If _clsHerramientasFicheroDatos.blnIntegridadTest(clsError1) = True Then
            If clsError1.proHayErrores = False Then
                frmMsg = New V15_LibClasesVB.frmMensaje("Utilidad de Integridad", "¿Desea realizar la corrección?", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptarCancelar)
                If frmMsg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    _clsHerramientasFicheroDatos.subIntegridadCorreccion(clsError1)
                    frmMsg = New V15_LibClasesVB.frmMensaje("Utilidad de Integridad", "Ficheros Corregidos", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
                    frmMsg.ShowDialog()
                End If
            End If
        Else
            frmMsg = New V15_LibClasesVB.frmMensaje("Utilidad de Integridad", "Ficheros Correctos", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
            frmMsg.ShowDialog()
        End If
        ' This check runs after either branch. It shows errors from the test, or from a correction
        ' the user accepted.
        If clsError1.proHayErrores = True Then
            frmError = New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_1, clsError1)
        End If

    End Sub
    Private Sub subUtilidadComprobarSecuencia()

        Dim clsError1 As V15_LibClasesVB.clsError

        clsError1 = New V15_LibClasesVB.clsError

        ' Unlike the modification and compaction utilities, this one does not reassign proFichero
        ' from the text box. It relies on the value cmdFicheroDatos_Click stored.
        _clsHerramientasFicheroDatos.subComprobacionSecuencial(clsError1, Me)
        If clsError1.proHayErrores = True Then
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_2, clsError1)
        End If

    End Sub
    Private Sub subUtilidadModificarDatos()

        Dim clsError1 As V15_LibClasesVB.clsError

        clsError1 = New V15_LibClasesVB.clsError
        '
        _clsHerramientasFicheroDatos.proFichero = Me.txtFicheroDatos.Text
        _clsHerramientasFicheroDatos.subModificacionDatos(clsError1, Me)
        If clsError1.proHayErrores = True Then
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_3, clsError1)
        End If

    End Sub
    ''' <summary>
    ''' Works like subUtilidadModificarDatos, but calls the compaction routine. Failures are
    ''' reported with the same message.
    ''' </summary>
    Private Sub subUtilidadCompactarDatos()

        Dim clsError1 As V15_LibClasesVB.clsError

        clsError1 = New V15_LibClasesVB.clsError
        '
        _clsHerramientasFicheroDatos.proFichero = Me.txtFicheroDatos.Text
        _clsHerramientasFicheroDatos.subCompactacionDatos(clsError1, Me)
        If clsError1.proHayErrores = True Then
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_3, clsError1)
        End If

    End Sub

#End Region

#Region "FUNCIONES PROTEGIDAS"

#End Region

#Region "FUNCIONES PUBLICAS"

#End Region

#Region "EVENTOS PUBLICOS"


#End Region

#Region "EVENTOS DEL FORMULARIO"

    ''' <summary>
    ''' Each of the four option handlers clears the chosen file and disables Execute. This stops a
    ''' file chosen for one utility from being run with another, which matters because the integrity
    ''' test uses a different chooser. When the option changes, the handler fires for both the
    ''' button that is unchecked and the one that is checked, and running it twice does no harm.
    ''' </summary>
    Private Sub rbtComprobarSecuencia_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtComprobarSecuencia.CheckedChanged

        Me.txtFicheroDatos.Text = ""
        Me.cmdEjecutar.Enabled = False

    End Sub

    Private Sub rbtIntegridad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtIntegridad.CheckedChanged

        Me.txtFicheroDatos.Text = ""
        Me.cmdEjecutar.Enabled = False

    End Sub

    Private Sub rbtModificarDatos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtModificarDatos.CheckedChanged

        Me.txtFicheroDatos.Text = ""
        Me.cmdEjecutar.Enabled = False

    End Sub

    Private Sub rbtConpactarDatos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtConpactarDatos.CheckedChanged

        Me.txtFicheroDatos.Text = ""
        Me.cmdEjecutar.Enabled = False

    End Sub
    ''' <summary>
    ''' The integrity test takes any .BUF file through a standard open-file dialog. The other
    ''' utilities pick a recording through frmRecorreBufferGrabaciones in selection mode.
    ''' </summary>
    Private Sub cmdFicheroDatos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFicheroDatos.Click

        If Me.rbtIntegridad.Checked = True Then
            Dim dlgFichero As New OpenFileDialog
            With dlgFichero
                .Title = "Abre Fichero .BUF..."
                .Filter = "Archivo Datos (*.BUF)|*.BUF"

                .InitialDirectory = _strDirectorioDatos
                If .ShowDialog = DialogResult.OK Then
                    .FileName = .FileName.Replace("/", "\") 'Mono da "/" (o mezcla "\" y "/"): se separan con "\" como en el resto
                    ' Splitting at the last backslash turns "C:\Datos\A1.BUF" into the folder
                    ' "C:\Datos" and the file "A1.BUF".
                    _clsHerramientasFicheroDatos.proDirectorioDatos = .FileName.Substring(0, .FileName.LastIndexOf("\"))
                    _clsHerramientasFicheroDatos.proFichero = .FileName.Substring(.FileName.LastIndexOf("\") + 1)
                    Me.txtFicheroDatos.Text = _clsHerramientasFicheroDatos.proFichero
                    Me.cmdEjecutar.Enabled = True
                Else
                    ' On cancel the shared instance loses its selection and Execute is disabled.
                    ' The text box is not cleared.
                    _clsHerramientasFicheroDatos.proDirectorioDatos = ""
                    _clsHerramientasFicheroDatos.proFichero = ""
                    Me.cmdEjecutar.Enabled = False
                End If
                .Dispose()
            End With
        Else
            Dim clsError1 As New V15_LibClasesVB.clsError
            ' A choice is accepted only when the browser returns OK and a non-empty title. "And"
            ' does not short-circuit, so proTitulo is read even on cancel. On cancel nothing is
            ' changed, so any earlier selection stays.
            Dim frmGrabaciones As New frmRecorreBufferGrabaciones(frmRecorreBufferGrabaciones.enuTipoVentana.gSeleccion, _
                                                                    _strDirectorioDatos, _
                                                                    clsError1, _
                                                                    _clsImagenes)
            '
            If frmGrabaciones.ShowDialog = Windows.Forms.DialogResult.OK And frmGrabaciones.proTitulo <> "" Then
                _clsHerramientasFicheroDatos.proDirectorioDatos = frmGrabaciones.proUbicacion
                ' The browser supplies the name without its extension, so ".BUF" is added here.
                _clsHerramientasFicheroDatos.proFichero = frmGrabaciones.proNombreFichero + ".BUF"

                Me.txtFicheroDatos.Text = _clsHerramientasFicheroDatos.proFichero
                Me.cmdEjecutar.Enabled = True

            End If
        End If

    End Sub

    ''' <summary>
    ''' The choices are locked while a utility runs, so the selection cannot change and Execute
    ''' cannot be pressed again mid-run. Each option is tested separately, and whichever is checked
    ''' gets run.
    ''' </summary>
    Private Sub cmdEjecutar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEjecutar.Click

        Me.cmdEjecutar.Enabled = False
        Me.cmdFicheroDatos.Enabled = False
        Me.fraMArco1.Enabled = False

        If Me.rbtIntegridad.Checked = True Then
            Me.subUtilidadIntegridad()
        End If

        If Me.rbtComprobarSecuencia.Checked = True Then
            Me.subUtilidadComprobarSecuencia()
        End If

        If Me.rbtModificarDatos.Checked = True Then
            Me.subUtilidadModificarDatos()
        End If
        If Me.rbtConpactarDatos.Checked = True Then
            Me.subUtilidadCompactarDatos()
        End If

        ' Everything is re-enabled, Execute included, so the same file can be processed again
        ' without choosing it a second time.
        Me.cmdEjecutar.Enabled = True
        Me.cmdFicheroDatos.Enabled = True
        Me.fraMArco1.Enabled = True


    End Sub

#End Region

End Class
