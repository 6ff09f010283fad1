''' <summary>
''' Builds a composite channel expression such as "CA0+CA2" by appending channel and operator
''' choices from two combo boxes, and hands it back through proValorCompuestoCanal. The constructor
''' fills the channel list from the acquisition object's count of active analog signals and the
''' operator list with four fixed entries. Each append or clear first saves the current text in
''' _strPenultimaOperacion, so undo can restore exactly one step back and then disables itself until
''' the next edit. Setting the property makes its value the undo baseline. Accepting an empty
''' expression shows a message instead of closing.
''' </summary>
Public Class frmCanalesCompuestosEditorCanal

#Region " Windows Form Designer generated code "

#Region " Descriptores de Componentes "
    '*****************************************************************************************
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"
    Private Const CONST_DESCRIPTOR_FORMULARIO As String = "frmProCanCom"
    '*****************************************************************************************
#End Region

    Public Sub New(ByVal clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        subInvocacionDespuesConstructor(clsAdquisicion)

    End Sub

#End Region

    ''' <summary>
    ''' Single-level undo buffer holding the expression text as it was before the latest append or
    ''' clear.
    ''' </summary>
    Private _strPenultimaOperacion As String


#Region " Código inicializable de formulario "

    ' Estas sub rutinas son invocadas desde el constructor con lo
    ' que la inicialización del mismo queda completa. 
    '------------------------------------------------------------------------------------------
    Private Sub subInvocacionDespuesConstructor(ByVal clsAdquisicion As V15_LibreriaDispositivos.clsAdquisicion)
        Dim intCont As Integer

        cboCanales.Items.Clear()

        ' Items are the indices 0 to count-1 as text, so an item's position equals its channel
        ' number and SelectedIndex can be used directly as the channel.
        For intCont = 0 To clsAdquisicion.proSenalesAnalogicasActivasNumero - 1
            cboCanales.Items.Add(intCont.ToString())
        Next

        cboOperaciones.Items.Clear()
        cboOperaciones.Items.Add("[+] Suma")
        cboOperaciones.Items.Add("[-] Resta")
        cboOperaciones.Items.Add("[*] Multiplica")
        cboOperaciones.Items.Add("[/] Divide")

        cboCanales.SelectedIndex = 0
        cboOperaciones.SelectedIndex = 0

    End Sub
#End Region

    Private Sub cmdAnade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnade.Click
        _strPenultimaOperacion = Me.txtCanalCompuesto.Text
        If txtCanalCompuesto.Text = "" Then
            txtCanalCompuesto.Text += "CA" + CStr(cboCanales.SelectedIndex)
        Else
            ' Substring(1, 1) takes the symbol between the brackets, so "[*] Multiplica" gives
            ' "*"; with text "CA0" and channel 2 selected the result is "CA0*CA2".
            txtCanalCompuesto.Text += CStr(cboOperaciones.SelectedItem).Substring(1, 1) + "CA" + CStr(cboCanales.SelectedIndex)
        End If
        cmdDeshacer.Enabled = True
    End Sub

    Private Sub cmdBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBorrar.Click
        _strPenultimaOperacion = Me.txtCanalCompuesto.Text
        txtCanalCompuesto.Text = ""
        cmdDeshacer.Enabled = True
    End Sub

    Private Sub cmdDeshacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeshacer.Click
        ' Only one previous state is kept, so the button is disabled to prevent a second undo from
        ' repeating the same restore.
        Me.txtCanalCompuesto.Text = _strPenultimaOperacion
        Me.cmdDeshacer.Enabled = False
    End Sub


    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim objMensaje As V15_LibClasesVB.frmMensaje

        ' An empty expression is rejected here, so the dialog result is OK only when at least one
        ' channel was added.
        If txtCanalCompuesto.Text = "" Then
            objMensaje = New V15_LibClasesVB.frmMensaje("Atención", "Se debe seleccionar al menos un canal", V15_LibClasesVB.frmMensaje.enuTiposMensajes.gAceptar)
            objMensaje.ShowDialog()
            objMensaje.Dispose()
        Else
            Me.Close()
            cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

#Region "definición de propiedades"
    Public Property proValorCompuestoCanal() As String
        Get
            Return txtCanalCompuesto.Text
        End Get
        Set(ByVal Value As String)
            txtCanalCompuesto.Text = Value
            ' Making the assigned value the baseline means undo cannot go back past what the
            ' caller supplied.
            _strPenultimaOperacion = Value
            Me.cmdDeshacer.Enabled = False
        End Set
    End Property
#End Region

End Class
