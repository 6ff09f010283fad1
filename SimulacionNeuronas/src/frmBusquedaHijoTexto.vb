Imports V15_LibClasesVB

'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  búsqueda y reemplazo en el texto de un documento de
'               texto (frmHijoTexto). Una sola ventana para todos los
'               documentos (gfrmBusquedaReemplazosTexto); guarda el
'               patrón, las opciones y la posición de la última búsqueda
'               (udtParametrosBusqueda) para "Buscar siguiente".
' Dependencias: V15_LibClasesVB (udtParametrosBusqueda, enuInvocaBusqueda)
'-----------------------------------------------------------------
Public Class frmBusquedaHijoTexto

    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmBusHijTex"
    Private Const CONST_MEN_1 As String = CONST_DESCRIPTOR_FORMULARIO & "-Búsqueda"

    ' Parámetros de la última búsqueda
    Private _udtParametrosBusqueda As udtParametrosBusqueda
    ' Texto del documento sobre el que se busca
    Private _rtbTexto As RichTextBox

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    '-----------------------------------------------------------------
    ' Method:       subInvocaBusqueda
    ' Argumentos:   frmPropietario  ->  ventana sobre la que se muestra
    '               rtbTexto        ->  texto del documento
    '               enuInvoca       ->  ventana de búsqueda, de reemplazo, o
    '                                   búsqueda siguiente sin ventana
    '-----------------------------------------------------------------
    Public Sub subInvocaBusqueda(ByVal frmPropietario As Form, ByVal rtbTexto As RichTextBox, ByVal enuInvoca As enuInvocaBusqueda)

        ' Otro documento, o el cursor movido: se busca desde el cursor
        If Not rtbTexto Is _rtbTexto Then _udtParametrosBusqueda.lngUltimaPosicion = rtbTexto.SelectionStart + rtbTexto.SelectionLength
        _rtbTexto = rtbTexto

        Select Case enuInvoca
            Case enuInvocaBusqueda.gVentanaSiguiente
                ' Sin patrón todavía se abre la ventana de búsqueda
                If _udtParametrosBusqueda.strPatronBusqueda <> "" Then
                    blnBuscaSiguiente(True)
                    Exit Sub
                End If
                subMuestra(frmPropietario, False)
            Case enuInvocaBusqueda.gVentanaBusqueda
                subMuestra(frmPropietario, False)
            Case enuInvocaBusqueda.gVentanaReemplazar
                subMuestra(frmPropietario, True)
        End Select

    End Sub

    Private Sub subMuestra(ByVal frmPropietario As Form, ByVal blnReemplazo As Boolean)

        Me.Text = If(blnReemplazo, "Reemplazar", "Buscar")
        lblReemplazar.Visible = blnReemplazo
        txtReemplazar.Visible = blnReemplazo
        cmdReemplazar.Visible = blnReemplazo
        cmdReemplazarTodo.Visible = blnReemplazo
        If _rtbTexto.SelectionLength > 0 Then txtBuscar.Text = _rtbTexto.SelectedText

        If Not Me.Visible Then Me.Show(frmPropietario)
        Me.Activate()
        txtBuscar.Focus()

    End Sub

    ' Toma de la ventana el patrón y las opciones
    Private Sub subLeeParametros()

        _udtParametrosBusqueda.strPatronBusqueda = txtBuscar.Text
        _udtParametrosBusqueda.udtOpcionesBusqueda = RichTextBoxFinds.None
        If chkMayusculas.Checked Then _udtParametrosBusqueda.udtOpcionesBusqueda = _udtParametrosBusqueda.udtOpcionesBusqueda Or RichTextBoxFinds.MatchCase
        If chkPalabraCompleta.Checked Then _udtParametrosBusqueda.udtOpcionesBusqueda = _udtParametrosBusqueda.udtOpcionesBusqueda Or RichTextBoxFinds.WholeWord

    End Sub

    '-----------------------------------------------------------------
    ' Function:     blnBuscaSiguiente
    ' Descripcion:  selecciona la siguiente aparición del patrón desde la
    '               última posición; al llegar al final avisa (si se pide)
    '               y la próxima búsqueda empieza al principio
    ' Devuelve:     verdad si se encontró
    '-----------------------------------------------------------------
    Private Function blnBuscaSiguiente(ByVal blnAvisa As Boolean) As Boolean

        Dim intPosicion As Integer = -1

        With _udtParametrosBusqueda
            If .strPatronBusqueda = "" Then Return False
            If .lngUltimaPosicion < _rtbTexto.TextLength Then
                intPosicion = _rtbTexto.Find(.strPatronBusqueda, CInt(.lngUltimaPosicion), .udtOpcionesBusqueda)
            End If
            If intPosicion = -1 Then
                .lngUltimaPosicion = 0
                If blnAvisa Then
                    Dim frmAviso As New frmMensaje(CONST_MEN_1, "No se encuentra """ & .strPatronBusqueda & """", frmMensaje.enuTiposMensajes.gAceptar)
                    frmAviso.ShowDialog()
                End If
                Return False
            End If
            _rtbTexto.Select(intPosicion, .strPatronBusqueda.Length)
            .lngUltimaPosicion = intPosicion + .strPatronBusqueda.Length
        End With

        Return True

    End Function

    ' Verdad si la selección del texto es el patrón buscado
    Private Function blnSeleccionEsPatron() As Boolean

        With _udtParametrosBusqueda
            If _rtbTexto.SelectionLength <> .strPatronBusqueda.Length Then Return False
            If (.udtOpcionesBusqueda And RichTextBoxFinds.MatchCase) = RichTextBoxFinds.MatchCase Then
                Return _rtbTexto.SelectedText = .strPatronBusqueda
            Else
                Return String.Compare(_rtbTexto.SelectedText, .strPatronBusqueda, True) = 0
            End If
        End With

    End Function

    Private Sub cmdBuscarSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarSiguiente.Click
        subLeeParametros()
        blnBuscaSiguiente(True)
    End Sub

    ' Reemplaza la aparición seleccionada y busca la siguiente
    Private Sub cmdReemplazar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReemplazar.Click

        subLeeParametros()
        If blnSeleccionEsPatron() Then
            _rtbTexto.SelectedText = txtReemplazar.Text
            _udtParametrosBusqueda.lngUltimaPosicion = _rtbTexto.SelectionStart
        End If
        blnBuscaSiguiente(True)

    End Sub

    ' Reemplaza todas las apariciones desde el principio
    Private Sub cmdReemplazarTodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReemplazarTodo.Click

        Dim intReemplazos As Integer = 0

        subLeeParametros()
        _udtParametrosBusqueda.lngUltimaPosicion = 0
        Do While blnBuscaSiguiente(False)
            _rtbTexto.SelectedText = txtReemplazar.Text
            _udtParametrosBusqueda.lngUltimaPosicion = _rtbTexto.SelectionStart
            intReemplazos += 1
        Loop

        Dim frmAviso As New frmMensaje(CONST_MEN_1, intReemplazos.ToString & " reemplazos", frmMensaje.enuTiposMensajes.gAceptar)
        frmAviso.ShowDialog()

    End Sub

    Private Sub cmdCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Hide()
    End Sub

    ' La ventana se oculta y se conserva para la próxima búsqueda
    Private Sub frmBusquedaHijoTexto_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
