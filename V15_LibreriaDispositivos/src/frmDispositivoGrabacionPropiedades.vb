''' <summary>
''' Propiedades del dispositivo de grabación: la grabación a reproducir (elegida en la ventana de
''' grabaciones), el modo de ejecución y el paso de la navegación manual.
''' </summary>
Public Class frmDispositivoGrabacionPropiedades
    Private Const CONST_ERR_1 As String = "frmDisGraPro-Error al mostrar las grabaciones"

    Private _clsAdquisicion As clsAdquisicion

    Public Sub New(ByRef clsAdquisicion As clsAdquisicion)
        MyBase.New()
        InitializeComponent()
        _clsAdquisicion = clsAdquisicion
    End Sub

    ''' <summary>
    ''' Only a confirmed selection with a non-empty file name replaces the path, built as location,
    ''' backslash, name and ".BUF"; any errors the recordings window gathered are shown after it is
    ''' disposed.
    ''' </summary>
    Private Sub cmdFichero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFichero.Click
        Dim clsError As New V15_LibClasesVB.clsError
        Dim frmGrabaciones As New frmRecorreBufferGrabaciones(frmRecorreBufferGrabaciones.enuTipoVentana.gSeleccion, _
                                                              _clsAdquisicion.proDirectorioGrabaciones, clsError, _
                                                              _clsAdquisicion.proImagenes)
        If frmGrabaciones.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso frmGrabaciones.proNombreFichero <> "" Then
            txtFichero.Text = frmGrabaciones.proUbicacion & "\" & frmGrabaciones.proNombreFichero & ".BUF"
        End If
        frmGrabaciones.Dispose()
        If clsError.proHayErrores Then
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_1, clsError)
        End If
    End Sub

    ''' <summary>
    ''' The path lives only in the text box, so the form returns whatever is displayed, including
    ''' manual edits.
    ''' </summary>
    Public Property proFicheroDatos() As String
        Get
            Return txtFichero.Text
        End Get
        Set(ByVal value As String)
            txtFichero.Text = value
        End Set
    End Property
    Public Property proModoEjecucion() As clsDispositivoGrabacion.enuModoEjecucion
        Get
            ' The combo position is returned as the enum value, so the combo items must stay in
            ' the same order as the enum; with nothing selected this gives -1.
            Return cboModoEjecucion.SelectedIndex
        End Get
        Set(ByVal value As clsDispositivoGrabacion.enuModoEjecucion)
            cboModoEjecucion.SelectedIndex = value
        End Set
    End Property
    Public Property proManualPasoX() As Int16
        Get
            Return CShort(nudPasoX.Value)
        End Get
        Set(ByVal value As Int16)
            ' NumericUpDown throws if the value falls outside its Minimum and Maximum range.
            nudPasoX.Value = value
        End Set
    End Property

End Class
