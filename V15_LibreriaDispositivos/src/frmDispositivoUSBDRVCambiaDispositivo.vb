''' <summary>
''' Dialog for editing a USB device match: VID and PID as four-digit hexadecimal text, an integer
''' instance and a full or basic hardware mode. The constructor fills the hardware selector. Aceptar
''' validates the text boxes and sets an OK result only when every check passes. The properties read
''' and write the controls directly, so a caller sets them before showing the dialog and reads them
''' after it closes with OK.
''' </summary>
Public Class frmDispositivoUSBDRVCambiaDispositivo
#Region "Variables a nivel de modulo"
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmUSBDRVCAMDIS"

#End Region

#Region "Metodos"
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        subInvocacionDespuesConstructor()

    End Sub

    Private Sub subInvocacionDespuesConstructor()
        ' Clearing first means the selector ends up with exactly these two entries, with Completo
        ' preselected.
        cntHardware.Items.Clear()
        cntHardware.subAddItem(clsDispositivoUSBDRV.enuHardware.gCompleto, "Completo")
        cntHardware.subAddItem(clsDispositivoUSBDRV.enuHardware.gBasico, "Básico")
        cntHardware.subIdFija(clsDispositivoUSBDRV.enuHardware.gCompleto)
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        Dim nHex As Integer
        Dim objError As New V15_LibClasesVB.clsError

        Try
            ' Modo válido
            nHex = "&h" + cntPID.proCajaTexto
            ' Length is checked separately because "12345" converts fine but is still rejected.
            If cntPID.proCajaTexto.Length <> 4 Then
                objError.subAnadeMensaje("El campo PID debe tener 4 dígitos y hexadecimal")
            End If

            nHex = "&h" + cntVID.proCajaTexto
            If cntVID.proCajaTexto.Length <> 4 Then
                objError.subAnadeMensaje("El campo VID debe tener 4 dígitos y hexadecimal")
            End If

            ' Only tests that the instance text converts to an Integer; a failure goes to the
            ' Catch.
            nHex = cntInstancia.proCajaTexto

            ' Messages are collected so PID and VID length problems are shown together, and the
            ' dialog stays open.
            If objError.proHayErrores Then
                Dim objFormularioError As New V15_LibClasesVB.frmError

                objFormularioError.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO + " cmdAceptar_Click", objError)
                Exit Sub
            End If

            ' Antes de salir, todo ha sido validado
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ' Failed conversions end here, so DialogResult stays unset and the dialog remains
            ' open.
            Dim objFormulario As New V15_LibClasesVB.frmError

            objFormulario.enuMuestraError(CONST_DESCRIPTOR_FORMULARIO + " cmdAceptar_Click", ex)
        End Try

    End Sub

#End Region

#Region "Propiedades"

    Public Property proMatchVID() As String
        Get
            Return cntVID.proCajaTexto
        End Get
        Set(ByVal value As String)
            cntVID.proCajaTexto = value
        End Set
    End Property

    Public Property proMatchPID() As String
        Get
            Return cntPID.proCajaTexto
        End Get
        Set(ByVal value As String)
            cntPID.proCajaTexto = value
        End Set
    End Property

    Public Property proInstancia() As Integer
        Get
            ' The text converts implicitly to Integer; Aceptar tests the same conversion
            ' before closing.
            Return cntInstancia.proCajaTexto
        End Get
        Set(ByVal value As Integer)
            cntInstancia.proCajaTexto = value
        End Set
    End Property

    Public Property proHardware() As clsDispositivoUSBDRV.enuHardware
        Get
            ' The selected id is converted implicitly to the enumeration.
            Return cntHardware.strIdSelecionado()
        End Get
        Set(ByVal value As clsDispositivoUSBDRV.enuHardware)
            cntHardware.subIdFija(value)
        End Set
    End Property
#End Region
End Class
