''' <summary>
''' A ProgressBar that paints itself and lets the user set its value with the left mouse button.
''' OnPaint hands off to the horizontal or vertical painter, which fills a bar in proportion to
''' Value within Minimum..Maximum, draws the labels chosen by the display type, then draws an
''' optional border. Each painter reads the same pen and brushes, which the property setters change
''' in place before calling Invalidate. MouseDown raises a flag and MouseUp clears it; MouseMove and
''' MouseClick pass through subCambiaValor, which changes Value and raises evtValorModificado only
''' while the flag is set.
''' </summary>
Public Class cntBarraProgreso
    Inherits ProgressBar

    ''' <summary>
    ''' Chooses which painter OnPaint uses and which pointer coordinate subCambiaValor maps onto the
    ''' range.
    ''' </summary>
    Public Enum enuOrientacion
        gHorizontal
        gVertical
    End Enum

    ''' <summary>
    ''' Chooses the labels: Texto is Text, Tanto is the percentage string and Valor is Value. A
    ''' single label is centred; a pair puts the first near the start edge and the second flush
    ''' against the far edge.
    ''' </summary>
    Public Enum enuTipo
        gNada
        gTexto
        gTextoTanto
        gTextoValor
        gTanto
        gTantoValor
        gValor
    End Enum

    'Variables
    Private _enuTipo As enuTipo
    Private _enuOrientacion As enuOrientacion
    ''' <summary>
    ''' The pen's Width also serves as the border thickness, and a width of 0 hides the border
    ''' entirely.
    ''' </summary>
    Private _pBordeColor As Pen
    Private _sbTextoColor As SolidBrush
    Private _sbBarraColor As SolidBrush
    ''' <summary>
    ''' True from a left-button MouseDown until any MouseUp; subCambiaValor does nothing while it is
    ''' False.
    ''' </summary>
    Private _blnBotonIzquierdoPulsado As Boolean = False

    'Eventos de público acceso
    Public Event evtValorModificado()
    'Constructor

    Sub New()
        MyBase.new()
        InitializeComponent()
        ' UserPaint makes OnPaint replace the native drawing, and ResizeRedraw is needed because
        ' every coordinate depends on Width and Height.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                 ControlStyles.OptimizedDoubleBuffer Or _
                 ControlStyles.ResizeRedraw Or _
                 ControlStyles.SupportsTransparentBackColor Or _
                 ControlStyles.UserPaint, True)
        Cursor = Cursors.Hand
        'Crear
        _pBordeColor = New Pen(Brushes.Black)
        _sbTextoColor = New SolidBrush(Color.White)
        _sbBarraColor = New SolidBrush(Color.Gray)
        'Inicializar
        Font = New Font("Tahoma", 10.0F, FontStyle.Bold)
        ' With gTexto as the default, a new control shows Text centred rather than a number.
        _enuTipo = enuTipo.gTexto
        _enuOrientacion = enuOrientacion.gHorizontal
    End Sub

    'Sobreescritura
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' There is no Case Else, so only the two enum members draw anything.
        Select Case _enuOrientacion
            Case enuOrientacion.gHorizontal
                OnPaintHorizontal(e)
            Case enuOrientacion.gVertical
                OnPaintVertical(e)
        End Select
    End Sub

    'Procedimiento de dibujado horizontal
    Private Sub OnPaintHorizontal(ByVal e As PaintEventArgs)

        ' Pixels per unit of range. With Width 200, Minimum 0 and Maximum 50 this is 4, so Value
        ' 10 fills 40 px and the percentage is 10*100/50, giving "20%". Because "/" yields a
        ' Double, ranges that do not divide evenly print decimals, such as about 33.33 for Value 1
        ' of a range of 3.
        Dim sngMultiplicador As Single = Width / Math.Abs(Maximum - Minimum)
        Dim sngAncho As Single = Math.Abs(Value - Minimum) * sngMultiplicador
        Dim strPorcentaje As String = (Math.Abs(Value - Minimum) * 100 / Math.Abs(Maximum - Minimum)).ToString() & "%"
        'Pintar la barra
        e.Graphics.FillRectangle(_sbBarraColor, 0, 0, sngAncho, Height)
        'Establecer suavizado
        Dim SmoothingMode As Drawing2D.SmoothingMode = e.Graphics.SmoothingMode
        ' The previous mode is kept in a local and restored after the labels, so the border is
        ' drawn with the caller's mode.
        e.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        'Generar texto de acuerdo a lo indicado por el usuario
        Select Case _enuTipo
            Case enuTipo.gNada
                'Ninguna Información
            Case enuTipo.gTexto
                'Mostrar Texto
                Dim sizeFuenteTexto As SizeF = e.Graphics.MeasureString(Text, Font)
                ' Centres Text on both axes using its measured size.
                e.Graphics.DrawString(Text, Font, _sbTextoColor, New PointF((Width - sizeFuenteTexto.Width) / 2.0F, _
                                                                            (Height - sizeFuenteTexto.Height) / 2.0F))
            Case enuTipo.gTextoTanto
                'Mostrar Texto y Tanto
                Dim sizeFuenteTextoTanto As SizeF = e.Graphics.MeasureString(strPorcentaje, Font)
                e.Graphics.DrawString(Text, Font, _sbTextoColor, New PointF(6, _
                                                                            (Height - sizeFuenteTextoTanto.Height) / 2.0F))
                ' Subtracting the measured width makes the string end exactly at the right edge.
                e.Graphics.DrawString(strPorcentaje, Font, _sbTextoColor, New PointF(Width - sizeFuenteTextoTanto.Width, _
                                                                                     (Height - sizeFuenteTextoTanto.Height) / 2.0F))
            Case enuTipo.gTextoValor
                'Mostrar Texto y Valor
                Dim sizeFuenteTextoValor As SizeF = e.Graphics.MeasureString(Value.ToString(), Font)
                e.Graphics.DrawString(Text, Font, _sbTextoColor, New PointF(6, _
                                                                            (Height - sizeFuenteTextoValor.Height) / 2.0F))
                e.Graphics.DrawString(Value.ToString(), Font, _sbTextoColor, New PointF(Width - sizeFuenteTextoValor.Width, _
                                                                                        (Height - sizeFuenteTextoValor.Height) / 2.0F))
            Case enuTipo.gTanto
                'Mostrar Tanto
                Dim sizeFuenteTanto As SizeF = e.Graphics.MeasureString(strPorcentaje, Font)
                e.Graphics.DrawString(strPorcentaje, Font, _sbTextoColor, New PointF((Width - sizeFuenteTanto.Width) / 2.0F, _
                                                                                     (Height - sizeFuenteTanto.Height) / 2.0F))
            Case enuTipo.gTantoValor
                'Mostrar Tanto y Valor
                Dim sizeFuenteTantoValor As SizeF = e.Graphics.MeasureString(Value.ToString(), Font)
                e.Graphics.DrawString(strPorcentaje, Font, _sbTextoColor, New PointF(6, _
                                                                                     (Height - sizeFuenteTantoValor.Height) / 2.0F))
                e.Graphics.DrawString(Value.ToString(), Font, _sbTextoColor, New PointF(Width - sizeFuenteTantoValor.Width, _
                                                                                        (Height - sizeFuenteTantoValor.Height) / 2.0F))
            Case enuTipo.gValor
                'Mostrar Valor
                Dim sizeFuenteValor As SizeF = e.Graphics.MeasureString(Value.ToString(), Font)
                e.Graphics.DrawString(Value.ToString(), Font, _sbTextoColor, New PointF((Width - sizeFuenteValor.Width) / 2.0F, _
                                                                                        (Height - sizeFuenteValor.Height) / 2.0F))
        End Select
        'Establecer el tipo de suavizado anterior
        e.Graphics.SmoothingMode = SmoothingMode
        'Detectar el grosor del borde
        If _pBordeColor.Width > 0 Then
            ' Subtracting 1 keeps the last pixel column and row of the outline inside the client
            ' area, because DrawRectangle covers width+1 by height+1 pixels.
            e.Graphics.DrawRectangle(_pBordeColor, 0, 0, Width - 1, Height - 1)
        End If
    End Sub

    'Procesamiento del dibujado verticalment
    Private Sub OnPaintVertical(ByVal e As PaintEventArgs)
        ' Same scaling as horizontal but along the height. The bar is filled from the top edge
        ' down across the full width.
        Dim sngMultiplicador As Single = Height / Math.Abs(Maximum - Minimum)
        Dim sngAlto As Single = Math.Abs(Value - Minimum) * sngMultiplicador
        Dim strPorcentaje As String = (Math.Abs(Value - Minimum) * 100 / Math.Abs(Maximum - Minimum)).ToString() & "%"
        'Pintar la barra
        e.Graphics.FillRectangle(_sbBarraColor, 0, 0, Width, sngAlto)
        'Establecer suavizado
        Dim SmoothingMode As Drawing2D.SmoothingMode = e.Graphics.SmoothingMode
        e.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        'Generar texto de acuerdo a lo indicado por el usuario
        Select Case _enuTipo
            Case enuTipo.gNada
                'Ninguna Información
            Case enuTipo.gTexto
                'Mostrar Texto
                Dim sizeFuenteTexto As SizeF = e.Graphics.MeasureString(Text, Font)
                ' After the -90 rotation, a drawing point (x', y') lands at device (y', -x'). The
                ' visible area is therefore x' from -Height to 0 and y' from 0 to Width, and text
                ' reads bottom to top.
                e.Graphics.ResetTransform()
                e.Graphics.TranslateTransform(0, 0)
                e.Graphics.RotateTransform(-90)
                ' x' = -Height/2 - w/2 centres the text along the height. For example, Height 200
                ' and text width 60 give x' = -130, so the text spans device y from 130 up to 70,
                ' centred on 100.
                e.Graphics.DrawString(Text, Font, _sbTextoColor, New PointF(((-Height) / 2.0F) - (sizeFuenteTexto.Width / 2.0F), (Width - sizeFuenteTexto.Height) / 2.0F))
                ' Resetting here means later drawing, including the border, is not rotated.
                e.Graphics.ResetTransform()
            Case enuTipo.gTextoTanto
                'Mostrar Texto y Tanto
                Dim sizeFuenteTextoTanto As SizeF = e.Graphics.MeasureString(strPorcentaje, Font)
                e.Graphics.ResetTransform()
                e.Graphics.TranslateTransform(0, 0)
                e.Graphics.RotateTransform(-90)
                ' -Height + 6 starts the first label 6 px above the bottom edge.
                e.Graphics.DrawString(Text, Font, _sbTextoColor, New PointF(-Height + 6, (Width - sizeFuenteTextoTanto.Height) / 2.0F))
                ' Starting at -width makes the second label end at x' = 0, the top edge.
                e.Graphics.DrawString(strPorcentaje, Font, _sbTextoColor, New PointF(-sizeFuenteTextoTanto.Width, (Width - sizeFuenteTextoTanto.Height) / 2.0F))
                e.Graphics.ResetTransform()
            Case enuTipo.gTextoValor
                'Mostrar Texto y Valor
                Dim sizeFuenteTextoValor As SizeF = e.Graphics.MeasureString(Value.ToString(), Font)
                e.Graphics.ResetTransform()
                e.Graphics.TranslateTransform(0, 0)
                e.Graphics.RotateTransform(-90)
                e.Graphics.DrawString(Text, Font, _sbTextoColor, New PointF(-Height + 6, (Width - sizeFuenteTextoValor.Height) / 2.0F))
                e.Graphics.DrawString(Value.ToString(), Font, _sbTextoColor, New PointF(-sizeFuenteTextoValor.Width, (Width - sizeFuenteTextoValor.Height) / 2.0F))
                e.Graphics.ResetTransform()
            Case enuTipo.gTanto
                'Mostrar Tanto
                Dim sizeFuenteTanto As SizeF = e.Graphics.MeasureString(strPorcentaje, Font)
                e.Graphics.ResetTransform()
                e.Graphics.TranslateTransform(0, 0)
                e.Graphics.RotateTransform(-90)
                e.Graphics.DrawString(strPorcentaje, Font, _sbTextoColor, New PointF(((-Height) / 2.0F) - (sizeFuenteTanto.Width / 2.0F), (Width - sizeFuenteTanto.Height) / 2.0F))
                e.Graphics.ResetTransform()
            Case enuTipo.gTantoValor
                'Mostrar Tanto y Valor
                Dim sizeFuenteTantoValor As SizeF = e.Graphics.MeasureString(Value.ToString(), Font)
                e.Graphics.ResetTransform()
                e.Graphics.TranslateTransform(0, 0)
                e.Graphics.RotateTransform(-90)
                e.Graphics.DrawString(strPorcentaje, Font, _sbTextoColor, New PointF(-Height + 6, (Width - sizeFuenteTantoValor.Height) / 2.0F))
                e.Graphics.DrawString(Value.ToString(), Font, _sbTextoColor, New PointF(-sizeFuenteTantoValor.Width, (Width - sizeFuenteTantoValor.Height) / 2.0F))
                e.Graphics.ResetTransform()
            Case enuTipo.gValor
                'Mostrar Valor
                Dim sizeFuenteValor As SizeF = e.Graphics.MeasureString(Value.ToString(), Font)
                e.Graphics.ResetTransform()
                e.Graphics.TranslateTransform(0, 0)
                e.Graphics.RotateTransform(-90)
                e.Graphics.DrawString(Value.ToString(), Font, _sbTextoColor, New PointF(((-Height) / 2.0F) - (sizeFuenteValor.Width / 2.0F), (Width - sizeFuenteValor.Height) / 2.0F))
                e.Graphics.ResetTransform()
        End Select

        ' Restores the smoothing mode saved before the labels, as in the horizontal painter.
        e.Graphics.SmoothingMode = SmoothingMode
        'Detectar el grosor del borde
        If _pBordeColor.Width > 0 Then
            e.Graphics.DrawRectangle(_pBordeColor, 0, 0, Width - 1, Height - 1)
        End If
    End Sub

    Private Sub cntBarraProgreso_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Only a press whose Button text is exactly Left sets the flag, so a press of another
        ' button, or of several buttons together, leaves it unchanged.
        Select Case e.Button.ToString.ToUpper
            Case "LEFT"
                _blnBotonIzquierdoPulsado = True
        End Select
    End Sub

    Private Sub cntBarraProgreso_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' While the left button is held, each move sets a new Value, which gives drag-to-set
        ' behaviour.
        subCambiaValor(sender, e)
    End Sub

    Private Sub cntBarraProgreso_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' A click changes Value only if the flag is still set when MouseClick arrives.
        subCambiaValor(sender, e)
    End Sub

    Private Sub cntBarraProgreso_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Releasing any button ends the drag, even one that never set the flag.
        _blnBotonIzquierdoPulsado = False
    End Sub

    Private Sub subCambiaValor(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim intValor As Integer
        ' Without this guard, simply hovering over the control would change Value.
        If Not _blnBotonIzquierdoPulsado Then
            Exit Sub
        End If
        Select Case proOrientacion
            Case enuOrientacion.gHorizontal
                ' Maps the pointer position onto the range, e.g. Width 200, Maximum - Minimum 100,
                ' e.X 50 gives Minimum + 25; CInt rounds halves to even.
                intValor = Minimum + CInt(CDbl(e.X) * (Maximum - Minimum) / Width)
            Case enuOrientacion.gVertical
                ' e.Y grows downward, which matches the vertical bar filling from the top.
                intValor = Minimum + CInt(CDbl(e.Y) * (Maximum - Minimum) / Height)
        End Select
        ' The pointer can leave the control while the button is held, giving coordinates beyond
        ' either end. For example, e.X = -10 maps below Minimum. Clamping first keeps the
        ' assignment inside the range that ProgressBar.Value accepts.
        If intValor > Maximum Then
            intValor = Maximum
        End If

        If intValor < Minimum Then
            intValor = Minimum
        End If
        Value = intValor
        ' Raised on every qualifying move or click, even when Value ends up unchanged.
        RaiseEvent evtValorModificado()
    End Sub


    ''' <summary>
    ''' Selects the labels drawn by both painters; the repaint shows the change immediately.
    ''' </summary>
    <System.ComponentModel.Category("Generales"), _
        System.ComponentModel.Description("Formato de la barra"), _
        System.ComponentModel.Browsable(True)> _
        Public Property proTipo() As enuTipo
        Get
            Return _enuTipo
        End Get
        Set(ByVal value As enuTipo)
            _enuTipo = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Switching orientation also switches which mouse axis subCambiaValor reads.
    ''' </summary>
    <System.ComponentModel.Category("Generales"), _
       System.ComponentModel.Description("Orientación de la barra"), _
   System.ComponentModel.Browsable(True)> _
    Public Property proOrientacion() As enuOrientacion
        Get
            Return _enuOrientacion
        End Get
        Set(ByVal value As enuOrientacion)
            _enuOrientacion = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Changes the colour of the shared border pen in place.
    ''' </summary>
    <System.ComponentModel.Category("Generales"), _
    System.ComponentModel.Description("Color del Borde"), _
    System.ComponentModel.Browsable(True)> _
    Public Property proBordeColor() As Color
        Get
            Return _pBordeColor.Color
        End Get
        Set(ByVal value As Color)
            _pBordeColor.Color = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Sets the border pen's width; 0 suppresses the border in both painters.
    ''' </summary>
    <System.ComponentModel.Category("Generales"), _
    System.ComponentModel.Description("Ancho borde Borde"), _
    System.ComponentModel.Browsable(True)> _
    Public Property proBordeAncho() As Single
        Get
            Return _pBordeColor.Width
        End Get
        Set(ByVal value As Single)
            _pBordeColor.Width = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Wraps BackColor; the painters never fill the area outside the bar themselves.
    ''' </summary>
    <System.ComponentModel.Category("Generales"), _
    System.ComponentModel.Description("Color Fondo"), _
    System.ComponentModel.Browsable(True)> _
    Public Overloads Property proFondoColor() As Color
        Get
            Return BackColor
        End Get
        Set(ByVal value As Color)
            BackColor = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Colour of the filled portion in both orientations.
    ''' </summary>
    <System.ComponentModel.Category("Barra"), _
    System.ComponentModel.Description("Color de la Barra"), _
    System.ComponentModel.Browsable(True)> _
    Public Property proBarraColor() As Color
        Get
            Return _sbBarraColor.Color
        End Get
        Set(ByVal value As Color)
            _sbBarraColor.Color = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Wraps Text, which only the gTexto, gTextoTanto and gTextoValor layouts draw.
    ''' </summary>
    <System.ComponentModel.Category("Texto"), _
    System.ComponentModel.Description("Color del Texto"), _
    System.ComponentModel.Browsable(True)> _
    Public Overloads Property proTexto() As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Colour of the brush used for every label.
    ''' </summary>
    <System.ComponentModel.Category("Texto"), _
    System.ComponentModel.Description("Color del Texto"), _
    System.ComponentModel.Browsable(True)> _
 Public Overloads Property proTextoColor() As Color
        Get
            Return _sbTextoColor.Color
        End Get
        Set(ByVal value As Color)
            _sbTextoColor.Color = value
            Invalidate() 'repintamos
        End Set
    End Property

    ''' <summary>
    ''' Wraps Font, which is used both to measure and to draw every label, so changing it moves the
    ''' centred and right-aligned positions.
    ''' </summary>
    <System.ComponentModel.Category("Texto"), _
    System.ComponentModel.Description("Tipo letra Texto"), _
    System.ComponentModel.Browsable(True)> _
    Public Overloads Property proTextoTipoLetra() As Font
        Get
            Return Font
        End Get
        Set(ByVal value As Font)
            Font = value
            Invalidate() 'repintamos
        End Set
    End Property
End Class
