''' <summary>
''' Editor de un evento de demanda, abierto desde las propiedades de los dispositivos serie y
''' USB-DRV. El Id no se edita; los datos del comando se editan en hexadecimal separados por ":".
''' </summary>
Public Class frmDemaPropiedadesEventos
    Private Const CONST_ERR_1 As String = "frmDemProEve-Datos del comando no válidos"

    Private _shtIdEvento As Int16
    Private _btyDatos(-1) As Byte

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmDemaPropiedadesEventos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intIndice As Integer

        lblId.Text = "Evento " & _shtIdEvento.ToString("00")
        txtDatos.Text = ""
        For intIndice = 0 To _btyDatos.Length - 1
            If intIndice > 0 Then txtDatos.Text &= ":"
            txtDatos.Text &= _btyDatos(intIndice).ToString("X2")
        Next
    End Sub

    ''' <summary>
    ''' Pasa el texto a los datos; con un byte no válido el formulario sigue abierto
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim strDatos() As String = txtDatos.Text.Split(":"c)
        Dim btyDatos(strDatos.Length - 1) As Byte
        Dim intIndice As Integer

        Try
            For intIndice = 0 To strDatos.Length - 1
                btyDatos(intIndice) = Convert.ToByte(strDatos(intIndice).Trim, 16)
            Next
        Catch ex As Exception
            Dim clsError As New V15_LibClasesVB.clsError
            clsError.subAnadeMensaje(ex)
            Dim frmError As New V15_LibClasesVB.frmError
            frmError.enuMuestraError(CONST_ERR_1, clsError)
            Exit Sub
        End Try
        ' Se conserva el número de datos del evento
        For intIndice = 0 To Math.Min(btyDatos.Length, _btyDatos.Length) - 1
            _btyDatos(intIndice) = btyDatos(intIndice)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK 'no en el botón: Mono cierra el diálogo antes del Click
    End Sub

    Public Property proIdEvento() As Int16
        Get
            Return _shtIdEvento
        End Get
        Set(ByVal value As Int16)
            _shtIdEvento = value
        End Set
    End Property
    Public Property proNombreEvento() As String
        Get
            Return txtNombre.Text
        End Get
        Set(ByVal value As String)
            txtNombre.Text = value
        End Set
    End Property
    Public Property proPeriodoEvento() As Int16
        Get
            Return CShort(nudPeriodo.Value)
        End Get
        Set(ByVal value As Int16)
            nudPeriodo.Value = value
        End Set
    End Property
    ''' <summary>
    ''' Datos del comando; asignar un índice nuevo amplía los datos
    ''' </summary>
    Default Public Property proDato(ByVal shtIndice As Int16) As Byte
        Get
            Return _btyDatos(shtIndice)
        End Get
        Set(ByVal value As Byte)
            If shtIndice >= _btyDatos.Length Then ReDim Preserve _btyDatos(shtIndice)
            _btyDatos(shtIndice) = value
        End Set
    End Property

End Class
