Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' indica si el formulario se puede cerrar, o si me han pedido cerrarlo
    ''' se hizo para solucionar el fallo que ocurria cuando se abria una
    ''' ventana secundaria y se cerraba el formuliario principal el form
    ''' no se cerraba, y se quedaba la aplicason en memoria.
    ''' </summary>
    Private _blnCierraVentana As Boolean = False

    ''' <summary>
    ''' estructura con los datos basicos de cada visualización, jaula,
    ''' contadores, etc..
    ''' </summary>
    Private _udtVisualizaJaulaDatos(1) As udtJaula

    ''' <summary>
    ''' Declared with upper bound 1, so each array holds two slots (indices 0 and 1), one per cage
    ''' menu item; keep the same size as _udtVisualizaJaulaDatos so one index reaches a cage's data
    ''' and both of its charts.
    ''' </summary>
    Private _clsVisualizaJaulaGraficoContadores(1) As V15_LibClasesVB.clsGrafico
    ''' <summary>
    ''' Signal charts per cage, in parallel with the counter charts above, so adding a cage means
    ''' growing all three arrays together.
    ''' </summary>
    Private _clsVisualizaJaulaGraficoSenales(1) As V15_LibClasesVB.clsGrafico

    ''' <summary>
    ''' The error object is passed ByRef, so the callee can replace the caller's reference, not only
    ''' change its contents.
    ''' </summary>
    Public Sub New(ByRef clsError As V15_LibClasesVB.clsError)
        InitializeComponent()
        ' This must come after InitializeComponent, so the controls created by the designer
        ' already exist when it runs.
        subInvocacionDespuesConstructor(clsError)
    End Sub

End Class
