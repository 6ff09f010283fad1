Imports System.Windows.Forms
Public MustInherit Class frmHijo

    ''' <summary>
    ''' Starts False; this class only stores the flag and never reads it when closing.
    ''' </summary>
    Private _blnCierraVentana As Boolean = False

    Private _strNombreFichero As String
    Private _strUbicacion As String

    Public Sub New()
        ' Lligada al disseny de formularis. Necessari cridar-la.
        Me.InitializeComponent()
        ' Runs after InitializeComponent, so both file properties return empty strings, not
        ' Nothing, until set.
        subInvocacionDespuesConstructor()
    End Sub

    Private Sub subInvocacionDespuesConstructor()
        'Inicializar aquí las variables
        _strNombreFichero = ""
        _strUbicacion = ""
    End Sub
    ' Nombre f&iacute;sico del Fichero
    Public Property proNombreFichero() As String
        Get
            Return _strNombreFichero
        End Get
        Set(ByVal Value As String)
            ' No check here: Nothing or any string is stored as given.
            _strNombreFichero = Value
        End Set
    End Property

    'Directorio f&iacute;sico del Fichero
    Public Property proUbicacionFichero() As String
        Get
            Return _strUbicacion
        End Get
        Set(ByVal Value As String)
            _strUbicacion = Value
        End Set
    End Property

    'Cancela el Cierre de una Ventana
    Public Property proCierraVentana() As Boolean
        Get
            Return _blnCierraVentana
        End Get
        Set(ByVal Value As Boolean)
            _blnCierraVentana = Value
        End Set
    End Property

End Class
