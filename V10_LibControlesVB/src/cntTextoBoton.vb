''' <summary>
''' A composite control that places an inner text control (cntTexto) and a button (bAbre) side by
''' side on one row. Changes to its own back color, font, fore color or enabled state are copied to
''' the inner control, and the layout is recomputed by subFijaDimensiones after each of them, after
''' every resize and after proCajaLargoTexto is set. The inner control's text-change event and the
''' button's click are raised again as this control's own events, keeping the original sender. Most
''' properties pass straight through to cntTexto. proBotonActivo is the one exception; it reads and
''' writes the button's Enabled state.
''' </summary>
Public Class cntTextoBoton
    ''' <summary>
    ''' Height of the row, taken as the taller of the inner control and the button. It is used to
    ''' center both children vertically and becomes this control's own Height; every layout pass
    ''' recomputes it.
    ''' </summary>
    Private _intAnchoMaximo As Integer
    Private Sub subFijaDimensiones()

        ' Measured before the button is forced to 20 pixels below, so a first call sees the
        ' button's earlier height and later calls see 20. For example, a text height of 24 gives a
        ' row of 24, and a text height of 16 gives 20.
        If Me.cntTexto.Height > bAbre.Height _
            Then _intAnchoMaximo = Me.cntTexto.Height _
        Else _intAnchoMaximo = bAbre.Height

        ' The button is reset to a fixed 26x20 on every layout pass, so sizes set on it elsewhere
        ' do not survive the next pass.
        bAbre.Width = 26
        bAbre.Height = 20

        ' The inner control takes whatever width the button and a 2-pixel gap leave. With Width
        ' 200 that is 200 - 26 - 2 = 172, whatever proAutoSize holds.
        If Me.cntTexto.proAutoSize _
            Then Me.cntTexto.Width = Me.Width - bAbre.Width - 2 _
        Else Me.cntTexto.Width = Me.Width - bAbre.Width - 2

        ' Centers the inner control in the row. With a row of 24 and a text height of 24, y is 0.
        ' CInt rounds .5 to even, so an offset of 2.5 becomes 2.
        Me.cntTexto.Location = New Point(0, CInt((_intAnchoMaximo - Me.cntTexto.Height) / 2))
        ' The button sits right after the 2-pixel gap and is centered the same way; with a row of
        ' 24, its y is (24 - 20) / 2 = 2.
        bAbre.Location = New Point(Me.cntTexto.Width + 2, CInt((_intAnchoMaximo - bAbre.Height) / 2))

        ' Changing Height can raise Resize, which runs this method again.
        Me.Height = _intAnchoMaximo
    End Sub
    ''' <summary>
    ''' Any exception from the inner Undo is swallowed here, whereas Copy and Paste let exceptions
    ''' propagate.
    ''' </summary>
    Public Sub Undo()
        Try
            Me.cntTexto.Undo()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub Copy()
        Me.cntTexto.Copy()
    End Sub
    Public Sub Paste()
        Me.cntTexto.Paste()
    End Sub
    Public Function strIdSelecionado() As String
        Return Me.cntTexto.strIdSelecionado()
    End Function
#Region "Eventos"
    ''' <summary>
    ''' These are raised from the inner control's and the button's handlers further down.
    ''' </summary>
    Public Event evtTextChanged(ByVal sender As Object, _
                                ByVal e As System.EventArgs)
    Public Event evtAbreClick(ByVal sender As Object, _
                            ByVal e As System.EventArgs)
#End Region
    ''' <summary>
    ''' Each appearance handler first copies the value to the inner control and then lays out again,
    ''' because a change such as a new font can change the inner control's height and therefore the
    ''' row height.
    ''' </summary>
    Private Sub cntTextoBoton_BackColorChanged(sender As System.Object, e As System.EventArgs) Handles Me.BackColorChanged
        Me.cntTexto.BackColor = Me.BackColor
        subFijaDimensiones()
    End Sub
    Private Sub cntTextoBoton_FontChanged(sender As System.Object, e As System.EventArgs) Handles Me.FontChanged
        Me.cntTexto.Font = Me.Font
        subFijaDimensiones()
    End Sub
    ''' <summary>
    ''' Enabled is pushed to both children, so toggling this control overwrites whatever
    ''' proBotonActivo last set on the button.
    ''' </summary>
    Private Sub cntTextoBoton_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles Me.EnabledChanged
        Me.cntTexto.Enabled = Me.Enabled
        bAbre.Enabled = Me.Enabled
        subFijaDimensiones()
    End Sub
    Private Sub cntTextoBoton_ForeColorChanged(sender As System.Object, e As System.EventArgs) Handles Me.ForeColorChanged
        Me.cntTexto.ForeColor = Me.ForeColor
        subFijaDimensiones()
    End Sub
    Private Sub cntTextoBoton_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        subFijaDimensiones()
    End Sub
    ''' <summary>
    ''' The sender passed on is the inner control, not this container.
    ''' </summary>
    Private Sub cntTextoBoton_TextChanged(sender As System.Object, e As System.EventArgs) Handles cntTexto.evtTextChanged
        RaiseEvent evtTextChanged(sender, e)
    End Sub
    ''' <summary>
    ''' The sender passed on is the button itself.
    ''' </summary>
    Private Sub bAbre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bAbre.Click
        RaiseEvent evtAbreClick(sender, e)
    End Sub
#Region "CAJA DE TEXTO"
    <System.ComponentModel.ToolboxItem(True), _
    System.ComponentModel.Description("Se auto dimensiona la etiqueta"), _
    System.ComponentModel.Category("General")> _
    Public Property proAutoSize() As Boolean
        Set(ByVal value As Boolean)
            ' Both the setter and the getter force this control's AutoSize to False, so the
            ' container never sizes itself; only the inner control's proAutoSize is changed.
            Me.AutoSize = False
            Me.cntTexto.proAutoSize = value
        End Set
        Get
            Me.AutoSize = False
            Return Me.cntTexto.proAutoSize
        End Get
    End Property
    Public Property SelectionStart As Integer
        Get
            Return Me.cntTexto.SelectionStart
        End Get
        Set(value As Integer)
            Me.cntTexto.SelectionStart = value
        End Set
    End Property
    ''' <summary>
    ''' The menu is attached to the inner control only, so right-clicking the button or the gap does
    ''' not open it.
    ''' </summary>
    Public Property proContextMenuStrip As System.Windows.Forms.ContextMenuStrip
        Set(value As System.Windows.Forms.ContextMenuStrip)
            Me.cntTexto.ContextMenuStrip = value
        End Set
        Get
            Return Me.cntTexto.ContextMenuStrip
        End Get
    End Property
#End Region

#Region "ETIQUETA"
    <System.ComponentModel.ToolboxItem(True), _
    System.ComponentModel.Description("Lee el tamaño de la etiqueta"), _
    System.ComponentModel.Category("Etiqueta")> _
    Public ReadOnly Property proEtiquetaLargoTexto() As Integer
        Get
            Return Me.cntTexto.proEtiquetaLargoTexto
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija el texto de la etiqueta"), _
           System.ComponentModel.Category("Etiqueta")> _
    Public Property proEtiquetaTexto() As String
        Set(ByVal value As String)
            Me.cntTexto.proEtiquetaTexto = value
        End Set
        Get
            Return Me.cntTexto.proEtiquetaTexto
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija La alineación del texto de la etiqueta"), _
    System.ComponentModel.Category("Etiqueta")> _
    Public Property proEtiquetaAlineacion() As System.Drawing.ContentAlignment
        Set(ByVal value As System.Drawing.ContentAlignment)
            Me.cntTexto.proEtiquetaAlineacion = value
        End Set
        Get
            Return Me.cntTexto.proEtiquetaAlineacion
        End Get
    End Property
#End Region
#Region "CAJA TEXTO"
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija el largo de la caja"), _
                  System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaLargoTexto() As Integer
        Set(ByVal value As Integer)
            ' After the value is handed to the inner control, the layout pass sets the inner
            ' control's Width again from this control's Width.
            Me.cntTexto.proCajaLargoTexto = value
            subFijaDimensiones()
        End Set
        Get
            Return Me.cntTexto.proCajaLargoTexto
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija el texto de la caja"), _
              System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaTexto() As String
        Set(ByVal value As String)
            Me.cntTexto.proCajaTexto = value
        End Set
        Get
            Return Me.cntTexto.proCajaTexto
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija el tamaño de caracteres"), _
                     System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaLongitud() As Integer
        Set(ByVal value As Integer)
            Me.cntTexto.proCajaLongitud = value
        End Set
        Get
            Return Me.cntTexto.proCajaLongitud
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija si está activa la caja texto"), _
                     System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaEnabled() As Boolean
        Set(ByVal value As Boolean)
            Me.cntTexto.proCajaEnabled = value
        End Set
        Get
            Return Me.cntTexto.proCajaEnabled
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija el color de fondo de la caja"), _
                                System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaTipoLetra() As System.Drawing.Font
        Set(ByVal value As System.Drawing.Font)
            ' Unlike proCajaLargoTexto, this setter does not call subFijaDimensiones. The layout
            ' therefore catches up only on the next resize or appearance change.
            Me.cntTexto.proCajaTipoLetra = value
        End Set
        Get
            Return Me.cntTexto.proCajaTipoLetra
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija el color de fondo de la caja"), _
           System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaColorFondo() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            Me.cntTexto.proCajaColorFondo = value
        End Set
        Get
            Return Me.cntTexto.proCajaColorFondo
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija el color de letra de la caja"), _
           System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaColorLetra() As System.Drawing.Color
        Set(ByVal value As System.Drawing.Color)
            Me.cntTexto.proCajaColorLetra = value
        End Set
        Get
            Return Me.cntTexto.proCajaColorLetra
        End Get
    End Property
    <System.ComponentModel.ToolboxItem(True), _
           System.ComponentModel.Description("Fija La alineación del texto de la caja"), _
    System.ComponentModel.Category("Caja Texto")> _
    Public Property proCajaAlineacion() As System.Windows.Forms.HorizontalAlignment
        Set(ByVal value As System.Windows.Forms.HorizontalAlignment)
            Me.cntTexto.proCajaAlineacion = value
        End Set
        Get
            Return Me.cntTexto.proCajaAlineacion
        End Get
    End Property
#End Region
#Region "BOTON"
    ''' <summary>
    ''' Touches only the button. A later change to this control's Enabled overwrites this value
    ''' through the EnabledChanged handler.
    ''' </summary>
    Public Property proBotonActivo As Boolean
        Get
            Return Me.bAbre.Enabled
        End Get
        Set(value As Boolean)
            Me.bAbre.Enabled = value
        End Set
    End Property
#End Region
End Class
