' Combines a caption label, lEtiqueta, with a second text element, lTexto, into one control laid
' out side by side. Changes to the container's size, back colour, font, fore colour or enabled
' state, and every resize of the label, all lead into subFijaDimensiones. That method recomputes
' the widths, the vertical centring and the container's own size. The pro* properties expose the
' inner controls' settings in the designer, and evtTextChanged passes lTexto's text changes on to
' the host.
Imports System.ComponentModel

Public Class cntEtiqueta
    ''' <summary>
    ''' Height is the taller of the two children; the label sits at x=0 and lTexto starts where the
    ''' label ends, each centred vertically in that height. A fixed-width label absorbs width
    ''' changes while lTexto keeps its width, and an auto-sized label keeps its width while lTexto
    ''' takes the rest. Example: with the container 200 wide, lTexto 120 and a fixed label, the
    ''' label becomes 80 and lTexto stays 120.
    ''' </summary>
    Private Sub subFijaDimensiones()
        Dim iAltoNew As Integer

        If lEtiqueta.Height > lTexto.Height Then
            iAltoNew = lEtiqueta.Height
        Else
            iAltoNew = lTexto.Height
        End If

        ' Uses lTexto's current width, so a fixed label gets whatever the container leaves over;
        ' an auto-sized label's width is set by its own text instead.
        If lEtiqueta.AutoSize = False Then
            lEtiqueta.Width = Me.Width - lTexto.Width
        End If

        lTexto.Width = Me.Width - lEtiqueta.Width
        ' If lTexto is the taller child its offset is 0; otherwise it is centred against the
        ' label's height.
        lTexto.Location = New Point(lEtiqueta.Width, (iAltoNew - lTexto.Height) / 2)

        ' Only a shorter label is offset. With the label 13 high and lTexto 20, (20-13)/2 = 3.5 is
        ' converted to Integer by rounding half to even, giving y = 4.
        If iAltoNew > lEtiqueta.Height Then
            lEtiqueta.Location = New Point(0, (iAltoNew - lEtiqueta.Height) / 2)
        Else
            lEtiqueta.Location = New Point(0, 0)
        End If

        ' Width here already equals this sum, so only Height can actually change. A height change
        ' raises Resize and reruns this method, which then computes the same sizes.
        Me.Width = lEtiqueta.Width + lTexto.Width
        Me.Height = iAltoNew
    End Sub

    ''' <summary>
    ''' Raised with lTexto as sender whenever lTexto's text changes, including changes made through
    ''' proCajaTexto.
    ''' </summary>
    Public Event evtTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Only the label follows the container's back colour; lTexto keeps its own, which is set
    ''' through proCajaColorFondo.
    ''' </summary>
    Private Sub cntColor_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        lEtiqueta.BackColor = Me.BackColor
        subFijaDimensiones()
    End Sub

    ''' <summary>
    ''' The font reaches only the label; lTexto's font is set separately through proCajaTipoLetra.
    ''' The relayout picks up the label's new height.
    ''' </summary>
    Private Sub cntColor_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FontChanged
        lEtiqueta.Font = Me.Font
        subFijaDimensiones()
    End Sub

    Private Sub cntColor_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        ' Disabling the container disables both children, overriding any value set through
        ' proCajaEnabled; enabling it enables both.
        lEtiqueta.Enabled = Me.Enabled
        lTexto.Enabled = Me.Enabled
        subFijaDimensiones()
    End Sub

    Private Sub cntColor_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
        lEtiqueta.ForeColor = Me.ForeColor
        subFijaDimensiones()
    End Sub

    Private Sub cntControl_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        subFijaDimensiones()
    End Sub

    ''' <summary>
    ''' An auto-sized label resizes when its text or font changes, so the layout is redone here to
    ''' keep lTexto next to it.
    ''' </summary>
    Private Sub lEtiqueta_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lEtiqueta.Resize
        subFijaDimensiones()
    End Sub

    Private Sub tTexto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lTexto.TextChanged
        RaiseEvent evtTextChanged(sender, e)
    End Sub

    <ToolboxItem(True), _
        Description("Se auto dimensiona la etiqueta"), _
        Category("General")> _
    Property proAutoSize() As Boolean
        Get
            ' Reading or writing this property also turns the container's own AutoSize off, so the
            ' container's size is left to subFijaDimensiones.
            Me.AutoSize = False
            Return lEtiqueta.AutoSize
        End Get
        Set(ByVal value As Boolean)
            Me.AutoSize = False
            lEtiqueta.AutoSize = value
        End Set
    End Property

    <ToolboxItem(True), _
    Description("Lee el tamaño de la etiqueta"), _
    Category("Etiqueta")> _
    ReadOnly Property proEtiquetaLargoTexto() As Integer
        Get
            ' Reflects the width last set by the layout or by the label's auto-sizing.
            Return lEtiqueta.Width
        End Get
    End Property

    <ToolboxItem(True), _
        Description("Fija el texto de la etiqueta"), _
        Category("Etiqueta")> _
    Property proEtiquetaTexto() As String
        Get
            Return lEtiqueta.Text
        End Get
        Set(ByVal value As String)
            lEtiqueta.Text = value
        End Set
    End Property

    <ToolboxItem(True), _
    Description("Fija La alineación del texto de la etiqueta"), _
    Category("Etiqueta")> _
    Property proEtiquetaAlineacion() As System.Drawing.ContentAlignment
        Get
            Return lEtiqueta.TextAlign
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            lEtiqueta.TextAlign = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Fija el largo de la caja"), _
        Category("Caja Texto")> _
    Property proCajaLargoTexto() As Integer
        Get
            Return lTexto.Width
        End Get
        Set(ByVal value As Integer)
            ' With a fixed-width label, the following layout shrinks or widens the label by the
            ' same amount, so the container width is kept.
            lTexto.Width = value
            subFijaDimensiones()
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Activa la caja de Texto"), _
        Category("Caja Texto")> _
    Property proCajaEnabled() As Boolean
        Get
            Return lTexto.Enabled
        End Get
        Set(ByVal value As Boolean)
            lTexto.Enabled = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Fija el texto de la caja"), _
        Category("Caja Texto")> _
    Property proCajaTexto() As String
        Get
            Return lTexto.Text
        End Get
        Set(ByVal value As String)
            lTexto.Text = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Fija el color de fondo de la caja"), _
        Category("Caja Texto")> _
    Property proCajaTipoLetra() As System.Drawing.Font
        Get
            Return lTexto.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            lTexto.Font = value
        End Set
    End Property

    <ToolboxItem(True), _
    Description("Fija el color de fondo de la caja"), _
    Category("Caja Texto")> _
    Property proCajaColorFondo() As System.Drawing.Color
        Get
            Return lTexto.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            lTexto.BackColor = value
        End Set
    End Property

    <ToolboxItem(True), _
        Description("Fija el color de letra de la caja"), _
        Category("Caja Texto")> _
    Property proCajaColorLetra() As System.Drawing.Color
        Get
            Return lTexto.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            lTexto.ForeColor = value
        End Set
    End Property

    <ToolboxItem(True), _
    Description("Fija La alineación del texto de la caja"), _
    Category("Caja Texto")> _
    Property proCajaAlineacion() As System.Drawing.ContentAlignment
        Get
            Return lTexto.TextAlign
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            lTexto.TextAlign = value
        End Set
    End Property

End Class
