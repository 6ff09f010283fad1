' Shows the recordings (.BUF files) in a data directory as children of a single root node in a
' tree, so the user can inspect, delete or pick one. The constructor fills the tree. Selecting a
' node stores it in _nodGrabacion, which every later lookup uses. Each child node's text is a
' fixed 73-character description followed by the file name, and strFicheroGrabacion relies on that
' layout to recover the name. Callers read proNombreFichero, proUbicacion and proTitulo after
' ShowDialog returns; all three give empty results when no file node was selected.
Option Strict Off
Option Explicit On

Imports V15_LibClasesVB

Partial Public Class frmRecorreBufferGrabaciones
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'TIPO DE VENTANA 
    Public Enum enuTipoVentana
        gVisualizacion
        gSeleccion
    End Enum

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'CONSTANTES 
    '----------- MESSAGE BOX GENERAL
    Public Const CONST_DESCRIPTOR_FORMULARIO As String = "frmGra"
    '----------- MENSAJES DE ERROR
    Private Const CONST_ERR_1 As String = "frmGra-Acceso al método: subGrabacionesDisponibles->"
    Private Const CONST_ERR_2 As String = "frmGra-Error al borrar una grabación"

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'DATOS
    Private _strDirectorioDatos As String
    Private _clsImagenes As clsImagenes
    ' Nodo elegido: Mono pierde SelectedNode al cerrar el diálogo, y los llamadores leen la
    ' grabación después de ShowDialog
    Private _nodGrabacion As TreeNode


    Public Sub New(ByVal enuTipoVentana As enuTipoVentana, ByVal strDirectorioDatos As String, ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        subInvocacionDespuesConstructor(enuTipoVentana, strDirectorioDatos, clsError, clsImagenes)

    End Sub

    ''' <summary>
    ''' The image list is assigned before the button image indexes so that those indexes resolve
    ''' against it. In selection mode the Accept button carries DialogResult.OK, so clicking it
    ''' closes the modal dialog with OK. Listing errors are added to the caller's clsError rather
    ''' than shown here.
    ''' </summary>
    Private Sub subInvocacionDespuesConstructor(ByVal enuTipoVentana As enuTipoVentana, ByVal strDirectorioDatos As String, ByRef clsError As clsError, ByRef clsImagenes As clsImagenes)

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'PASAMOS PARAMETROS A VARIABLES LOCALES 
        _strDirectorioDatos = strDirectorioDatos
        _clsImagenes = clsImagenes

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'INICIAMOS LOS CONTROLES
        tlbBarraHerramientas.ImageList = _clsImagenes.proListaImagenes16
        cmdBorrar.ImageIndex = 17
        cmdSalir.ImageIndex = 0


        Select Case enuTipoVentana
            Case enuTipoVentana.gVisualizacion
                Me.cmdBoton1.DialogResult = DialogResult.None
                Me.cmdBoton1.Visible = False
                Me.cmdBoton1.Text = ""
            Case enuTipoVentana.gSeleccion
                Me.cmdBoton1.DialogResult = DialogResult.OK
                Me.cmdBoton1.Visible = True
                Me.cmdBoton1.Text = "&Aceptar"
        End Select


        subGrabacionesDisponibles(clsError)

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'PROPIEDADES
    Public ReadOnly Property proNombreFichero() As String
        Get
            'DEVOLVEMOS EL NOMBRE DEL FICHERO
            Dim strNombreFichero As String = strFicheroGrabacion()
            If strNombreFichero = "" Then
                Return ""
            Else
                ' Only the uppercase extension is removed, so "X.BUF" gives "X".
                Return strNombreFichero.Replace(".BUF", "")
            End If
        End Get
    End Property
    Public ReadOnly Property proUbicacion() As String
        Get
            Dim strNombreFichero As String
            'DEVOLVEMOS LA UBICACION DEL FICHERO
            strNombreFichero = strFicheroGrabacion()
            If strNombreFichero = "" Then
                Return ""
            Else
                ' The directory is returned only while a file node is selected, so an empty result
                ' from either property means there is no selection.
                Return _strDirectorioDatos
            End If
        End Get
    End Property
    Public ReadOnly Property proTitulo() As String
        Get
            Dim strLinea As String
            Dim strFechaInicio As String
            Dim strFechaFin As String

            If strFicheroGrabacion() = "" Then
                strLinea = ""
            Else
                ' Both dates are read from INI-style sections of the .BUF file itself.
                strFechaInicio = fntLeeParametroFicheroINI("General", "Fecha", proUbicacion & "\" & strFicheroGrabacion())
                strFechaFin = fntLeeParametroFicheroINI("Datos Finales", "Fin Grabación", proUbicacion & "\" & strFicheroGrabacion())

                ' The fixed offsets expect each value to hold year at 0-3, month at 5-6, day at
                ' 8-9 and hours, minutes and seconds at 11, 14 and 17. They are rearranged as
                ' day/month/year hh:mm:ss, with "->" between start and end. A value shorter than
                ' 19 characters makes Substring throw.
                strLinea = strFechaInicio.Substring(8, 2) & "/" & strFechaInicio.Substring(5, 2) & "/" & strFechaInicio.Substring(0, 4) & " "
                strLinea = strLinea & strFechaInicio.Substring(11, 2)
                strLinea = strLinea & ":" & strFechaInicio.Substring(14, 2)
                strLinea = strLinea & ":" & strFechaInicio.Substring(17, 2)
                strLinea = strLinea & "->"
                strLinea = strLinea & strFechaFin.Substring(8, 2) & "/" & strFechaFin.Substring(5, 2) & "/" & strFechaFin.Substring(0, 4) & " "
                strLinea = strLinea & strFechaFin.Substring(11, 2)
                strLinea = strLinea & ":" & strFechaFin.Substring(14, 2)
                strLinea = strLinea & ":" & strFechaFin.Substring(17, 2)
            End If


            Return strLinea
        End Get
    End Property

    ''' <summary>
    ''' Returns the bare file name of the selected node, or "" when nothing or only the root is
    ''' selected.
    ''' </summary>
    Private Function strFicheroGrabacion() As String

        Dim strMatriz() As String
        Dim strFichero As String

        'Compruebo si hay un elemento seleccionado
        If IsNothing(_nodGrabacion) Then
            strFicheroGrabacion = ""
            Exit Function
        End If

        'Recupera el nombre del archivo de grabación
        strMatriz = _nodGrabacion.FullPath.Split(treeGrabaciones.PathSeparator)
        If strMatriz.Length < 2 Then
            strFicheroGrabacion = ""
        Else
            strFichero = strMatriz(1)
            ' Skips the 73-character padded description written by subGrabacionesDisponibles,
            ' leaving only the file name.
            strFicheroGrabacion = strFichero.Substring(73, strFichero.Length - 73)
        End If

    End Function
    ''' <summary>
    ''' Llena el árbol con las grabaciones (.BUF) del directorio, por orden de nombre. Cada nodo
    ''' muestra en 73 caracteres las fechas, el modo y la escala, seguidos del nombre del fichero.
    ''' </summary>
    Private Sub subGrabacionesDisponibles(ByRef clsError As clsError)
        Dim strFicheros() As String
        Dim strFichero As String
        Dim clsErrorGrabacion As clsError
        Dim clsRecorreBuffer As clsRecorreBuffer
        Dim strTexto As String

        Try
            ' The stored node is cleared because the nodes are about to be rebuilt, so a deleted
            ' recording cannot stay selected.
            _nodGrabacion = Nothing
            treeGrabaciones.Nodes.Clear()
            treeGrabaciones.Nodes.Add("Grabaciones")
            If System.IO.Directory.Exists(_strDirectorioDatos) Then
                strFicheros = System.IO.Directory.GetFiles(_strDirectorioDatos, "*.BUF")
                ' Sorting the full paths gives name order, since they all share the same
                ' directory.
                Array.Sort(strFicheros)
                For Each strFichero In strFicheros
                    strFichero = System.IO.Path.GetFileName(strFichero)
                    ' Each file gets its own error object, so a failing recording is reported with
                    ' its name and skipped while the rest are still listed.
                    clsErrorGrabacion = New clsError
                    clsRecorreBuffer = New clsRecorreBuffer(_strDirectorioDatos & "\" & strFichero, clsErrorGrabacion, _clsImagenes)
                    strTexto = clsRecorreBuffer.strFechaGrabaccion(clsErrorGrabacion) & " " & _
                               clsRecorreBuffer.proModoTexto.PadRight(12) & clsRecorreBuffer.proEscalaTemporalTexto
                    ' The buffer is released before the error check so it is freed on both paths.
                    clsRecorreBuffer.subLibera()
                    If clsErrorGrabacion.proHayErrores Then
                        clsError.subAnadeMensaje(CONST_ERR_1 & strFichero & ": " & clsErrorGrabacion.proTextoMensajes)
                    Else
                        ' Padding and then cutting to 73 characters fixes where the name starts. A
                        ' 30-character description gains 43 spaces; an 80-character one loses its
                        ' last 7.
                        treeGrabaciones.Nodes(0).Nodes.Add(strTexto.PadRight(73).Substring(0, 73) & strFichero)
                    End If
                Next
            End If
            ' The root is expanded even when the directory is missing or empty, leaving just the
            ' root node visible.
            treeGrabaciones.Nodes(0).Expand()
        Catch ex As Exception
            clsError.subAnadeMensaje(CONST_ERR_1 & ex.Message)
        End Try

    End Sub
    Private Sub subBorrarGrabacion()

        Dim clsError As New clsError
        Dim strFichero As String
        Dim frmMensaje As frmMensaje
        Dim frmError As frmError

        Try

            'Recupera el nombre del archivo de grabación
            strFichero = strFicheroGrabacion()
            If strFichero = "" Then
                Exit Sub
            End If
            ' Nothing is deleted unless the user answers OK in this confirmation dialog.
            frmMensaje = New frmMensaje("Borrado de grabación", "¿Desea borrar el archivo: " & strFichero & "?", frmMensaje.enuTiposMensajes.gAceptarCancelar)

            Dim blnAceptar As Boolean = (frmMensaje.ShowDialog = System.Windows.Forms.DialogResult.OK)
            frmMensaje.Dispose()

            If blnAceptar Then

                ' The matching .DAT file is deleted before the .BUF file, and then the list is
                ' rebuilt.
                Call System.IO.File.Delete(proUbicacion & "\" & strFichero.Replace(".BUF", ".DAT"))
                Call System.IO.File.Delete(proUbicacion & "\" & strFichero)

                subGrabacionesDisponibles(clsError)
            End If

        Catch myException As Exception
            'Mensaje de error
            frmError = New frmError
            ' Errors are collected in a local clsError and shown in the error form under the
            ' delete message.
            clsError.subAnadeMensaje(myException)
            frmError.enuMuestraError(CONST_ERR_2, clsError)
        End Try

    End Sub

    Private Sub tlbBarraHerramientas_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbBarraHerramientas.ButtonClick

        ' Index 0 cancels and closes, index 2 deletes, and any other index does nothing.
        Select Case tlbBarraHerramientas.Buttons.IndexOf(e.Button)
            Case 0
                'SALIDA
                DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()

            Case 2
                '================================================
                'BORRAR GRABACION
                subBorrarGrabacion()

        End Select

    End Sub

    Private Sub treeGrabaciones_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeGrabaciones.AfterSelect

        ' The label gets the "..\" prefix only for file nodes, so selecting the root clears it.
        _nodGrabacion = e.Node

        lblFicheroGrabacion.Text = strFicheroGrabacion()
        If lblFicheroGrabacion.Text <> "" Then lblFicheroGrabacion.Text = "..\" & lblFicheroGrabacion.Text

    End Sub
    ''' <summary>
    ''' Works on the node last stored by AfterSelect.
    ''' </summary>
    Private Sub treeGrabaciones_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeGrabaciones.DoubleClick

        Dim frmGrabacionDetalle As frmRecorreBufferGrabacionesDetalle

        'Visualización del detalle de la grabación
        lblFicheroGrabacion.Text = strFicheroGrabacion()
        If lblFicheroGrabacion.Text <> "" Then

            'Creamos la ventana
            frmGrabacionDetalle = New frmRecorreBufferGrabacionesDetalle(_clsImagenes, _strDirectorioDatos, lblFicheroGrabacion.Text)

            'Mostramos la información de la ventana y la mostramos
            lblFicheroGrabacion.Text = "..\" & lblFicheroGrabacion.Text
            ' The detail window is modal, and it is disposed once it closes.
            frmGrabacionDetalle.ShowDialog()
            frmGrabacionDetalle.Dispose()

        End If

    End Sub
End Class
