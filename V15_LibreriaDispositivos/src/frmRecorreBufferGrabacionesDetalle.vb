' A dialog shows the header details of one recording file and lets the comment be edited.
' Construction joins the directory and file name, opens the file through clsRecorreBuffer and
' copies its mode, time scale, sample count, start and end times, input counts and comment into
' the controls. The buffer object and full path are kept in fields for the accept handler, which
' releases the buffer and stores the edited comment. The toolbar's exit button closes the dialog
' with Cancel and saves nothing.
Imports V15_LibClasesVB.modModuloGeneral
Imports V15_LibClasesVB
Imports V15_LibClasesVB.modConstantesGlobales

Public Class frmRecorreBufferGrabacionesDetalle
    Private _clsRecorreBuffer As clsRecorreBuffer
    Private _strFicheroGrabacion As String
    Private _clsImagenes As clsImagenes

    Public Sub New(ByRef clsImagenes As clsImagenes, ByVal strDirectorioDatos As String, ByVal strFicheroDatos As String)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Inicializa los datos.
        subInvocacionDespuesConstructor(clsImagenes, strDirectorioDatos, strFicheroDatos)
    End Sub

    'Métodos privados *******************************************************************************************+

    Private Sub subInvocacionDespuesConstructor(ByRef clsImagenes As clsImagenes, ByVal strDirectorioDatos As String, ByVal strFicheroDatos As String)
        Dim clsError As New clsError
        '-------------------------------------------------------------------+

        'Asigna el texto a las etiquetas de la pantalla.
        Text = Text + ": " + strFicheroDatos
        _clsImagenes = clsImagenes
        ' The separator is always inserted, so "C:\Datos" and "a.dat" give "C:\Datos\a.dat", while
        ' a directory already ending in a backslash gives a doubled one.
        _strFicheroGrabacion = strDirectorioDatos + "\" + strFicheroDatos
        _clsRecorreBuffer = New clsRecorreBuffer(_strFicheroGrabacion, clsError, _clsImagenes)

        lblModo.Text = _clsRecorreBuffer.proModoTexto
        lblEscala.Text = _clsRecorreBuffer.proEscalaTemporalTexto
        lblMuestras.Text = _clsRecorreBuffer.proNumeroMuestras.ToString
        ' Both times are shown as 24-hour time followed by day/month/year.
        lblFechaInicio.Text = _clsRecorreBuffer.proFechaInicioGrabaciondtm.ToString("HH:mm:ss dd/MM/yyyy")
        lblFechaFin.Text = _clsRecorreBuffer.proFechaFinGrabaciondtm.ToString("HH:mm:ss dd/MM/yyyy")
        lblEntradasAnalogicas.Text = _clsRecorreBuffer.proNumeroEntradasAnalogicas
        lblEntradasDigitales.Text = _clsRecorreBuffer.proNumeroEntradasDigitales
        txtComentario.Text = _clsRecorreBuffer.proComentario

        'Prepara la barra de herramientas.
        tlbBarraHerramientas.ImageList = _clsImagenes.proListaImagenes16
        ' The exit button takes the first image of the 16-pixel list assigned just above.
        cmdSalir.ImageIndex = 0

    End Sub

    Private Sub tlbBarraHerramientas_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbBarraHerramientas.ButtonClick
        ' The handler works by button position, so adding a button before the exit button would
        ' change which case runs.
        Dim intIndice As Integer = tlbBarraHerramientas.Buttons.IndexOf(e.Button)
        '-------------------------------------------------------------------+

        Select Case intIndice
            Case 0
                'Salir.
                DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' The buffer is released before the comment is written to the same recording file.
        _clsRecorreBuffer.subLibera()
        ' The comment is stored under section "General" and key "Comentario" of the recording file
        ' itself.
        blnEscribeParametroFicheroINI("General", "Comentario", _strFicheroGrabacion, txtComentario.Text)
    End Sub


End Class
