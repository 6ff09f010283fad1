Imports V15_LibClasesVB
Imports V15_LibreriaDispositivos

'-----------------------------------------------------------------
' COMENTARIOS DEL FORMULARIO
'-----------------------------------------------------------------
' Descripcion:  base de los documentos hijos que visualizan la
'               adquisición (frmHijoAdquisicionGraficos). La ventana
'               principal los recorre con TypeOf ... Is frmHijoAdquisicion
'               y les entrega el estado y las muestras del motor.
' Dependencias: frmHijo, V15_LibClasesVB.clsGraficoPagina
'-----------------------------------------------------------------
Public MustInherit Class frmHijoAdquisicion
    Inherits frmHijo

    Private _clsGraficoPagina As clsGraficoPagina

    'Página de gráficos del documento
    Public Property proGraficoPagina() As clsGraficoPagina
        Get
            Return _clsGraficoPagina
        End Get
        Set(ByVal Value As clsGraficoPagina)
            _clsGraficoPagina = Value
        End Set
    End Property

    'Ajusta menús y barra al estado del motor de adquisición
    Public MustOverride Sub subAdquisicionAjustaEstado()

    'Prepara los gráficos al iniciar la adquisición
    Public MustOverride Sub subVisualizaIniciaGraficos()

    'Pinta una muestra del motor en el instante dado
    Public MustOverride Sub subVisualizaMuestra(ByRef clsError As clsError, ByRef dblTiempo As Double, ByRef udtDatoBuffer As clsAdquisicion.udtDatoBuffer)

    'Avanza o retrocede la ventana de los gráficos las unidades dadas
    Public MustOverride Sub subVisualizaAvanzaGraficos(ByVal blnAvanza As Boolean, ByVal shtUnidades As Short)

    'Número de unidades que se ven a la vez en los gráficos
    Public MustOverride ReadOnly Property proVisualizaMaximoNumeroUnidades() As Short

End Class
