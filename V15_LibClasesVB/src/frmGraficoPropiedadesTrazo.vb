' A dialog for editing a chart trace's settings, such as title, visibility, trace type, colour and
' thickness, and a block's colour, size and thickness. Each property reads and writes its control
' directly, so the form keeps no copy of the values. The constructor fills the combo boxes after
' InitializeComponent. The index-based setters rely on those items, so call them only after
' construction.
Imports V10_LibControlesVB.ModuloColores_Control

Public Class frmGraficoPropiedadesTrazo
    Protected Const CONST_DESCRIPTOR_FORMULARIO As String = "frmProTra"

    '---------------------------------------------
    'Version del Componente
    '---------------------------------------------
    Private Const CONST_VERSION_COMPONENTE As String = "1.0"

    Public WriteOnly Property proTipoGrafico() As Int32
        Set(ByVal iGrafico As Int32)
            Select Case iGrafico
                Case 0  'Va punto a punto, no hay grosor de linea 
                Case 1  'Linea continua, existe grosor de trazo
            End Select
        End Set
    End Property

    Public Property proTitulo() As String
        Get
            Return cntTitulo.proCajaTexto
        End Get
        Set(ByVal sTitulo As String)
            cntTitulo.proCajaTexto = sTitulo
        End Set
    End Property

    Public Property proVisible() As Boolean
        Get
            Return chkVisible.Checked
        End Get
        Set(ByVal bChequeo As Boolean)
            chkVisible.Checked = bChequeo
        End Set
    End Property

    Public Property proLineaEntrePuntos() As Boolean
        Get
            Return chkLinea.Checked
        End Get
        Set(ByVal bChequeo As Boolean)
            chkLinea.Checked = bChequeo
        End Set
    End Property

    Public Property proTipo() As Int32
        Get
            Return cntTipoTrazo.SelectedIndex
        End Get
        Set(ByVal iIndex As Int32)
            cntTipoTrazo.SelectedIndex = iIndex
            ' Index 9 ("Barra Entre Unidades") also disables the combo so the user cannot change
            ' the type. Setting another index later does not re-enable it.
            If iIndex = 9 Then cntTipoTrazo.Enabled = False
        End Set
    End Property

    Public Property proColor() As System.Drawing.Color
        Get
            Return cntColorTrazo.proColor
        End Get
        Set(ByVal oColor As System.Drawing.Color)
            cntColorTrazo.proColor = oColor
        End Set
    End Property

    Public Property proGrosor() As Int32
        Get
            ' Combo index 0 holds value 1, so the getter adds 1: index 4 gives thickness 5. With
            ' no selection (-1) it returns 0.
            Return cntGrosorTrazo.SelectedIndex + 1
        End Get
        Set(ByVal iIndex As Int32)
            ' Values 1 to 25 map to indices 0 to 24. A value of 0 gives -1, which clears the
            ' selection. Larger values make the ComboBox throw ArgumentOutOfRangeException.
            cntGrosorTrazo.SelectedIndex = iIndex - 1
        End Set
    End Property

    Public Property proBloqueColor() As System.Drawing.Color
        Get
            Return cntColorBloque.proColor
        End Get
        Set(ByVal oColor As System.Drawing.Color)
            cntColorBloque.proColor = oColor
        End Set
    End Property

    Public Property proBloqueTamano() As Int32
        Get
            ' Same 1-based mapping as the trace thickness: index 0 is size 1.
            Return cntTamanoBloque.SelectedIndex + 1
        End Get
        Set(ByVal iIndex As Int32)
            cntTamanoBloque.SelectedIndex = iIndex - 1
        End Set
    End Property

    Public Property proBloqueGrosor() As Int32
        Get
            Return cntGrosorBloque.SelectedIndex + 1
        End Get
        Set(ByVal iIndex As Int32)
            cntGrosorBloque.SelectedIndex = iIndex - 1
        End Set
    End Property

    Private Sub subInvocacionDespuesConstructor()
        ' Runs after InitializeComponent because the combos it fills are created there.
        subColocaValoresCombos()
    End Sub

    Private Sub subColocaValoresCombos()
        '[01] Tipos de Trazo
        cntTipoTrazo.Items.Clear()
        ' The order of these items defines proTipo, so each item's position matches its bracketed
        ' number.
        cntTipoTrazo.Items.Add("[00] Puntos")
        cntTipoTrazo.Items.Add("[01] Línea")
        cntTipoTrazo.Items.Add("[02] Cuadrado Vacío")
        cntTipoTrazo.Items.Add("[03] Cuadrado Relleno")
        cntTipoTrazo.Items.Add("[04] Triangulo Vacío")
        cntTipoTrazo.Items.Add("[05] Triangulo Relleno")
        cntTipoTrazo.Items.Add("[06] Estrella Vacía")
        cntTipoTrazo.Items.Add("[07] Estrella Rellena")
        cntTipoTrazo.Items.Add("[08] Barra")
        cntTipoTrazo.Items.Add("[09] Barra Entre Unidades")
        '[02] Tamaño Bloque y Grosor de Trazo & Bloque
        cntTamanoBloque.Items.Clear()
        ' Adds 25 entries, values 1 to 25, to each numeric combo, matching the +1/-1 mapping in
        ' the size and thickness properties.
        For i As Int32 = 0 To 24
            cntTamanoBloque.Items.Add(i + 1)
            cntGrosorTrazo.Items.Add(i + 1)
            cntGrosorBloque.Items.Add(i + 1)
        Next
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        subInvocacionDespuesConstructor()
    End Sub
End Class
