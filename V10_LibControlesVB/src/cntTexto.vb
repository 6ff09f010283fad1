' A user control that lays out a label followed by a text box in one row. Its properties pass
' text, font, colors, alignment, tooltip, length and enabled settings through to one child or the
' other. It re-raises the text box's TextChanged and Validated events as its own events.
' subFijaDimensiones recomputes the layout after resizes and after font, back color, fore color or
' enabled changes. It takes the row height from the taller child and splits the control's width
' between the two. Undo, Copy, Paste and SelectionStart act directly on the text box.
Imports System.ComponentModel

Public Class cntTexto
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Row height from the most recent layout pass, written and read only inside
    ''' subFijaDimensiones.
    ''' </summary>
    Private _intAnchoMaximo As Integer
    ''' <summary>
    ''' A fixed-width label gets the width the text box leaves free and is stretched to the row
    ''' height, so it ends up at (0,0). The text box then gets the width the label leaves free.
    ''' Example: a control 200 wide with a 120-wide box and a fixed label gives a label 80 wide and
    ''' a box 120 wide. An auto-sized label 50 wide instead leaves the box 150 wide. With a label 13
    ''' high and a box 20 high, the row is 20 high and the auto-sized label sits at y 3.5, which
    ''' rounds to 4.
    ''' </summary>
    Private Sub subFijaDimensiones()

        If lEtiqueta.Height > tTexto.Height Then
            _intAnchoMaximo = lEtiqueta.Height
        Else
            _intAnchoMaximo = Me.tTexto.Height
        End If
        If Not lEtiqueta.AutoSize Then
            lEtiqueta.Width = Me.Width - tTexto.Width
            lEtiqueta.Height = _intAnchoMaximo
        End If
        tTexto.Width = Me.Width - lEtiqueta.Width
        tTexto.Location = New Drawing.Point(lEtiqueta.Width, (_intAnchoMaximo - tTexto.Height) / 2)
        If _intAnchoMaximo > lEtiqueta.Height Then
            lEtiqueta.Location = New Drawing.Point(0, (_intAnchoMaximo - lEtiqueta.Height) / 2)
        Else
            lEtiqueta.Location = New Drawing.Point(0, 0)
        End If
        Me.Width = lEtiqueta.Width + tTexto.Width
        Me.Height = _intAnchoMaximo

    End Sub

    Public Sub Undo()
        ' Any exception from Undo is swallowed; Copy and Paste are not wrapped in the same way.
        Try
            tTexto.Undo()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Copy()
        tTexto.Copy()
    End Sub
    Public Sub Paste()
        tTexto.Paste()
    End Sub
    ''' <summary>
    ''' Returns the text between the first "[" and the last "]" that follows it. For example "Madrid
    ''' [28]" splits into "Madrid " and "28]", giving "28". For "a [b] c [d]" the second piece is
    ''' "b] c ", giving "b". If there is no "[", or no "]" after it, the index or Substring call
    ''' throws and the result is an empty string.
    ''' </summary>
    Public Function strIdSelecionado() As String
        Dim strPartes() As String
        Try
            strIdSelecionado = tTexto.Text
            strPartes = strIdSelecionado.Split("[".ToCharArray)
            strIdSelecionado = strPartes(1).Substring(0, strPartes(1).LastIndexOf("]"))
        Catch ex As Exception
            strIdSelecionado = ""
        End Try
    End Function

    ''' <summary>
    ''' These handlers are bound to this control's own events through Handles Me. Back color and
    ''' font go only to the label; the box keeps the values set through proCajaColorFondo and
    ''' proCajaTipoLetra.
    ''' </summary>
    Private Sub cntColor_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        lEtiqueta.BackColor = Me.BackColor
        subFijaDimensiones()
    End Sub

    Private Sub cntColor_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        lEtiqueta.Font = Me.Font
        subFijaDimensiones()
    End Sub

    Private Sub cntColor_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        lEtiqueta.Enabled = Me.Enabled
        tTexto.Enabled = Me.Enabled
        subFijaDimensiones()
    End Sub

    Private Sub cntColor_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        lEtiqueta.ForeColor = Me.ForeColor
        subFijaDimensiones()
    End Sub

    Private Sub cntControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        subFijaDimensiones()
    End Sub

    Private Sub lEtiqueta_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lEtiqueta.Resize
        subFijaDimensiones()
    End Sub

    ''' <summary>
    ''' The sender passed on is the inner text box, not this control.
    ''' </summary>
    Private Sub tTexto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTexto.TextChanged
        RaiseEvent evtTextChanged(sender, e)
    End Sub

    Private Sub tTexto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTexto.Validated
        RaiseEvent evtTextValidated(sender, e)
    End Sub
    ''' <summary>
    ''' Both accessors switch the control's own AutoSize off so its size stays under
    ''' subFijaDimensiones; only the label's auto-sizing can be chosen.
    ''' </summary>
    <System.ComponentModel.Description("Se auto dimensiona la etiqueta"), _
    ToolboxItem(True), _
    Category("General")> Public Property proAutoSize() As Boolean
        Get
            Me.AutoSize = False
            Return lEtiqueta.AutoSize
        End Get
        Set(ByVal Value As Boolean)
            Me.AutoSize = False
            lEtiqueta.AutoSize = Value
        End Set
    End Property
    Public Property SelectionStart() As Integer
        Get
            Return tTexto.SelectionStart
        End Get
        Set(ByVal Value As Integer)
            tTexto.SelectionStart = Value
        End Set
    End Property
    Public Property proContextMenuStrip() As ContextMenuStrip
        Get
            Return tTexto.ContextMenuStrip
        End Get
        Set(ByVal Value As ContextMenuStrip)
            tTexto.ContextMenuStrip = Value
        End Set
    End Property
    <System.ComponentModel.Description("Lee el tamaño de la etiqueta"), _
    ToolboxItem(True), _
    Category("Etiqueta")> Public ReadOnly Property proEtiquetaLargoTexto() As Integer
        Get
            ' Returns the label's width in pixels, not the length of its text.
            Return lEtiqueta.Width
        End Get
    End Property

    <System.ComponentModel.Description("Fija el texto de la etiqueta"), _
   ToolboxItem(True), _
   Category("Etiqueta")> Public Property proEtiquetaTexto() As String
        Get
            Return lEtiqueta.Text
        End Get
        Set(ByVal Value As String)
            lEtiqueta.Text = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija La alineación del texto de la etiqueta"), _
   ToolboxItem(True), _
   Category("Etiqueta")> Public Property proEtiquetaAlineacion() As ContentAlignment
        Get
            Return lEtiqueta.TextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            lEtiqueta.TextAlign = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija el largo de la caja"), _
   ToolboxItem(True), _
   Category("Caja Texto")> Public Property proCajaLargoTexto() As Integer
        Get
            Return tTexto.Width
        End Get
        Set(ByVal Value As Integer)
            tTexto.Width = Value
            ' subFijaDimensiones recomputes the box width from Me.Width. With an auto-sized label,
            ' the control is therefore widened first, or the new box width would be overwritten.
            ' Example: a label 50 wide and a value of 150 give Me.Width 200, and the layout keeps
            ' the box at 150. With a fixed label, the label absorbs the difference instead.
            If lEtiqueta.AutoSize Then Me.Width = lEtiqueta.Width + Value
            subFijaDimensiones()
        End Set
    End Property
    <System.ComponentModel.Description("Fija el texto de la caja"), _
     ToolboxItem(True), _
     Category("Caja Texto")> Public Property proCajaTexto() As String
        Get
            Return tTexto.Text
        End Get
        Set(ByVal Value As String)
            tTexto.Text = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija el tamaño de caracteres"), _
   ToolboxItem(True), _
   Category("Caja Texto")> Public Property proCajaLongitud() As Integer
        Get
            Return tTexto.MaxLength
        End Get
        Set(ByVal Value As Integer)
            ' Limits how many characters the user can type; text assigned through proCajaTexto is
            ' not cut by the text box.
            tTexto.MaxLength = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija si está activa la caja texto"), _
   ToolboxItem(True), _
   Category("Caja Texto")> Public Property proCajaEnabled() As Boolean
        Get
            Return tTexto.Enabled
        End Get
        Set(ByVal Value As Boolean)
            tTexto.Enabled = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija el color de fondo de la caja"), _
   ToolboxItem(True), _
   Category("Caja Texto")> Public Property proCajaTipoLetra() As Font
        Get
            Return tTexto.Font
        End Get
        Set(ByVal Value As Font)
            ' The box font is independent of the control's Font, which goes only to the label. A
            ' change in box height is picked up the next time subFijaDimensiones runs.
            tTexto.Font = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija el color de fondo de la caja"), _
   ToolboxItem(True), _
   Category("Caja Texto")> Public Property proCajaColorFondo() As Color
        Get
            Return tTexto.BackColor
        End Get
        Set(ByVal Value As Color)
            tTexto.BackColor = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija el color de letra de la caja"), _
   ToolboxItem(True), _
   Category("Caja Texto")> Public Property proCajaColorLetra() As Color
        Get
            Return tTexto.ForeColor
        End Get
        Set(ByVal Value As Color)
            tTexto.ForeColor = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija La alineación del texto de la caja"), _
   ToolboxItem(True), _
   Category("Caja Texto")> Public Property proCajaAlineacion() As HorizontalAlignment
        Get
            Return tTexto.TextAlign
        End Get
        Set(ByVal Value As HorizontalAlignment)
            tTexto.TextAlign = Value
        End Set
    End Property
    <System.ComponentModel.Description("Fija el texto de ayuda de la caja"), _
   ToolboxItem(True), _
  Category("Caja Texto")> Public Property proCajaTextoAyuda() As String
        Get
            Return ttAyuda.GetToolTip(tTexto)
        End Get
        Set(ByVal Value As String)
            ' The tooltip is attached to the text box only, not to the label.
            Me.ttAyuda.SetToolTip(Me.tTexto, Value)
        End Set
    End Property
    ''' <summary>
    ''' Both events are raised from the text box handlers above with the text box's own sender and
    ''' arguments.
    ''' </summary>
    Public Event evtTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Event evtTextValidated(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Class
