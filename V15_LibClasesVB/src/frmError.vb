''' <summary>
''' Shows an error in a modal dialog, with a caption saying where the failure happened and a detail
''' text. The detail comes either from an exception's message or from a clsError's message text.
''' Both overloads fill the same two controls and then block in ShowDialog, returning the
''' DialogResult the form closes with.
''' </summary>
Public Class frmError
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------
    ' COMENTARIOS DEL FORMULARIO
    '-----------------------------------------------------------------
    ' Descripcion:  formulario para aceptación de errores
    ' Dependencias: clsError
    '-----------------------------------------------------------------

    '-----------------------------------------------------------------
    ' VARIABLES / CONSTANTES INTERNAS
    '-----------------------------------------------------------------
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmErr"

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

#Region "Method - Muestra error sin clase de errores"

    Public Overloads Function enuMuestraError(ByVal strError As String, ByVal expExcepcion As System.Exception) As System.Windows.Forms.DialogResult
        lblError.Text = strError
        ' expExcepcion must not be Nothing, since reading Message from it would throw before the
        ' dialog appears.
        txtDescripcionError.Text = expExcepcion.Message
        Return Me.ShowDialog()
    End Function

#End Region

#Region "Method - Mueastra error con clase de errores"
    Public Overloads Function enuMuestraError(ByVal strPuntoAplicacionError As String, ByVal classErrores As clsError) As System.Windows.Forms.DialogResult
        lblError.Text = strPuntoAplicacionError
        txtDescripcionError.Text = classErrores.proTextoMensajes
        ' This blocks like the other overload, so the caller gets the result only after the user
        ' closes the form.
        Return Me.ShowDialog()
    End Function
#End Region

End Class
