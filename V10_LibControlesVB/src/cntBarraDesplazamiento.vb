' Builds a scroll bar from two arrow buttons and an embedded cntBarraProgreso that shows and
' stores the position. Pressing a button records a direction and enables the tmrPulsaciones timer.
' Each tick then moves Value by Paso, clamped to Minimum..Maximum, until the button is released.
' Whenever proInterrupciones is on, both timer ticks and the inner bar's evtValorModificado raise
' evtPaso. subFijaDimensiones lays out the buttons and bar for the current orientation, and it
' runs on every resize and orientation change.
Imports System.ComponentModel

Public Class cntBarraDesplazamiento
    ''' <summary>
    ''' Used as the button height in vertical layout and as the minimum control height in horizontal
    ''' layout.
    ''' </summary>
    Private Const CONST_ANCHO_BOTON As Integer = 24
    ''' <summary>
    ''' Used as the button width in horizontal layout and as the minimum control width in vertical
    ''' layout.
    ''' </summary>
    Private Const CONST_LARGO_BOTON As Integer = 22

    Public Enum enuDesplazamientoAcciones
        gAumenta
        gDisminuye
    End Enum

    ''' <summary>
    ''' bBoton1 and bBoton2 use these values directly as ImageIndex, so the buttons' image list must
    ''' hold its icons in this order.
    ''' </summary>
    Public Enum enuIconos
        gArriba
        gAbajo
        gDerecha
        gIzquierda
    End Enum

    Public Enum enuInterrupcion
        gDesplazamiento = 0
    End Enum

    ''' <summary>
    ''' Raised only while proInterrupciones is True, from either a timer step or a value change
    ''' reported by the inner bar.
    ''' </summary>
    Public Event evtPaso(ByVal objIdentificadorControl As cntBarraDesplazamiento, ByVal enuOrigen As enuInterrupcion)

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        Call InitializeComponent()

        ' These icons suit horizontal layout; subFijaDimensiones swaps them to up/down icons when
        ' the orientation is vertical.
        bBoton1.ImageIndex = enuIconos.gIzquierda
        bBoton2.ImageIndex = enuIconos.gDerecha

    End Sub
    ''' <summary>
    ''' New on an enum yields its zero value, gAumenta, until a button press sets the direction.
    ''' </summary>
    Private _enuDesplazamientoAcciones As New enuDesplazamientoAcciones
    Private _blnInterrupcionesActivas As Boolean

    ''' <summary>
    ''' Enforces a minimum size, then places both buttons and the bar in one row or column. Raising
    ''' Width or Height here fires Resize again, but on that pass the minimums already hold, so no
    ''' further change is made.
    ''' </summary>
    Private Sub subFijaDimensiones()
        Select Case cntBarraProgreso.proOrientacion
            Case cntBarraProgreso.enuOrientacion.gHorizontal
                bBoton1.ImageIndex = enuIconos.gIzquierda
                bBoton2.ImageIndex = enuIconos.gDerecha

                ' For example, with Width 200, bBoton2 sits at x=178 and the bar spans x=22 with
                ' width 156.
                If Width < 66 Then
                    Width = 66
                End If
                If Height < CONST_ANCHO_BOTON Then
                    Height = CONST_ANCHO_BOTON
                End If

                bBoton1.Location = New Point(0, 0)
                bBoton1.Width = CONST_LARGO_BOTON
                bBoton1.Height = Height


                bBoton2.Location = New Point(Width - CONST_LARGO_BOTON, 0)
                bBoton2.Width = CONST_LARGO_BOTON
                bBoton2.Height = Height

                cntBarraProgreso.Location = New Point(CONST_LARGO_BOTON, 0)
                cntBarraProgreso.Width = Width - 24 - 20
                cntBarraProgreso.Height = Height

            Case cntBarraProgreso.enuOrientacion.gVertical
                If Width < CONST_LARGO_BOTON Then
                    Width = CONST_LARGO_BOTON
                End If
                ' For example, with Height 100, the bar is 50 tall from y=24 and bBoton2 starts at
                ' y=74.
                If Height < 3 * 24 Then
                    Height = 3 * 24
                End If
                bBoton1.ImageIndex = enuIconos.gArriba
                bBoton2.ImageIndex = enuIconos.gAbajo

                bBoton1.Location = New Point(0, 0)
                bBoton1.Width = Width
                bBoton1.Height = CONST_ANCHO_BOTON


                cntBarraProgreso.Location = New Point(1, CONST_ANCHO_BOTON)
                cntBarraProgreso.Width = (Width)
                cntBarraProgreso.Height = Height - 2 * 24 - 2


                ' Placed just below the bar, so the bar's height must be set before this line.
                bBoton2.Location = New Point(0, cntBarraProgreso.Height + CONST_ANCHO_BOTON)
                bBoton2.Width = Width
                bBoton2.Height = CONST_ANCHO_BOTON
        End Select
        Invalidate()
    End Sub


    Private Sub cntControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        subFijaDimensiones()

    End Sub

    ''' <summary>
    ''' bBoton1 moves the value down. The timer keeps repeating the step until MouseUp disables it,
    ''' so one click produces at least one step only if the button is held through a tick.
    ''' </summary>
    Private Sub bBoton1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bBoton1.MouseDown
        _enuDesplazamientoAcciones = enuDesplazamientoAcciones.gDisminuye
        tmrPulsaciones.Enabled = True

    End Sub

    Private Sub bBoton1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bBoton1.MouseUp
        tmrPulsaciones.Enabled = False
    End Sub

    Private Sub bBoton2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bBoton2.MouseDown
        _enuDesplazamientoAcciones = enuDesplazamientoAcciones.gAumenta
        tmrPulsaciones.Enabled = True
    End Sub

    Private Sub bBoton2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles bBoton2.MouseUp
        tmrPulsaciones.Enabled = False
    End Sub

    ''' <summary>
    ''' Goes through the Value property rather than the inner bar, so each step is clamped. For
    ''' example, with Maximum 100, Value 95 and Paso 10, the new value is 100, not 105.
    ''' </summary>
    Private Sub tmrPulsaciones_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPulsaciones.Tick
        Select Case _enuDesplazamientoAcciones
            Case enuDesplazamientoAcciones.gAumenta
                Value = Value + Paso
            Case enuDesplazamientoAcciones.gDisminuye
                Value = Value - Paso
        End Select
        If _blnInterrupcionesActivas Then
            RaiseEvent evtPaso(Me, enuInterrupcion.gDesplazamiento)
        End If
    End Sub

    ''' <summary>
    ''' Forwards value changes from the inner bar as the same evtPaso, so listeners do not need to
    ''' tell user steps from other value changes.
    ''' </summary>
    Private Sub cntBarraProgreso_evtValorModificado() Handles cntBarraProgreso.evtValorModificado
        If _blnInterrupcionesActivas Then
            RaiseEvent evtPaso(Me, enuInterrupcion.gDesplazamiento)
        End If
    End Sub
    ''' <summary>
    ''' Gates both sources of evtPaso. While False, the control moves silently.
    ''' </summary>
    <Description("Indican si se produce una interrupción si las propiedades cambian"), Category("General"), ToolboxItem(True)> _
    Public Property proInterrupciones() As Boolean
        Get
            Return _blnInterrupcionesActivas
        End Get
        Set(ByVal value As Boolean)
            _blnInterrupcionesActivas = value
        End Set
    End Property

    <Browsable(True), Category("Barra Desplazamiento"), Description("Formato de la barra")> _
    Public Property proTipo() As cntBarraProgreso.enuTipo
        Get
            Return cntBarraProgreso.proTipo
        End Get
        Set(ByVal value As cntBarraProgreso.enuTipo)
            cntBarraProgreso.proTipo = value
        End Set
    End Property

    ''' <summary>
    ''' Besides passing the orientation to the inner bar, the setter re-runs the layout so the sizes
    ''' and icons match the new direction.
    ''' </summary>
    <Category("Barra Desplazamiento"), Description("Orientación"), Browsable(True)> _
    Public Property proOrientacion() As cntBarraProgreso.enuOrientacion
        Get
            Return cntBarraProgreso.proOrientacion
        End Get
        Set(ByVal value As cntBarraProgreso.enuOrientacion)
            cntBarraProgreso.proOrientacion = value
            subFijaDimensiones()

        End Set
    End Property

    <Browsable(True), Description("Color del Borde"), Category("Barra Desplazamiento")> _
    Public Property proBordeColor() As Color
        Get
            Return cntBarraProgreso.proBordeColor
        End Get
        Set(ByVal value As Color)
            cntBarraProgreso.proBordeColor = value
        End Set
    End Property

    <Browsable(True), Description("Ancho borde Borde"), Category("Barra Desplazamiento")> _
    Public Property proBordeAncho() As Single
        Get
            Return cntBarraProgreso.proBordeAncho
        End Get
        Set(ByVal value As Single)
            cntBarraProgreso.proBordeAncho = value
        End Set
    End Property
    <Description("Color Fondo"), Category("Barra Desplazamiento"), Browsable(True)> _
  Public Property proFondoColor() As Color
        Get
            Return cntBarraProgreso.proFondoColor
        End Get
        Set(ByVal value As Color)
            cntBarraProgreso.proFondoColor = value
        End Set
    End Property
    <Description("Color de la Barra"), Browsable(True), Category("Barra Desplazamiento")> _
     Public Property proBarraColor() As Color
        Get
            Return cntBarraProgreso.proBarraColor
        End Get
        Set(ByVal value As Color)
            cntBarraProgreso.proBarraColor = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the other bar properties pass straight through to cntBarraProgreso. The
    ''' inner bar is the only store for these values.
    ''' </summary>
    <Description("Valor máximo desplazamiento"), Browsable(True), Category("Barra Desplazamiento")> _
    Public Property Maximum() As Integer
        Get
            Return cntBarraProgreso.Maximum
        End Get
        Set(ByVal value As Integer)
            cntBarraProgreso.Maximum = value
        End Set
    End Property
    <Description("Valor mínimo desplazamiento"), Category("Barra Desplazamiento"), Browsable(True)> _
     Public Property Minimum() As Integer
        Get
            Return cntBarraProgreso.Minimum
        End Get
        Set(ByVal value As Integer)
            cntBarraProgreso.Minimum = value
        End Set
    End Property
    ''' <summary>
    ''' The setter clamps to the current Maximum and Minimum before passing the value to the inner
    ''' bar. Change the limits first if the new value lies outside the old range.
    ''' </summary>
    <Description("Valor actual del desplazamiento"), Category("Barra Desplazamiento"), Browsable(True)> _
    Public Property Value() As Integer
        Get
            Return cntBarraProgreso.Value
        End Get
        Set(ByVal value As Integer)
            If value > Maximum Then
                cntBarraProgreso.Value = Maximum
            ElseIf value < Minimum Then
                cntBarraProgreso.Value = Minimum
            Else
                cntBarraProgreso.Value = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Paso is the amount added or subtracted on each timer tick. It is stored as the inner bar's
    ''' Step.
    ''' </summary>
    <Description("Incremento en el desplazamiento"), Category("Barra Desplazamiento"), Browsable(True)> _
     Public Property Paso() As Integer
        Get
            Return cntBarraProgreso.Step
        End Get
        Set(ByVal value As Integer)
            cntBarraProgreso.Step = value
        End Set
    End Property

    ''' <summary>
    ''' The text is stored and drawn by the inner bar. This control only forwards it.
    ''' </summary>
    <Description("Color del Texto"), Category("Texto"), Browsable(True)> _
    Public Property proTexto() As String
        Get
            Return cntBarraProgreso.proTexto
        End Get
        Set(ByVal value As String)

            cntBarraProgreso.proTexto = value
        End Set
    End Property

    <Description("Color del Texto"), Category("Texto"), Browsable(True)> _
    Public Property proTextoColor() As Color
        Get
            Return cntBarraProgreso.proTextoColor
        End Get
        Set(ByVal value As Color)
            cntBarraProgreso.proTextoColor = value
        End Set
    End Property

    <Description("Tipo letra Texto"), Category("Texto"), Browsable(True)> _
    Public Property proTextoTipoLetra() As Font
        Get
            Return cntBarraProgreso.proTextoTipoLetra
        End Get
        Set(ByVal value As Font)
            cntBarraProgreso.proTextoTipoLetra = value
        End Set
    End Property


End Class
